''' <summary>
''' Drives the main window through rounds of the game of 21 and checks the grid rows, the spoken
''' chat lines and the backup file after each step. Each test runs inside Run, builds a window with
''' MainWindow or Recovered, feeds chat lines with Play or PlayRound and presses controls with Click
''' or Choose. Rows render each player as name|number|round points|total, and the backup file 21.lbu
''' holds the same text with a trailing pipe. Said returns only the chat lines spoken since its
''' previous call, so each check sees only new output.
''' </summary>
Public Class RoundTests
    Inherits HosterTest

    <Fact>
    Public Sub NewRoundClearsTheNumbersCountsUpAndAsks()
        Run(Sub()
                Settings.currentRound = 4
                Dim main = Recovered("Bob|7|14|30|")
                ' Going from round 4 to round 5 clears Bob's number 7 and drops his round points
                ' from 14 to 0, while his 30 total stays.
                Click(main.btnNextRound)
                Assert.Equal({"Bob||0|30"}, Rows(main.ListView1))
                Assert.Equal("5", main.lblRound.Text)
                Assert.Equal(5, Settings.currentRound)
                Assert.Equal({"Host: ** Starting Round 5 of 25 **", "Host: ** Get Ready to Play 21... **", "Host: ***",
                              "Host: Please send a number from 1 to 20 to me in ESP.", "Host: Only your last number submitted will count."}, Said())
                ' The round timer starts together with the new round.
                Assert.True(main.Timer1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheRoundTimerCountsOnlyWhenOnAndWrapsAfter99()
        Run(Sub()
                ' With the timer setting off, PlayRound leaves Timer1 stopped, but raising its
                ' tick directly still advances lblTime by one.
                Settings.TimerEnabled = "No"
                Dim main = PlayRound(MainWindow())
                Assert.False(main.Timer1.Enabled)
                Raise(main.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal("1", main.lblTime.Text)
                ' Forcing the label to 99 shows the wrap: the next tick gives 0 rather than 100.
                main.lblTime.Text = "99"
                Raise(main.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal("0", main.lblTime.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub CallForNumbersAsksAgain()
        Run(Sub()
                Dim main = PlayRound(MainWindow())
                Click(main.btnCallforNumbers)
                Assert.Equal({"Host: Please send a number from 1 to 20 to me in ESP.", "Host: Only your last number submitted will count."}, Said())
                ' Asking again repeats exactly the two request lines and then disables the button.
                Assert.False(main.btnCallforNumbers.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub GetNumbersKeepsEachPlayersLastNumberOfThisRound()
        Run(Sub()
                ' This number arrives before the round opens, so Old never appears in the rows.
                Play("ESP from Old: 5")
                ' Trace: Bob's 9 replaces his 7; Ann Lee keeps 12 because 0 is out of range; Ann
                ' is a separate player from Ann Lee; Cy's text is not a number, so Cy is never
                ' added; "Eve: 4" lacks the ESP prefix; Dee's 25 and Eve's overflowing value add
                ' those players with an empty number.
                Dim main = PlayRound(MainWindow(), "ESP from Bob: 7", "ESP from Ann Lee: 12", "ESP from Cy: hello", "Eve: 4",
                                     "ESP from Bob: 9", "ESP from Dee: 25", "ESP from Ann Lee: 0", "ESP from Ann: 3", "ESP from Eve: 99999999999")
                ' Rows come out sorted by name, and the first column header carries the player
                ' count.
                Dim expected = {"Ann|3|0|0", "Ann Lee|12|0|0", "Bob|9|0|0", "Dee||0|0", "Eve||0|0"}
                Assert.Equal(expected, Rows(main.ListView1))
                Assert.Equal("Players 5", main.ListView1.Columns(0).Text)
                Assert.Equal(expected.Select(Function(row) row & "|"), File.ReadAllLines("21.lbu"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SayMissingNamesWhoSentNoNumberThenSaysCheckOk()
        Run(Sub()
                Dim main = PlayRound(MainWindow(), "ESP from Bob: 7", "ESP from Dee: 25")
                ' Dee is listed because 25 left the number empty, while Bob with 7 is not.
                Click(main.btnSayMissing)
                Assert.Equal({"Host: * The Following Players Have Not Submitted a Number *", "Host: Dee",
                              "Host: * Please Submit a Number to Play This Round *"}, Said())
                ' The next check picks up this valid number, finds nobody missing and disables its
                ' button.
                Play("ESP from Dee: 4")
                Click(main.btnSayMissing)
                Assert.Equal("Host: * Check OK *", Said().Last())
                Assert.False(main.btnSayMissing.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub EspToSendANumberReachesEveryPlayerWithoutOne()
        Run(Sub()
                ' Eve's "x1" is not a number, so Eve is never added, and only Dee, listed with an
                ' empty number, gets the reminder.
                Dim main = PlayRound(MainWindow(), "ESP from Bob: 7", "ESP from Dee: 25", "ESP from Eve: x1")
                Choose(main.ESPToSendaNumberToolStripMenuItem)
                Assert.Equal({"ESP to Dee: Please Send in Your Number Now!"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub EspPlayerToSendANumberReachesTheSelectedOrWarns()
        Run(Sub()
                Dim main = PlayRound(MainWindow(), "ESP from Bob: 7", "ESP from Dee: 25")
                ' Shown records message boxes as caption: text, so choosing with nothing selected
                ' yields the warning and no chat line.
                Choose(main.ESPPlayerToSendANumberToolStripMenuItem)
                Assert.Equal({"No Selected Player!: No Player is Selected!"}, Shown)
                main.ListView1.Items(0).Selected = True
                Choose(main.ESPPlayerToSendANumberToolStripMenuItem)
                Assert.Equal({"ESP to Bob: Please Send in Your Number Now!"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub DrawNumberScoresTheRoundAndEndsTheGameAfterTheLast()
        Run(Sub()
                Settings.Rounds = 3
                ' Rounds 3 with currentRound 2 makes the round played here the last one, so the
                ' draw ends the game.
                Settings.currentRound = 2
                Dim main = Recovered("Bob|5|9|30|")
                PlayRound(main, "ESP from Ann: 20", "ESP from Bob: 1", "ESP from Cy: 30")
                Dim n = Draw(main)
                ' Scoring rule: the player's number plus the drawn n, or 0 when the sum passes 21;
                ' with n = 5 Ann gets 25, a bust scored 0, and Bob gets 6, lifting his total from
                ' 30 to 36.
                Dim ann = If(20 + n <= 21, 20 + n, 0)
                Dim bob = If(1 + n <= 21, 1 + n, 0)
                Dim expected = {$"Ann|20|{ann}|{ann}", $"Bob|1|{bob}|{30 + bob}", "Cy||0|0"}
                Assert.Equal(expected, Rows(main.ListView1))
                Assert.Equal(expected.Select(Function(row) row & "|"), File.ReadAllLines("21.lbu"))
                Dim spoken = File.ReadAllLines("vzchat.txt")
                Assert.Contains($"Host: Ann - (20 + {n}) = " & If(ann = 0, "Busted!", CStr(ann)), spoken)
                ' Cy's 30 was out of range, so the empty number is spoken as "( + n)" and Cy
                ' scores nothing.
                Assert.Contains($"Host: Cy - ( + {n}) = Not Sent!", spoken)
                Assert.DoesNotContain("Host: * Everyone Busted! *", spoken)
                ' After the last round both the timer and the next-round button are switched off.
                Assert.False(main.Timer1.Enabled)
                Assert.False(main.btnNextRound.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryoneBustedIsSaidOnlyWhenEverySumIsOver21()
        Run(Sub()
                Dim main = PlayRound(MainWindow(), "ESP from Ann: 20", "ESP from Bob: 20")
                Dim n = Draw(main)
                Dim spoken = File.ReadAllLines("vzchat.txt")
                ' Both players sent 20, so both bust exactly when n exceeds 1: n = 1 gives 21 each
                ' and no announcement, while n = 2 gives 22 each and the announcement.
                Assert.Equal(n > 1, spoken.Contains("Host: * Everyone Busted! *"))
                ' This is not the last round, so the next round stays available even when everyone
                ' busts.
                Assert.True(main.btnNextRound.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub NumbersSentAfterGetNumbersCountForTheSenderAlone()
        Run(Sub()
                Dim main = PlayRound(MainWindow(), "ESP from Ann Lee: 12")
                ' These lines arrive after the round's pickup: Ann's 3 adds a new player rather
                ' than touching Ann Lee, Ann Lee's 30 is out of range and leaves her 12, and Bo's
                ' overflowing value adds Bo with no number.
                Play("ESP from Ann: 3", "ESP from Ann Lee: 30", "ESP from Bo: 99999999999")
                ' Pressing this check reads the new chat lines, and that is how they reach the
                ' grid.
                Click(main.btnSayMissing)
                Assert.Equal({"Ann|3|0|0", "Ann Lee|12|0|0", "Bo||0|0"}, Rows(main.ListView1))
            End Sub)
    End Sub

End Class
