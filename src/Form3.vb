''' <summary>
''' Edits the game's persisted options in a dialog. On load, it fills its controls from My.Settings.
''' Saving writes each value back to My.Settings, copies it into the shared variables the game
''' reads, and applies the timer and always-on-top choices to Form1 at once. Cancel closes without
''' writing anything.
''' </summary>
Public Class Form3

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnSaveGameSettings.Select()
        NumericUpDownRounds.Value = My.Settings.Rounds
        NumericUpDownTalkDelay.Value = My.Settings.TalkDelay
        NumericUpDownTopPlayers.Value = My.Settings.TopNumPlayers
        ComboBoxTimerEnabled.Text = My.Settings.TimerEnabled
        ComboBoxAlwaysOnTop.Text = My.Settings.AlwaysOnTop
        ComboBoxSayHowToPlay.Text = My.Settings.SayHowToPlay
    End Sub

    Private Sub btnSaveGameSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveGameSettings.Click
        My.Settings.Rounds = NumericUpDownRounds.Value
        numRounds = NumericUpDownRounds.Value
        Form1.lblRounds.Text = numRounds

        My.Settings.TalkDelay = NumericUpDownTalkDelay.Value
        TalkDelay = NumericUpDownTalkDelay.Value

        My.Settings.TopNumPlayers = NumericUpDownTopPlayers.Value
        TopNumPlayers = NumericUpDownTopPlayers.Value

        My.Settings.TimerEnabled = ComboBoxTimerEnabled.Text
        ' Only "Yes" and "No" change Form1; any other text is still stored, but Form1's timer
        ' labels stay as they were.
        If ComboBoxTimerEnabled.Text = "Yes" Then
            Form1.lblTimer.Enabled = True
            Form1.lblTime.Enabled = True
        ElseIf ComboBoxTimerEnabled.Text = "No" Then
            Form1.lblTimer.Enabled = False
            Form1.lblTime.Enabled = False
            ' Turning the timer off also stops Timer1 and resets the shown time to 0.
            Form1.Timer1.Enabled = False
            Form1.lblTime.Text = 0
        End If

        My.Settings.AlwaysOnTop = ComboBoxAlwaysOnTop.Text
        My.Settings.SayHowToPlay = ComboBoxSayHowToPlay.Text
        If ComboBoxAlwaysOnTop.Text = "Yes" Then
            Form1.TopMost = True
            Form1.AlwaysOnTopToolStripMenuItem.Checked = True
        ElseIf ComboBoxAlwaysOnTop.Text = "No" Then
            Form1.TopMost = False
            Form1.AlwaysOnTopToolStripMenuItem.Checked = False
        End If

        ' Without Save, the new values last only for this session.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub btnCancelSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSettings.Click
        Me.Close()
    End Sub
End Class
