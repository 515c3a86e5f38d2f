''' <summary>
''' Lets the user view, edit and store eight text macros kept in My.Settings (MacroOne through
''' MacroEight). The current slot is chosen by the numeric selector, and lblMacro's text ("Macro 1"
''' to "Macro 8") records that choice for the other handlers. The save handler reads lblMacro to
''' decide which setting gets the rich text box contents. It then mirrors the value into the
''' matching macroN variable, persists the settings, and refreshes the tooltip on the matching
''' button of Form1's default instance. The symbol buttons append special characters to the text
''' being edited, and nothing reaches the settings until Save is clicked.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' This label value is overwritten a few lines later, since the selector is reset to 1 and
        ' "Macro 1" is written explicitly.
        lblMacro.Text = "Macro " & NumericUpDownMacro.Value
        RichTextBoxMacros.Focus()

        ' Assigning 1 raises ValueChanged only if the selector held a different value; the
        ' explicit clear and load that follow make Macro 1 appear either way.
        NumericUpDownMacro.Value = 1 'Macro 1 default

        RichTextBoxMacros.Clear() 'Erase whatever is in the text box

        lblMacro.Text = "Macro 1"
        ' The rich text box and lblMacro now agree on slot 1, which the save handler relies on to
        ' pick MacroOne.
        RichTextBoxMacros.Text = My.Settings.MacroOne 'Macro 1 first loading

    End Sub

    ''' <summary>
    ''' Each of these handlers sets lblMacro first, so a later save targets the same slot. It then
    ''' replaces the box contents with that slot's stored setting, discarding any unsaved edits.
    ''' </summary>
    Private Sub btnMacro1_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 1"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroOne

    End Sub

    Private Sub btnMacro2_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 2"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroTwo

    End Sub

    Private Sub btnMacro3_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 3"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroThree

    End Sub

    Private Sub btnMacro4_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 4"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroFour

    End Sub

    Private Sub btnMacro5_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 5"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroFive

    End Sub

    Private Sub btnMacro6_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 6"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroSix

    End Sub

    Private Sub btnMacro7_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 7"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroSeven

    End Sub

    Private Sub btnMacro8_Click(sender As Object, e As EventArgs)

        lblMacro.Text = "Macro 8"

        RichTextBoxMacros.Clear()
        RichTextBoxMacros.Focus()
        RichTextBoxMacros.Text = My.Settings.MacroEight

    End Sub

    ''' <summary>
    ''' The slot is identified only by matching lblMacro's exact text; if the label holds anything
    ''' other than "Macro 1" to "Macro 8", nothing is written or saved. The checks are independent
    ''' Ifs, but at most one can match a given label.
    ''' </summary>
    Private Sub btnSaveMacro_Click(sender As Object, e As EventArgs) Handles btnSaveMacro.Click

        If lblMacro.Text = "Macro 1" Then

            ' Example: with the label reading "Macro 3", only MacroThree takes the box text, then
            ' macro3 and Form1.btnMacro3's tooltip follow below.
            My.Settings.MacroOne = RichTextBoxMacros.Text

            '=======================================================
            macro1 = My.Settings.MacroOne

            ' My.Settings.Save writes the user-scoped settings to disk so the macro survives a
            ' restart; without it the change lasts only for this run.
            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro1, My.Settings.MacroOne)
            '========================================================

        End If

        ' Same sequence for slot 2: store the setting, copy it to macro2, persist, then update the
        ' tooltip on Form1.btnMacro2.
        If lblMacro.Text = "Macro 2" Then

            My.Settings.MacroTwo = RichTextBoxMacros.Text

            '=======================================================
            macro2 = My.Settings.MacroTwo

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro2, My.Settings.MacroTwo)
            '========================================================

        End If

        ' Slot 3 repeats the store, copy, persist and tooltip steps against MacroThree and
        ' btnMacro3.
        If lblMacro.Text = "Macro 3" Then

            My.Settings.MacroThree = RichTextBoxMacros.Text

            '=======================================================
            macro3 = My.Settings.MacroThree

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro3, My.Settings.MacroThree)
            '========================================================

        End If

        ' Slot 4 repeats the same steps against MacroFour and btnMacro4.
        If lblMacro.Text = "Macro 4" Then

            My.Settings.MacroFour = RichTextBoxMacros.Text

            '=======================================================
            macro4 = My.Settings.MacroFour

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro4, My.Settings.MacroFour)
            '========================================================

        End If

        ' Slot 5 repeats the same steps against MacroFive and btnMacro5.
        If lblMacro.Text = "Macro 5" Then

            My.Settings.MacroFive = RichTextBoxMacros.Text

            '=======================================================
            macro5 = My.Settings.MacroFive

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro5, My.Settings.MacroFive)
            '========================================================

        End If

        ' Slot 6 repeats the same steps against MacroSix and btnMacro6.
        If lblMacro.Text = "Macro 6" Then

            My.Settings.MacroSix = RichTextBoxMacros.Text

            '=======================================================
            macro6 = My.Settings.MacroSix

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro6, My.Settings.MacroSix)
            '========================================================

        End If

        ' Slot 7 repeats the same steps against MacroSeven and btnMacro7.
        If lblMacro.Text = "Macro 7" Then

            My.Settings.MacroSeven = RichTextBoxMacros.Text

            '=======================================================
            macro7 = My.Settings.MacroSeven

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro7, My.Settings.MacroSeven)
            '========================================================

        End If

        ' Slot 8 repeats the same steps against MacroEight and btnMacro8.
        If lblMacro.Text = "Macro 8" Then

            My.Settings.MacroEight = RichTextBoxMacros.Text

            '=======================================================
            macro8 = My.Settings.MacroEight

            My.Settings.Save()
            '========================================================
            'Tool Tips
            Form1.ToolTip1.SetToolTip(Form1.btnMacro8, My.Settings.MacroEight)
            '========================================================

        End If

    End Sub

    ''' <summary>
    ''' The selector's value picks which stored macro is loaded, and lblMacro is updated to match so
    ''' Save writes back to the same slot. A value outside 1 to 8 matches no branch and leaves both
    ''' the box and the label unchanged. Switching slots drops unsaved edits to the previous macro.
    ''' </summary>
    Private Sub NumericUpDownMacro_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownMacro.ValueChanged

        ' Value is a Decimal; comparing it with the integer literal works through numeric
        ' widening, so 1 matches 1.0.
        If NumericUpDownMacro.Value = 1 Then

            ' Clearing before the assignment is redundant with setting Text, which already
            ' replaces the whole contents.
            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 1"

            RichTextBoxMacros.Text = My.Settings.MacroOne

        End If

        If NumericUpDownMacro.Value = 2 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 2"

            RichTextBoxMacros.Text = My.Settings.MacroTwo

        End If

        If NumericUpDownMacro.Value = 3 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 3"

            RichTextBoxMacros.Text = My.Settings.MacroThree

        End If

        If NumericUpDownMacro.Value = 4 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 4"

            RichTextBoxMacros.Text = My.Settings.MacroFour

        End If

        If NumericUpDownMacro.Value = 5 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 5"

            RichTextBoxMacros.Text = My.Settings.MacroFive

        End If

        If NumericUpDownMacro.Value = 6 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 6"

            RichTextBoxMacros.Text = My.Settings.MacroSix

        End If

        If NumericUpDownMacro.Value = 7 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 7"

            RichTextBoxMacros.Text = My.Settings.MacroSeven

        End If

        If NumericUpDownMacro.Value = 8 Then

            RichTextBoxMacros.Clear()
            lblMacro.Text = "Macro 8"

            RichTextBoxMacros.Text = My.Settings.MacroEight

        End If

    End Sub

    ''' <summary>
    ''' Each symbol button appends its character to the end of the text, regardless of where the
    ''' caret is. The edit stays only in the box until Save stores it under the slot shown in
    ''' lblMacro.
    ''' </summary>
    Private Sub btnFace2_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace2.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "°"

    End Sub

    ''' <summary>
    ''' Appends a superscript three to the end of the macro text.
    ''' </summary>
    Private Sub btnFace3_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace3.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "³"

    End Sub

    ''' <summary>
    ''' Appends a plus-minus sign to the end of the macro text.
    ''' </summary>
    Private Sub btnFace4_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace4.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "±"

    End Sub

    ''' <summary>
    ''' Appends a superscript two to the end of the macro text.
    ''' </summary>
    Private Sub btnFace5_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace5.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "²"

    End Sub

    ''' <summary>
    ''' Appends a micro sign to the end of the macro text.
    ''' </summary>
    Private Sub btnFace6_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace6.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "µ"

    End Sub

    ''' <summary>
    ''' Appends a middle dot to the end of the macro text.
    ''' </summary>
    Private Sub btnFace7_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace7.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "·"

    End Sub

    ''' <summary>
    ''' Appends a cedilla to the end of the macro text.
    ''' </summary>
    Private Sub btnFace8_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace8.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "¸"

    End Sub

    ''' <summary>
    ''' Appends an acute accent to the end of the macro text.
    ''' </summary>
    Private Sub btnFace10_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace10.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "´"

    End Sub

    ''' <summary>
    ''' Appends a pilcrow to the end of the macro text.
    ''' </summary>
    Private Sub btnFace11_MouseClick(sender As Object, e As MouseEventArgs) Handles btnFace11.MouseClick

        RichTextBoxMacros.Text = RichTextBoxMacros.Text & "¶"

    End Sub

    ''' <summary>
    ''' Closing does not call the save logic, so any text not yet saved with the save button is
    ''' lost.
    ''' </summary>
    Private Sub btnExitSettings_Click(sender As Object, e As EventArgs) Handles btnExitSettings.Click

        Me.Close()

    End Sub

End Class
