''' <summary>
''' Tests of the jackpot window, run on the base class's window thread. Each test starts a game from
''' the main window and opens Form5 from its menu. It feeds donations by typed amounts or by chat
''' lines that Get Tokens reads, then checks the host's spoken lines, the saved total and the window
''' position.
''' </summary>
Public Class JackpotTests
    Inherits HosterTest

    ''' <summary>
    ''' SayHowToPlay is turned off before Start Game so the rules are not spoken, and Said() skips
    ''' what was spoken so far, so later checks see only jackpot lines.
    ''' </summary>
    Private Function OpenJackpot() As _21_Hoster.Form5
        Settings.SayHowToPlay = "No"
        Dim main = MainWindow()
        Click(main.btnStartGame)
        Choose(main.JackpotToolStripMenuItem)
        Said()
        Assert.True(Forms.Form5.Visible)
        Return Forms.Form5
    End Function

    <Fact>
    Public Sub TokensReceivedAreAddedAndRemovedAndTheDonatorsKept()
        Run(Sub()
                Dim jackpot = OpenJackpot()
                Play("<system>: You've received 40 tokens from Bob.", "<system>: You've received 100 tokens from Ann Lee.", "ESP from Bob: 5")
                ' The expected fields show that the later tokens line (Ann Lee, 100) is taken over
                ' Bob's 40, and that the ESP line does not count.
                Click(jackpot.btnGetTokens)
                Assert.Equal(100D, jackpot.NumericUpDownAmountDonated.Value)
                Assert.Equal("Ann Lee", jackpot.TextBoxAvieName.Text)
                jackpot.btnAddToJackpot.PerformClick()
                jackpot.NumericUpDownAmountDonated.Value = 50
                jackpot.TextBoxAvieName.Text = "Bob"
                jackpot.btnAddToJackpot.PerformClick()
                ' A negative amount removes tokens: 150 plus -30 gives 120, spoken as "removes -30
                ' tokens".
                jackpot.NumericUpDownAmountDonated.Value = -30
                jackpot.TextBoxAvieName.Text = "Ann Lee"
                jackpot.btnAddToJackpot.PerformClick()
                Assert.Equal({"Host: Ann Lee donates 100 tokens to the Jackpot.", "Host: Jackpot is now 100 tokens.",
                              "Host: Bob donates 50 tokens to the Jackpot.", "Host: Jackpot is now 150 tokens.",
                              "Host: Ann Lee removes -30 tokens from the Jackpot.", "Host: Jackpot is now 120 tokens."}, Said())
                Assert.Equal(120, Settings.JackpotTotal)
                Click(jackpot.btnSayTotalJackpotAmount)
                Click(jackpot.btnListDonators)
                ' The list holds only Bob, so Ann Lee's removal takes her off the donators even
                ' though she gave 100 before.
                Assert.Equal({"Host: Total Jackpot Amount is 120 tokens.", "Host: The Jackpot Donators are... ", "Host: Bob", "Host: * End of List *"}, Said())
                jackpot.Location = New Point(70, 80)
                ' Exit saves the window position to the settings, and reopening from the menu
                ' shows the saved total of 120.
                Click(jackpot.btnExitJackpot)
                Assert.Equal(New Point(70, 80), Settings.JPWindowPosition)
                Choose(Forms.Form1.JackpotToolStripMenuItem)
                Assert.Equal("120", Forms.Form5.TextBoxTotalJackpotAmount.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub OneTokenZeroAndAHostDonationAreSaidAsSuch()
        Run(Sub()
                Dim jackpot = OpenJackpot()
                ' The name box is left as it opens, and the expected line credits the donation to
                ' Host, with "token" singular for 1.
                jackpot.NumericUpDownAmountDonated.Value = 1
                jackpot.btnAddToJackpot.PerformClick()
                ' A zero amount gives no donation line, only the repeated total, and Bob is not
                ' added to the donators.
                jackpot.NumericUpDownAmountDonated.Value = 0
                jackpot.TextBoxAvieName.Text = "Bob"
                jackpot.btnAddToJackpot.PerformClick()
                jackpot.NumericUpDownAmountDonated.Value = -1
                jackpot.TextBoxAvieName.Text = "Host"
                jackpot.btnAddToJackpot.PerformClick()
                Click(jackpot.btnListDonators)
                ' A total of 0 is spoken with "tokens", and the list shows that no player has
                ' donated, so Host's donation and removal list no one.
                Assert.Equal({"Host: Host donates 1 token to the Jackpot.", "Host: Jackpot is now 1 token.",
                              "Host: Jackpot is now 1 token.",
                              "Host: Host removes -1 token from the Jackpot.", "Host: Jackpot is now 0 tokens.",
                              "Host: No Player has Donated to Jackpot"}, Said())
            End Sub)
    End Sub

End Class
