<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.NumericUpDownTopPlayers = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDownTalkDelay = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownRounds = New System.Windows.Forms.NumericUpDown()
        Me.lblTalkDelay = New System.Windows.Forms.Label()
        Me.lblNumberOfRounds = New System.Windows.Forms.Label()
        Me.btnCancelSettings = New System.Windows.Forms.Button()
        Me.btnSaveGameSettings = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxAlwaysOnTop = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSayHowToPlay = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxTimerEnabled = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTalkDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownTopPlayers
        '
        Me.NumericUpDownTopPlayers.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownTopPlayers.Location = New System.Drawing.Point(126, 70)
        Me.NumericUpDownTopPlayers.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTopPlayers.Name = "NumericUpDownTopPlayers"
        Me.NumericUpDownTopPlayers.ReadOnly = True
        Me.NumericUpDownTopPlayers.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownTopPlayers.TabIndex = 3
        Me.NumericUpDownTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "List Top # Players"
        '
        'NumericUpDownTalkDelay
        '
        Me.NumericUpDownTalkDelay.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownTalkDelay.DecimalPlaces = 1
        Me.NumericUpDownTalkDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownTalkDelay.Location = New System.Drawing.Point(126, 42)
        Me.NumericUpDownTalkDelay.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownTalkDelay.Minimum = New Decimal(New Integer() {3, 0, 0, 65536})
        Me.NumericUpDownTalkDelay.Name = "NumericUpDownTalkDelay"
        Me.NumericUpDownTalkDelay.ReadOnly = True
        Me.NumericUpDownTalkDelay.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownTalkDelay.TabIndex = 2
        Me.NumericUpDownTalkDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownTalkDelay.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'NumericUpDownRounds
        '
        Me.NumericUpDownRounds.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDownRounds.Location = New System.Drawing.Point(126, 14)
        Me.NumericUpDownRounds.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRounds.Name = "NumericUpDownRounds"
        Me.NumericUpDownRounds.ReadOnly = True
        Me.NumericUpDownRounds.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownRounds.TabIndex = 1
        Me.NumericUpDownRounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownRounds.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'lblTalkDelay
        '
        Me.lblTalkDelay.AutoSize = True
        Me.lblTalkDelay.Location = New System.Drawing.Point(10, 44)
        Me.lblTalkDelay.Name = "lblTalkDelay"
        Me.lblTalkDelay.Size = New System.Drawing.Size(109, 13)
        Me.lblTalkDelay.TabIndex = 29
        Me.lblTalkDelay.Text = "Talk Delay (Seconds)"
        '
        'lblNumberOfRounds
        '
        Me.lblNumberOfRounds.AutoSize = True
        Me.lblNumberOfRounds.Location = New System.Drawing.Point(10, 16)
        Me.lblNumberOfRounds.Name = "lblNumberOfRounds"
        Me.lblNumberOfRounds.Size = New System.Drawing.Size(96, 13)
        Me.lblNumberOfRounds.TabIndex = 28
        Me.lblNumberOfRounds.Text = "Number of Rounds"
        '
        'btnCancelSettings
        '
        Me.btnCancelSettings.Location = New System.Drawing.Point(99, 195)
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.btnCancelSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelSettings.TabIndex = 8
        Me.btnCancelSettings.Text = "Cancel"
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'btnSaveGameSettings
        '
        Me.btnSaveGameSettings.Location = New System.Drawing.Point(18, 195)
        Me.btnSaveGameSettings.Name = "btnSaveGameSettings"
        Me.btnSaveGameSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveGameSettings.TabIndex = 7
        Me.btnSaveGameSettings.Text = "Save"
        Me.btnSaveGameSettings.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Always on Top"
        '
        'ComboBoxAlwaysOnTop
        '
        Me.ComboBoxAlwaysOnTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAlwaysOnTop.FormattingEnabled = True
        Me.ComboBoxAlwaysOnTop.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxAlwaysOnTop.Location = New System.Drawing.Point(126, 98)
        Me.ComboBoxAlwaysOnTop.Name = "ComboBoxAlwaysOnTop"
        Me.ComboBoxAlwaysOnTop.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxAlwaysOnTop.TabIndex = 4
        '
        'ComboBoxSayHowToPlay
        '
        Me.ComboBoxSayHowToPlay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSayHowToPlay.FormattingEnabled = True
        Me.ComboBoxSayHowToPlay.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxSayHowToPlay.Location = New System.Drawing.Point(126, 127)
        Me.ComboBoxSayHowToPlay.Name = "ComboBoxSayHowToPlay"
        Me.ComboBoxSayHowToPlay.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxSayHowToPlay.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "How to Play at Start"
        '
        'ComboBoxTimerEnabled
        '
        Me.ComboBoxTimerEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTimerEnabled.FormattingEnabled = True
        Me.ComboBoxTimerEnabled.Items.AddRange(New Object() {"Yes", "No"})
        Me.ComboBoxTimerEnabled.Location = New System.Drawing.Point(126, 156)
        Me.ComboBoxTimerEnabled.Name = "ComboBoxTimerEnabled"
        Me.ComboBoxTimerEnabled.Size = New System.Drawing.Size(53, 21)
        Me.ComboBoxTimerEnabled.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Timer Enabled"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(193, 235)
        Me.Controls.Add(Me.ComboBoxTimerEnabled)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBoxSayHowToPlay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxAlwaysOnTop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDownTopPlayers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDownTalkDelay)
        Me.Controls.Add(Me.NumericUpDownRounds)
        Me.Controls.Add(Me.lblTalkDelay)
        Me.Controls.Add(Me.lblNumberOfRounds)
        Me.Controls.Add(Me.btnCancelSettings)
        Me.Controls.Add(Me.btnSaveGameSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Game Settings"
        Me.TopMost = True
        CType(Me.NumericUpDownTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTalkDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRounds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDownTopPlayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTalkDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownRounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTalkDelay As System.Windows.Forms.Label
    Friend WithEvents lblNumberOfRounds As System.Windows.Forms.Label
    Friend WithEvents btnCancelSettings As System.Windows.Forms.Button
    Friend WithEvents btnSaveGameSettings As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAlwaysOnTop As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSayHowToPlay As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTimerEnabled As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
