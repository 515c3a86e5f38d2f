' Manages a scored player list held in ListView1, where column 0 is the name and column 3 is an
' integer score. The delete handler removes confirmed players, relabels the header and rewrites
' the save file from whatever rows remain. The scores handler reads the players out in descending
' score order, adding "tie" to shared scores. Announcements go through DapiSpeak, spaced by Delay
' using TalkDelay from settings. A timer keeps a counter that wraps back to 0.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DeletePlayerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeletePlayerToolStripMenuItem.Click
        ' With nothing selected, the loop below runs zero times, but the header relabel and file
        ' save still happen.
        If Me.ListView1.SelectedItems.Count < 1 Then
            Dim msg As String = "No player is selected to delete!"
            Dim title As String = "No Selected Player!"
            Dim result As DialogResult = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Dim caption As String
        For Each item As ListViewItem In Me.ListView1.SelectedItems
            Dim message As String = "Are you sure you want to delete " & (item.Text) & "?"
            caption = "Delete Player?"
            Dim resulte As DialogResult = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resulte = DialogResult.Yes Then
                item.Remove()
                Dim msg As String = "x " & (item.Text) & " has been deleted from the game x"
                DapiSpeak(msg, 5000)
            End If
        Next
        ' The header shows the remaining row count, e.g. three rows left gives "Players 3".
        Me.ListView1.Columns(0).Text = "Players " + CStr(Me.ListView1.Items.Count)
        '//////////Save Current list///////////////
        Try
            Dim s_file As StreamWriter
            ' CreateText replaces any earlier file contents, so the file holds only the rows still
            ' listed. Each row is written as four pipe-terminated fields, e.g. "Ann|a|b|12|".
            s_file = File.CreateText("21.lbu")
            For num As Integer = 0 To ListView1.Items.Count - 1
                Dim itemz As ListViewItem = ListView1.Items(num)
                s_file.WriteLine(itemz.SubItems(0).Text & "|" & itemz.SubItems(1).Text & "|" & itemz.SubItems(2).Text & "|" & itemz.SubItems(3).Text & "|")
            Next
            s_file.Close()
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try
    End Sub

    '//////////////Scorecount///////////////////
    Private Sub btnListScores_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnListScores.MouseClick
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        If ListView1.Items.Count = 0 Then
            Dim msg As String = "No players in the list!"
            Dim title As String = "Players not found!"
            Dim result As DialogResult = MessageBox.Show(msg, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            DapiSpeak("Total Points... ", 5000)
            Delay(TalkDelay)
            Try
                Dim numbers As New ArrayList
                Dim tempView As New ListView
                ' dic maps each score to how many players have it and drives the tie check below.
                ' Score text that is not an integer makes CInt throw, which lands in the catch.
                Dim dic As New Dictionary(Of Integer, Integer)()

                For Each lvx As ListViewItem In ListView1.Items
                    numbers.Add(CInt(lvx.SubItems(3).Text))
                    tempView.Items.Add(lvx.Clone)
                    If dic.ContainsKey(CInt(lvx.SubItems(3).Text)) Then
                        Dim count As Integer = dic(CInt(lvx.SubItems(3).Text))
                        count += 1
                        dic(CInt(lvx.SubItems(3).Text)) = count
                    Else
                        dic.Add(CInt(lvx.SubItems(3).Text), 1)
                    End If
                Next

                ' Sorting and then reversing gives descending order, e.g. 5,9,5 becomes 9,5,5.
                numbers.Sort()
                numbers.Reverse()
                Dim lastValue As Integer = 0
                Dim rank As Integer = 0
                Dim list As New List(Of String)
                For i As Integer = 0 To numbers.Count - 1
                    ' Each score takes the first remaining clone with that score, and the clone is
                    ' then removed. Equal scores therefore map to different players in list order.
                    ' For example, Ann 5, Bob 9, Cy 5 comes out as Bob, Ann, Cy.
                    Dim lvi As ListViewItem = tempView.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(numbers(i)))
                    tempView.Items.RemoveAt(lvi.Index)
                    ' rank only advances on a new score value, so 9,5,5 gives ranks 1,2,2.
                    If lastValue <> CInt(numbers(i)) Then
                        lastValue = CInt(numbers(i))
                        rank += 1
                    End If
                    list.Add(lvi.SubItems(0).Text & " = " & lvi.SubItems(3).Text)
                Next

                For Each ls As String In list
                    Dim vs As String() = ls.Split("="c)
                    ' vs(1) is the trimmed score text after "=". A count above 1 means another
                    ' player shares the score.
                    Dim count As Integer = dic(CInt(vs(1).Trim))
                    If count > 1 Then
                        DapiSpeak(ls & "  tie", 5000)
                        Delay(TalkDelay)
                    Else
                        DapiSpeak(ls, 5000)
                        Delay(TalkDelay)
                    End If
                Next
                DapiSpeak("** End of Points **", 5000)
            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The label text is treated as a number here. The shown value runs 98, 99, then resets to
        ' 0 on the tick that would reach 100.
        lblTime.Text += 1
        If lblTime.Text > 99 Then
            lblTime.Text = 0
        End If
    End Sub

End Class
