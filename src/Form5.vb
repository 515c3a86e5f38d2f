''' <summary>
''' A jackpot window that collects token donations, speaks announcements through DapiSpeak and keeps
''' the running total, the donor names and the window position in My.Settings. The get-tokens button
''' scans chat text from DapiGetText for the newest received-tokens message and fills the amount and
''' name fields. The add button then turns that into a spoken donation or removal, updates the donor
''' list and total, and resets the fields. Load must run first, because it binds listDonators to the
''' saved donor list that the add and list buttons change and that is saved back after each change.
''' </summary>
Public Class Form5

    Private Sub Form5_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Restores the position saved by FormClosing, so the window reopens where it was last
        ' closed.
        Me.Location = My.Settings.JPWindowPosition
        listDonators = My.Settings.JackpotDonators
    End Sub

    Private Sub Form5_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.JPWindowPosition = Location
        My.Settings.Save()
    End Sub

    Private Sub btnGetTokens_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGetTokens.MouseClick
        ' A buffer of null characters is passed together with its length to DapiGetText, which
        ' returns the text that is shown in the box.
        Dim receivedText As String = New String(ChrW(0), 32678)
        RichTextBoxJackpot.Text = DapiGetText(receivedText, Len(receivedText), 5000)

        ' Walks from the last line to the first, so the newest matching message wins, and Exit For
        ' stops after it.
        For i = RichTextBoxJackpot.Lines.Length - 1 To 0 Step -1
            Dim tmp = RichTextBoxJackpot.Lines(i)

            Dim j = tmp.IndexOf("<system>: You've received")
            If j <> -1 Then
                ' Trim removes periods at both ends, so the final word of the name loses its
                ' trailing period before the split.
                tmp = tmp.Trim("."c)
                Dim tokensSplit = tmp.Split(" "c)
                ' The positions assume the line starts with the system tag. For example,
                ' "<system>: You've received 50 tokens from Ann Lee" splits into eight words:
                ' index 3 is "50" and the name starts at index 6.
                Dim iTokens As String = tokensSplit(3)
                NumericUpDownAmountDonated.Value = CInt(iTokens)
                '<system>: You've received 1000 tokens from <avatar name>.
                Dim AviName0 = tokensSplit(6)
                ' At most one of these three is non-empty, because each one tests a different word
                ' count. This joins names of one to four words; with eight words the result is
                ' "Ann" + " Lee".
                Dim AviName1 = If(tokensSplit.Length = 8, " " + tokensSplit(7), "")
                Dim AviName2 = If(tokensSplit.Length = 9, " " + tokensSplit(7) + " " + tokensSplit(8), "")
                Dim AviName3 = If(tokensSplit.Length = 10, " " + tokensSplit(7) + " " + tokensSplit(8) + " " + tokensSplit(9), "")
                Dim AviName = AviName0 + AviName1 + AviName2 + AviName3
                TextBoxAvieName.Text = AviName
                Exit For
            End If
        Next i
        btnAddToJackpot.Select()
    End Sub

    Public Sub JackpotNames(listDonators As ArrayList)
        TalkDelay = My.Settings.TalkDelay
        ' The empty check reads the saved setting, while the names that are spoken come from the
        ' parameter.
        If My.Settings.JackpotDonators.Count = 0 Then
            Dim strToSay = "No Player has Donated to Jackpot"
            DapiSpeak(strToSay, 5000)

            Delay(TalkDelay)

        Else
            Dim strToSay = "The Jackpot Donators are... "
            DapiSpeak(strToSay, 5000)

            Delay(TalkDelay)

            ' ArrayList.Sort reorders the list in place, so the caller's list stays sorted after
            ' this call.
            listDonators.Sort()
            For Each s As String In listDonators
                strToSay = s
                DapiSpeak(strToSay, 5000)

                Delay(TalkDelay)
            Next
            strToSay = "* End of List *"
            DapiSpeak(strToSay, 5000)
        End If
    End Sub

    Private Sub btnAddToJackpot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToJackpot.Click
        If TextBoxAvieName.Text = "" Then
            TextBoxAvieName.Text = "Host"
        End If
        ' Case order matters: -1 is matched before the general "< 1" case so that it gets the
        ' singular "token". Zero only clears the name and records nothing, but the total is still
        ' announced below.
        Select Case NumericUpDownAmountDonated.Value
            Case Is > 1
                Dim strToSay = TextBoxAvieName.Text + " donates " & NumericUpDownAmountDonated.Value & " tokens to the Jackpot."
                DapiSpeak(strToSay, 5000)

                Delay(0.5)

                ' Names are added without a duplicate check, so someone who donates twice appears
                ' twice in the list.
                listDonators.Add(TextBoxAvieName.Text) ' Add user name
                My.Settings.JackpotDonators = listDonators
                My.Settings.Save()

                ' The text is converted to a number, the Decimal amount is added, and the sum is
                ' written back as text; for example, "100" plus 25 becomes "125".
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value
            Case Is = 1
                Dim strToSay = TextBoxAvieName.Text + " donates " & NumericUpDownAmountDonated.Value & " token to the Jackpot."
                DapiSpeak(strToSay, 5000)

                Delay(0.5)

                listDonators.Add(TextBoxAvieName.Text) ' Add user name
                My.Settings.JackpotDonators = listDonators
                My.Settings.Save()

                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

            Case Is = -1
                Dim strToSay = TextBoxAvieName.Text + " removes " & NumericUpDownAmountDonated.Value & " token from the Jackpot."
                DapiSpeak(strToSay, 5000)

                Delay(0.5)

                ' ArrayList.Remove deletes only the first matching name, so a donor added twice
                ' stays listed once.
                listDonators.Remove(TextBoxAvieName.Text) ' Remove user name
                My.Settings.JackpotDonators = listDonators
                My.Settings.Save()

                ' The amount is negative in this case, so adding it lowers the total.
                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value

            Case Is = 0
                TextBoxAvieName.Text = ""
            Case Is < 1
                Dim strToSay = TextBoxAvieName.Text + " removes " & NumericUpDownAmountDonated.Value & " tokens from the Jackpot."
                DapiSpeak(strToSay, 5000)

                Delay(0.5)

                listDonators.Remove(TextBoxAvieName.Text) ' Remove user name
                My.Settings.JackpotDonators = listDonators
                My.Settings.Save()

                TextBoxTotalJackpotAmount.Text = CInt(TextBoxTotalJackpotAmount.Text) + NumericUpDownAmountDonated.Value
        End Select

        ' The total text is compared with numbers here. Zero falls through to "< 1" and is spoken
        ' as "tokens", and only 1 and -1 use the singular.
        Select Case TextBoxTotalJackpotAmount.Text
            Case Is > 1
                Dim strToSay = "Jackpot is now " + TextBoxTotalJackpotAmount.Text + " tokens."
                DapiSpeak(strToSay, 5000)
                ' Resetting the fields and moving focus back to the get-tokens button prepares the
                ' form for the next donation.
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is = 1
                Dim strToSay = "Jackpot is now " + TextBoxTotalJackpotAmount.Text + " token."
                DapiSpeak(strToSay, 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is = (-1)
                Dim strToSay = "Jackpot is now " + TextBoxTotalJackpotAmount.Text + " token."
                DapiSpeak(strToSay, 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is < 1
                Dim strToSay = "Jackpot is now " + TextBoxTotalJackpotAmount.Text + " tokens."
                DapiSpeak(strToSay, 5000)
                NumericUpDownAmountDonated.Value = 0
                TextBoxAvieName.Text = ""
                btnGetTokens.Select()
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
        End Select
    End Sub

    Private Sub btnSayTotalJackpotAmount_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSayTotalJackpotAmount.MouseClick
        ' Uses the same singular and plural choice as the announcement after a donation, and it
        ' also saves the displayed total.
        Select Case (TextBoxTotalJackpotAmount.Text)
            Case Is > 1
                Dim strToSay = "Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " tokens."
                DapiSpeak(strToSay, 5000)
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is = 1
                Dim strToSay = "Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " token."
                DapiSpeak(strToSay, 5000)
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is = (-1)
                Dim strToSay = "Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " token."
                DapiSpeak(strToSay, 5000)
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
            Case Is < 1
                Dim strToSay = "Total Jackpot Amount is " + TextBoxTotalJackpotAmount.Text + " tokens."
                DapiSpeak(strToSay, 5000)
                My.Settings.JackpotTotal = TextBoxTotalJackpotAmount.Text
                My.Settings.Save()
        End Select
    End Sub

    Private Sub btnListDonators_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnListDonators.MouseClick
        ' Passes the shared donor list, which JackpotNames sorts in place.
        JackpotNames(listDonators)
    End Sub

    Private Sub btnExitJackpot_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnExitJackpot.MouseClick
        ' Close raises FormClosing, which saves the window position.
        Close()
    End Sub
End Class
