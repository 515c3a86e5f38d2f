''' <summary>
''' Runs a number-guessing tiebreaker for the players listed in ListViewTiebreaker, where the third
''' column of each row holds that player's guess and 0 means no guess yet. Start and Ask announce
''' who still owes a number. Get reads the received message text into Form1.RichTextBox1 and records
''' each valid guess. Draw then picks a random number and announces players by distance from it. The
''' buttons are enabled and disabled so these steps go Start, then Ask/Get as often as needed, then
''' Draw; Reset rebuilds the form to start over.
''' </summary>
Public Class Form6

    ''' <summary>
    ''' One generator per form instance, used only by Draw; Reset does not replace it.
    ''' </summary>
    Dim rndNumber As New Random
    ''' <summary>
    ''' Transcript line count at the end of the last Get scan, so later scans read only lines added
    ''' since then. At 0 the first scan reads back through the whole transcript.
    ''' </summary>
    Dim prevTotalLines As Integer = 0

    Private Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the position that FormClosing saves to the same setting.
        Me.Location = My.Settings.TBWindowPosition

        ' The header shows the row count, e.g. "Players 3".
        ListViewTiebreaker.Columns(0).Text = "Players " & ListViewTiebreaker.Items.Count

        btnStart.Enabled = True
        btnStart.Select()

        btnAskForNumber.Enabled = False
        btnGetNumber.Enabled = False
        btnDrawNumber.Enabled = False
        btnReset.Enabled = False

        btnExit.Enabled = True
    End Sub

    Private Sub Form6_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.TBWindowPosition = Me.Location
        My.Settings.Save()
    End Sub

    Private Sub btnStartTiebreaker_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStart.MouseClick
        If ListViewTiebreaker.Items.Count = 0 Then
            Dim sMsg, sTitle As String
            sMsg = "Please List Top Winners to add ties automatically or " & vbNewLine & "select players with a double-click or right-click to add!"
            sTitle = "No Players Added!"
            Dim Result As DialogResult = MessageBox.Show(sMsg, sTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            btnStart.Enabled = False
            btnAskForNumber.Enabled = True
            btnGetNumber.Enabled = True
            btnGetNumber.Select()
            btnDrawNumber.Enabled = False
            btnReset.Enabled = True

            btnExit.Enabled = True

            ' Copies the saved delays into TalkDelay and ESPDelay, which the Delay calls below and
            ' in AskNumber use.
            TalkDelay = My.Settings.TalkDelay
            ESPDelay = My.Settings.ESPDelay
            TopNumPlayers = My.Settings.TopNumPlayers

            DapiSpeak("* Starting Tiebreaker *", 5000)
            Delay(0.75)

            AskNumber()
        End If
    End Sub

    Private Sub btnAskForNumber_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAskForNumber.MouseClick
        btnStart.Enabled = False
        btnAskForNumber.Enabled = True
        btnGetNumber.Enabled = True
        btnGetNumber.Select()
        btnReset.Enabled = True

        btnExit.Enabled = True

        AskNumber()
    End Sub

    Private Sub AskNumber()
        ' Starts True so an empty list (possible after deletions, via Ask) skips both loops and is
        ' announced as everyone having sent a number.
        Dim bEveryone As Boolean = True
        Dim i, j, numSent As Integer

        numSent = 0

        DapiSpeak("The Following Players Please ESP " & My.Settings.HostName & " a Number from 1 to 100... ", 5000)
        Delay(TalkDelay)

        ' Names each player whose guess column is still 0; that text must convert with CDbl or
        ' this throws.
        For i = 0 To ListViewTiebreaker.Items.Count - 1
            If CDbl(ListViewTiebreaker.Items(i).SubItems(2).Text) = 0 Then
                bEveryone = False
                DapiSpeak(ListViewTiebreaker.Items(i).SubItems(0).Text, 5000)
                Delay(TalkDelay)
            End If
        Next

        ' Example: guesses 0, 42, 7 give numSent 2 of 3, so bEveryone stays False and "End of
        ' List" is spoken; Draw is enabled only when all guesses are non-zero.
        For j = 0 To ListViewTiebreaker.Items.Count - 1
            If CDbl(ListViewTiebreaker.Items(j).SubItems(2).Text) <> 0 Then
                numSent += 1
                If numSent = ListViewTiebreaker.Items.Count Then bEveryone = True
            End If
        Next

        If bEveryone = False Then
            DapiSpeak("* End of List *", 5000)
        End If

        If bEveryone = True Then
            DapiSpeak("* Everyone has Sent a Number *", 5000)
            Delay(TalkDelay)
            btnDrawNumber.Enabled = True
        End If
    End Sub

    Private Sub btnExit_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnExit.MouseClick
        Me.Close()

    End Sub

    Private Sub DeletePlayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePlayerToolStripMenuItem.Click
        If ListViewTiebreaker.SelectedItems.Count < 1 Then
            Dim sMsgNone, sTitleNone As String
            sMsgNone = "No player is selected to delete!"
            sTitleNone = "No Selected Player!"
            Dim ResultMsgNone As DialogResult = MessageBox.Show(sMsgNone, sTitleNone, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Each selected player is confirmed separately; a "No" leaves that row in place.
        For Each item As ListViewItem In ListViewTiebreaker.SelectedItems
            Dim sMsg, sTitle As String
            sMsg = "Are you sure you want to delete " & item.Text & "?"
            sTitle = "Delete Tiebreaker Player?"
            Dim Result As DialogResult = MessageBox.Show(sMsg, sTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = DialogResult.Yes Then
                item.Remove()

                DapiSpeak("x " & item.Text & " has been deleted from Tiebreaker x", 5000)
                Delay(TalkDelay)
            End If
        Next

        ' Refreshes the header count after deletions, as Load does.
        ListViewTiebreaker.Columns(0).Text = "Players " & ListViewTiebreaker.Items.Count
    End Sub

    Private Sub btnGetNumber_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGetNumber.MouseClick
        Dim LinesTotal, lineIndex As Integer
        Dim sLine As String
        Dim NumArray() As String
        Dim nlvItem As ListViewItem
        Dim sText As String
        Dim num As Integer

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        btnDrawNumber.Enabled = True
        btnDrawNumber.Select()

        Dim DapiBuffer As String = New String(vbNullChar, 32678)
        Form1.RichTextBox1.Text = DapiGetText(DapiBuffer, Len(DapiBuffer), 5000)

        LinesTotal = Form1.RichTextBox1.Lines.Count()

        For lineIndex = Form1.RichTextBox1.Lines.Count - 1 To 0 Step -1
            sLine = Form1.RichTextBox1.Lines(lineIndex)
            If sLine.Contains("* Starting Tiebreaker *") Then Exit For
            LinesTotal -= 1
        Next

        ' Skips the scan entirely when no lines arrived since the last Get.
        If Form1.RichTextBox1.Lines.Length <> prevTotalLines Then

            Dim txtLines As Integer = Form1.RichTextBox1.Lines.Length - prevTotalLines
            Dim lnPtr As Integer = Form1.RichTextBox1.Lines.Length - 1

            Dim i, j As Integer

            ' Moves lnPtr up past trailing blank lines so the scan starts at the last line with
            ' text.
            For i = Form1.RichTextBox1.Lines.Length - 1 To 0 Step -1
                Dim textY As String = Form1.RichTextBox1.Lines(lnPtr)
                If Not textY.Trim().Equals("") Then Exit For
                lnPtr -= 1
            Next

            ' First scan: every line up to the last non-blank one, e.g. 12 lines ending in 2
            ' blanks gives lnPtr 9 and txtLines 10.
            If Me.prevTotalLines = 0 Then txtLines = lnPtr + 1

            ' Walks upward from the newest line and stops at the "Starting Tiebreaker"
            ' announcement, so messages from before this tiebreaker are never read.
            For j = 0 To txtLines - 1
                sLine = Form1.RichTextBox1.Lines(lnPtr)
                If Form1.RichTextBox1.Lines(lnPtr).Contains("Starting Tiebreaker") Then Exit For
                If Form1.RichTextBox1.Lines(lnPtr).Contains("ESP from") Then
                    ' Example: "ESP from Bob: 42" splits into "ESP from Bob" and " 42"; only the
                    ' text between the first and second colon is taken as the guess.
                    NumArray = Form1.RichTextBox1.Lines(lnPtr).Split(":")
                    If IsNumeric(NumArray(1).Trim) = True Then
                        ' A number too large for an Integer counts as 0, out of range.
                        num = EspNumber(NumArray(1).Trim)
                        ' Drops the nine-character "ESP from " prefix, so the line must begin with
                        ' it to yield the bare name.
                        sText = NumArray(0).Substring(9)
                        ' FindItemWithText returns the row whose text is the given name.
                        nlvItem = If(ListViewTiebreaker.Items.Count = 0, Nothing, ListViewTiebreaker.FindItemWithText(sText, False, 0, False))
                        ' Names not in the list and guesses outside 1 to 100 are ignored.
                        If nlvItem IsNot Nothing AndAlso (num >= 1 And num <= 100) Then
                            ' A first guess is stored and acknowledged; a different later guess
                            ' replaces it; repeating the same number changes nothing and sends no
                            ' reply.
                            If CDbl(nlvItem.SubItems(2).Text) = 0 Then
                                nlvItem.SubItems(2).Text = CStr(num)
                                DapiESP(sText, "Number " & num & " was received! ³", 5000)
                                Delay(ESPDelay)
                            ElseIf CDbl(nlvItem.SubItems(2).Text) <> num Then
                                nlvItem.SubItems(2).Text = CStr(num)
                                DapiESP(sText, "Number " & num & " was received! ³", 5000)
                                Delay(ESPDelay)
                            End If
                        End If
                    End If
                End If
                lnPtr -= 1
            Next

            'Update the line count
            Me.prevTotalLines = Form1.RichTextBox1.Lines.Length

        End If

        'Sort the tiebreaker list
        ListViewTiebreaker.Sort()

    End Sub


    Private Sub ListViewTiebreaker_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewTiebreaker.ColumnWidthChanging
        ' Cancelling and restoring the current width keeps every column at its fixed size.
        e.Cancel = True
        e.NewWidth = ListViewTiebreaker.Columns(e.ColumnIndex).Width
    End Sub

    Private Sub btnReset_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnReset.MouseClick
        ' Rebuilding the controls and running Load again clears all rows and guesses and restores
        ' the saved window position. The old controls and components are disposed.
        Dim oldControls = Me.Controls.Cast(Of Control)().ToArray()
        ' Controls are removed from the form before being disposed, then the designer's components
        ' are disposed with them.
        Me.Controls.Clear()
        Array.ForEach(oldControls, Sub(c) c.Dispose())
        components.Dispose()
        ' Recreating the controls reassigns the WithEvents fields, so the Handles clauses attach
        ' to the new controls.
        Me.InitializeComponent()
        ' Load does not fire again for an already-shown form, so it is called directly to reset
        ' the header and buttons.
        Form6_Load(Me, Nothing)
        Me.btnStart.Enabled = True
    End Sub


    Private Sub btnDrawNumber_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDrawNumber.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' Upper bound is exclusive, so num is 1 to 100.
        Dim num = rndNumber.Next(1, 101)
        Dim dictionary = New Dictionary(Of String, Integer)
        For Each item As ListViewItem In ListViewTiebreaker.Items
            ' The text guess is converted for the subtraction and made absolute below, e.g. guess
            ' 40 with num 55 gives 15. A player still at 0 gets distance num.
            Dim val As Integer = CInt(item.SubItems(2).Text - num)
            If val < 0 Then val *= -1
            ' Keys are the player names, so two rows with the same text would make Add throw.
            dictionary.Add(item.Text, val)
        Next

        ' Rebuilt in ascending distance so the loop below announces the closest guess first; equal
        ' distances keep list order because the ordering is stable.
        dictionary = (From x In dictionary
                     Order By x.Value
                     Select x).ToDictionary(Function(x) x.Key, Function(y) y.Value)

        DapiSpeak("Drawing a Number at Random... ", 5000)
        Delay(1)
        DapiSpeak("* " & num & " *", 5000)
        Delay(TalkDelay)

        For Each entry In dictionary
            Dim Item = ListViewTiebreaker.FindItemWithText(entry.Key)
            DapiSpeak(entry.Key & " guessed " & Item.SubItems(2).Text & " and was '" & entry.Value & "' away.", 5000)
            Delay(TalkDelay)
        Next

        ' Only Reset and Exit stay usable after a draw; Start stays disabled until Reset.
        btnAskForNumber.Enabled = False
        btnGetNumber.Enabled = False
        btnDrawNumber.Enabled = False
    End Sub

End Class
