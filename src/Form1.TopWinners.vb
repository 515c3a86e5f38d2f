' Reads the players in ListView1, speaks the highest scorers aloud through DapiSpeak, and copies
' tied players into Form6.ListViewTiebreaker. The one menu handler loads the delay and count
' settings, then runs one of five near-identical branches picked by TopNumPlayers (1 to 5). Each
' branch reads points from the fourth column (SubItems(3)), counts how many players share each
' score, sorts the scores from high to low and gives dense ranks so equal scores share a rank.
' Players ranked within the count are spoken with a TalkDelay pause after each line, and those
' whose points are shared are also added as name, points and 0.
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.IO
Imports System.Xml.Serialization
Imports System.Threading
Imports System.Threading.Thread


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The branches are separate If blocks on values 1 to 5, so at most one runs; any other
    ''' TopNumPlayers value speaks nothing after the empty-list check. TalkDelay is copied from
    ''' settings first because every pause below passes it to Delay.
    ''' </summary>
    Private Sub ListTopWinnersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListTopWinnersToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        TopNumPlayers = My.Settings.TopNumPlayers
        ' Returning here means no branch ever starts with zero players, so no intro or end line is
        ' spoken for an empty list.
        If ListView1.Items.Count = 0 Then
            Dim message As String = "No players in the list!"
            Dim title As String = "Players not found!"
            Dim result As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Worked case for three: scores 50, 40, 40, 30, 20 get ranks 1, 2, 2, 3, 4, so four names
        ' are spoken and the two 40s are marked as a tie.
        If My.Settings.TopNumPlayers = 3 Then
            Dim list3 As New ArrayList
            Dim count33, tied33 As Integer
            ' The intro is spoken before the Try, so it is heard even when a later score fails to
            ' convert.
            DapiSpeak("The Top " & My.Settings.TopNumPlayers & " Winners are... ", 5000)
            Delay(TalkDelay)
            ' Any exception inside, such as CInt failing on non-numeric text in the points column,
            ' jumps to the Catch and stops the rest of the announcement; tiebreaker rows added
            ' before the failure stay in Form6.
            Try
                ' This ListView is never shown; it only holds copies so matched players can be
                ' removed from it without touching ListView1.
                Dim clones33 As New ListView()
                ' Maps points to the number of players holding them across the whole of ListView1,
                ' not only the top ranks, so the tie test below counts everyone.
                Dim scoreCounts33 As New Dictionary(Of Integer, Integer)
                For Each listItem33 As ListViewItem In ListView1.Items
                    list3.Add(CInt(listItem33.SubItems(3).Text))
                    ' WinForms raises an error when an item already owned by ListView1 is added to
                    ' a second ListView, which is why Clone is used.
                    clones33.Items.Add(listItem33.Clone) 'make a copy of each to avoid adding the same one to both lists
                    If scoreCounts33.ContainsKey(CInt(listItem33.SubItems(3).Text)) Then
                        count33 = scoreCounts33(CInt(listItem33.SubItems(3).Text))
                        count33 = count33 + 1
                        scoreCounts33(CInt(listItem33.SubItems(3).Text)) = count33
                    Else
                        scoreCounts33.Add(CInt(listItem33.SubItems(3).Text), 1)
                    End If
                Next
                ' The ArrayList holds boxed Integers, so Sort orders them numerically; Reverse
                ' then gives high to low, e.g. {30, 50, 40} becomes {50, 40, 30}.
                list3.Sort()
                list3.Reverse()
                ' Last3 starts below any score, so the first score, even 0, opens rank 1.
                Dim Last3 As Integer = -1
                Dim i3 As Integer = 0

                Dim namelist3 As New List(Of String)
                ' The loop visits every score, even after the rank has passed the requested count;
                ' those later players are just not collected.
                For j = 0 To list3.Count - 1
                    ' The lookup is by points, and each copy found is removed on the next line.
                    ' Players who share a score are therefore taken one after another, and the
                    ' same item is not returned twice.
                    Dim playerItem3 As ListViewItem = clones33.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list3.Item(j)))
                    ' First cannot come up empty, because each value in list3 was taken from
                    ' exactly one clone with those points and each clone is removed only once.
                    clones33.Items.RemoveAt(playerItem3.Index)
                    ' Dense ranking: the rank rises only when the score changes, so equal scores
                    ' keep the same rank and the next distinct score gets the next number.
                    If Last3 <> CInt(list3.Item(j)) Then
                        Last3 = list3.Item(j)
                        i3 = i3 + 1
                    End If
                    ' Together these three tests accept ranks 1 to 3. Since tied players share a
                    ' rank, namelist3 can hold more than three names.
                    If i3 = 1 Then
                        ' Entries read "name = points", using the first column for the name; the
                        ' loop below splits them back on the equals sign.
                        namelist3.Add(playerItem3.SubItems(0).Text & " = " & playerItem3.SubItems(3).Text)
                    End If
                    If i3 = 2 Then
                        namelist3.Add(playerItem3.SubItems(0).Text & " = " & playerItem3.SubItems(3).Text)
                    End If
                    If i3 = 3 Then
                        namelist3.Add(playerItem3.SubItems(0).Text & " = " & playerItem3.SubItems(3).Text)
                    End If
                Next
                For Each line As String In namelist3
                    ' Splitting at "=" leaves a trailing space on the name and a leading space on
                    ' the points, which is why both parts are trimmed.
                    Dim part As String() = line.Split("=")
                    ' A count above 1 means at least one other player in ListView1 has the same
                    ' points, whether or not that player was ranked.
                    tied33 = scoreCounts33(CInt(part(1).Trim))
                    If tied33 > 1 Then
                        DapiSpeak(line & "  tie", 5000)
                        Delay(TalkDelay)
                        ' The row is name, points and 0; the integers are turned into text because
                        ' the String array holds the sub-item texts, and New String(2) makes three
                        ' elements.
                        Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {Trim(part(0)), CInt(Trim(part(1))), 0}))

                    Else
                        DapiSpeak(line, 5000)
                        Delay(TalkDelay)
                    End If
                Next

                DapiSpeak("* End of List *", 5000)
                ' The header counts every row the tiebreaker list holds at this point.
                Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

            Catch ex As Exception
                ' Every exception from the block lands here and is shown with its own message
                ' appended.
                MessageBox.Show("Error reading file." & ex.Message)
            End Try
        End If

        ' Same steps as the top-three branch, accepting ranks 1 to 4. Example: 90, 80, 70, 60, 60,
        ' 50 ranks as 1, 2, 3, 4, 4, 5, so five names are spoken and both 60s are ties.
        If My.Settings.TopNumPlayers = 4 Then
            Dim list4 As New ArrayList
            Dim count44, tied44 As Integer
            DapiSpeak("The Top " & My.Settings.TopNumPlayers & " Winners are... ", 5000)
            Delay(TalkDelay)
            Try

                Dim clones44 As New ListView()

                Dim scoreCounts44 As New Dictionary(Of Integer, Integer)
                For Each listItem44 As ListViewItem In ListView1.Items
                    list4.Add(CInt(listItem44.SubItems(3).Text))
                    clones44.Items.Add(listItem44.Clone) 'make a copy of each to avoid adding the same one to both lists

                    If scoreCounts44.ContainsKey(CInt(listItem44.SubItems(3).Text)) Then

                        count44 = scoreCounts44(CInt(listItem44.SubItems(3).Text))
                        count44 = count44 + 1
                        scoreCounts44(CInt(listItem44.SubItems(3).Text)) = count44
                    Else
                        scoreCounts44.Add(CInt(listItem44.SubItems(3).Text), 1)
                    End If
                Next


                list4.Sort()
                list4.Reverse()
                ' Starting below any score makes the first sorted score open rank 1, as in the
                ' top-three branch.
                Dim Last4 As Integer = -1
                Dim i4 As Integer = 0

                Dim namelist4 As New List(Of String)
                For j = 0 To list4.Count - 1
                    ' Same points lookup as in the top-three branch. Removing the match lets tied
                    ' players be taken in turn.
                    Dim playerItem4 As ListViewItem = clones44.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list4.Item(j)))
                    ' Removing the match by its Index in clones44 keeps First from returning the
                    ' same copy for a repeated score.
                    clones44.Items.RemoveAt(playerItem4.Index)
                    If Last4 <> CInt(list4.Item(j)) Then
                        Last4 = list4.Item(j)
                        i4 = i4 + 1
                    End If
                    ' These four tests together accept ranks 1 to 4; a rank of 5 or more is
                    ' skipped.
                    If i4 = 1 Then
                        namelist4.Add(playerItem4.SubItems(0).Text & " = " & playerItem4.SubItems(3).Text)
                    End If
                    If i4 = 2 Then
                        namelist4.Add(playerItem4.SubItems(0).Text & " = " & playerItem4.SubItems(3).Text)
                    End If
                    If i4 = 3 Then
                        namelist4.Add(playerItem4.SubItems(0).Text & " = " & playerItem4.SubItems(3).Text)
                    End If
                    If i4 = 4 Then
                        namelist4.Add(playerItem4.SubItems(0).Text & " = " & playerItem4.SubItems(3).Text)

                    End If
                Next
                For Each line As String In namelist4
                    Dim part As String() = line.Split("=")
                    ' Looks up the points in scoreCounts44; a value above 1 sends the player to
                    ' the tiebreaker list.
                    tied44 = scoreCounts44(CInt(part(1).Trim))
                    If tied44 > 1 Then
                        DapiSpeak(line & "  tie", 5000)
                        Delay(TalkDelay)
                        ' Each tied player gets a name, points and 0 row, appended after any rows
                        ' already there.
                        Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {Trim(part(0)), CInt(Trim(part(1))), 0}))

                    Else
                        DapiSpeak(line, 5000)
                        Delay(TalkDelay)
                    End If
                Next

                DapiSpeak("* End of List *", 5000)
                Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count


            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)

            End Try

        End If

        ' Same steps again, accepting ranks 1 to 5; with scores 9, 8, 7, 6, 5, 5, 4 six names are
        ' spoken and the two 5s are ties.
        If My.Settings.TopNumPlayers = 5 Then
            Dim list5 As New ArrayList
            Dim count55, tied55 As Integer
            DapiSpeak("The Top " & My.Settings.TopNumPlayers & " Winners are... ", 5000)
            Delay(TalkDelay)
            Try

                Dim clones55 As New ListView()

                Dim scoreCounts55 As New Dictionary(Of Integer, Integer)
                For Each listItem55 As ListViewItem In ListView1.Items

                    list5.Add(CInt(listItem55.SubItems(3).Text))
                    clones55.Items.Add(listItem55.Clone) 'make a copy of each to avoid adding the same one to both lists

                    If scoreCounts55.ContainsKey(CInt(listItem55.SubItems(3).Text)) Then

                        count55 = scoreCounts55(CInt(listItem55.SubItems(3).Text))
                        count55 = count55 + 1
                        scoreCounts55(CInt(listItem55.SubItems(3).Text)) = count55

                    Else
                        scoreCounts55.Add(CInt(listItem55.SubItems(3).Text), 1)

                    End If
                Next


                list5.Sort()
                list5.Reverse()
                Dim Last5 As Integer = -1
                Dim i5 As Integer = 0

                Dim namelist5 As New List(Of String)
                For j = 0 To list5.Count - 1
                    ' Same points lookup. Removing the match lets tied players be taken in turn.
                    Dim playerItem5 As ListViewItem = clones55.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list5.Item(j)))
                    clones55.Items.RemoveAt(playerItem5.Index)
                    If Last5 <> CInt(list5.Item(j)) Then
                        Last5 = list5.Item(j)
                        i5 = i5 + 1
                    End If
                    ' These five tests together accept ranks 1 to 5.
                    If i5 = 1 Then
                        namelist5.Add(playerItem5.SubItems(0).Text & " = " & playerItem5.SubItems(3).Text)
                    End If
                    If i5 = 2 Then
                        namelist5.Add(playerItem5.SubItems(0).Text & " = " & playerItem5.SubItems(3).Text)
                    End If
                    If i5 = 3 Then
                        namelist5.Add(playerItem5.SubItems(0).Text & " = " & playerItem5.SubItems(3).Text)
                    End If
                    If i5 = 4 Then
                        namelist5.Add(playerItem5.SubItems(0).Text & " = " & playerItem5.SubItems(3).Text)

                    End If
                    If i5 = 5 Then
                        namelist5.Add(playerItem5.SubItems(0).Text & " = " & playerItem5.SubItems(3).Text)

                    End If
                Next
                For Each line As String In namelist5
                    Dim part As String() = line.Split("=")
                    ' The points text is converted back to Integer to use as the dictionary key,
                    ' matching how the counts were stored.
                    tied55 = scoreCounts55(CInt(part(1).Trim))
                    If tied55 > 1 Then
                        DapiSpeak(line & "  tie", 5000)
                        Delay(TalkDelay)
                        ' Only players whose score count is above 1 get a row; unique scores are
                        ' spoken without one.
                        Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {Trim(part(0)), CInt(Trim(part(1))), 0}))

                    Else
                        DapiSpeak(line, 5000)
                        Delay(TalkDelay)
                    End If
                Next

                DapiSpeak("* End of List *", 5000)
                Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)

            End Try
        End If

        ' Same steps for two ranks. Example: 10, 10, 8, 5 ranks as 1, 1, 2, 3, so three names are
        ' spoken and both 10s are ties.
        If My.Settings.TopNumPlayers = 2 Then
            Dim list2 As New ArrayList
            Dim count22, tied22 As Integer
            DapiSpeak("The Top " & My.Settings.TopNumPlayers & " Winners are... ", 5000)
            Delay(TalkDelay)
            Try

                Dim clones22 As New ListView()

                Dim scoreCounts22 As New Dictionary(Of Integer, Integer)
                For Each listItem22 As ListViewItem In ListView1.Items

                    list2.Add(CInt(listItem22.SubItems(3).Text))
                    clones22.Items.Add(listItem22.Clone) 'make a copy of each to avoid adding the same one to both lists
                    If scoreCounts22.ContainsKey(CInt(listItem22.SubItems(3).Text)) Then

                        count22 = scoreCounts22(CInt(listItem22.SubItems(3).Text))
                        count22 = count22 + 1
                        scoreCounts22(CInt(listItem22.SubItems(3).Text)) = count22
                    Else
                        scoreCounts22.Add(CInt(listItem22.SubItems(3).Text), 1)
                    End If

                Next


                list2.Sort()
                list2.Reverse()
                Dim Last2 As Integer = -1
                Dim i2 As Integer = 0
                Dim namelist2 As New List(Of String)
                ' Each pass takes one score from list2 in descending order and one matching copy
                ' from clones22.
                For j = 0 To list2.Count - 1
                    ' Same points lookup. Removing the match lets tied players be taken in turn.
                    Dim playerItem2 As ListViewItem = clones22.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list2.Item(j)))
                    clones22.Items.RemoveAt(playerItem2.Index)
                    If Last2 <> CInt(list2.Item(j)) Then
                        Last2 = list2.Item(j)
                        i2 = i2 + 1
                    End If
                    ' These two tests together accept ranks 1 and 2; the player on 5 in the
                    ' example is skipped.
                    If i2 = 1 Then
                        namelist2.Add(playerItem2.SubItems(0).Text & " = " & playerItem2.SubItems(3).Text)

                    End If
                    If i2 = 2 Then
                        namelist2.Add(playerItem2.SubItems(0).Text & " = " & playerItem2.SubItems(3).Text)

                    End If

                Next


                For Each line As String In namelist2
                    Dim part As String() = line.Split("=")
                    tied22 = scoreCounts22(CInt(part(1).Trim))
                    ' A score shared by another player makes this line end in "tie" and adds a
                    ' tiebreaker row.
                    If tied22 > 1 Then
                        DapiSpeak(line & "  tie", 5000)
                        Delay(TalkDelay)
                        Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {Trim(part(0)), CInt(Trim(part(1))), 0}))
                    Else
                        DapiSpeak(line, 5000)
                        Delay(TalkDelay)

                    End If
                Next


                DapiSpeak("* End of List *", 5000)
                Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)

            End Try

        End If

        ' Only rank 1 is collected, and the intro uses the singular wording. With scores 7, 7, 3
        ' both players on 7 are spoken as a tie and both go to the tiebreaker list.
        If My.Settings.TopNumPlayers = 1 Then
            Dim list1 As New ArrayList
            Dim count11, tied11 As Integer
            DapiSpeak("The Top " & My.Settings.TopNumPlayers & " Winner is... ", 5000)
            Delay(TalkDelay)
            Try
                Dim clones11 As New ListView()
                Dim scoreCounts11 As New Dictionary(Of Integer, Integer)
                For Each listItem11 As ListViewItem In ListView1.Items
                    list1.Add(CInt(listItem11.SubItems(3).Text))
                    clones11.Items.Add(listItem11.Clone) 'make a copy of each to avoid adding the same one to both lists
                    If scoreCounts11.ContainsKey(CInt(listItem11.SubItems(3).Text)) Then

                        count11 = scoreCounts11(CInt(listItem11.SubItems(3).Text))
                        count11 = count11 + 1
                        scoreCounts11(CInt(listItem11.SubItems(3).Text)) = count11
                    Else
                        scoreCounts11.Add(CInt(listItem11.SubItems(3).Text), 1)
                    End If

                Next

                list1.Sort()
                list1.Reverse()
                Dim Last1 As Integer = -1
                Dim i1 As Integer = 0
                Dim namelist1 As New List(Of String)
                For j = 0 To list1.Count - 1
                    ' Same points lookup. Removing the match lets tied players be taken in turn.
                    Dim playerItem1 As ListViewItem = clones11.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list1.Item(j)))
                    clones11.Items.RemoveAt(playerItem1.Index)
                    If Last1 <> CInt(list1.Item(j)) Then
                        Last1 = list1.Item(j)
                        i1 = i1 + 1
                    End If
                    ' Only players on the highest score are collected.
                    If i1 = 1 Then
                        namelist1.Add(playerItem1.SubItems(0).Text & " = " & playerItem1.SubItems(3).Text)
                    End If


                Next
                For Each line As String In namelist1
                    Dim part As String() = line.Split("=")
                    tied11 = scoreCounts11(CInt(part(1).Trim))
                    ' Here a count above 1 means the top score itself is shared by more than one
                    ' player.
                    If tied11 > 1 Then
                        DapiSpeak(line & "  tie", 5000)
                        Delay(TalkDelay)
                        Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {Trim(part(0)), CInt(Trim(part(1))), 0}))
                    Else
                        DapiSpeak(line, 5000)
                        Delay(TalkDelay)
                    End If
                Next

                DapiSpeak("* End of List *", 5000)
                ' After a shared top score the header shows the rows the tiebreaker list now
                ' holds, including the tied winners.
                Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count

            Catch ex As Exception
                MessageBox.Show("Error reading file." & ex.Message)

            End Try
        End If

    End Sub

  
End Class
