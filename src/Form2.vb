'*****************************************************************************************
'               Form2 - About 21 Hoster
'               Shows the program's name and version, closes with OK
'*****************************************************************************************
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    ''' <summary>
    ''' Controls are built and placed by hand here, and the label's text is left empty until Load
    ''' fills it with the name and version.
    ''' </summary>
    Public Sub New()
        Me.lblAbout = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblAbout.Location = New System.Drawing.Point(12, 12)
        Me.lblAbout.Size = New System.Drawing.Size(196, 40)
        Me.lblAbout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Location = New System.Drawing.Point(72, 60)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        ' Pressing Enter has the same effect as clicking OK, whose Click handler closes the form.
        Me.AcceptButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(220, 95)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        ' The title takes the product name from the assembly info, as the label's text does.
        Me.Text = "About " & My.Application.Info.ProductName
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' vbNewLine puts the name and the version on two lines, which the 40-pixel-high centered
        ' label is sized to hold.
        lblAbout.Text = My.Application.Info.ProductName & vbNewLine & "Version " & Application.ProductVersion
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
