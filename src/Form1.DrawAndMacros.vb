' Runs a game of 21 played through chat, plus some host tools. The player list is ListView1, with
' four columns per row: name, the number the player sent, points for the round and a running
' total. A round goes like this: players are asked for their numbers, then the draw handler calls
' GetNumber to read the chat and fill the list, then it adds a drawn number to each player's
' number and reads the results out through DapiSpeak. GetNumber and the draw handler both save the
' list to 21.lbu, and the player-list button reads that file back. Other handlers draw prize
' winners without repeats, speak stored macros and re-sort the list when a column is clicked.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends a private DapiESP message to each selected row, waiting TalkDelay between them. When
    ''' nothing is selected, the warning is shown and the loop below simply runs zero times.
    ''' </summary>
    Private Sub ESPPlayerToSendANumberToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ESPPlayerToSendANumberToolStripMenuItem.Click

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        If ListView1.SelectedItems.Count < 1 Then
            Dim message As String = "No Player is Selected!"
            Dim title As String = "No Selected Player!"
            Dim MB As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        For Each item As ListViewItem In ListView1.SelectedItems
            With item
                DapiESP(.Text, "Please Send in Your Number Now!", 5000)
                Delay(TalkDelay)
            End With
        Next

    End Sub

    Private Sub GetNumber()

        ' Both buttons are enabled and selected one after the other, so the focus ends on
        ' btnSayMissing.
        btnCallforNumbers.Enabled = True
        btnCallforNumbers.Select()

        btnSayMissing.Enabled = True
        btnSayMissing.Select()

        TalkDelay = My.Settings.TalkDelay

        Dim x As Integer
        ' The buffer is filled with null characters, and its length is passed to DapiGetText
        ' together with the buffer. The chat text that comes back replaces the RichTextBox
        ' contents completely.
        Dim Buf As String = New String(Chr(0), 32678)
        RichTextBox1.Text = DapiGetText(Buf, Len(Buf), 5000)

        ' The number and round-points columns are cleared for every row first. A player who sends
        ' nothing valid this round is left with an empty number, and the draw reports that as "Not
        ' Sent".
        For k As Integer = 0 To ListView1.Items.Count - 1
            Dim item As ListViewItem = ListView1.Items(k)
            item.SubItems(1).Text = ""
            item.SubItems(2).Text = "0"
        Next
        ' Walks backwards to the most recent start marker and leaves x on the line after it.
        ' Example: with 10 lines and the marker at index 6, x goes 10, 9, 8, 7 and the loop stops
        ' at index 6, so x is 7. If there is no marker, x falls to 0 and the whole chat is
        ' scanned.
        x = RichTextBox1.Lines.Count
        For i As Integer = RichTextBox1.Lines.Count - 1 To 0 Step -1
            Dim chatLine = RichTextBox1.Lines(i)
            If chatLine.Contains("** Get Ready to Play 21... **") Then
                Exit For
            End If
            x = x - 1
        Next
        ' Lines are read oldest to newest, so a player's last valid number overwrites any earlier
        ' one. A later number outside 1–20 leaves the earlier value in place.
        For s As Integer = x To RichTextBox1.Lines.Count - 1
            If RichTextBox1.Lines(s).Contains("ESP from") Then
                Dim chatLine As String = RichTextBox1.Lines(s)
                ' The line is split on every colon. result(0) is the sender part and result(1) is
                ' the text up to the next colon, so a message that contains another colon only has
                ' its first piece tested.
                Dim result() As String = chatLine.Split(New Char() {":"c})
                If IsNumeric(result(1).Trim) Then
                    Dim aNumber As Integer = EspNumber(result(1).Trim)
                    ' Only the text after the first colon is read as the number, and one too large
                    ' for an Integer counts as 0, out of range. Substring(9)
                    ' drops the nine-character "ESP from " prefix and leaves the sender's name.
                    Dim aName As String = result(0).Substring(9)
                    ' FindItemWithText fails on an empty list, so that case is guarded here. With
                    ' isPrefixSearch False it looks for a whole-text match on the item text only,
                    ' starting at row 0.
                    Dim myitem As ListViewItem = If(ListView1.Items.Count = 0, Nothing, ListView1.FindItemWithText(aName, False, 0, False))
                    ' A sender who is not in the list yet gets a new row, so players who join
                    ' mid-game are added automatically. Their number is stored only if it is in
                    ' range.
                    If myitem Is Nothing Then
                        Dim data = New String() {"", "", "", ""}
                        Dim myNewitem As New ListViewItem(data)
                        ListView1.Items.Add(myNewitem)
                        myNewitem.SubItems(0).Text = aName
                        myNewitem.SubItems(2).Text = "0"
                        If myNewitem.SubItems(3).Text = "" Then myNewitem.SubItems(3).Text = "0"
                        If aNumber >= 1 And aNumber <= 20 Then
                            myNewitem.SubItems(1).Text = aNumber
                        End If
                    Else
                        If aNumber >= 1 And aNumber <= 20 Then
                            myitem.SubItems(1).Text = aNumber
                        End If
                    End If
                End If
            End If
        Next
        ' The list is saved after the header count is updated, with one line per row: the four
        ' columns, each followed by "|". File.CreateText replaces any earlier 21.lbu.
        ListView1.Sort()
        ListView1.Columns(0).Text = "Players " & ListView1.Items.Count
        Try
            Dim SW As StreamWriter = File.CreateText("21.lbu")
            Dim line As ListViewItem
            For i = 0 To ListView1.Items.Count - 1
                line = ListView1.Items(i)
                SW.WriteLine(line.SubItems(0).Text & "|" & line.SubItems(1).Text & "|" & line.SubItems(2).Text & "|" & line.SubItems(3).Text & "|")
            Next
            SW.Close()
        Catch err As Exception
            MessageBox.Show(err.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs a whole round. It disables itself, counts down by voice, stops Timer1 if the timer
    ''' setting is "Yes", collects the numbers, draws, scores, reads the points aloud, saves, and
    ''' then sets up the round buttons.
    ''' </summary>
    Private Sub btnDrawNumber_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDrawNumber.MouseClick

        btnDrawNumber.Enabled = False
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ListView1.Sort()

        'Talk Draw Number Countdown
        DapiSpeak("* Round Closing in 5... *", 5000)
        Delay(1)
        DapiSpeak("* 4 *", 5000)
        Delay(1)
        DapiSpeak("* 3 *", 5000)
        Delay(1)
        DapiSpeak("* 2 *", 5000)
        Delay(1)
        DapiSpeak("* 1 *", 5000)
        Delay(1)
        DapiSpeak("* Times Up! *", 5000)
        Delay(0.5)

        If My.Settings.TimerEnabled = "Yes" Then
            Timer1.Stop()
        End If

        'Gets the Numbers From ESP
        GetNumber()

        'Get Random Number that will get the highest
        rndCount = rndCount + 1
        ' Random.Next excludes its upper bound, so a high draw here is 17–21 and a normal draw
        ' below is 1–15. A high draw happens only when rndCount reaches rndPos, and rndPos is then
        ' moved to a later slot. Example: rndPos 3 gives a high draw in round 3, then rndPos
        ' becomes something in 8–15, for example 12, and after that something in 16–25. A hit at
        ' 16 or later leaves rndPos unchanged, so there are at most three high draws until the
        ' reset below.
        If rndCount = rndPos Then
            numberDrawn = rndNumber.Next(17, 22)
            If rndCount >= 1 And rndCount < 8 Then
                rndPos = rndPosNumber.Next(8, 16)
            ElseIf rndCount >= 8 And rndCount < 16 Then
                rndPos = rndPosNumber.Next(16, 26)
            End If
        Else
            numberDrawn = rndNumber.Next(1, 16)
        End If
        ' After 25 rounds the cycle starts again, with the first high slot chosen from 1–7.
        If rndCount = 25 Then
            rndCount = 0
            rndPos = rndPosNumber.Next(1, 8)
        End If

        'Talk Draw Number
        DapiSpeak("The Number Drawn is... ", 5000)
        Delay(TalkDelay)
        DapiSpeak("** " & numberDrawn & " **", 5000)
        Delay(TalkDelay)

        DapiSpeak("Points for this Round are... ", 5000)
        Delay(TalkDelay)

        ' The dictionary keys read "name - (number + drawn". The spoken line adds ") = ...", so a
        ' key comes out as, for example, "Bob - (12 + 7) = 19". The value is the raw sum, even
        ' when it is above 21, or -1 for a row with no number.
        Dim UserScores As New Dictionary(Of String, Integer)
        For n As Integer = 0 To ListView1.Items.Count - 1
            Dim item As ListViewItem = ListView1.Items(n)
            If item.SubItems(1).Text <> "" Then
                Dim score As Integer = CInt(item.SubItems(1).Text)
                Dim newscore As Integer = score + numberDrawn

                ' Going over 21 scores 0 for the round, and column 3 then adds that 0 to the
                ' running total. Example: number 15 plus a draw of 9 is 24, so the round scores 0
                ' and the total is unchanged.
                If newscore <= 21 Then
                    item.SubItems(2).Text = newscore.ToString

                Else
                    item.SubItems(2).Text = "0"
                End If

                If item.SubItems(3).Text <> "" Then
                    item.SubItems(3).Text = CInt(item.SubItems(2).Text) + CInt(item.SubItems(3).Text)
                Else
                    item.SubItems(3).Text = CInt(item.SubItems(2).Text)
                End If

                If newscore <= 21 Then
                    UserScores.Add(item.Text & " - (" & item.SubItems(1).Text & " + " & numberDrawn, newscore) 'Add The score to Dictionary
                Else
                    UserScores.Add(item.Text & " - (" & item.SubItems(1).Text & " + " & numberDrawn, newscore) 'Add The score to Dictionary
                End If
            Else
                UserScores.Add(item.Text & " - (" & item.SubItems(1).Text & " + " & numberDrawn, -1) 'Add The score to Dictionary
            End If

        Next

        ' Entries are read out highest value first, so busted players come first, then the scores,
        ' and "Not Sent" (-1) comes last. The test for over 21 runs before the -1 test, and the
        ' two ranges never overlap.
        Dim BustedCount As Integer = 0

        ' Sort 'em
        Dim sortedScores As IEnumerable =
            From score In UserScores
            Order By score.Value Descending

        ' Display 'em
        For Each item As KeyValuePair(Of String, Integer) In sortedScores
            If item.Value > 21 Then
                DapiSpeak(item.Key & ") = Busted!", 5000)
                Delay(TalkDelay)
                BustedCount = BustedCount + 1
            ElseIf item.Value = -1 Then
                DapiSpeak(item.Key & ") = Not Sent!", 5000)
                Delay(TalkDelay)
            Else
                DapiSpeak(item.Key & ") = " & item.Value, 5000)
                Delay(TalkDelay)
            End If
        Next

        DapiSpeak("** End of Points **", 5000)
        Delay(TalkDelay)

        ' BustedCount counts only sums above 21. A single "Not Sent" entry therefore stops the
        ' "Everyone Busted" announcement.
        If BustedCount = UserScores.Count Then
            DapiSpeak("* Everyone Busted! *", 5000)
            Delay(TalkDelay)
        End If

        ' Next Round is turned on and the number-collection buttons are turned off until the next
        ' round starts. ListView1_ColumnClick sorts only while Next Round is enabled.
        btnNextRound.Enabled = True
        btnNextRound.Focus()
        btnGetNumbers.Enabled = False
        btnCallforNumbers.Enabled = False
        btnSayMissing.Enabled = False

        ' The list is saved again so that 21.lbu now includes this round's points and totals.
        Try
            Dim SW As StreamWriter = File.CreateText("21.lbu")
            Dim line As ListViewItem

            For i = 0 To ListView1.Items.Count - 1
                line = ListView1.Items(i)
                SW.WriteLine(line.SubItems(0).Text & "|" & line.SubItems(1).Text & "|" & line.SubItems(2).Text & "|" & line.SubItems(3).Text & "|")
            Next
            SW.Close()
        Catch err As Exception
            MessageBox.Show(err.Message)
        End Try

        ' When the last round has been played, Next Round stays disabled and the focus moves to
        ' listing the scores.
        If eachRound = numRounds Then
            btnNextRound.Enabled = False
            btnListScores.Focus()
        End If

    End Sub

  
    ''' <summary>
    ''' Draws a random player as the prize winner and removes them from names, so nobody is drawn
    ''' twice until the reset.
    ''' </summary>
    Private Sub btnDPCaller_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDPCaller.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        If ListView1.Items.Count = 0 Then
            Dim message As String = "No players in the list to call!"
            Dim title As String = "Players not found!"
            Dim MB As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            'Create a list of players
            Dim i As Integer
            Dim line As ListViewItem
            Dim users() As String
            Dim User As String
            Dim player As Integer
            Dim winner

            ' names is rebuilt from the list only while dpWinnerList is empty. Each entry gets a
            ' trailing "|", and Split("|") removes it again before the name is spoken.
            If dpWinnerList.Count = 0 Then
                For i = 0 To ListView1.Items.Count - 1
                    line = ListView1.Items(i)
                    names.Add(line.SubItems(0).Text & "|")
                Next
            End If

            If names.Count > 0 Then


                ' rnd.Next(0, Count) gives a valid index from 0 to Count-1.
                player = rnd.Next(0, names.Count)
                winner = names(player)

                users = winner.Split("|")
                User = users(0)

                ' The winner is stored in settings right away, so the winners list outlives the
                ' session.
                dpWinnerList.Add(winner)
                My.Settings.DPWinners = dpWinnerList
                My.Settings.Save()

                DapiSpeak("Drawing a Player at Random... ", 5000)
                Delay(1)
                DapiSpeak("The DP Winner is... ", 5000)
                Delay(TalkDelay)
                DapiESP(User, "You have won a prize! ³", 5000)
                Delay(TalkDelay)
                DapiSpeak(User, 5000)
                ' The index is removed only after the announcement. When names runs out, the next
                ' click goes to the reset prompt.
                names.RemoveAt(player)

            Else
                ' Answering Yes clears dpWinnerList, so the next click rebuilds names from the
                ' current players.
                Dim message As String = "All current players have been called. " & vbLf & "Do you want to reset the DP Caller?"
                Dim title As String = "Reset DP Caller?"
                Dim result = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    dpWinnerList.clear()
                End If
            End If
        End If

    End Sub

    Private Sub btnDPWinners_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnDPWinners.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        If dpWinnerList.count = 0 Then
            Dim message As String = "No players have been called!"
            Dim title As String = "Players not found!"
            Dim MB As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim line As String
            Dim users() As String

            DapiSpeak("The DP Winners are... ", 5000)
            Delay(TalkDelay)

            ' Each stored winner still has its trailing "|". Only the part before the pipe is
            ' spoken.
            For Each line In dpWinnerList
                users = line.Split("|")
                DapiSpeak(users(0), 5000)
                Delay(TalkDelay)
            Next
            DapiSpeak("** End of List **", 5000)

        End If


    End Sub

    ''' <summary>
    ''' The names are read from 21.lbu, not from ListView1, so they match the last save. The spoken
    ''' count at the end comes from ListView1.
    ''' </summary>
    Private Sub btnListPlayers_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnListPlayers.MouseClick

        TalkDelay = My.Settings.TalkDelay

        If ListView1.Items.Count = 0 Then
            Dim message As String = "No players in the list!"
            Dim title As String = "Players not found!"
            Dim MB As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else

            DapiSpeak("Players on the List... ", 5000)
            Delay(TalkDelay)

            Try
                Dim file As System.IO.StreamReader

                file = New System.IO.StreamReader("21.lbu")
                Dim users() As String
                Dim name As String

                ' Peek returns -1 at the end of the file, which ends the loop. The first field of
                ' each line is the player name that GetNumber and the draw wrote.
                Do While file.Peek <> -1
                    users = file.ReadLine().Split("|")
                    name = users(0)
                    DapiSpeak(name, 5000)
                    Delay(TalkDelay)
                Loop
                file.Close()
            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try

            DapiSpeak("** End of List **", 5000)
            Delay(TalkDelay)

            Dim x As Integer = ListView1.Items.Count
            DapiSpeak("Number of Players is " & x, 5000)

        End If

    End Sub

    Private Sub MacroSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MacroSettingsToolStripMenuItem.Click
        Form4.ShowDialog()
    End Sub

    ''' <summary>
    ''' Speaks the stored macro text one line at a time, waiting TalkDelay after each line.
    ''' StringReader.ReadLine splits on CR, LF or CRLF and returns Nothing after the last line, so
    ''' an empty macro speaks nothing. The other seven macro buttons work the same way with their
    ''' own settings.
    ''' </summary>
    Private Sub btnMacro1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro1.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroOne)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro2_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro2.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroTwo)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro3_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro3.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroThree)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro4_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro4.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroFour)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro5_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro5.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroFive)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro6_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro6.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroSix)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro7_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro7.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroSeven)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    Private Sub btnMacro8_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnMacro8.MouseClick

        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        Dim macrostext As New IO.StringReader(My.Settings.MacroEight)
        Do
            Dim line As String = macrostext.ReadLine
            If line Is Nothing Then Exit Do
            DapiSpeak(line, 5000)
            Delay(TalkDelay)
        Loop

    End Sub

    ''' <summary>
    ''' Any attempt to resize a column is cancelled and its width is kept, so the column widths are
    ''' fixed.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(sender As System.Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        e.Cancel = True
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
    End Sub

    ''' <summary>
    ''' Sorting is allowed only between a draw and the next round, while Next Round is enabled.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        If btnNextRound.Enabled = False Then Exit Sub
        ' Disable sorting by setting the ListView's Sorting property
        ' to SortOrder.None.
        ListView1.Sorting = SortOrder.None

        ' Get the clicked column.
        Dim new_sorting_column As ColumnHeader = ListView1.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        ' m_SortingColumn remembers the last column sorted. Its header text carries the direction
        ' as a "> " (ascending) or "< " (descending) prefix.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort descending.
            sort_order = SortOrder.Descending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    sort_order = System.Windows.Forms.SortOrder.Descending
                Else
                    sort_order = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = System.Windows.Forms.SortOrder.Ascending
            End If

            ' Remove the old sort indicator, unless a new header text has replaced it.
            If m_SortingColumn.Text.StartsWith("> ") Or m_SortingColumn.Text.StartsWith("< ") Then
                ' Removes the two-character prefix before the new one is added. Without this,
                ' repeated clicks would keep stacking markers on the header.
                m_SortingColumn.Text = _
                    m_SortingColumn.Text.Substring(2)
            End If
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        ' Example: clicking "Points" for the first time sorts descending and shows "< Points".
        ' Clicking it again sees no "> " prefix, sorts ascending and shows "> Points".
        If sort_order = System.Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        ListView1.ListViewItemSorter = New clsListviewSorter(e.Column, sort_order)

        ' Sort.
        ListView1.Sort()

    End Sub

End Class
