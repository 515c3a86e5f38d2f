Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Threading
Imports Microsoft.Win32
Imports System.ComponentModel
Partial Public Class Form1


    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MacroSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SayHowToPlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.JackpotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiebreakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.About21HosterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletePlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ESPPlayerToSendANumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddPlayerToTiebreakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblRounds = New System.Windows.Forms.Label()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.btnMacro4 = New System.Windows.Forms.Button()
        Me.btnMacro2 = New System.Windows.Forms.Button()
        Me.btnMacro3 = New System.Windows.Forms.Button()
        Me.btnMacro1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnListPlayers = New System.Windows.Forms.Button()
        Me.btnListScores = New System.Windows.Forms.Button()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ListTopWinnersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListTopAndDPWinnersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddMonthlyScoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListMonthlyScoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMonthlyScoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDPWinners = New System.Windows.Forms.Button()
        Me.btnDrawNumber = New System.Windows.Forms.Button()
        Me.btnSayMissing = New System.Windows.Forms.Button()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ESPToSendaNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnGetNumbers = New System.Windows.Forms.Button()
        Me.btnCallforNumbers = New System.Windows.Forms.Button()
        Me.btnNextRound = New System.Windows.Forms.Button()
        Me.btnDPCaller = New System.Windows.Forms.Button()
        Me.btnStartGame = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btnMacro8 = New System.Windows.Forms.Button()
        Me.btnMacro6 = New System.Windows.Forms.Button()
        Me.btnMacro7 = New System.Windows.Forms.Button()
        Me.btnMacro5 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.About21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListRoundPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(239, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecoverToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RecoverToolStripMenuItem
        '
        Me.RecoverToolStripMenuItem.Name = "RecoverToolStripMenuItem"
        Me.RecoverToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.RecoverToolStripMenuItem.Text = "Recover"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(113, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlwaysOnTopToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'AlwaysOnTopToolStripMenuItem
        '
        Me.AlwaysOnTopToolStripMenuItem.Name = "AlwaysOnTopToolStripMenuItem"
        Me.AlwaysOnTopToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AlwaysOnTopToolStripMenuItem.Text = "Always on Top"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameSettingsToolStripMenuItem, Me.MacroSettingsToolStripMenuItem, Me.ToolStripSeparator3, Me.SayHowToPlayToolStripMenuItem, Me.ToolStripSeparator4, Me.JackpotToolStripMenuItem, Me.TiebreakerToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'GameSettingsToolStripMenuItem
        '
        Me.GameSettingsToolStripMenuItem.Name = "GameSettingsToolStripMenuItem"
        Me.GameSettingsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.GameSettingsToolStripMenuItem.Text = "Game Settings..."
        '
        'MacroSettingsToolStripMenuItem
        '
        Me.MacroSettingsToolStripMenuItem.Name = "MacroSettingsToolStripMenuItem"
        Me.MacroSettingsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.MacroSettingsToolStripMenuItem.Text = "Macro Settings..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(159, 6)
        '
        'SayHowToPlayToolStripMenuItem
        '
        Me.SayHowToPlayToolStripMenuItem.Name = "SayHowToPlayToolStripMenuItem"
        Me.SayHowToPlayToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SayHowToPlayToolStripMenuItem.Text = "Say How to Play"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(159, 6)
        '
        'JackpotToolStripMenuItem
        '
        Me.JackpotToolStripMenuItem.Name = "JackpotToolStripMenuItem"
        Me.JackpotToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.JackpotToolStripMenuItem.Text = "Jackpot..."
        '
        'TiebreakerToolStripMenuItem
        '
        Me.TiebreakerToolStripMenuItem.Name = "TiebreakerToolStripMenuItem"
        Me.TiebreakerToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TiebreakerToolStripMenuItem.Text = "Tiebreaker..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.About21HosterToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'About21HosterToolStripMenuItem
        '
        Me.About21HosterToolStripMenuItem.Name = "About21HosterToolStripMenuItem"
        Me.About21HosterToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.About21HosterToolStripMenuItem.Text = "About 21 Hoster..."
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 24)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(239, 146)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 0
        Me.ListView1.TabStop = False
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Players"
        Me.ColumnHeader1.Width = 109
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "# Sent"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 57
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "RPoints"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Points"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 55
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletePlayerToolStripMenuItem, Me.ToolStripSeparator6, Me.ESPPlayerToSendANumberToolStripMenuItem, Me.ToolStripSeparator7, Me.AddPlayerToTiebreakerToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(228, 82)
        '
        'DeletePlayerToolStripMenuItem
        '
        Me.DeletePlayerToolStripMenuItem.Name = "DeletePlayerToolStripMenuItem"
        Me.DeletePlayerToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DeletePlayerToolStripMenuItem.Text = "Delete Player"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(224, 6)
        '
        'ESPPlayerToSendANumberToolStripMenuItem
        '
        Me.ESPPlayerToSendANumberToolStripMenuItem.Name = "ESPPlayerToSendANumberToolStripMenuItem"
        Me.ESPPlayerToSendANumberToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ESPPlayerToSendANumberToolStripMenuItem.Text = "ESP Player to Send a Number"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(224, 6)
        '
        'AddPlayerToTiebreakerToolStripMenuItem
        '
        Me.AddPlayerToTiebreakerToolStripMenuItem.Name = "AddPlayerToTiebreakerToolStripMenuItem"
        Me.AddPlayerToTiebreakerToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.AddPlayerToTiebreakerToolStripMenuItem.Text = "Add Player to Tiebreaker"
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTime.Location = New System.Drawing.Point(198, 367)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(21, 15)
        Me.lblTime.TabIndex = 153
        Me.lblTime.Text = "0"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRounds
        '
        Me.lblRounds.BackColor = System.Drawing.SystemColors.Window
        Me.lblRounds.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRounds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRounds.Location = New System.Drawing.Point(89, 367)
        Me.lblRounds.Name = "lblRounds"
        Me.lblRounds.Size = New System.Drawing.Size(21, 15)
        Me.lblRounds.TabIndex = 155
        Me.lblRounds.Text = "25"
        Me.lblRounds.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRound
        '
        Me.lblRound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRound.BackColor = System.Drawing.SystemColors.Window
        Me.lblRound.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRound.Location = New System.Drawing.Point(52, 367)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.Size = New System.Drawing.Size(21, 15)
        Me.lblRound.TabIndex = 156
        Me.lblRound.Text = "0"
        Me.lblRound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 367)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 154
        Me.Label5.Text = "of"
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(166, 367)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(33, 13)
        Me.lblTimer.TabIndex = 152
        Me.lblTimer.Text = "Timer"
        '
        'btnMacro4
        '
        Me.btnMacro4.Location = New System.Drawing.Point(197, 300)
        Me.btnMacro4.Name = "btnMacro4"
        Me.btnMacro4.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro4.TabIndex = 14
        Me.btnMacro4.Text = "4"
        Me.btnMacro4.UseVisualStyleBackColor = True
        '
        'btnMacro2
        '
        Me.btnMacro2.Location = New System.Drawing.Point(149, 300)
        Me.btnMacro2.Name = "btnMacro2"
        Me.btnMacro2.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro2.TabIndex = 12
        Me.btnMacro2.Text = "2"
        Me.btnMacro2.UseVisualStyleBackColor = True
        '
        'btnMacro3
        '
        Me.btnMacro3.Location = New System.Drawing.Point(173, 300)
        Me.btnMacro3.Name = "btnMacro3"
        Me.btnMacro3.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro3.TabIndex = 13
        Me.btnMacro3.Text = "3"
        Me.btnMacro3.UseVisualStyleBackColor = True
        '
        'btnMacro1
        '
        Me.btnMacro1.Location = New System.Drawing.Point(125, 300)
        Me.btnMacro1.Name = "btnMacro1"
        Me.btnMacro1.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro1.TabIndex = 11
        Me.btnMacro1.Text = "1"
        Me.btnMacro1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 367)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "Round"
        '
        'btnListPlayers
        '
        Me.btnListPlayers.Location = New System.Drawing.Point(125, 271)
        Me.btnListPlayers.Name = "btnListPlayers"
        Me.btnListPlayers.Size = New System.Drawing.Size(95, 23)
        Me.btnListPlayers.TabIndex = 10
        Me.btnListPlayers.Text = "List Players"
        Me.btnListPlayers.UseVisualStyleBackColor = True
        '
        'btnListScores
        '
        Me.btnListScores.ContextMenuStrip = Me.ContextMenuStrip2
        Me.btnListScores.Location = New System.Drawing.Point(125, 242)
        Me.btnListScores.Name = "btnListScores"
        Me.btnListScores.Size = New System.Drawing.Size(95, 23)
        Me.btnListScores.TabIndex = 9
        Me.btnListScores.Text = "List Scores"
        Me.btnListScores.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListTopWinnersToolStripMenuItem, Me.ListTopAndDPWinnersToolStripMenuItem, Me.ListRoundPointsToolStripMenuItem, Me.ToolStripSeparator2, Me.AddMonthlyScoresToolStripMenuItem, Me.ListMonthlyScoresToolStripMenuItem, Me.DeleteMonthlyScoresToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(204, 164)
        '
        'ListTopWinnersToolStripMenuItem
        '
        Me.ListTopWinnersToolStripMenuItem.Name = "ListTopWinnersToolStripMenuItem"
        Me.ListTopWinnersToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListTopWinnersToolStripMenuItem.Text = "List Top Winners"
        '
        'ListTopAndDPWinnersToolStripMenuItem
        '
        Me.ListTopAndDPWinnersToolStripMenuItem.Name = "ListTopAndDPWinnersToolStripMenuItem"
        Me.ListTopAndDPWinnersToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListTopAndDPWinnersToolStripMenuItem.Text = "List Top and DP Winners"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(200, 6)
        '
        'AddMonthlyScoresToolStripMenuItem
        '
        Me.AddMonthlyScoresToolStripMenuItem.Name = "AddMonthlyScoresToolStripMenuItem"
        Me.AddMonthlyScoresToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AddMonthlyScoresToolStripMenuItem.Text = "Add Monthly Scores"
        '
        'ListMonthlyScoresToolStripMenuItem
        '
        Me.ListMonthlyScoresToolStripMenuItem.Name = "ListMonthlyScoresToolStripMenuItem"
        Me.ListMonthlyScoresToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListMonthlyScoresToolStripMenuItem.Text = "List Monthly Scores"
        '
        'DeleteMonthlyScoresToolStripMenuItem
        '
        Me.DeleteMonthlyScoresToolStripMenuItem.Name = "DeleteMonthlyScoresToolStripMenuItem"
        Me.DeleteMonthlyScoresToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DeleteMonthlyScoresToolStripMenuItem.Text = "Delete Monthly Scores"
        '
        'btnDPWinners
        '
        Me.btnDPWinners.Location = New System.Drawing.Point(125, 213)
        Me.btnDPWinners.Name = "btnDPWinners"
        Me.btnDPWinners.Size = New System.Drawing.Size(95, 23)
        Me.btnDPWinners.TabIndex = 8
        Me.btnDPWinners.Text = "DP Winners"
        Me.btnDPWinners.UseVisualStyleBackColor = True
        '
        'btnDrawNumber
        '
        Me.btnDrawNumber.Location = New System.Drawing.Point(17, 329)
        Me.btnDrawNumber.Name = "btnDrawNumber"
        Me.btnDrawNumber.Size = New System.Drawing.Size(95, 23)
        Me.btnDrawNumber.TabIndex = 6
        Me.btnDrawNumber.Text = "Draw Number"
        Me.btnDrawNumber.UseVisualStyleBackColor = True
        '
        'btnSayMissing
        '
        Me.btnSayMissing.ContextMenuStrip = Me.ContextMenuStrip3
        Me.btnSayMissing.Location = New System.Drawing.Point(17, 300)
        Me.btnSayMissing.Name = "btnSayMissing"
        Me.btnSayMissing.Size = New System.Drawing.Size(95, 23)
        Me.btnSayMissing.TabIndex = 5
        Me.btnSayMissing.Text = "Say Missing"
        Me.btnSayMissing.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ESPToSendaNumberToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(193, 26)
        '
        'ESPToSendaNumberToolStripMenuItem
        '
        Me.ESPToSendaNumberToolStripMenuItem.Name = "ESPToSendaNumberToolStripMenuItem"
        Me.ESPToSendaNumberToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ESPToSendaNumberToolStripMenuItem.Text = "ESP to Send a Number"
        '
        'btnGetNumbers
        '
        Me.btnGetNumbers.Location = New System.Drawing.Point(17, 271)
        Me.btnGetNumbers.Name = "btnGetNumbers"
        Me.btnGetNumbers.Size = New System.Drawing.Size(95, 23)
        Me.btnGetNumbers.TabIndex = 4
        Me.btnGetNumbers.Text = "Get Numbers"
        Me.btnGetNumbers.UseVisualStyleBackColor = True
        '
        'btnCallforNumbers
        '
        Me.btnCallforNumbers.Location = New System.Drawing.Point(17, 242)
        Me.btnCallforNumbers.Name = "btnCallforNumbers"
        Me.btnCallforNumbers.Size = New System.Drawing.Size(95, 23)
        Me.btnCallforNumbers.TabIndex = 3
        Me.btnCallforNumbers.Text = "Call for Numbers"
        Me.btnCallforNumbers.UseVisualStyleBackColor = True
        '
        'btnNextRound
        '
        Me.btnNextRound.Location = New System.Drawing.Point(17, 213)
        Me.btnNextRound.Name = "btnNextRound"
        Me.btnNextRound.Size = New System.Drawing.Size(95, 23)
        Me.btnNextRound.TabIndex = 2
        Me.btnNextRound.Text = "New Round"
        Me.btnNextRound.UseVisualStyleBackColor = True
        '
        'btnDPCaller
        '
        Me.btnDPCaller.Location = New System.Drawing.Point(125, 184)
        Me.btnDPCaller.Name = "btnDPCaller"
        Me.btnDPCaller.Size = New System.Drawing.Size(95, 23)
        Me.btnDPCaller.TabIndex = 7
        Me.btnDPCaller.Text = "DP Caller"
        Me.btnDPCaller.UseVisualStyleBackColor = True
        '
        'btnStartGame
        '
        Me.btnStartGame.Location = New System.Drawing.Point(17, 184)
        Me.btnStartGame.Name = "btnStartGame"
        Me.btnStartGame.Size = New System.Drawing.Size(95, 23)
        Me.btnStartGame.TabIndex = 1
        Me.btnStartGame.Text = "Start Game"
        Me.btnStartGame.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(125, 300)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(95, 52)
        Me.RichTextBox1.TabIndex = 157
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'btnMacro8
        '
        Me.btnMacro8.Location = New System.Drawing.Point(197, 329)
        Me.btnMacro8.Name = "btnMacro8"
        Me.btnMacro8.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro8.TabIndex = 18
        Me.btnMacro8.Text = "8"
        Me.btnMacro8.UseVisualStyleBackColor = True
        '
        'btnMacro6
        '
        Me.btnMacro6.Location = New System.Drawing.Point(149, 329)
        Me.btnMacro6.Name = "btnMacro6"
        Me.btnMacro6.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro6.TabIndex = 16
        Me.btnMacro6.Text = "6"
        Me.btnMacro6.UseVisualStyleBackColor = True
        '
        'btnMacro7
        '
        Me.btnMacro7.Location = New System.Drawing.Point(173, 329)
        Me.btnMacro7.Name = "btnMacro7"
        Me.btnMacro7.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro7.TabIndex = 17
        Me.btnMacro7.Text = "7"
        Me.btnMacro7.UseVisualStyleBackColor = True
        '
        'btnMacro5
        '
        Me.btnMacro5.Location = New System.Drawing.Point(125, 329)
        Me.btnMacro5.Name = "btnMacro5"
        Me.btnMacro5.Size = New System.Drawing.Size(23, 23)
        Me.btnMacro5.TabIndex = 15
        Me.btnMacro5.Text = "5"
        Me.btnMacro5.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ListView2
        '
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader18})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(234, 198)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(196, 146)
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView2.TabIndex = 205
        Me.ListView2.TabStop = False
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Players"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Points"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader18.Width = 55
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip4
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "21 Hoster"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.About21ToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(170, 54)
        '
        'About21ToolStripMenuItem
        '
        Me.About21ToolStripMenuItem.Name = "About21ToolStripMenuItem"
        Me.About21ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.About21ToolStripMenuItem.Text = "About 21 Hoster..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(166, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'ListRoundPointsToolStripMenuItem
        '
        Me.ListRoundPointsToolStripMenuItem.Name = "ListRoundPointsToolStripMenuItem"
        Me.ListRoundPointsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ListRoundPointsToolStripMenuItem.Text = "List Round Points"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(239, 396)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.btnMacro8)
        Me.Controls.Add(Me.btnMacro6)
        Me.Controls.Add(Me.btnMacro7)
        Me.Controls.Add(Me.btnMacro5)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblRounds)
        Me.Controls.Add(Me.lblRound)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.btnMacro4)
        Me.Controls.Add(Me.btnMacro2)
        Me.Controls.Add(Me.btnMacro3)
        Me.Controls.Add(Me.btnMacro1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnListPlayers)
        Me.Controls.Add(Me.btnListScores)
        Me.Controls.Add(Me.btnDPWinners)
        Me.Controls.Add(Me.btnDrawNumber)
        Me.Controls.Add(Me.btnSayMissing)
        Me.Controls.Add(Me.btnGetNumbers)
        Me.Controls.Add(Me.btnCallforNumbers)
        Me.Controls.Add(Me.btnNextRound)
        Me.Controls.Add(Me.btnDPCaller)
        Me.Controls.Add(Me.btnStartGame)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "21 Hoster v1.03"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
