''' <summary>
''' Runs the host as a user does: a real Form1 on a UI thread of its own, the chat stand-in's
''' transcript (vzchat.txt) in a fresh working folder, and each modal message box or file dialog
''' answered by a timer on that thread (Yes, unless a test says otherwise).
''' </summary>
Public Module Room
    <ThreadStatic> Private Reply As DialogResult
    <ThreadStatic> Private FileToGive As String
    <ThreadStatic> Private Seen As List(Of String)
    <ThreadStatic> Private Handled As HashSet(Of Form)

    Public Sub OnUi(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Handled = New HashSet(Of Form)
                                 Dim timer As New System.Windows.Forms.Timer
                                 timer.Interval = 50
                                 AddHandler timer.Tick, AddressOf AnswerDialogs
                                 timer.Start()
                                 Try
                                     Answering(body)
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     timer.Dispose()
                                 End Try
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        If Not ui.Join(TimeSpan.FromMinutes(2)) Then
            ' The window is closed (Reopen's Finally) before the next test opens one of its own.
            ui.Abort()
            ui.Join(TimeSpan.FromSeconds(30))
            Throw New TimeoutException("The window stopped answering")
        End If
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>A new working folder with a chat room in it, and the game's shared state reset.</summary>
    Public Sub NewRoom()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "gac-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        File.WriteAllText("vzchat.txt", "Welcome to the room" & vbLf)
        ResetShared()
    End Sub

    ''' <summary>The game's shared state as a new process has it.</summary>
    Public Sub ResetShared()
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

    ''' <summary>In a new room, runs the test body on a started window with 0.1 s between chat lines.</summary>
    Public Sub Play(ByVal body As Action(Of Form1))
        OnUi(Sub()
                 NewRoom()
                 Reopen(Sub(host)
                            host.delay_num.SelectedIndex = 0
                            body(host)
                        End Sub)
             End Sub)
    End Sub

    ''' <summary>
    ''' Starts the window as Main does in the current room, runs the body, then closes the window
    ''' as a user does, answering Yes.
    ''' </summary>
    Public Sub Reopen(ByVal body As Action(Of Form1))
        Dim host As New Form1
        host.Show()
        Try
            body(host)
        Finally
            Answering(Sub() host.Close())
            host.Dispose()
        End Try
    End Sub

    Public Function Chat() As String
        Return File.ReadAllText("vzchat.txt")
    End Function

    Public Sub Say(ByVal ParamArray lines() As String)
        File.AppendAllText("vzchat.txt", String.Join(vbLf, lines) & vbLf)
    End Sub

    ''' <summary>What the chat gained while the action ran.</summary>
    Public Function Said(ByVal action As Action) As String
        Dim before As Integer = Chat().Length
        action()
        Return Chat().Substring(before)
    End Function

    Public ReadOnly Board As String()() = {
        New String() {"Plum", "Scarlet", "Green", "Mustard", "Peacock", "White", "Orchid"},
        New String() {"Body", "Black", "Dove", "Fox", "Hare", "Lamb", "Wolf"},
        New String() {"Hall", "Study", "Lounge", "Library", "Kitchen", "Cellar", "Attic"},
        New String() {"Rope", "Knife", "Pipe", "Wrench", "Candle", "Pistol", "Poison"}}

    ''' <summary>
    ''' Types each category into Settings > Edit Game Board (Enter gives a bare line feed under
    ''' Mono), Update, then Exit.
    ''' </summary>
    Public Sub FillBoard(ByVal host As Form1, ByVal rows As String()())
        host.MI_EditGameBoard.PerformClick()
        For c As Integer = 0 To 3
            host.CB_Clues.SelectedIndex = c
            host.TB_GameBoard.Text = String.Join(vbLf, rows(c))
            host.Button_UpdateBoard.PerformClick()
        Next
        host.Button_ExitGameBoard.PerformClick()
    End Sub

    ''' <summary>Each board list's entries, or with column 1 their clue marks.</summary>
    Public Function Shown(ByVal host As Form1, Optional ByVal column As Integer = 0) As String()()
        Return {host.ListView1, host.ListView2, host.ListView3, host.ListView4}.Select(
            Function(lv) lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text).ToArray()).ToArray()
    End Function

    ''' <summary>Start, then the players ESP "$" and Get Regs registers them.</summary>
    Public Sub StartWith(ByVal host As Form1, ByVal ParamArray players() As String)
        host.Button_Start.PerformClick()
        Say(players.Select(Function(p) "ESP from " & p & ": $").ToArray())
        host.Button_GetRegs.PerformClick()
    End Sub

    ''' <summary>A started game: the board filled and said, the players registered.</summary>
    Public Sub GameWith(ByVal host As Form1, ByVal ParamArray players() As String)
        FillBoard(host, Board)
        StartWith(host, players)
        host.Button_SayBoard.PerformClick()
    End Sub

    ''' <summary>Types the player into the points box and adds the points with Add.</summary>
    Public Sub AddPoints(ByVal host As Form1, ByVal player As String, ByVal points As Integer)
        host.tb_pointsmanual.Text = player
        host.NUD_manualadd.Value = points
        host.Button_addpoints.PerformClick()
    End Sub

    ''' <summary>The first entry of each category that has no clue mark (so never the answer).</summary>
    Public Function Unmarked(ByVal host As Form1) As String()
        Dim marks As String()() = Shown(host, 1)
        Return Enumerable.Range(0, 4).Select(Function(c) Board(c)(Array.IndexOf(marks(c), ""))).ToArray()
    End Function

    ''' <summary>The entry of each category marked as the answer, as the host sees it.</summary>
    Public Function Answer(ByVal host As Form1) As String()
        Dim marks As String()() = Shown(host, 1)
        Return Enumerable.Range(0, 4).Select(Function(c) Shown(host)(c)(Array.IndexOf(marks(c), "answer"))).ToArray()
    End Function

    ''' <summary>The called player says the guess aloud; Get reads it, Check scores it.</summary>
    Public Function Guess(ByVal host As Form1, ByVal picks() As String) As List(Of String)
        Say(host.TB_Player.Text & ": " & picks(0) & " killed " & picks(1) & " in " & picks(2) & " with the " & picks(3))
        Return Answering(Sub()
                             host.Button_GetGuess.PerformClick()
                             host.Button_CheckGuess.PerformClick()
                         End Sub)
    End Function

    ''' <summary>
    ''' Runs the action while message boxes are answered with reply and file dialogs are given
    ''' fileName; returns the texts of the message boxes shown.
    ''' </summary>
    Public Function Answering(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.Yes, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim outerReply As DialogResult = Room.Reply, outerFile As String = FileToGive, outerSeen As List(Of String) = Seen
        Dim mine As New List(Of String)
        Room.Reply = reply : FileToGive = fileName : Seen = mine
        Try
            action()
        Finally
            Room.Reply = outerReply : FileToGive = outerFile : Seen = outerSeen
        End Try
        Return mine
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Handled.Add(f)
                Seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Reply
            ElseIf FileToGive IsNot Nothing AndAlso Not TypeOf f Is Form1 Then
                Dim all As List(Of Control) = Flatten(f)
                Dim box = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                Dim ok = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save")
                If box IsNot Nothing AndAlso ok IsNot Nothing Then
                    Handled.Add(f)
                    box.Text = FileToGive
                    ok.PerformClick()
                End If
            End If
        Next
    End Sub

    Private Function Flatten(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Flatten(c))
        Next
        Return all
    End Function
End Module
