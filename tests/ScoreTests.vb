''' <summary>
''' Checks the score commands of the main window: the random DP caller, the spoken score lists, the
''' monthly score file and player deletion. Each test restores a game with Recovered from backup
''' rows of the form name|number|round points|total|, runs a button or menu item, and compares the
''' spoken lines from Said and the message boxes recorded in Shown as caption: text. Answer queues
''' the reply for the next confirmation box, one reply per box in order. The shared game rows give
''' totals 45, 30, 30, 12 and 7, which exercise both ranking and ties.
''' </summary>
Public Class ScoreTests
    Inherits HosterTest

    ''' <summary>
    ''' Totals sit in the fourth field: Bob leads with 45, and Ann and Cy tie at 30.
    ''' </summary>
    Private ReadOnly game As String() = {"Ann|1|0|30|", "Bob|2|0|45|", "Cy|3|0|30|", "Dee|4|0|12|", "Eve|5|0|7|"}

    <Fact>
    Public Sub DpCallerDrawsEachPlayerOnceThenOffersAReset()
        Run(Sub()
                Dim main = Recovered("Ann|1|0|30|", "Bob|2|0|45|")
                ' With two players, two clicks draw each of them exactly once, in random order.
                Click(main.btnDPCaller)
                Click(main.btnDPCaller)
                Dim spoken = Said()
                ' The winner's name is cut after the seven-character "ESP to " prefix, taking
                ' three letters because both names are three long.
                Dim winners = spoken.Where(Function(l) l.StartsWith("ESP to ")).Select(Function(l) l.Substring(7, 3)).ToList()
                Assert.Equal({"Ann", "Bob"}, winners.OrderBy(Function(w) w))
                ' Each draw speaks two lead-in lines, sends the winner a private message and then
                ' names them publicly.
                Assert.Equal({"Host: Drawing a Player at Random... ", "Host: The DP Winner is... ", $"ESP to {winners(0)}: You have won a prize! ³", $"Host: {winners(0)}"}, spoken.Take(4))
                ' Called players are remembered in the DPWinners setting as the name followed by a
                ' pipe.
                Assert.Equal({"Ann|", "Bob|"}, Settings.DPWinners.Cast(Of String).OrderBy(Function(w) w))
                ' This reply is queued for the third click: once everyone has been called, the
                ' caller asks to reset and draws nothing, and a Yes clears the called list so the
                ' fourth click draws again.
                Answer(DialogResult.Yes)
                Click(main.btnDPCaller)
                Assert.Equal({"Reset DP Caller?: All current players have been called. " & vbLf & "Do you want to reset the DP Caller?"}, Shown)
                Assert.Empty(Said())
                Click(main.btnDPCaller)
                Assert.Contains("Host: The DP Winner is... ", Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub DpCallerAndDpWinnersWarnWithoutPlayersOrWinners()
        Run(Sub()
                Settings.SayHowToPlay = "No"
                Dim main = MainWindow()
                Click(main.btnStartGame)
                ' There are no players and no DP winners, so each command shows its own warning
                ' and speaks nothing.
                Click(main.btnDPCaller)
                Click(main.btnDPWinners)
                Assert.Equal({"Players not found!: No players in the list to call!", "Players not found!: No players have been called!"}, Shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub DpWinnersSpeaksTheWinners()
        Run(Sub()
                ' Winners are spoken in stored order, Cy before Ann, with the trailing pipe
                ' dropped.
                Settings.DPWinners = New ArrayList From {"Cy|", "Ann|"}
                Dim main = Recovered(game)
                Click(main.btnDPWinners)
                Assert.Equal({"Host: The DP Winners are... ", "Host: Cy", "Host: Ann", "Host: ** End of List **"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub ListScoresSpeaksTheTotalsHighestFirstMarkingTies()
        Run(Sub()
                Dim main = Recovered(game)
                Click(main.btnListScores)
                ' Totals are spoken highest first; equal totals are each marked with "  tie", Ann
                ' before Cy.
                Assert.Equal({"Host: Total Points... ", "Host: Bob = 45", "Host: Ann = 30  tie", "Host: Cy = 30  tie", "Host: Dee = 12", "Host: Eve = 7",
                              "Host: ** End of Points **"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub ScoreListsWarnWhenThereAreNoPlayers()
        Run(Sub()
                ' An empty recovery leaves no rows, so all five list commands give the same
                ' warning and nothing is spoken.
                Dim main = Recovered()
                Click(main.btnListScores)
                Choose(main.ListTopWinnersToolStripMenuItem)
                Choose(main.ListTopAndDPWinnersToolStripMenuItem)
                Choose(main.ListRoundPointsToolStripMenuItem)
                Click(main.btnListPlayers)
                Assert.Equal(5, Shown.Count)
                Assert.All(Shown, Sub(message) Assert.Equal("Players not found!: No players in the list!", message))
                Assert.Empty(Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub ListTopWinnersKeepsTheTopDenseRanksAndCopiesTiesToTheTiebreaker()
        Run(Sub()
                ' Ranks are dense: 45 is the first rank and both 30s share the second, so Top 2
                ' speaks three names and stops before Dee's 12.
                Settings.TopNumPlayers = 2
                Dim main = Recovered(game)
                Choose(main.ListTopWinnersToolStripMenuItem)
                Assert.Equal({"Host: The Top 2 Winners are... ", "Host: Bob = 45", "Host: Ann = 30  tie", "Host: Cy = 30  tie", "Host: * End of List *"}, Said())
                ' The tied players of the kept ranks are copied into the tiebreaker grid as
                ' name|total|number with the number at 0, and its header counts them.
                Assert.Equal({"Ann|30|0", "Cy|30|0"}, Rows(Forms.Form6.ListViewTiebreaker))
                Assert.Equal("Players 2", Forms.Form6.ListViewTiebreaker.Columns(0).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ListTopAndDpWinnersSpeaksBoth()
        Run(Sub()
                Settings.DPWinners = New ArrayList From {"Eve|"}
                Dim main = Recovered(game)
                Choose(main.ListTopAndDPWinnersToolStripMenuItem)
                ' Three dense ranks (45, 30, 12) cover four players here; this list ends with a
                ' double-asterisk line, while List Top Winners alone ends with a single one.
                Assert.Equal({"Host: The Top 3 Winners are... ", "Host: Bob = 45", "Host: Ann = 30  tie", "Host: Cy = 30  tie", "Host: Dee = 12",
                              "Host: ** End of List **", "Host: The DP Winners are... ", "Host: Eve", "Host: ** End of List **"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub ScoreListsFindEachPlayerByTheirOwnPoints()
        Run(Sub()
                Settings.TopNumPlayers = 1
                ' Ann's number 15 equals Cy's total 15; the lists must rank by each player's own
                ' total, so Cy leads and Ann is spoken with 3.
                Dim main = Recovered("Ann|15|0|3|", "Cy|7|0|15|")
                Click(main.btnListScores)
                Choose(main.ListTopWinnersToolStripMenuItem)
                Choose(main.ListTopAndDPWinnersToolStripMenuItem)
                Assert.Equal({"Host: Total Points... ", "Host: Cy = 15", "Host: Ann = 3", "Host: ** End of Points **",
                              "Host: The Top 1 Winner is... ", "Host: Cy = 15", "Host: * End of List *",
                              "Host: The Top 1 Winner is... ", "Host: Cy = 15", "Host: ** End of List **"}, Said())
                ' With no DP winners, the combined list still speaks the top list and then warns.
                Assert.Equal({"Players not found!: No players have been called!"}, Shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub ListRoundPointsSpeaksThisRoundsPointsHighestFirst()
        Run(Sub()
                Dim main = Recovered("Ann|5|14|30|", "Bob|9|20|45|", "Cy||0|30|")
                ' This list orders by the round points field: Bob 20, Ann 14, and Cy, who sent
                ' nothing, 0.
                Choose(main.ListRoundPointsToolStripMenuItem)
                Assert.Equal({"Host: Bob = 20", "Host: Ann = 14", "Host: Cy = 0", "Host: ** End of Points **"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub AddMonthlyScoresAddsTonightsTotalsAfterYes()
        Run(Sub()
                File.WriteAllLines("Monthly.txt", {"Zed|50", "Bob|40"})
                Dim main = Recovered("Ann|5|14|30|", "Bob|9|20|45|")
                ' Answering No leaves the monthly file untouched.
                Answer(DialogResult.No)
                Choose(main.AddMonthlyScoresToolStripMenuItem)
                Assert.Equal({"Zed|50", "Bob|40"}, File.ReadAllLines("Monthly.txt"))
                Answer(DialogResult.Yes)
                Choose(main.AddMonthlyScoresToolStripMenuItem)
                Assert.Equal({"Host: Current scores have been added to the Monthly scores."}, Said())
                ' Totals merge by name: Bob's 40 plus 45 gives 85, Ann, absent before, is appended
                ' with 30, and Zed is kept even though he is not playing.
                Assert.Equal({"Zed|50", "Bob|85", "Ann|30"}, File.ReadAllLines("Monthly.txt"))
                ' The same confirmation appears for both attempts, hence Distinct.
                Assert.Equal({"Add to Monthly Scores?: Are you sure you want to Add to Monthly Scores?"}, Shown.Distinct())
            End Sub)
    End Sub

    <Fact>
    Public Sub ListMonthlyScoresSpeaksThemHighestFirstOrWarns()
        Run(Sub()
                Dim main = Recovered("Ann|5|14|30|")
                Choose(main.ListMonthlyScoresToolStripMenuItem)
                Assert.Equal({"Monthly scores not found!: No Monthly scores have been added!"}, Shown)
                ' The blank line is skipped, and the rest are spoken by score, highest first.
                File.WriteAllLines("Monthly.txt", {"Zed|50", "Bob|85", "", "Ann|30"})
                Choose(main.ListMonthlyScoresToolStripMenuItem)
                Assert.Equal({"Host: Bob = 85", "Host: Zed = 50", "Host: Ann = 30", "Host: ** End of List **"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteMonthlyScoresDeletesThemAfterYes()
        Run(Sub()
                File.WriteAllLines("Monthly.txt", {"Zed|50"})
                Dim main = Recovered("Ann|5|14|30|")
                ' No keeps the file; the later Yes deletes it and announces the deletion.
                Answer(DialogResult.No)
                Choose(main.DeleteMonthlyScoresToolStripMenuItem)
                Assert.True(File.Exists("Monthly.txt"))
                Answer(DialogResult.Yes)
                Choose(main.DeleteMonthlyScoresToolStripMenuItem)
                Assert.Equal({"Host: The Monthly scores have been deleted."}, Said())
                Assert.False(File.Exists("Monthly.txt"))
                Assert.Equal({"Delete Monthly Scores?: Are you sure you want to Delete the Monthly Scores?"}, Shown.Distinct())
            End Sub)
    End Sub

    <Fact>
    Public Sub ListPlayersSpeaksTheSavedNamesAndTheCount()
        Run(Sub()
                Dim main = Recovered("Ann|5|14|30|", "Bob|9|20|45|")
                Click(main.btnListPlayers)
                ' Names are spoken in grid order, followed by the player count.
                Assert.Equal({"Host: Players on the List... ", "Host: Ann", "Host: Bob", "Host: ** End of List **", "Host: Number of Players is 2"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletePlayerRemovesTheSelectedAfterYesOrWarns()
        Run(Sub()
                Dim main = Recovered(game)
                Choose(main.DeletePlayerToolStripMenuItem)
                Assert.Equal({"No Selected Player!: No player is selected to delete!"}, Shown)
                main.ListView1.Items(1).Selected = True
                main.ListView1.Items(3).Selected = True
                ' Two rows are selected, so two confirmations follow in grid order: Yes deletes
                ' Bob and No keeps Dee.
                Answer(DialogResult.Yes)
                Answer(DialogResult.No)
                Choose(main.DeletePlayerToolStripMenuItem)
                Assert.Equal({"Delete Player?: Are you sure you want to delete Bob?", "Delete Player?: Are you sure you want to delete Dee?"}, Shown.Skip(1))
                Assert.Equal({"Host: x Bob has been deleted from the game x"}, Said())
                ' The backup file is rewritten without Bob, and the header count drops to 4.
                Assert.Equal({"Ann|1|0|30|", "Cy|3|0|30|", "Dee|4|0|12|", "Eve|5|0|7|"}, File.ReadAllLines("21.lbu"))
                Assert.Equal("Players 4", main.ListView1.Columns(0).Text)
            End Sub)
    End Sub

End Class
