''' <summary>
''' Runs the host as a user does: a real Form1 on a UI thread of its own, the chat stand-in's
''' transcript (vzchat.txt) in a fresh working folder, and each modal message box or file dialog
''' answered by a timer on that thread.
''' </summary>
Public Module Room
    Public Sub OnUi(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>A new working folder with a chat room in it, and the game's shared state reset.</summary>
    Public Sub NewRoom()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "gac-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        File.WriteAllText("vzchat.txt", "Welcome to the room" & vbLf)
        For Each a As Array In New Array() {Form1.AlreadyWon, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2,
                                            Form1.myarrmonth, Form1.myarrmonth2, Form1.GetText, Form1.GetTextPick, Form1.RoundNames,
                                            Form1.RoundPick, Form1.LastClue, Form1.MacroArray}
            Array.Clear(a, 0, a.Length)
        Next
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 1
        Form1.GameSolved = False
        Form1.LastScore = ""
    End Sub

    ''' <summary>Starts the window as Main does, with 0.1 s between chat lines.</summary>
    Public Function OpenHost() As Form1
        Dim host As New Form1
        host.Show()
        host.delay_num.SelectedIndex = 0
        Return host
    End Function

    ''' <summary>
    ''' In a new room, runs the test body on a started window, then closes the window as a user
    ''' does, answering Yes.
    ''' </summary>
    Public Sub Play(ByVal body As Action(Of Form1))
        OnUi(Sub()
                 NewRoom()
                 Dim host As Form1 = OpenHost()
                 Try
                     body(host)
                 Finally
                     Answering(Sub() host.Close())
                     host.Dispose()
                 End Try
             End Sub)
    End Sub

    Public Function Chat() As String
        Return File.ReadAllText("vzchat.txt")
    End Function

    Public Sub Say(ByVal ParamArray lines() As String)
        File.AppendAllText("vzchat.txt", String.Join(vbLf, lines) & vbLf)
    End Sub

    ''' <summary>
    ''' Runs the action while message boxes are answered with the button named by reply and file
    ''' dialogs are given fileName; returns the texts of the message boxes shown.
    ''' </summary>
    Public Function Answering(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.Yes, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If handled.Contains(f) OrElse Not f.Visible Then Continue For
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           handled.Add(f)
                                           seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = reply
                                       ElseIf fileName IsNot Nothing AndAlso Not TypeOf f Is Form1 Then
                                           Dim all As List(Of Control) = Flatten(f)
                                           Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                           Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save")
                                           If box IsNot Nothing AndAlso ok IsNot Nothing Then
                                               handled.Add(f)
                                               box.Text = fileName
                                               ok.PerformClick()
                                           End If
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    Private Function Flatten(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Flatten(c))
        Next
        Return all
    End Function
End Module
