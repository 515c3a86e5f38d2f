Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports System.Threading


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*****************************************************************************************
    '               Form1_Load - Load Sub for Form 1
    '               Starts Dapi interface with Virtual Zone
    '               Loads the general settings for game
    '*****************************************************************************************
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim msgBoxText As String
        Dim msgBoxTitle As String
        Dim result As DialogResult
        Dim dProduct As String

        dProduct = "ProgramName"
        DapiStart(dProduct)

        'Check if Virtual Zone is available
        If DapiIsVZThere Then
            'Checking is passed, starting program 


            'Assign tooltips needed for macro buttons - Macros Set in Settings
            ToolTip1.SetToolTip(btnMacro1, My.Settings.MacroOne)
            ToolTip1.SetToolTip(btnMacro2, My.Settings.MacroTwo)
            ToolTip1.SetToolTip(btnMacro3, My.Settings.MacroThree)
            ToolTip1.SetToolTip(btnMacro4, My.Settings.MacroFour)
            ToolTip1.SetToolTip(btnMacro5, My.Settings.MacroFive)
            ToolTip1.SetToolTip(btnMacro6, My.Settings.MacroSix)
            ToolTip1.SetToolTip(btnMacro7, My.Settings.MacroSeven)
            ToolTip1.SetToolTip(btnMacro8, My.Settings.MacroEight)


            'Load Last Settings Saved and Restore Form
            Form3.NumericUpDownRounds.Value = My.Settings.Rounds
            numRounds = My.Settings.Rounds
            lblRounds.Text = numRounds

            Form3.NumericUpDownTalkDelay.Value = My.Settings.TalkDelay
            TalkDelay = My.Settings.TalkDelay

            ESPDelay = My.Settings.ESPDelay

            Form3.ComboBoxTimerEnabled.Text = My.Settings.TimerEnabled
            Form3.ComboBoxAlwaysOnTop.Text = My.Settings.AlwaysOnTop
            Form3.ComboBoxSayHowToPlay.Text = My.Settings.SayHowToPlay

            Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal

            listDonators = My.Settings.JackpotDonators
            ' Jackpot and tiebreaker menus stay disabled until a game is started.
            JackpotToolStripMenuItem.Enabled = False

            TiebreakerToolStripMenuItem.Enabled = False

            ' Restores the position saved when the form last closed.
            Me.Location = My.Settings.WindowPosition

            ' Values other than "Yes" or "No" leave TopMost and the menu check at their designer
            ' defaults.
            If My.Settings.AlwaysOnTop = "Yes" Then
                Me.TopMost = True
                AlwaysOnTopToolStripMenuItem.Checked = True
            ElseIf My.Settings.AlwaysOnTop = "No" Then
                Me.TopMost = False
                AlwaysOnTopToolStripMenuItem.Checked = False
            End If

            'Set standard buttons before game
            btnStartGame.Enabled = True
            btnStartGame.Select()
            btnNextRound.Enabled = False
            btnCallforNumbers.Enabled = False
            btnGetNumbers.Enabled = False
            btnSayMissing.Enabled = False
            btnDrawNumber.Enabled = False
            btnDPCaller.Enabled = False
            btnDPWinners.Enabled = False
            btnListScores.Enabled = False
            btnListPlayers.Enabled = False

            'Set Standard menu item before game
            RecoverToolStripMenuItem.Enabled = True

            'Set listview items to 0
            ListView1.Columns(0).Text = "Players " & ListView1.Items.Count

            ' The timer labels follow the same rule. Any value other than "Yes" or "No" leaves
            ' them as designed.
            If My.Settings.TimerEnabled = "Yes" Then
                lblTime.Text = 0
                lblTime.Enabled = True
                lblTimer.Enabled = True
            End If
            If My.Settings.TimerEnabled = "No" Then
                lblTime.Text = 0
                lblTime.Enabled = False
                lblTimer.Enabled = False
            End If

        Else
            'World Client not running so display error message
            msgBoxText = "World Client is not running!"
            msgBoxTitle = "World Client not found!"

            result = MessageBox.Show(msgBoxText, msgBoxTitle, MessageBoxButtons.OK,
            MessageBoxIcon.Exclamation)
            'Set flag for close evemt not to prompt exit
            WorldNotFound = True
            'Close Form
            Me.Close()
        End If

    End Sub

    '*****************************************************************************************
    '               Form1_FormClosing - Closing Sub for Form 1
    '               Prompts a question about leaving
    '*****************************************************************************************
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msgBoxText As String
        Dim msgBoxTitle As String
        Dim result As DialogResult


        'Check if Form Load didn't trigger the event due to missing World Client
        If WorldNotFound = True Then
            'Skip Exit Question
            'Exit this Sub the quickest way
            Exit Sub
        End If

        ' Saved before the question is asked, so the position is kept even if the exit is
        ' cancelled.
        My.Settings.WindowPosition = Me.Location
        My.Settings.Save()

        msgBoxText = "Are you sure you want to exit 21 Hoster?"
        msgBoxTitle = "Exit 21 Hoster?"

        '*********************************************************************
        '            Question when Hoster wants to exit
        '*********************************************************************
        result = MessageBox.Show(msgBoxText, msgBoxTitle, MessageBoxButtons.YesNo,
        MessageBoxIcon.Question)
        ' Cancelling leaves the form open and the Dapi interface running.
        If result = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            'Exit as Normal
            'Stop Dapi interface
            DapiStop()
            'Dispose of Tray Icon
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()
            'Dispose of Form
            Me.Dispose()
        End If


    End Sub

    '*****************************************************************************************
    '              ExitToolStripMenuItem_Click - Tools Menu - Exit Item
    '              Close Form and Exit
    '*****************************************************************************************
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    '*****************************************************************************************
    '        ExitToolStripMenuItem1_Click - Notify Icon Context Menu - Exit Item
    '        Close Form and Exit
    '*****************************************************************************************
    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click

        Me.Close()

    End Sub


    '*****************************************************************************************
    '           AlwaysOnTopToolStripMenuItem_Click - Tools Menu - AlwaysOnTop Item
    '           Toggles Form Always on Top of other Windows
    '*****************************************************************************************
    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        'Check if Always on Top is currently on and toggle it 
        If AlwaysOnTopToolStripMenuItem.Checked = False Then
            ' The toggle is saved immediately, so the next start restores it in Form1_Load.
            AlwaysOnTopToolStripMenuItem.Checked = True
            Me.TopMost = True
            My.Settings.AlwaysOnTop = "Yes"
            My.Settings.Save()
        Else
            AlwaysOnTopToolStripMenuItem.Checked = False
            Me.TopMost = False
            My.Settings.AlwaysOnTop = "No"
            My.Settings.Save()
        End If

    End Sub

    '*****************************************************************************************
    '               btnStartGame_MouseClick - Button - StartGame
    '               Sends Intro, Sets Variables for a Fresh Game
    '*****************************************************************************************
    Private Sub btnStartGame_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStartGame.MouseClick
        'Variables
        Dim Message As String
        Dim Start As Integer
        Dim parts As String()
        Dim temp As String
        Dim found As Integer
        Dim hostFound As Boolean
        Dim hostName As String

        ' Delays are re-read from settings on each action, so changes in the settings form apply
        ' without a restart.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        'Set Start of Game Buttons
        btnStartGame.Enabled = False
        btnNextRound.Enabled = True
        btnNextRound.Select()
        btnCallforNumbers.Enabled = False
        btnGetNumbers.Enabled = False
        btnSayMissing.Enabled = False
        btnDrawNumber.Enabled = False
        btnDPCaller.Enabled = True
        btnDPWinners.Enabled = True
        btnListScores.Enabled = True
        btnListPlayers.Enabled = True


        'Disable Recover Menu
        RecoverToolStripMenuItem.Enabled = False

        'Re Set Current Round to 0 for new game
        My.Settings.currentRound = 0
        'Also reset dpwinners list
        dpWinnerList.clear()
        My.Settings.DPWinners = dpWinnerList

        'Enable Jackpot Menu Item
        JackpotToolStripMenuItem.Enabled = True

        'Enable Tiebreaker Menu Items
        TiebreakerToolStripMenuItem.Enabled = True

        'Reset Jackpot Values
        My.Settings.JackpotTotal = 0
        'Clear Jackpot Donator List
        My.Settings.JackpotDonators.Clear()
        My.Settings.Save()

        'Update Jackpot Form with reset values
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal

        'Update Global JackpotDonator List from Settings
        listDonators = My.Settings.JackpotDonators

        'Greeting Message
        Message = "** 21 Hoster v1.03 by Bluefinch **"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "** Welcome to the Game of 21 **"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)

        'Clear VZ Text Window
        Message = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(Message, Len(Message), 5000)

        'Loop to find slogan and capture hoster name
        For Start = RichTextBox1.Lines.Length - 1 To 0 Step -1
            temp = RichTextBox1.Lines(Start)
            ' This text must match the greeting spoken above, or no host name is captured and the
            ' HostName setting keeps its old value.
            found = temp.IndexOf("** Welcome to the Game of 21 **")
            If found <> -1 Then
                parts = temp.Split(":")
                ' The host name is everything before the first colon of the greeting line.
                hostName = parts(0)
                My.Settings.HostName = hostName
                My.Settings.Save()
                Message = "Your Host is " & hostName
                DapiSpeak(Message, 5000)
                Delay(TalkDelay)
                ' Only the newest greeting line is used.
                hostFound = True
                Exit For

            End If
        Next


        ' The rules are spoken at game start only when this setting is "Yes". The Tools menu item
        ' can say them at any time.
        If My.Settings.SayHowToPlay = "Yes" Then
            'How to Play Message
            Message = "** How to Play **"
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "When I ask for a number, please send me a number from 1 to 20 in ESP."
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "The hoster will then randomly draw a number from 1 to 21."
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "If this number and your number added together are under or equal to 21, you win."
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "The amount of points you get in a round is the sum of your number plus the"
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "number the hoster has drawn, unless you bust (get over 21) then you get nothing."
            DapiSpeak(Message, 5000)
            Delay(TalkDelay)
            Message = "Good Luck Everyone ´"
            DapiSpeak(Message, 5000)
        End If


    End Sub

    '*****************************************************************************************
    '            SayHowToPlayToolStripMenuItem_Click - Tools Menu - Say How to Play
    '            Sends Out How to Play Message
    '*****************************************************************************************
    Private Sub SayHowToPlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SayHowToPlayToolStripMenuItem.Click
        Dim Message As String

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        'How to Play Message
        Message = "** How to Play **"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "When I ask for a number, please send me a number from 1 to 20 in ESP."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "The hoster will then randomly draw a number from 1 to 21."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "If this number and your number added together are under or equal to 21, you win."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "The amount of points you get in a round is the sum of your number plus the"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "number the hoster has drawn, unless you bust (get over 21) then you get nothing."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "Good Luck Everyone and Get Ready to Play 21... "
        DapiSpeak(Message, 5000)


    End Sub

    '*****************************************************************************************
    '            btnNextRound_MouseClick - Button - Start Next Round
    '            Increases Round Number, :Calls for Numbers
    '*****************************************************************************************
    Private Sub btnNextRound_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNextRound.MouseClick
        Dim Start As Integer
        Dim item As ListViewItem
        Dim Message As String

        'Reset Score Table Data
        For Start = 0 To ListView1.Items.Count - 1
            ' Same reset as in Get Numbers, so numbers from the last round never carry into this
            ' one.
            item = ListView1.Items.Item(Start)
            'Clear False Numbers
            item.SubItems(1).Text = ""
            item.SubItems(2).Text = "0"
        Next

        'Reset Timer to 0
        lblTime.Text = 0

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        'Increase Round Number
        eachRound = lblRound.Text + 1
        lblRound.Text = eachRound

        'Save Current Round
        My.Settings.currentRound = eachRound
        ' Saved at once so the current round survives a restart.
        My.Settings.Save()

        'Set Number of Rounds Label
        numRounds = My.Settings.Rounds
        lblRounds.Text = numRounds

        'Calls for numbers
        btnNextRound.Enabled = False
        btnNextRound.Text = "Next Round"
        btnCallforNumbers.Enabled = False
        btnGetNumbers.Enabled = True

        Message = "** Starting Round " & eachRound & " of " & numRounds & " **"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "** Get Ready to Play 21... **"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "***"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "Please send a number from 1 to 20 to me in ESP."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "Only your last number submitted will count."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)

        'Check if timer is used and if use it
        If My.Settings.TimerEnabled = "Yes" Then
            Timer1.Start()
        End If

    End Sub


    '*****************************************************************************************
    '            btnCallforNumbers_MouseClick() - Button - Call for Numbers
    '            Calls for Numbers from Players (Second Call)
    '*****************************************************************************************
    Private Sub btnCallforNumbers_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCallforNumbers.MouseClick
        Dim Message As String

        btnCallforNumbers.Enabled = False
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay


        'Calls for numbers
        btnGetNumbers.Select()

        Message = "Please send a number from 1 to 20 to me in ESP."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        Message = "Only your last number submitted will count."
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)


    End Sub

    '*****************************************************************************************
    '          About21HosterToolStripMenuItem_Click - Tools Menu - About Window
    '          Opens About Form in Modal Way
    '*****************************************************************************************
    Private Sub About21HosterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About21HosterToolStripMenuItem.Click

        Form2.ShowDialog()

    End Sub

    '*****************************************************************************************
    '          About21ToolStripMenuItem_Click - Notify Icon Context Menu - About Window
    '          Opens About Form in Modal Way
    '*****************************************************************************************
    Private Sub About21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About21ToolStripMenuItem.Click

        Form2.ShowDialog()

    End Sub

    '*****************************************************************************************
    '           GameSettingsToolStripMenuItem_Click - Tools Menu - Settings Window
    '           Opens Settings Form in Modal Way
    '*****************************************************************************************
    Private Sub GameSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GameSettingsToolStripMenuItem.Click

        Form3.ShowDialog()

    End Sub


    '*****************************************************************************************
    '            btnGetNumbers_MouseClick - Button - Get Numbers
    '            Gets All Numbers Sent to Hoster
    '*****************************************************************************************
    Private Sub btnGetNumbers_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGetNumbers.MouseClick
        Dim Start As Integer
        Dim Begin As Integer
        Dim Message As String
        Dim temp As String
        Dim NumHold() As String
        Dim chatLine As String
        Dim item As ListViewItem
        Dim playerName As String
        Dim newNumber As Integer
        Dim item2 As ListViewItem
        Dim add(3) As String

        btnCallforNumbers.Enabled = True
        ' Select is called twice, so focus ends on Say Missing.
        btnCallforNumbers.Select()
        btnSayMissing.Enabled = True
        btnSayMissing.Select()

        'Get ESP to hoster players and filer then add to listview
        TalkDelay = My.Settings.TalkDelay

        'Clear last speak line from VZ Window
        Message = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(Message, Len(Message), 5000)

        'Reset Score Table Data
        For Start = 0 To ListView1.Items.Count - 1
            ' Clearing column 1 marks everyone as not yet sent, which is what Say Missing and the
            ' ESP reminder test for.
            item = ListView1.Items.Item(Start)
            'Clear False Numbers
            item.SubItems(1).Text = ""
            item.SubItems(2).Text = "0"
        Next

        'Find latest call for numbers to keep from geting numbers from
        'previous rounds. Catches faster on false numbers.
        Begin = RichTextBox1.Lines.Count
        For Start = RichTextBox1.Lines.Count - 1 To 0 Step -1
            temp = RichTextBox1.Lines(Start)
            ' This text must stay identical to the line spoken at the start of each round, or the
            ' scan falls back to reading every line.
            If temp.Contains("** Get Ready to Play 21... **") Then
                Exit For
            Else
                Begin = Begin - 1
            End If
        Next

        'Loop through text window searching for ESP numbers sent to hoster
        For Start = Begin To RichTextBox1.Lines.Count - 1
            chatLine = RichTextBox1.Lines(Start)
            If chatLine.Contains("ESP from") Then
                ' Only the text between the first and second colon is read as the number.
                NumHold = RichTextBox1.Lines(Start).Split(":")
                '  Catch false numbers
                If IsNumeric(NumHold(1).Trim) Then

                    ' CInt rounds numeric text that is not whole, so "7.6" counts as 8. Whole
                    ' values outside 1 to 20 pass IsNumeric but are not stored below; one too
                    ' large for an Integer counts as 0.
                    newNumber = EspNumber(NumHold(1).Trim)
                    ' Drops nine characters, the length of "ESP from ", so a line starting with
                    ' that prefix leaves just the sender's name.
                    playerName = NumHold(0).Substring(9)

                    ' Matches the first column only, against the whole name rather than a prefix.
                    item2 = If(ListView1.Items.Count = 0, Nothing, ListView1.FindItemWithText(playerName, False, 0, False))
                    'Check if no player exists and then add to ListView
                    'Else statement sets and confirms value is set
                    If item2 Is Nothing Then
                        'Player Doesn't Exist
                        'Write Info to Listview


                        add(0) = "" 'player name
                        add(1) = "" 'round number
                        add(2) = "" 'total score
                        add(3) = "" 'all rounds scores
                        Dim item3 As New ListViewItem(add)
                        ListView1.Items.Add(item3)

                        'Set Player Name
                        item3.SubItems(0).Text = playerName
                        'Set Total Score
                        item3.SubItems(2).Text = "0"
                        'If All Rounds Score is empty for some reason add 0
                        If item3.SubItems(3).Text = "" Then item3.SubItems(3).Text = "0"

                        'Set Round Number Player
                        If newNumber >= 1 And newNumber <= 20 Then
                            ' A new sender with an out-of-range number is still added, with an
                            ' empty number, so they are reported as missing.
                            item3.SubItems(1).Text = newNumber
                        End If
                    Else
                        'Player Exists
                        If newNumber >= 1 And newNumber <= 20 Then
                            ' Lines are read oldest to newest, so a later valid number replaces an
                            ' earlier one. This is what the spoken "last number counts" rule
                            ' relies on.
                            item2.SubItems(1).Text = newNumber
                        End If

                    End If
                End If

            End If
        Next

        'Sort ListView
        ListView1.Sort()

        'Update LV Player Total
        ListView1.Columns(0).Text = "Players " & ListView1.Items.Count

        'Save info to 21.lbu file
        Try
            ' Recreated on every Get Numbers, in the working directory, replacing the previous
            ' backup.
            Dim fileWriter As StreamWriter = File.CreateText("21.lbu")
            For Start = 0 To ListView1.Items.Count - 1
                item = ListView1.Items.Item(Start)
                fileWriter.WriteLine(item.SubItems(0).Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text & "|" & item.SubItems(3).Text & "|")

            Next
            fileWriter.Close()

        Catch ex As Exception
            ' A write failure is only shown. The game state in the ListView is not affected.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    '*****************************************************************************************
    '            btnSayMissing - Button - Say Missing Players
    '            Says Who Is Missing in Round
    '*****************************************************************************************
    Private Sub btnSayMissing_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSayMissing.MouseClick
        Dim Message As String
        Dim count As Integer
        Dim counter As Boolean
        Dim playerNumber As String
        Dim item As ListViewItem

        'Playeres Who Haven't Sent Numbers
        Call GetNumber()
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay


        btnDrawNumber.Enabled = True
        btnDrawNumber.Select()
        Message = "* The Following Players Have Not Submitted a Number *"
        DapiSpeak(Message, 5000)
        Delay(TalkDelay)
        'Using counter so we can tell how many players have sent in numbers
        counter = True

        '*****************************************
        '       Get Playre Names and Say Them
        '*****************************************
        'Fill dynamic array with missing players
        For count = 0 To ListView1.Items.Count - 1
            item = ListView1.Items.Item(count)
            playerNumber = item.SubItems(1).Text
            If playerNumber = "" Then
                'Used to tell whether Players haven't sent in numbers
                counter = False
                'Send Missing Player Names in ESP
                DapiSpeak(item.SubItems(0).Text, 5000)
                Delay(TalkDelay)
            End If

        Next
        ''Confirm someone needs to send in a number or not
        If counter = False Then
            Message = "* Please Submit a Number to Play This Round *"
            DapiSpeak(Message, 5000)
        Else
            Message = "* Check OK *"
            DapiSpeak(Message, 5000)
            'Disable btnSayMissing
            btnSayMissing.Enabled = False
        End If

    End Sub

    '*****************************************************************************************
    '     ESPToSendaNumberToolStripMenuItem_Click - Menu - ESP to Send a Number
    '     Shortcut to send message from hoster
    '*****************************************************************************************
    Private Sub ESPToSendaNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ESPToSendaNumberToolStripMenuItem.Click
        Dim sendMessage As String
        Dim count As Integer

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        For count = 0 To ListView1.Items.Count - 1
            ' Uses the same empty-number test as Say Missing, but sends each reminder privately by
            ' ESP instead of speaking it.
            If ListView1.Items(count).SubItems(1).Text = "" Then
                sendMessage = "Please Send in Your Number Now!"
                DapiESP(ListView1.Items(count).SubItems(0).Text, sendMessage, 5000)
                Delay(TalkDelay)
            End If
        Next


    End Sub

End Class
