Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Hoster = _21_Hoster

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: each test runs on its own window thread, so the forms' default instances
''' are new, in the folder the program starts from, with an empty vzchat.txt of the stand-in
''' world client. Message boxes are answered and kept in Shown as "Title: text".
''' </summary>
Public MustInherit Class HosterTest

    Protected Shown As New List(Of String)
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private chatRead As Integer

    Friend Shared ReadOnly Property Settings As Hoster.My.MySettings
        Get
            Return Hoster.My.MySettings.Default
        End Get
    End Property

    Friend Shared ReadOnly Property Forms As Hoster.My.MyProject.MyForms
        Get
            Return Hoster.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs the test's steps on a new window thread, then closes its windows.</summary>
    Protected Sub Run(steps As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Dim answerTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler answerTimer.Tick, AddressOf AnswerDialogs
                Try
                    Environment.CurrentDirectory = Application.StartupPath
                    DeleteGameFiles()
                    File.WriteAllText("vzchat.txt", "")
                    For Each setting As Configuration.SettingsProperty In Settings.Properties
                        Settings(setting.Name) = If(setting.PropertyType Is GetType(ArrayList), New ArrayList,
                            ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue)))
                    Next
                    Settings.TalkDelay = 0.3
                    Settings.ESPDelay = 0.3
                    answerTimer.Start()
                    steps()
                Catch ex As Exception
                    failure = ex
                Finally
                    answerTimer.Dispose()
                    For Each window In Application.OpenForms.Cast(Of Form).ToList()
                        window.Dispose()
                    Next
                    DeleteGameFiles()
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The test's window thread hangs.")
        If TypeOf failure Is TargetInvocationException Then failure = failure.InnerException
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Sub DeleteGameFiles()
        For Each name In {"vzchat.txt", "21.lbu", "Monthly.txt"}
            File.Delete(name)
        Next
    End Sub

    ''' <summary>The next dialog of that form type gets the action; message boxes not
    ''' answered this way get OK or No.</summary>
    Protected Sub WhenShown(formType As String, act As Action(Of Form))
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(formType, act))
    End Sub

    Protected Sub Answer(result As DialogResult)
        WhenShown("MessageBoxForm", Sub(box) box.DialogResult = result)
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each window In Application.OpenForms.Cast(Of Form).ToList()
            If Not window.Visible Then Continue For
            Dim typeName = window.GetType().Name
            If answers.Count > 0 AndAlso answers.Peek().Key = typeName Then
                If typeName = "MessageBoxForm" Then Shown.Add(MessageOf(window))
                answers.Dequeue().Value.Invoke(window)
            ElseIf typeName = "MessageBoxForm" AndAlso window.DialogResult = DialogResult.None Then
                Shown.Add(MessageOf(window))
                window.DialogResult = If(window.Controls.Cast(Of Control).Any(Function(c) c.Text = "&No" OrElse c.Text = "No"), DialogResult.No, DialogResult.OK)
            End If
        Next
    End Sub

    Private Shared Function MessageOf(box As Form) As String
        Dim text = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return box.Text & ": " & CStr(text?.GetValue(box))
    End Function

    ''' <summary>The main window as the program starts it: Form1's default instance, shown.</summary>
    Friend Function MainWindow() As Hoster.Form1
        Dim main = Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>A mouse click on a button the user can reach.</summary>
    Protected Shared Sub Click(button As Control)
        Assert.True(button.Enabled, button.Name & " is not enabled.")
        Raise(button, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Sub

    Protected Shared Sub Choose(item As ToolStripMenuItem)
        Assert.True(item.Enabled, item.Name & " is not enabled.")
        item.PerformClick()
    End Sub

    ''' <summary>Raises a control's own event through its protected On... method.</summary>
    Protected Shared Sub Raise(target As Object, onEvent As String, e As EventArgs)
        Dim method = target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing)
        method.Invoke(target, {e})
    End Sub

    ''' <summary>Players and the world's system messages, as lines the world client shows.</summary>
    Protected Shared Sub Play(ParamArray lines() As String)
        File.AppendAllText("vzchat.txt", String.Join(vbLf, lines) & vbLf)
    End Sub

    ''' <summary>The lines the host spoke or sent by ESP since the last call.</summary>
    Protected Function Said() As List(Of String)
        Dim lines = File.ReadAllLines("vzchat.txt")
        Dim spoken = lines.Skip(chatRead).Where(Function(l) l.StartsWith("Host: ") OrElse l.StartsWith("ESP to ")).ToList()
        chatRead = lines.Length
        Return spoken
    End Function

    ''' <summary>Start Game without the rules, then a round in which the players send these lines.</summary>
    Friend Function PlayRound(main As Hoster.Form1, ParamArray lines() As String) As Hoster.Form1
        If main.btnStartGame.Enabled Then
            Settings.SayHowToPlay = "No"
            Click(main.btnStartGame)
        End If
        Click(main.btnNextRound)
        Play(lines)
        Click(main.btnGetNumbers)
        Said()
        Return main
    End Function

    ''' <summary>Say Missing, which enables it, then Draw Number; returns the number drawn, as spoken.</summary>
    Friend Function Draw(main As Hoster.Form1) As Integer
        Click(main.btnSayMissing)
        Click(main.btnDrawNumber)
        Dim spoken = Said()
        Return CInt(spoken(spoken.IndexOf("Host: The Number Drawn is... ") + 1).Trim("H"c, "o"c, "s"c, "t"c, ":"c, " "c, "*"c))
    End Function

    ''' <summary>The player list as "name|# sent|round points|points" rows.</summary>
    Friend Shared Function Rows(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>A game recovered from these 21.lbu lines, "name|# sent|round points|points|".</summary>
    Friend Function Recovered(ParamArray lines() As String) As Hoster.Form1
        File.WriteAllLines("21.lbu", lines)
        Dim main = MainWindow()
        Choose(main.RecoverToolStripMenuItem)
        Said()
        Return main
    End Function

End Class
