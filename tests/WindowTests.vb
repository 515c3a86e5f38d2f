Imports Hoster = _21_Hoster

Public Class WindowTests
    Inherits HosterTest

    <Fact>
    Public Sub MacroButtonsSpeakTheirSavedMacroLineByLine()
        Run(Sub()
                ' Settings are addressed by name, MacroOne to MacroEight, so button n gets the
                ' text "Macro n".
                Dim names = {"One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight"}
                For n = 1 To 8
                    Settings("Macro" & names(n - 1)) = "Macro " & n
                Next
                ' A macro with a line break is spoken as two separate chat lines.
                Settings.MacroThree = "Hello all" & vbCrLf & "Send your numbers"
                Dim main = MainWindow()
                For n = 1 To 8
                    ' Buttons are looked up by name in the form's Controls collection.
                    Click(main.Controls("btnMacro" & n))
                Next
                Assert.Equal({"Host: Macro 1", "Host: Macro 2", "Host: Hello all", "Host: Send your numbers", "Host: Macro 4",
                              "Host: Macro 5", "Host: Macro 6", "Host: Macro 7", "Host: Macro 8"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClickAfterADrawSortsNumbersAsNumbersAndToggles()
        Run(Sub()
                ' Totals 30, 5 and 100 are chosen so that text order and numeric order differ.
                Dim main = Recovered("Ann|1|0|30|", "Bob|2|0|5|", "Cy|3|0|100|")
                ' The first click on the totals column sorts numerically, highest first, and marks
                ' the header "< Points"; as text, Bob's 5 would lead instead.
                Raise(main.ListView1, "OnColumnClick", New ColumnClickEventArgs(3))
                Assert.Equal({"Cy", "Ann", "Bob"}, Rows(main.ListView1).Select(Function(r) r.Split("|"c)(0)))
                Assert.Equal("< Points", main.ListView1.Columns(3).Text)
                ' A second click reverses the order to lowest first and flips the header to ">
                ' Points".
                Raise(main.ListView1, "OnColumnClick", New ColumnClickEventArgs(3))
                Assert.Equal({"Bob", "Ann", "Cy"}, Rows(main.ListView1).Select(Function(r) r.Split("|"c)(0)))
                Assert.Equal("> Points", main.ListView1.Columns(3).Text)
                ' After a new round, clicking the name column restores the header to the player
                ' count.
                Click(main.btnNextRound)
                Raise(main.ListView1, "OnColumnClick", New ColumnClickEventArgs(0))
                Assert.Equal("Players 3", main.ListView1.Columns(0).Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopTogglesAndIsSaved()
        Run(Sub()
                Dim main = MainWindow()
                Assert.True(main.AlwaysOnTopToolStripMenuItem.Checked)
                Choose(main.AlwaysOnTopToolStripMenuItem)
                Assert.False(main.TopMost)
                ' A fresh settings instance reads No, so the toggle is saved and not only applied
                ' to the form.
                Assert.Equal("No", New Hoster.My.MySettings().AlwaysOnTop)
                Choose(main.AlwaysOnTopToolStripMenuItem)
                Assert.True(main.TopMost)
                Assert.True(main.AlwaysOnTopToolStripMenuItem.Checked)
                Assert.Equal("Yes", Settings.AlwaysOnTop)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecoverRebuildsTheGameFromTheBackupAndTheSavedState()
        Run(Sub()
                Settings.currentRound = 3
                Settings.JackpotTotal = 250
                Settings.JackpotDonators = New ArrayList From {"Ann"}
                Settings.DPWinners = New ArrayList From {"Bob|"}
                ' The backup holds two rows, and Bob's empty number field survives the rebuild.
                File.WriteAllLines("21.lbu", {"Ann|4|14|30|", "Bob||0|12|"})
                Dim main = MainWindow()
                Choose(main.RecoverToolStripMenuItem)
                ' Grid rows drop the backup's trailing pipe.
                Assert.Equal({"Ann|4|14|30", "Bob||0|12"}, Rows(main.ListView1))
                Assert.Equal("3", main.lblRound.Text)
                Assert.Equal("250", Forms.Form5.TextBoxTotalJackpotAmount.Text)
                ' Recovery speaks three lines, while the round, the jackpot and the called winners
                ' come from the settings rather than from the file.
                Assert.Equal({"Host: ** 21 Hoster v1.03 by TalleTix **", "Host: Recovering the Game of 21... ", "Host: Recovery Successful!"}, Said())
                ' A recovered mid-game state allows the next round and blocks a fresh start.
                Assert.True(main.btnNextRound.Enabled)
                Assert.False(main.btnStartGame.Enabled)
                Click(main.btnDPWinners)
                Assert.Contains("Host: Bob", Said())
                Choose(main.JackpotToolStripMenuItem)
                Click(Forms.Form5.btnListDonators)
                ' Donators restored from the settings are listed from the jackpot form.
                Assert.Equal({"Host: The Jackpot Donators are... ", "Host: Ann", "Host: * End of List *"}, Said())
            End Sub)
    End Sub

    <Fact>
    Public Sub RecoverOnTheLastRoundOrWithoutABackup()
        Run(Sub()
                Settings.Rounds = 3
                ' The current round equals the round count, so this is the last round.
                Settings.currentRound = 3
                Dim main = MainWindow()
                Choose(main.RecoverToolStripMenuItem)
                ' With no backup file, recovery fails with a single error box whose caption is
                ' empty, and the window stays in its pre-game state.
                Assert.Single(Shown)
                Assert.StartsWith(": Error reading file.", Shown(0))
                Assert.True(main.btnStartGame.Enabled)
                Assert.False(main.btnListScores.Enabled)
                File.WriteAllLines("21.lbu", {"Ann|4|14|30|"})
                ' With a backup on the last round, the rows are restored but no further round is
                ' offered, while the score lists become available.
                Choose(main.RecoverToolStripMenuItem)
                Assert.Equal({"Ann|4|14|30"}, Rows(main.ListView1))
                Assert.False(main.btnNextRound.Enabled)
                Assert.True(main.btnListScores.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutBoxOpensFromHelpAndFromTheTrayIcon()
        Run(Sub()
                Dim main = MainWindow()
                Dim texts As New List(Of String)
                For Each item In {main.About21HosterToolStripMenuItem, main.About21ToolStripMenuItem}
                    ' The handler registered for Form2 reads the label text and presses OK,
                    ' closing the box before the next item is chosen.
                    WhenShown("Form2", Sub(about)
                                           texts.Add(CType(about, Hoster.Form2).lblAbout.Text)
                                           CType(about, Hoster.Form2).btnOK.PerformClick()
                                       End Sub)
                    Choose(item)
                Next
                Assert.Equal({"21 Hoster" & vbNewLine & "Version 1.03", "21 Hoster" & vbNewLine & "Version 1.03"}, texts)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksFromTheMenuTheTrayAndTheWindowAndSavesThePosition()
        Run(Sub()
                Dim main = MainWindow()
                main.Location = New Point(50, 60)
                ' Each No keeps the window open; both the menu item and the tray item ask first.
                Answer(DialogResult.No)
                Choose(main.ExitToolStripMenuItem)
                Answer(DialogResult.No)
                Choose(main.ExitToolStripMenuItem1)
                Assert.False(main.IsDisposed)
                Answer(DialogResult.Yes)
                ' Closing the window directly asks the same question, and Yes lets it close and
                ' saves its position.
                main.Close()
                Assert.Equal(Enumerable.Repeat("Exit 21 Hoster?: Are you sure you want to exit 21 Hoster?", 3), Shown)
                Assert.True(main.IsDisposed)
                Assert.Equal(New Point(50, 60), Settings.WindowPosition)
            End Sub)
    End Sub

    <Fact>
    Public Sub GameSettingsSaveAppliesAndKeepsThemCancelDoesNot()
        Run(Sub()
                Dim main = MainWindow()
                ' The handler changes all six values and saves them; each must reach the settings
                ' and the main window.
                WhenShown("Form3", Sub(window)
                                       Dim settingsWindow = CType(window, Hoster.Form3)
                                       settingsWindow.NumericUpDownRounds.Value = 10
                                       settingsWindow.NumericUpDownTalkDelay.Value = 0.5D
                                       settingsWindow.NumericUpDownTopPlayers.Value = 2
                                       settingsWindow.ComboBoxTimerEnabled.Text = "No"
                                       settingsWindow.ComboBoxAlwaysOnTop.Text = "No"
                                       settingsWindow.ComboBoxSayHowToPlay.Text = "No"
                                       settingsWindow.btnSaveGameSettings.PerformClick()
                                   End Sub)
                Choose(main.GameSettingsToolStripMenuItem)
                Assert.Equal({10, 2}, {Settings.Rounds, Settings.TopNumPlayers})
                Assert.Equal(0.5, Settings.TalkDelay)
                Assert.Equal({"No", "No", "No"}, {Settings.TimerEnabled, Settings.AlwaysOnTop, Settings.SayHowToPlay})
                Assert.Equal("10", main.lblRounds.Text)
                Assert.False(main.TopMost)
                ' A timer setting of No disables the time label.
                Assert.False(main.lblTime.Enabled)
                WhenShown("Form3", Sub(window)
                                       Dim settingsWindow = CType(window, Hoster.Form3)
                                       settingsWindow.NumericUpDownRounds.Value = 40
                                       ' Cancel drops the change to 40, so the rounds stay at 10.
                                       settingsWindow.btnCancelSettings.PerformClick()
                                   End Sub)
                Choose(main.GameSettingsToolStripMenuItem)
                Assert.Equal(10, Settings.Rounds)
                Assert.Equal("10", main.lblRounds.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub MacroSettingsSaveTheChosenMacroWithSymbolsAndItsTooltip()
        Run(Sub()
                Settings.MacroThree = "Old"
                Dim main = MainWindow()
                WhenShown("Form4", Sub(window)
                                       Dim macros = CType(window, Hoster.Form4)
                                       ' Choosing macro 3 loads its stored text into the editor.
                                       macros.NumericUpDownMacro.Value = 3
                                       Assert.Equal("Old", macros.RichTextBoxMacros.Text)
                                       macros.RichTextBoxMacros.Text = "Good luck"
                                       ' The face button appends "°" to the text before it is
                                       ' saved.
                                       Click(macros.btnFace2)
                                       macros.btnSaveMacro.PerformClick()
                                       macros.btnExitSettings.PerformClick()
                                   End Sub)
                Choose(main.MacroSettingsToolStripMenuItem)
                ' Saving updates the setting, the button's tooltip and what the button speaks.
                Assert.Equal("Good luck°", Settings.MacroThree)
                Assert.Equal("Good luck°", main.ToolTip1.GetToolTip(main.btnMacro3))
                Click(main.btnMacro3)
                Assert.Equal({"Host: Good luck°"}, Said())
            End Sub)
    End Sub

End Class
