''' <summary>
''' Checks program start-up and the Start Game command: saved settings are restored into the main
''' window and its helper forms, a missing chat log file makes the program warn and close, and Start
''' Game speaks the greeting, stores the host name and clears the previous game.
''' </summary>
Public Class StartTests
    Inherits HosterTest

    <Fact>
    Public Sub StartUpRestoresTheSavedSettings()
        Run(Sub()
                Settings.Rounds = 10
                Settings.AlwaysOnTop = "No"
                Settings.MacroOne = "Hello all"
                Settings.JackpotTotal = 500
                Settings.WindowPosition = New Point(30, 40)
                Dim main = MainWindow()
                Assert.Equal("10", main.lblRounds.Text)
                ' TalkDelay and TimerEnabled are not set here, so these values come from the
                ' settings as stored, and a timer setting of Yes enables the time label.
                Assert.Equal(0.3D, Forms.Form3.NumericUpDownTalkDelay.Value)
                Assert.Equal("Yes", Forms.Form3.ComboBoxTimerEnabled.Text)
                Assert.True(main.lblTime.Enabled)
                Assert.False(main.TopMost)
                Assert.False(main.AlwaysOnTopToolStripMenuItem.Checked)
                ' A macro's text becomes the tooltip of its button, and the jackpot total lands in
                ' the jackpot form.
                Assert.Equal("Hello all", main.ToolTip1.GetToolTip(main.btnMacro1))
                Assert.Equal("500", Forms.Form5.TextBoxTotalJackpotAmount.Text)
                Assert.Equal(New Point(30, 40), main.Location)
            End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheWorldClientTheProgramWarnsAndClosesWithoutTheExitQuestion()
        Run(Sub()
                ' Without the chat log file, start-up treats the chat client as not running.
                File.Delete("vzchat.txt")
                Dim main = MainWindow()
                ' DoEvents processes pending messages so the close can finish; only the warning is
                ' shown, with no exit question.
                Application.DoEvents()
                Assert.Equal({"World Client not found!: World Client is not running!"}, Shown)
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartGameSpeaksTheGreetingAndStoresTheHostName()
        Run(Sub()
                ' With no stored host name, Start Game stores "Host", the name it uses in the
                ' greeting.
                Settings.HostName = ""
                Dim main = MainWindow()
                Click(main.btnStartGame)
                Dim spoken = Said()
                Assert.Equal("Host: ** Welcome to the Game of 21 **", spoken(1))
                Assert.Contains("Host: Your Host is Host", spoken)
                Assert.Equal("Host", Settings.HostName)
                Assert.Contains("Host: ** How to Play **", spoken)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartGameResetsTheLastGameAndSaysTheRulesOnlyWhenSet()
        Run(Sub()
                Settings.SayHowToPlay = "No"
                Settings.currentRound = 5
                Settings.JackpotTotal = 300
                ' These are leftovers from a previous game; Start Game must zero the round and the
                ' jackpot and empty both lists.
                Settings.JackpotDonators.Add("Ann")
                Settings.DPWinners = New ArrayList From {"Bob|"}
                Dim main = MainWindow()
                Click(main.btnStartGame)
                Assert.DoesNotContain("Host: ** How to Play **", Said())
                Assert.Equal(0, Settings.currentRound)
                Assert.Equal(0, Settings.JackpotTotal)
                Assert.Empty(Settings.JackpotDonators)
                Assert.Empty(Settings.DPWinners)
            End Sub)
    End Sub

    <Fact>
    Public Sub SayHowToPlaySpeaksTheRules()
        Run(Sub()
                Dim main = MainWindow()
                Choose(main.SayHowToPlayToolStripMenuItem)
                Dim spoken = Said()
                Assert.Equal("Host: ** How to Play **", spoken.First())
                ' The rules are seven spoken lines, starting with the heading.
                Assert.Equal(7, spoken.Count)
            End Sub)
    End Sub

End Class
