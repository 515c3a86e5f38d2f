' Menu handlers on the main form announce results through DapiSpeak, recover an interrupted game,
' and keep running monthly totals in a text file. ListView1 is the shared player table: column 0
' holds the name, column 2 the round points and column 3 the total, which the top-winner, monthly
' and tiebreaker handlers all read. Recovery refills ListView1 from 21.lbu and restores the round,
' jackpot, donators and dpWinnerList from My.Settings, and the winner announcement later reads
' dpWinnerList. dicPlayer is shared by LoadData, WritePlayerData and the monthly handlers, and
' each handler that reads it calls LoadData first so it matches Monthly.txt. Spoken lines are
' usually followed by Delay(TalkDelay), reread from My.Settings at the start of most handlers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " ListTopAndDPWinners "
    ''' <summary>
    ''' Speaks the players with the highest column 3 totals, then the DP winners. Ranking is dense,
    ''' so every row that shares one of the top N distinct totals is named. Only TopNumPlayers
    ''' values 1 to 5 have a branch, and any other value goes straight to the DP list.
    ''' </summary>
    Private Sub ListTopAndDPWinnersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTopAndDPWinnersToolStripMenuItem.Click

        ' Delays and the top count are reread from My.Settings on every click, so a changed
        ' setting applies to the next announcement.
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        TopNumPlayers = My.Settings.TopNumPlayers

        ' With no rows, neither the top list nor the DP winners are spoken.
        If ListView1.Items.Count = 0 Then
            Dim msg, title As String
            Dim response As DialogResult
            msg = "No players in the list!"
            title = "Players not found!"
            response = MessageBox.Show(msg, title, MessageBoxButtons.OK,
                 MessageBoxIcon.Warning)
        Else
            ' The five branches repeat the same steps and differ only in how many distinct totals
            ' they keep. Each one tests My.Settings.TopNumPlayers on its own, so at most one
            ' branch matches.
            If My.Settings.TopNumPlayers = 3 Then
                Dim strTopNumPlayers As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                ' The header is spoken before the Try, so it is heard even if a total later fails
                ' to convert.
                DapiSpeak(strTopNumPlayers, 5000)
                Delay(TalkDelay)
                'Begin Top 3
                Try
                    ' list collects every total. lv holds clones of the rows, so matched rows can
                    ' be removed without touching ListView1. dic counts how many rows share each
                    ' total.
                    Dim list As New ArrayList
                    Dim lv As New ListView
                    Dim dic As New Dictionary(Of Integer, Integer)
                    For Each lvi As ListViewItem In ListView1.Items
                        ' CInt throws on a non-numeric total, which ends in the Catch below after
                        ' the header has been spoken.
                        list.Add(CInt(lvi.SubItems(3).Text))
                        lv.Items.Add(lvi.Clone)
                        Dim c As Integer
                        ' dic is keyed by Integer, so the column 3 text is converted on each
                        ' lookup, and "50" and "050" land on the same key.
                        If dic.ContainsKey(lvi.SubItems(3).Text) Then
                            c = dic.Item(lvi.SubItems(3).Text)
                            c = c + 1
                            dic.Item(lvi.SubItems(3).Text) = c
                        Else
                            dic.Add(lvi.SubItems(3).Text, 1)
                        End If
                    Next
                    ' Sort then Reverse puts the totals highest first, e.g. 30, 50, 40, 50 becomes
                    ' 50, 50, 40, 30.
                    list.Sort()
                    list.Reverse()
                    ' t holds the last distinct total seen. count is the dense rank of the current
                    ' total and goes up by one each time the total changes.
                    Dim t As Integer = -1
                    Dim count As Integer = 0
                    Dim TopItems As New List(Of String)
                    For i As Integer = 0 To list.Count - 1
                        ' Takes the first clone still in lv with this total and removes it, so two
                        ' rows with the same total yield two different names. lv keeps one clone
                        ' for each entry of list not yet visited, so First always finds a match.
                        Dim dlv As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list(i)))
                        lv.Items.RemoveAt(dlv.Index)
                        ' Example with totals 50, 50, 40, 30: count becomes 1, 1, 2, 3, so a Top 2
                        ' keeps both 50s and the 40, three lines in all.
                        If t <> CInt(list(i)) Then
                            t = list(i)
                            count = count + 1
                        End If
                        ' These three tests keep any row whose dense rank is 1 to 3. Lower-ranked
                        ' rows are still walked so that lv stays in step, but they are not kept.
                        If count = 1 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 2 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 3 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If


                    Next
                    ' Each kept line is "name = total". Splitting at "=" and trimming the second
                    ' part gives the total text, which is converted to look up how many rows share
                    ' it.
                    For Each topLine As String In TopItems
                        Dim parts() As String = topLine.Split("=")
                        Dim intCount As Integer = dic.Item(parts(1).Trim)
                        ' A shared total adds "tie" to the spoken line, e.g. "Ann = 50  tie". The
                        ' count covers all rows, including any ranked below the cut.
                        If intCount > 1 Then
                            Dim strTieText As String = topLine & "  tie"
                            DapiSpeak(strTieText, 5000)
                            Delay(TalkDelay)
                        Else
                            DapiSpeak(topLine, 5000)
                            Delay(TalkDelay)
                        End If
                    Next
                    ' The closing line of the top list is followed by Delay(1) rather than
                    ' TalkDelay, and the DP list then begins with its own header.
                    Dim strListEnd As String = "** End of List **"
                    DapiSpeak(strListEnd, 5000)
                    Delay(1)
                Catch ex As Exception
                    ' Conversion failures on column 3 also land here under the file-reading
                    ' message. The DP announcement below still runs afterwards.
                    MessageBox.Show("Error reading file." & ex.Message)
                End Try
            End If
            'End Top 3
            If My.Settings.TopNumPlayers = 4 Then
                ' Same steps as the Top 3 branch, but keeps rows with dense rank 1 to 4.
                Dim strTopNumPlayers As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                DapiSpeak(strTopNumPlayers, 5000)
                Delay(TalkDelay)
                'Begin Top 4
                Try
                    Dim list As New ArrayList
                    Dim lv As New ListView
                    Dim dic As New Dictionary(Of Integer, Integer)

                    For Each lvi As ListViewItem In ListView1.Items
                        list.Add(CInt(lvi.SubItems(3).Text))
                        lv.Items.Add(lvi.Clone)
                        Dim c As Integer
                        If dic.ContainsKey(lvi.SubItems(3).Text) Then
                            c = dic.Item(lvi.SubItems(3).Text)
                            c = c + 1
                            dic.Item(lvi.SubItems(3).Text) = c
                        Else
                            dic.Add(lvi.SubItems(3).Text, 1)
                        End If
                    Next
                    list.Sort()
                    list.Reverse()
                    Dim t As Integer = -1
                    Dim count As Integer = 0
                    Dim TopItems As New List(Of String)
                    For i As Integer = 0 To list.Count - 1
                        ' As in the Top 3 branch, one clone per total value is consumed, so tied
                        ' rows produce distinct names.
                        Dim dlv As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list(i)))
                        lv.Items.RemoveAt(dlv.Index)
                        If t <> CInt(list(i)) Then
                            t = list(i)
                            count = count + 1
                        End If
                        If count = 1 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 2 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 3 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        ' The fourth distinct total is kept here, so with ties this branch can
                        ' speak more than four lines.
                        If count = 4 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                    Next
                    For Each topLine As String In TopItems
                        Dim parts() As String = topLine.Split("=")
                        Dim intCount As Integer = dic.Item(parts(1).Trim)
                        If intCount > 1 Then
                            Dim strTieText As String = topLine & "  tie"
                            DapiSpeak(strTieText, 5000)
                            Delay(TalkDelay)
                        Else
                            DapiSpeak(topLine, 5000)
                            Delay(TalkDelay)
                        End If
                    Next
                    Dim strListEnd As String = "** End of List **"
                    DapiSpeak(strListEnd, 5000)
                    Delay(1)
                Catch ex As Exception
                    MessageBox.Show("Error reading file." & ex.Message)
                End Try
            End If
            If My.Settings.TopNumPlayers = 5 Then
                ' Same steps as the Top 3 branch, but keeps rows with dense rank 1 to 5.
                Dim strTopNumPlayers As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                DapiSpeak(strTopNumPlayers, 5000)
                Delay(TalkDelay)
                'Begin Top 5
                Try
                    Dim list As New ArrayList
                    Dim lv As New ListView
                    Dim dic As New Dictionary(Of Integer, Integer)

                    For Each lvi As ListViewItem In ListView1.Items
                        list.Add(CInt(lvi.SubItems(3).Text))
                        lv.Items.Add(lvi.Clone)
                        Dim c As Integer
                        If dic.ContainsKey(lvi.SubItems(3).Text) Then
                            c = dic.Item(lvi.SubItems(3).Text)
                            c = c + 1
                            dic.Item(lvi.SubItems(3).Text) = c
                        Else
                            dic.Add(lvi.SubItems(3).Text, 1)
                        End If
                    Next
                    list.Sort()
                    list.Reverse()
                    Dim t As Integer = -1
                    Dim count As Integer = 0
                    Dim TopItems As New List(Of String)
                    For i As Integer = 0 To list.Count - 1
                        Dim dlv As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list(i)))
                        lv.Items.RemoveAt(dlv.Index)
                        If t <> CInt(list(i)) Then
                            t = list(i)
                            count = count + 1
                        End If
                        If count = 1 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 2 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 3 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 4 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        ' With totals 90, 80, 80, 70, 60, 50, the ranks run 1, 2, 2, 3, 4, 5, so
                        ' six names are spoken.
                        If count = 5 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If


                    Next
                    For Each topLine As String In TopItems
                        Dim parts() As String = topLine.Split("=")
                        Dim intCount As Integer = dic.Item(parts(1).Trim)
                        If intCount > 1 Then
                            Dim strTieText As String = topLine & "  tie"
                            DapiSpeak(strTieText, 5000)
                            Delay(TalkDelay)
                        Else
                            DapiSpeak(topLine, 5000)
                            Delay(TalkDelay)
                        End If
                    Next
                    Dim strListEnd As String = "** End of List **"
                    DapiSpeak(strListEnd, 5000)
                    Delay(1)
                Catch ex As Exception
                    MessageBox.Show("Error reading file." & ex.Message)
                End Try
            End If
            'End Top 5
            If My.Settings.TopNumPlayers = 2 Then
                ' Same steps as the Top 3 branch, but keeps rows with dense rank 1 and 2.
                Dim strTopNumPlayers As String = "The Top " & My.Settings.TopNumPlayers & " Winners are... "
                DapiSpeak(strTopNumPlayers, 5000)
                Delay(TalkDelay)
                'Begin Top 2
                Try
                    Dim list As New ArrayList
                    Dim lv As New ListView
                    Dim dic As New Dictionary(Of Integer, Integer)

                    For Each lvi As ListViewItem In ListView1.Items
                        list.Add(CInt(lvi.SubItems(3).Text))
                        lv.Items.Add(lvi.Clone)
                        Dim c As Integer
                        If dic.ContainsKey(lvi.SubItems(3).Text) Then
                            c = dic.Item(lvi.SubItems(3).Text)
                            c = c + 1
                            dic.Item(lvi.SubItems(3).Text) = c
                        Else
                            dic.Add(lvi.SubItems(3).Text, 1)
                        End If
                    Next
                    list.Sort()
                    list.Reverse()
                    Dim t As Integer = -1
                    Dim count As Integer = 0
                    Dim TopItems As New List(Of String)
                    For i As Integer = 0 To list.Count - 1
                        Dim dlv As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list(i)))
                        lv.Items.RemoveAt(dlv.Index)
                        If t <> CInt(list(i)) Then
                            t = list(i)
                            count = count + 1
                        End If
                        If count = 1 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If
                        If count = 2 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If

                    Next
                    For Each topLine As String In TopItems
                        Dim parts() As String = topLine.Split("=")
                        Dim intCount As Integer = dic.Item(parts(1).Trim)
                        If intCount > 1 Then
                            Dim strTieText As String = topLine & "  tie"
                            DapiSpeak(strTieText, 5000)
                            Delay(TalkDelay)
                        Else
                            DapiSpeak(topLine, 5000)
                            Delay(TalkDelay)
                        End If
                    Next
                    Dim strListEnd As String = "** End of List **"
                    DapiSpeak(strListEnd, 5000)
                    Delay(1)
                Catch ex As Exception
                    MessageBox.Show("Error reading file." & ex.Message)
                End Try

            End If
            If My.Settings.TopNumPlayers = 1 Then
                ' Singular wording for a single winner, although every row sharing the highest
                ' total is kept and each is spoken with "tie".
                Dim strTopNumPlayers As String = "The Top " & My.Settings.TopNumPlayers & " Winner is... "
                DapiSpeak(strTopNumPlayers, 5000)
                Delay(TalkDelay)
                'Begin Top 1
                Try
                    Dim list As New ArrayList
                    Dim lv As New ListView
                    Dim dic As New Dictionary(Of Integer, Integer)

                    For Each lvi As ListViewItem In ListView1.Items
                        list.Add(CInt(lvi.SubItems(3).Text))
                        lv.Items.Add(lvi.Clone)
                        Dim c As Integer
                        If dic.ContainsKey(lvi.SubItems(3).Text) Then
                            c = dic.Item(lvi.SubItems(3).Text)
                            c = c + 1
                            dic.Item(lvi.SubItems(3).Text) = c
                        Else
                            dic.Add(lvi.SubItems(3).Text, 1)
                        End If
                    Next
                    list.Sort()
                    list.Reverse()
                    Dim t As Integer = -1
                    Dim count As Integer = 0
                    Dim TopItems As New List(Of String)
                    For i As Integer = 0 To list.Count - 1
                        Dim dlv As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(x) CInt(x.SubItems(3).Text) = CInt(list(i)))
                        lv.Items.RemoveAt(dlv.Index)
                        If t <> CInt(list(i)) Then
                            t = list(i)
                            count = count + 1
                        End If
                        ' Only rank 1 is kept. The loop still runs over every total, so lv empties
                        ' fully.
                        If count = 1 Then
                            TopItems.Add(dlv.SubItems(0).Text & " = " & dlv.SubItems(3).Text)
                        End If


                    Next
                    For Each topLine As String In TopItems
                        Dim parts() As String = topLine.Split("=")
                        Dim intCount As Integer = dic.Item(parts(1).Trim)
                        If intCount > 1 Then
                            Dim strTieText As String = topLine & "  tie"
                            DapiSpeak(strTieText, 5000)
                            Delay(TalkDelay)
                        Else
                            DapiSpeak(topLine, 5000)
                            Delay(TalkDelay)
                        End If
                    Next
                    Dim strListEnd As String = "** End of List **"
                    DapiSpeak(strListEnd, 5000)
                    Delay(1)
                Catch ex As Exception
                    MessageBox.Show("Error reading file." & ex.Message)
                End Try

            End If


            ' dpWinnerList is late-bound through Object, set during recovery from
            ' My.Settings.DPWinners.
            If dpWinnerList.count = 0 Then
                Dim msg, title As String
                Dim response As DialogResult
                msg = "No players have been called!"
                title = "Players not found!"
                response = MessageBox.Show(msg, title, MessageBoxButtons.OK,
                     MessageBoxIcon.Warning)
            Else


                ' The DP list is spoken whichever top branch ran, as long as ListView1 has rows.
                Dim strDPWinners As String = "The DP Winners are... "
                DapiSpeak(strDPWinners, 5000)
                Delay(TalkDelay)
                For Each item As String In dpWinnerList
                    ' Only the part before the first "|" of each entry is spoken. An entry with no
                    ' "|" is spoken whole.
                    Dim DPWinners() As String = item.Split("|")
                    DapiSpeak(DPWinners(0), 5000)
                    Delay(TalkDelay)
                Next

                Dim strListEnd As String = "** End of List **"
                ' Unlike the entries above, this closing line is not followed by a Delay.
                DapiSpeak(strListEnd, 5000)

            End If
        End If

    End Sub
#End Region

#Region " Recover Game "
    ''' <summary>
    ''' Rebuilds an interrupted game from 21.lbu in the working folder. It also restores round,
    ''' jackpot, donators and DP winners from settings.
    ''' </summary>
    Private Sub RecoverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecoverToolStripMenuItem.Click
        ' The opening lines are spoken before any file access. Delay(2) is a fixed pause rather
        ' than TalkDelay.
        Dim strGameRecovered As String = "** 21 Hoster v1.03 by TalleTix **"
        DapiSpeak(strGameRecovered, 5000)
        Delay(TalkDelay)
        strGameRecovered = "Recovering the Game of 21... "
        DapiSpeak(strGameRecovered, 5000)
        Delay(2)
        ' ListView1 is cleared before reading, so a failure partway through leaves only the rows
        ' read so far.
        ListView1.Items.Clear()
        Try
            ' 21.lbu is resolved against the current working directory. Each line is four
            ' "|"-separated fields: field 0 becomes the row text and fields 1 to 3 become columns
            ' 1 to 3, with column 3 being the total used elsewhere.
            Using fs As New IO.StreamReader("21.lbu")
                Dim line As String = ""
                While fs.Peek <> -1
                    line = fs.ReadLine

                    Dim lvi As New ListViewItem()
                    ' A line with fewer than four fields throws when its columns are filled, which
                    ' ends the read in the Catch. Any fields after the fourth are ignored.
                    Dim s() As String = line.Split("|")
                    lvi.Text = s(0)
                    ' The row is added before its columns are filled. The columns still appear
                    ' because lvi is the same object the list holds.
                    ListView1.Items.Add(lvi)
                    lvi.SubItems.Add(s(1))
                    lvi.SubItems.Add(s(2))
                    lvi.SubItems.Add(s(3))


                End While

            End Using
        Catch ex As Exception
            MessageBox.Show("Error reading file." & ex.Message)
            ' Exit Sub leaves the buttons, round and settings untouched when the read fails.
            Exit Sub
        End Try

        ' These steps run only when the whole file was read.
        btnStartGame.Enabled = False
        RecoverToolStripMenuItem.Enabled = False
        btnNextRound.Enabled = True
        btnNextRound.Select()
        btnDPCaller.Enabled = True
        btnDPWinners.Enabled = True
        btnListScores.Enabled = True
        btnListPlayers.Enabled = True
        ' The round comes from My.Settings.currentRound by way of the label text, so intRound and
        ' eachRound both match the displayed round. A non-numeric setting makes Convert.ToInt32
        ' throw.
        lblRound.Text = My.Settings.currentRound
        intRound = Convert.ToInt32(lblRound.Text)
        eachRound = Convert.ToInt32(lblRound.Text)
        ' The header shows the recovered row count, e.g. "Players 12".
        ListView1.Columns.Item(0).Text = "Players " & ListView1.Items.Count
        ' Ascending sorting orders the rows by their text, which is the player name.
        ListView1.Sorting = SortOrder.Ascending
        JackpotToolStripMenuItem.Enabled = True
        TiebreakerToolStripMenuItem.Enabled = True

        ' The jackpot total, donators and DP winners come from settings, not from 21.lbu.
        ' dpWinnerList is the list that ListTopAndDPWinners later speaks.
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal
        listDonators = My.Settings.JackpotDonators
        dpWinnerList = My.Settings.DPWinners

        ' When the recovered round equals numRounds, no further round can be started and focus
        ' moves to listing scores.
        If eachRound = numRounds Then
            btnNextRound.Enabled = False
            btnListScores.Focus()
        End If

        strGameRecovered = "Recovery Successful!"
        DapiSpeak(strGameRecovered, 5000)
    End Sub
#End Region

#Region " AddMonthlyScores "
    ''' <summary>
    ''' Rebuilds dicPlayer from Monthly.txt, resolved against the current working directory, as
    ''' 21.lbu is. Each non-blank line is "name|total". If the file is missing,
    ''' the dictionary is left empty.
    ''' </summary>
    Private Sub LoadData()
        ' Clearing first makes each call mirror the file, and drops any totals that were held in
        ' memory but never written.
        dicPlayer.Clear()
        If IO.File.Exists("Monthly.txt") Then
            Dim data() As String
            Using Stream As New IO.StreamReader("Monthly.txt")

                Dim sT As String = ""
                sT = Stream.ReadLine
                While sT IsNot Nothing
                    ' Blank lines are skipped. Any other line must contain "|", or reading data(1)
                    ' throws.
                    If sT = "" Then

                    Else
                        data = sT.Split("|")
                        ' A repeated name in the file makes Add throw. WritePlayerData writes each
                        ' key once, so a file it wrote loads cleanly.
                        dicPlayer.Add(data(0), data(1))
                    End If
                    sT = Stream.ReadLine
                End While
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Writes dicPlayer back to Monthly.txt, one "name|total" line each, as LoadData reads it.
    ''' </summary>
    Private Sub WritePlayerData()
        ' A StreamWriter opened on a path creates or overwrites the file, so Monthly.txt ends up
        ' holding only what dicPlayer holds now.
        Dim Stream As New IO.StreamWriter("Monthly.txt")
        For Each player As KeyValuePair(Of String, Integer) In dicPlayer
            Stream.WriteLine(player.Key & "|" & player.Value)
        Next
        Stream.Close()
    End Sub
    ''' <summary>
    ''' Merges the column 3 totals of the current game into Monthly.txt after a Yes confirmation.
    ''' </summary>
    Private Sub AddMonthlyScoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMonthlyScoresToolStripMenuItem.Click
        Try

            Dim msg, title As String
            Dim response As DialogResult
            msg = "Are you sure you want to Add to Monthly Scores?"
            title = "Add to Monthly Scores?"
            response = MessageBox.Show(msg, title, MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)
            ' LoadData runs first, so the new totals are added onto the saved ones rather than
            ' replacing the file.
            If response = Windows.Forms.DialogResult.Yes Then
                ' Clear Lists 
                LoadData()

                For Each itm As ListViewItem In ListView1.Items
                    Dim ReportTitle As String = itm.Text
                    Dim ReportScore As Integer = CInt(itm.SubItems(3).Text)

                    ' Example: the file holds Ann|120 and Ann has 50 in this game, so Ann is
                    ' written as 170. A name not in the file starts at its game total.
                    If dicPlayer.ContainsKey(ReportTitle) Then
                        Dim I As Integer = dicPlayer.Item(ReportTitle)
                        I = I + ReportScore
                        dicPlayer.Item(ReportTitle) = I
                    Else
                        dicPlayer.Add(ReportTitle, ReportScore)
                    End If
                Next
                ' Each confirmed run adds the current totals again, so confirming twice for one
                ' game counts that game twice.
                WritePlayerData()
                Delay(TalkDelay)
                Dim strMonthlyScore As String = "Current scores have been added to the Monthly scores."
                DapiSpeak(strMonthlyScore, 5000)
            End If

        Catch ex As Exception

            ' A failure before WritePlayerData, such as a non-numeric total or a bad file line,
            ' leaves Monthly.txt unchanged, and the spoken confirmation is skipped.
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Speaks each name with its monthly total from Monthly.txt, highest first.
    ''' </summary>
    Private Sub ListMonthlyScoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListMonthlyScoresToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        Try
            ' The file is read fresh on each click, so totals written in earlier sessions are
            ' included.
            LoadData()
            ' Zero entries covers both a missing file and a file with only blank lines.
            If dicPlayer.Count = 0 Then
                Dim msg, title As String
                Dim response As DialogResult
                msg = "No Monthly scores have been added!"
                title = "Monthly scores not found!"
                response = MessageBox.Show(msg, title, MessageBoxButtons.OK,
                     MessageBoxIcon.Warning)
            Else
                SpeakHighestFirst(dicPlayer, "** End of List **")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes Monthly.txt and the totals read from it after a Yes confirmation.
    ''' </summary>
    Private Sub DeleteMonthlyScoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMonthlyScoresToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay
        Try
            Dim msg, title As String
            Dim response As DialogResult
            msg = "Are you sure you want to Delete the Monthly Scores?"
            title = "Delete Monthly Scores?"
            response = MessageBox.Show(msg, title, MessageBoxButtons.YesNo,
                MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.Yes Then
                ' File.Delete does not throw when the file is absent, so confirming without a file
                ' still clears the totals and makes the announcement.
                IO.File.Delete("Monthly.txt")
                ' Clearing dicPlayer as well keeps the in-memory totals in line with the deleted
                ' file.
                dicPlayer.Clear()
                DapiSpeak("The Monthly scores have been deleted.", 5000)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region " Round Points, Jackpot and Tiebreaker "
    ''' <summary>
    ''' Speaks each player's points of this round, column 2, highest first.
    ''' </summary>
    Private Sub ListRoundPointsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListRoundPointsToolStripMenuItem.Click
        TalkDelay = My.Settings.TalkDelay
        ESPDelay = My.Settings.ESPDelay

        ' Same empty-list guard as the top-winner announcement.
        If ListView1.Items.Count = 0 Then
            Dim msg, title As String
            Dim response As DialogResult
            msg = "No players in the list!"
            title = "Players not found!"
            response = MessageBox.Show(msg, title, MessageBoxButtons.OK,
                 MessageBoxIcon.Warning)
        Else
            Dim RoundPoints As New Dictionary(Of String, Integer)
            For Each lvi As ListViewItem In ListView1.Items
                ' Rows are keyed by their text, so two rows with the same name make Add throw
                ' ArgumentException, and column 2 must convert with CInt.
                RoundPoints.Add(lvi.Text, CInt(lvi.SubItems(2).Text))
            Next
            SpeakHighestFirst(RoundPoints, "** End of Points **")
        End If
    End Sub

    ''' <summary>
    ''' Speaks each "name = points", highest first, then the closing line.
    ''' </summary>
    Private Sub SpeakHighestFirst(ByVal points As Dictionary(Of String, Integer), ByVal closing As String)
        ' The query runs when the loop enumerates it. Order By is a stable sort, so equal totals
        ' keep the order in which the dictionary yields them.
        Dim sortedPoints = From score In points
                           Order By score.Value Descending
        For Each item As KeyValuePair(Of String, Integer) In sortedPoints
            ' The value is joined as text, e.g. "Ann = 170".
            DapiSpeak(item.Key & " = " & item.Value, 5000)
            Delay(TalkDelay)
        Next
        ' The closing line has no Delay after it, matching the DP list ending.
        DapiSpeak(closing, 5000)
    End Sub

    Private Sub JackpotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JackpotToolStripMenuItem.Click
        ' Exit disposes the jackpot window, so a new one gets the saved total, as at start-up.
        Form5.TextBoxTotalJackpotAmount.Text = My.Settings.JackpotTotal
        ' Show on the default instance reuses the open window if there is one, after its total has
        ' been reset from settings.
        Form5.Show()
    End Sub

    Private Sub TiebreakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiebreakerToolStripMenuItem.Click
        ' Form6 holds ListViewTiebreaker, which the handler below fills.
        Form6.Show()
    End Sub

    ''' <summary>
    ''' Adds the selected players to the tiebreaker list with their points and 0 for the number
    ''' sent, as List Top Winners adds a tied player. A double-click on the list does the same.
    ''' </summary>
    Private Sub AddPlayerToTiebreakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPlayerToTiebreakerToolStripMenuItem.Click, ListView1.DoubleClick
        ' The warning does not return. With nothing selected, the loop below adds nothing and only
        ' the header is rewritten.
        If ListView1.SelectedItems.Count < 1 Then
            Dim message As String = "No Player is Selected!"
            Dim title As String = "No Selected Player!"
            Dim MB As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        For Each item As ListViewItem In ListView1.SelectedItems
            ' Each entry has three columns: the name, the column 3 total, and 0, which is stored
            ' as the text "0". Selecting the same player twice adds two rows.
            Form6.ListViewTiebreaker.Items.Add(New ListViewItem(New String(2) {item.Text, item.SubItems(3).Text, 0}))
        Next
        ' The header count covers every row in the tiebreaker list, including rows added earlier.
        Form6.ListViewTiebreaker.Columns.Item(0).Text = "Players " & Form6.ListViewTiebreaker.Items.Count
    End Sub
#End Region

End Class
