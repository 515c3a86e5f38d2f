<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form5))
        Me.TextBoxTotalJackpotAmount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnExitJackpot = New System.Windows.Forms.Button()
        Me.btnSayTotalJackpotAmount = New System.Windows.Forms.Button()
        Me.btnAddToJackpot = New System.Windows.Forms.Button()
        Me.btnGetTokens = New System.Windows.Forms.Button()
        Me.NumericUpDownAmountDonated = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxAvieName = New System.Windows.Forms.TextBox()
        Me.RichTextBoxJackpot = New System.Windows.Forms.RichTextBox()
        Me.btnListDonators = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownAmountDonated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxTotalJackpotAmount
        '
        Me.TextBoxTotalJackpotAmount.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTotalJackpotAmount.Location = New System.Drawing.Point(9, 149)
        Me.TextBoxTotalJackpotAmount.MaxLength = 40
        Me.TextBoxTotalJackpotAmount.Name = "TextBoxTotalJackpotAmount"
        Me.TextBoxTotalJackpotAmount.ReadOnly = True
        Me.TextBoxTotalJackpotAmount.Size = New System.Drawing.Size(180, 20)
        Me.TextBoxTotalJackpotAmount.TabIndex = 17
        Me.TextBoxTotalJackpotAmount.Text = "0"
        Me.TextBoxTotalJackpotAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxTotalJackpotAmount.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Total Jackpot Amount"
        '
        'btnExitJackpot
        '
        Me.btnExitJackpot.Location = New System.Drawing.Point(62, 216)
        Me.btnExitJackpot.Name = "btnExitJackpot"
        Me.btnExitJackpot.Size = New System.Drawing.Size(75, 23)
        Me.btnExitJackpot.TabIndex = 20
        Me.btnExitJackpot.Text = "Exit"
        Me.btnExitJackpot.UseVisualStyleBackColor = True
        '
        'btnSayTotalJackpotAmount
        '
        Me.btnSayTotalJackpotAmount.Location = New System.Drawing.Point(9, 180)
        Me.btnSayTotalJackpotAmount.Name = "btnSayTotalJackpotAmount"
        Me.btnSayTotalJackpotAmount.Size = New System.Drawing.Size(87, 23)
        Me.btnSayTotalJackpotAmount.TabIndex = 18
        Me.btnSayTotalJackpotAmount.Text = "Say Amount"
        Me.btnSayTotalJackpotAmount.UseVisualStyleBackColor = True
        '
        'btnAddToJackpot
        '
        Me.btnAddToJackpot.Location = New System.Drawing.Point(103, 99)
        Me.btnAddToJackpot.Name = "btnAddToJackpot"
        Me.btnAddToJackpot.Size = New System.Drawing.Size(87, 23)
        Me.btnAddToJackpot.TabIndex = 16
        Me.btnAddToJackpot.Text = "Add to Jackpot"
        Me.btnAddToJackpot.UseVisualStyleBackColor = True
        '
        'btnGetTokens
        '
        Me.btnGetTokens.Location = New System.Drawing.Point(9, 99)
        Me.btnGetTokens.Name = "btnGetTokens"
        Me.btnGetTokens.Size = New System.Drawing.Size(87, 23)
        Me.btnGetTokens.TabIndex = 15
        Me.btnGetTokens.Text = "Get Tokens"
        Me.btnGetTokens.UseVisualStyleBackColor = True
        '
        'NumericUpDownAmountDonated
        '
        Me.NumericUpDownAmountDonated.Location = New System.Drawing.Point(9, 67)
        Me.NumericUpDownAmountDonated.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownAmountDonated.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDownAmountDonated.Name = "NumericUpDownAmountDonated"
        Me.NumericUpDownAmountDonated.Size = New System.Drawing.Size(180, 20)
        Me.NumericUpDownAmountDonated.TabIndex = 14
        Me.NumericUpDownAmountDonated.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Tokens Donated"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Avatar Name"
        '
        'TextBoxAvieName
        '
        Me.TextBoxAvieName.Location = New System.Drawing.Point(9, 22)
        Me.TextBoxAvieName.MaxLength = 40
        Me.TextBoxAvieName.Name = "TextBoxAvieName"
        Me.TextBoxAvieName.Size = New System.Drawing.Size(180, 20)
        Me.TextBoxAvieName.TabIndex = 11
        Me.TextBoxAvieName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxAvieName.WordWrap = False
        '
        'RichTextBoxJackpot
        '
        Me.RichTextBoxJackpot.Location = New System.Drawing.Point(187, 220)
        Me.RichTextBoxJackpot.Name = "RichTextBoxJackpot"
        Me.RichTextBoxJackpot.Size = New System.Drawing.Size(108, 68)
        Me.RichTextBoxJackpot.TabIndex = 10
        Me.RichTextBoxJackpot.Text = ""
        Me.RichTextBoxJackpot.Visible = False
        '
        'btnListDonators
        '
        Me.btnListDonators.Location = New System.Drawing.Point(103, 180)
        Me.btnListDonators.Name = "btnListDonators"
        Me.btnListDonators.Size = New System.Drawing.Size(87, 23)
        Me.btnListDonators.TabIndex = 19
        Me.btnListDonators.Text = "List Donators"
        Me.btnListDonators.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(199, 249)
        Me.Controls.Add(Me.btnListDonators)
        Me.Controls.Add(Me.TextBoxTotalJackpotAmount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnExitJackpot)
        Me.Controls.Add(Me.btnSayTotalJackpotAmount)
        Me.Controls.Add(Me.btnAddToJackpot)
        Me.Controls.Add(Me.btnGetTokens)
        Me.Controls.Add(Me.NumericUpDownAmountDonated)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxAvieName)
        Me.Controls.Add(Me.RichTextBoxJackpot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Jackpot"
        Me.TopMost = True
        CType(Me.NumericUpDownAmountDonated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxTotalJackpotAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExitJackpot As System.Windows.Forms.Button
    Friend WithEvents btnSayTotalJackpotAmount As System.Windows.Forms.Button
    Friend WithEvents btnAddToJackpot As System.Windows.Forms.Button
    Friend WithEvents btnGetTokens As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownAmountDonated As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxAvieName As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBoxJackpot As System.Windows.Forms.RichTextBox
    Friend WithEvents btnListDonators As System.Windows.Forms.Button
End Class
