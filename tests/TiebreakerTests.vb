''' <summary>
''' Checks the tiebreaker window: filling it with tied or selected players, collecting numbers from
''' 1 to 100 over private messages, drawing a number and ranking players by distance, and the
''' delete, reset and exit controls. OpenTiebreaker opens it from the main menu and clears the
''' spoken lines; the tests then press its buttons and read its grid rows as name|total|number.
''' </summary>
Public Class TiebreakerTests
    Inherits HosterTest

    ''' <summary>
    ''' Fixes the host name first, because the spoken request names the host, then discards the
    ''' lines spoken on opening so later checks see only the tiebreaker's own output.
    ''' </summary>
    Private Function OpenTiebreaker(main As _21_Hoster.Form1) As _21_Hoster.Form6
        Settings.HostName = "Host"
        Choose(main.TiebreakerToolStripMenuItem)
        Said()
        Return Forms.Form6
    End Function

    <Fact>
    Public Sub TiebreakerAsksGetsNumbersAndDrawsWhoWasClosest()
        Run(Sub()
                ' With one top rank, Ann and Bob, both at 30, tie for it and are copied to the
                ' tiebreaker, while Cy is not.
                Settings.TopNumPlayers = 1
                Dim main = Recovered("Ann|1|0|30|", "Bob|2|0|30|", "Cy|3|0|12|")
                Choose(main.ListTopWinnersToolStripMenuItem)
                Dim tiebreaker = OpenTiebreaker(main)
                Click(tiebreaker.btnStart)
                Dim ask = "Host: The Following Players Please ESP Host a Number from 1 to 100... "
                Assert.Equal({"Host: * Starting Tiebreaker *", ask, "Host: Ann", "Host: Bob", "Host: * End of List *"}, Said())
                Play("ESP from Ann: 40")
                Click(tiebreaker.btnGetNumber)
                ' After Ann's number is acknowledged, asking again names only the players still
                ' without one, here Bob.
                Click(tiebreaker.btnAskForNumber)
                Play("ESP from Bob: 70")
                Click(tiebreaker.btnGetNumber)
                Click(tiebreaker.btnAskForNumber)
                Assert.Equal({"ESP to Ann: Number 40 was received! ³", ask, "Host: Bob", "Host: * End of List *",
                              "ESP to Bob: Number 70 was received! ³", ask, "Host: * Everyone has Sent a Number *"}, Said())
                Click(tiebreaker.btnDrawNumber)
                Dim spoken = Said()
                ' The drawn number is the second spoken line; trimming the host prefix, spaces and
                ' asterisks leaves only its digits.
                Dim n = CInt(spoken(1).Trim("H"c, "o"c, "s"c, "t"c, ":"c, " "c, "*"c))
                Dim ann = $"Host: Ann guessed 40 and was '{Math.Abs(40 - n)}' away."
                Dim bob = $"Host: Bob guessed 70 and was '{Math.Abs(70 - n)}' away."
                ' Players are read closest first: with n = 60 Bob is 10 away and Ann 20, so Bob
                ' comes first; on equal distance, such as n = 55, Ann is expected first.
                Assert.Equal({"Host: Drawing a Number at Random... ", spoken(1), If(Math.Abs(70 - n) < Math.Abs(40 - n), bob, ann), If(Math.Abs(70 - n) < Math.Abs(40 - n), ann, bob)}, spoken)
                Assert.False(tiebreaker.btnDrawNumber.Enabled)
                tiebreaker.ListViewTiebreaker.Items(1).Selected = True
                Answer(DialogResult.Yes)
                ' Yes confirms deleting the selected second row, Bob.
                Choose(tiebreaker.DeletePlayerToolStripMenuItem)
                Assert.Equal({"Host: x Bob has been deleted from Tiebreaker x"}, Said())
                Click(tiebreaker.btnReset)
                Assert.Empty(tiebreaker.ListViewTiebreaker.Items)
                Assert.True(tiebreaker.btnStart.Enabled)
                ' Starting with an empty list shows the no-players warning instead of speaking.
                Click(tiebreaker.btnStart)
                Assert.Equal({"Delete Tiebreaker Player?: Are you sure you want to delete Bob?",
                              "No Players Added!: Please List Top Winners to add ties automatically or " & vbNewLine & "select players with a double-click or right-click to add!"}, Shown)
                tiebreaker.Location = New Point(90, 100)
                ' Exiting stores the tiebreaker's window position in the settings.
                Click(tiebreaker.btnExit)
                Assert.Equal(New Point(90, 100), Settings.TBWindowPosition)
            End Sub)
    End Sub

    <Fact>
    Public Sub OnlyListedPlayersNumbersFrom1To100CountAndEachIsAcknowledgedOnce()
        Run(Sub()
                Dim main = Recovered("Bob|2|0|30|", "Cy|3|0|30|")
                main.ListView1.Items(0).Selected = True
                main.ListView1.Items(1).Selected = True
                Choose(main.AddPlayerToTiebreakerToolStripMenuItem)
                Dim tiebreaker = OpenTiebreaker(main)
                Click(tiebreaker.btnStart)
                Said()
                ' Trace: 150 and 0 fall outside 1 to 100, the overflowing value is rejected, Dee
                ' and Bo are not in the list (Bo is not matched to Bob), and only Cy's 60 is
                ' taken.
                Play("ESP from Bob: 150", "ESP from Bob: 99999999999", "ESP from Cy: 0", "ESP from Dee: 50", "ESP from Bo: 45", "ESP from Cy: 60")
                Click(tiebreaker.btnGetNumber)
                ' Cy's repeated 60 is not acknowledged a second time, and "nine" is not a number,
                ' so Bob stays at 0.
                Play("ESP from Cy: 60", "ESP from Bob: nine")
                Click(tiebreaker.btnGetNumber)
                Assert.Equal({"ESP to Cy: Number 60 was received! ³"}, Said())
                Assert.Equal({"Bob|30|0", "Cy|30|60"}, Rows(tiebreaker.ListViewTiebreaker))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddPlayerToTiebreakerByMenuOrDoubleClickOrWarns()
        Run(Sub()
                Dim main = Recovered("Ann|1|0|30|", "Cy|3|0|12|")
                ' Nothing is selected yet, so the menu item warns.
                Choose(main.AddPlayerToTiebreakerToolStripMenuItem)
                Assert.Equal({"No Selected Player!: No Player is Selected!"}, Shown)
                main.ListView1.Items(1).Selected = True
                Choose(main.AddPlayerToTiebreakerToolStripMenuItem)
                main.ListView1.Items(1).Selected = False
                main.ListView1.Items(0).Selected = True
                ' A double-click adds the selected row in the same way as the menu item.
                Raise(main.ListView1, "OnDoubleClick", EventArgs.Empty)
                ' Each row carries the player's total; sorting removes any dependence on the order
                ' in which the menu and the double-click added players.
                Assert.Equal({"Ann|30|0", "Cy|12|0"}, Rows(Forms.Form6.ListViewTiebreaker).OrderBy(Function(row) row))
                Assert.Equal("Players 2", Forms.Form6.ListViewTiebreaker.Columns(0).Text)
            End Sub)
    End Sub

End Class
