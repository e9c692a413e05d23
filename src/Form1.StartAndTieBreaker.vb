' Runs a chat game session from a Windows form. Start checks DapiIsVZThere, speaks hostername and
' reads the chat back to find the name of whoever echoed it, then unlocks the game controls. The
' tie-breaker handlers run a guess-the-number round: Button_StartTie_Click clears the round arrays
' and asks players to ESP a number, Button_GetNumbers_Click parses ESP lines from the chat into
' RoundNames and RoundPick, and Button_PickNumber_Click draws the host's number and announces each
' player's distance from it. Checked entries in CLB_TieBreaker limit who may answer, and with
' nothing checked everyone may. Every spoken or ESP message is followed by a busy-wait on the UI
' thread, mostly of interval milliseconds, and the handlers share their state through form fields
' such as hostname, TBAN and the four round arrays.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns True only when a host name was read. Every failure path turns Button_Start, MI_Start
    ''' and MI_Recover back on so the user can retry, and Me.Enabled is restored on every exit path.
    ''' </summary>
    Private Function Start(ByVal Recovering As Integer) As Boolean
        MI_Recover.Enabled = False
        Start = False
        Me.Enabled = False
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
            Me.Enabled = True
            Exit Function
        End If
        Dim LoopCount As Integer = 0
        ' HostSearchStart and HostSearchEnd act as a stopwatch. Each wait is measured from before
        ' the speak call, so time spent inside DapiSpeak counts toward it. For example, if the
        ' speak takes 300 ms, the 250 ms loop below exits at once.
        HostSearchStart = Now()
        Dim Buffer As Object
        DapiSpeak(hostername, 5000)
        HostSearchEnd = Now()
        Dim Diff As TimeSpan = HostSearchEnd.Subtract(HostSearchStart)
        While Diff.TotalMilliseconds < 250
            HostSearchEnd = Now()
            Diff = HostSearchEnd.Subtract(HostSearchStart)
        End While
        DapiSpeak("To download the Card or Hoster, please goto http://www.cardhoster.example", 5000)
        HostSearchEnd = Now()
        Diff = HostSearchEnd.Subtract(HostSearchStart)
        ' This loop is timed from HostSearchStart, which was set before the first speak. It holds
        ' until 1 second after that first message, not after the second one.
        While Diff.TotalSeconds < 1
            HostSearchEnd = Now()
            Diff = HostSearchEnd.Subtract(HostSearchStart)
        End While
        ' This restarts the clock so the 10-second search budget begins after the two opening
        ' messages.
        HostSearchStart = Now()
        HostSearchEnd = Now()
        Diff = HostSearchEnd.Subtract(HostSearchStart)
        ' The search gives up 10 seconds after HostSearchStart is reset. LoopCount = 1 also ends it
        ' when VZones is gone or the inner wait times out.
        While hostname = "Unknown" And LoopCount = 0 And Diff.TotalSeconds < 10

            ' Each pass of the search clears the chat box and reads the chat again, so only text
            ' from this read is parsed.
            RTB_ChatText.Clear()
            ' The buffer is 32678 null characters, and its length is passed along with it.
            Buffer = (New String((Chr(0)), 32678))
            RTB_ChatText.Text = DapiGetText(CStr(Buffer), Len(Buffer), 5000)
            ' Fewer than 5 characters is treated as no text read, so polling goes on until text
            ' arrives, the client is gone, or 10 seconds pass.
            While RTB_ChatText.TextLength < 5 And LoopCount = 0
                If Not DapiIsVZThere() Then
                    MsgBox("VZones is not running")
                    LoopCount = 1
                Else
                    RTB_ChatText.Text = DapiGetText(CStr(Buffer), Len(Buffer), 5000)
                End If
                HostSearchEnd = Now()
                Diff = HostSearchEnd.Subtract(HostSearchStart)
                If Diff.TotalSeconds > 10 Then
                    LoopCount = 1
                End If
            End While
            If Not LoopCount = 1 Then
                Dim HostFirstOcur As Integer
                Dim HostNewOcurf As Integer
                Dim HostPreviousOcurf As Integer
                Dim AfterSlot As Integer

                ' Example: in "x" & Chr(10) & "Bob: HOST" with hostername "HOST", the only hit is
                ' at 8, so HostPreviousOcurf starts at 0. The walk finds the newline at 2 and
                ' stops at the end of the text (12). ": " is found at 6, so Mid(text, 3, 3) gives
                ' "Bob".
                HostFirstOcur = InStr(1, RTB_ChatText.Text, hostername)
                If HostFirstOcur > 0 Then
                    HostPreviousOcurf = 0
                    HostNewOcurf = 1
                    ' On exit HostFirstOcur is the last occurrence of hostername and
                    ' HostPreviousOcurf is the one before it, or 0 when there is only one. The
                    ' newline walk starts from there.
                    While HostNewOcurf > 0
                        HostNewOcurf = InStr(HostFirstOcur + 1, RTB_ChatText.Text, hostername)
                        If HostNewOcurf > 0 Then
                            HostPreviousOcurf = HostFirstOcur
                            HostFirstOcur = HostNewOcurf
                        End If
                    End While
                    AfterSlot = HostPreviousOcurf
                    ' This walks forward newline by newline until HostPreviousOcurf is the last
                    ' newline before HostFirstOcur. That newline marks the start of the echoed
                    ' line; with none before it, the echo is the first line. With no newline after
                    ' it, the echoed line runs to the end of the text.
                    While AfterSlot < HostFirstOcur
                        AfterSlot = InStr(HostPreviousOcurf + 1, RTB_ChatText.Text, Chr(10))
                        If AfterSlot = 0 Then AfterSlot = RTB_ChatText.TextLength + 1
                        If AfterSlot < HostFirstOcur Then
                            HostPreviousOcurf = AfterSlot
                        End If
                    End While
                    AfterSlot = InStr(HostPreviousOcurf + 1, RTB_ChatText.Text, ": ")
                    hostname = Mid(RTB_ChatText.Text, HostPreviousOcurf + 1, AfterSlot - HostPreviousOcurf - 1)

                End If
            End If
            HostSearchEnd = Now()
            Diff = HostSearchEnd.Subtract(HostSearchStart)
        End While
        ' hostname = "Unknown" marks a name not yet found. If hostname was already set before
        ' Start ran, the search loop never runs and this branch succeeds at once.
        If LoopCount = 0 And Not hostname = "Unknown" Then
            Start = True
            Button_AskForRegs.BringToFront()
            Button_AskForRegs.Enabled = True
            Button_GetRegs.Enabled = True
            Button_SayBoard.Enabled = True
            Button_AskForRegs.Enabled = True
            TC_NameCaller.Enabled = True
            ' CountClues runs on both the first start and a recovery.
            CountClues()
            ' A nonzero Recovering skips the host announcement, the round display and AskForRegs,
            ' and only re-enables the controls.
            If Recovering = 0 Then
                HostSearchStart = Now()
                DapiSpeak("Your Host for today is " & hostname, 5000)
                HostSearchEnd = Now()
                Diff = HostSearchEnd.Subtract(HostSearchStart)
                While Diff.TotalSeconds < 1
                    HostSearchEnd = Now()
                    Diff = HostSearchEnd.Subtract(HostSearchStart)
                End While
                SBP_RoundNo.Text = RoundNumber.ToString
                Label_Round.Text = "Round Number = " & RoundNumber.ToString()
                ' AskForRegs runs only after the host announcement and its one-second wait.
                AskForRegs()
            End If

            Me.Enabled = True
            Start = True
        Else
            MsgBox("Error Getting Host Name, Try Again...")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True

        End If
        Me.Enabled = True
    End Function

    Private Sub Button_Start_Click(sender As Object, e As EventArgs) Handles Button_Start.Click
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        ' The Boolean result of Start is ignored here, because Start re-enables the start controls
        ' itself when it fails.
        Start(0)

    End Sub

    Private Sub delay_num_SelectedIndexChanged(sender As Object, e As EventArgs) Handles delay_num.SelectedIndexChanged
        ' interval is the pause in milliseconds after each tie-breaker message. Indexes 0 to 9
        ' give 100 × (index + 1), so index 3 gives 400. Index 10 gives 2000, and anything else,
        ' including -1 for no selection, gives 500.
        Select Case delay_num.SelectedIndex
            Case 0
                interval = 100
            Case 1
                interval = 200
            Case 2
                interval = 300
            Case 3
                interval = 400
            Case 4
                interval = 500
            Case 5
                interval = 600
            Case 6
                interval = 700
            Case 7
                interval = 800
            Case 8
                interval = 900
            Case 9
                interval = 1000
            Case 10
                interval = 2000
            Case Else
                interval = 500
        End Select
    End Sub

    ''' <summary>
    ''' Each macro button passes its own number to SayMacro.
    ''' </summary>
    Private Sub Button_macro1_Click(sender As Object, e As EventArgs) Handles Button_macro1.Click
        SayMacro(1)
    End Sub


    Private Sub Button_macro2_Click(sender As Object, e As EventArgs) Handles Button_macro2.Click
        SayMacro(2)
    End Sub

    Private Sub Button_macro3_Click(sender As Object, e As EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub

    Private Sub Button_macro4_Click(sender As Object, e As EventArgs) Handles Button_macro4.Click
        SayMacro(4)

    End Sub

    Private Sub Button_macro5_Click(sender As Object, e As EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub

    Private Sub Button_macro6_Click(sender As Object, e As EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub

    Private Sub Button_macro7_Click(sender As Object, e As EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub

    Private Sub Button_macro8_Click(sender As Object, e As EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub

    Private Sub Button_macro9_Click(sender As Object, e As EventArgs) Handles Button_macro9.Click
        SayMacro(9)
    End Sub

    Private Sub NUD_MacroNo_ValueChanged(sender As Object, e As EventArgs) Handles NUD_MacroNo.ValueChanged
        ' The spinner value is used directly as the index into MacroArray, so its range must stay
        ' within the bounds of that array.
        Dim i As Integer = Convert.ToInt32(NUD_MacroNo.Value)
        RTB_Macro.Text = CStr(MacroArray.GetValue(i))
        GroupBox_Macro.Text = "Macro " & i

    End Sub

    Private Sub Button_TieBreaker_Click(sender As Object, e As EventArgs) Handles Button_TieBreaker.Click
        Button_TieBreaker.Enabled = False
        If MI_ViewBasic.Checked Then
            NormalDisplay()
        End If
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CLB_TieBreaker.Items.Clear()
        Dim i As Integer
        ' The list comes from TBArray(1) when Button_pointsday is disabled, otherwise from
        ' TBArray(2) when Button_pointsmonth is disabled. When neither is disabled, TBAN keeps its
        ' previous value.
        If Not Button_pointsday.Enabled Then
            TBAN = 1
        ElseIf Not Button_pointsmonth.Enabled Then
            TBAN = 2
        End If
        For i = 0 To TBArray(TBAN).Length - 1
            If Not TBArray(TBAN).GetValue(i) = Nothing Then
                ' Items read "points - name". Button_GetNumbers_Click rebuilds this exact string
                ' to find an avatar's item, so the two formats must stay the same.
                CLB_TieBreaker.Items.Add(CStr(TBArray2(TBAN).GetValue(i)) & " - " + TBArray(TBAN).GetValue(i))
            End If
        Next
        Button_TieBreaker.Enabled = True

    End Sub

    Private Sub Button_ExitTie_Click(sender As Object, e As EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        If MI_ViewBasic.Checked Then
            BasicDisplay()
        End If
        GB_TieBreaker.Enabled = False
        WhichBox()

    End Sub

    Private Sub Button_StartTie_Click(sender As Object, e As EventArgs) Handles Button_StartTie.Click
        CLB_TieBreaker.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        ' Clearing all four arrays forgets every pick from the previous tie-breaker before the new
        ' one is announced.
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()
        NewTieStart = Now()
        DapiSpeak("Starting New TieBreaker", 5000)
        NewTieEnd = Now()
        Dim diffi As TimeSpan = NewTieEnd.Subtract(NewTieStart)
        While diffi.TotalMilliseconds < interval
            NewTieEnd = Now()
            diffi = NewTieEnd.Subtract(NewTieStart)
        End While

        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True
        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        ' The check list is locked for the rest of the round, so the set of players allowed to
        ' answer cannot change while picks are being collected.
        CLB_TieBreaker.Enabled = False

        ' Passing 1 suppresses the "End Of List" line, so the prompt that follows reads on from
        ' the list of names.
        WhoCan(1)
        NewTieStart = Now()
        ' This prompt must match the text Button_GetNumbers_Click searches for, because only ESP
        ' lines after its last echo in chat are read.
        DapiSpeak("Please ESP " & hostname & " a Number from 1 to 100 now", 5000)
        NewTieEnd = Now()
        diffi = NewTieEnd.Subtract(NewTieStart)
        While diffi.TotalMilliseconds < interval
            NewTieEnd = Now()
            diffi = NewTieEnd.Subtract(NewTieStart)
        End While

    End Sub

    Private Sub Button_GetNumbers_Click(sender As Object, e As EventArgs) Handles Button_GetNumbers.Click
        Dim Diff As TimeSpan
        Dim Avatar As String
        GB_TieBreaker.Enabled = False


        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Dim Buffer As Object = (New String((Chr(0)), 32678))
        ' This read uses a shorter 1500 ms timeout, and fewer than 5 characters counts as a
        ' timeout.
        RTB_ChatText.Text = DapiGetText(CStr(Buffer), Len(Buffer), 1500)

        If RTB_ChatText.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")
            GB_TieBreaker.Enabled = True
            Exit Sub
        End If
        Dim NewStart As Integer
        Dim FirstOcur As Integer
        ' The search is repeated to find the last echo of the prompt, and NewStart is placed just
        ' after it, so picks from earlier rounds in the chat are skipped. With no echo, scanning
        ' starts at character 1.
        FirstOcur = InStr(1, RTB_ChatText.Text, Chr(10) & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
        NewStart = FirstOcur + 1
        If FirstOcur > 0 Then
            While FirstOcur > 0
                FirstOcur = InStr(NewStart, RTB_ChatText.Text, Chr(10) & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
                If FirstOcur > 0 Then
                    NewStart = FirstOcur + 1
                End If
            End While
        Else
            NewStart = 1
        End If
        Dim i As Integer
        Dim ColonPos As Integer
        Dim Slot As Integer
        Dim Points As String
        Dim Message As String
        Dim NumericGuess As Integer
        While NewStart < RTB_ChatText.TextLength And NewStart > 0
            ' Example: if Chr(10) & "ESP from Ann: 42" starts at 10, i becomes 11 and ColonPos is
            ' 23. Mid(text, 20, 3) gives "Ann", and the message gives 42.
            i = InStr(NewStart, RTB_ChatText.Text, Chr(10) & "ESP from ")
            If i > 0 Then
                i = i + 1
                ColonPos = InStr(i, RTB_ChatText.Text, ": ")
                If ColonPos < 1 Then ColonPos = RTB_ChatText.TextLength
                Avatar = Mid(RTB_ChatText.Text, i + 9, ColonPos - i - 9)
                ' This moves NewStart to the end of this ESP line. When no further newline exists
                ' the line runs to the end of the text, and NewStart past it ends the outer loop.
                NewStart = InStr(ColonPos, RTB_ChatText.Text, Chr(10))
                If NewStart = 0 Then NewStart = RTB_ChatText.TextLength + 1
                Message = Mid(RTB_ChatText.Text, ColonPos + 2, Math.Max(0, NewStart - ColonPos - 2))
                ' Non-digits are stripped, so "4x2" becomes 42. Only results from 1 to 100 are
                ' kept: text with no digits gives 0, and a number too long for an Integer counts
                ' as 101, so both are dropped.
                NumericGuess = CInt(Math.Min(Val(MakeNumber(Message)), 101))
                If NumericGuess > 0 And NumericGuess < 101 Then
                    ' Each avatar keeps one slot in GetText, so a later ESP from the same avatar
                    ' overwrites that avatar's earlier guess in GetTextPick.
                    Slot = Array.IndexOf(GetText, Avatar)
                    If Slot = -1 Then
                        Slot = Array.IndexOf(GetText, Nothing)
                        GetText.SetValue(Avatar, Slot)
                    End If
                    GetTextPick.SetValue(NumericGuess, Slot)
                End If
            Else
                NewStart = 0
            End If
        End While

        ' The second pass checks each collected guess against the round's accepted picks and
        ' answers the player by ESP.
        NewStart = 0
        While NewStart < GetText.Length
            If Not GetText.GetValue(NewStart) = Nothing Then
                Avatar = CStr(GetText.GetValue(NewStart))
                FirstOcur = 0
                ' A guess counts only if its avatar's list item is checked, or if nothing in the
                ' list is checked.
                If Not Array.IndexOf(TBArray(TBAN), Avatar) = -1 Then
                    i = Array.IndexOf(TBArray(TBAN), Avatar)
                    Points = CStr(TBArray2(TBAN).GetValue(i))
                    i = CLB_TieBreaker.Items.IndexOf(Points & " - " + TBArray(TBAN).GetValue(i))
                    If CLB_TieBreaker.GetItemCheckState(i) = CheckState.Checked Then
                        FirstOcur = 1
                    End If
                End If
                If CLB_TieBreaker.CheckedItems.Count = 0 Then
                    FirstOcur = 1
                End If
                If FirstOcur = 1 Then

                    ' RTB_ChatText is reused here to hold the pick as text, which replaces the
                    ' chat text read above.
                    FirstOcur = Array.IndexOf(RoundNames, Avatar)
                    RTB_ChatText.Text = CStr(GetTextPick.GetValue(NewStart))
                    If Not FirstOcur = -1 Then
                        ' A player who resends their current pick gets no reply and causes no
                        ' wait.
                        If Not GetTextPick.GetValue(NewStart) = RoundPick.GetValue(FirstOcur) Then
                            PicsStart = Now()
                            ' A changed pick is refused when another player already holds that
                            ' number. The player keeps their old number and is told it.
                            If Not Array.IndexOf(RoundPick, GetTextPick.GetValue(NewStart)) = -1 Then
                                TB_Temp.Text = CStr(RoundPick.GetValue(FirstOcur))
                                DapiESP(Avatar, "Your New Pick of " & RTB_ChatText.Text & " Has Already been sent in, Your Number is still " & TB_Temp.Text, 5000)
                            Else
                                RoundPick.SetValue(GetTextPick.GetValue(NewStart), FirstOcur)
                                DapiESP(Avatar, "Your Pick has been change to " & RTB_ChatText.Text, 5000)
                            End If
                            PicsEnd = Now()
                            Diff = PicsEnd.Subtract(PicsStart)
                            While Diff.TotalMilliseconds < interval
                                PicsEnd = Now()
                                Diff = PicsEnd.Subtract(PicsStart)
                            End While
                        End If
                    Else
                        PicsStart = Now()
                        ' A new player whose number is already taken must pick again. Otherwise
                        ' the name and pick go into the first empty slot of RoundNames and
                        ' RoundPick.
                        If Array.IndexOf(RoundPick, GetTextPick.GetValue(NewStart)) > -1 Then
                            DapiESP(Avatar, "Your Pick of " & RTB_ChatText.Text & " Has Already been sent in, Please pick again", 5000)
                        Else
                            FirstOcur = Array.IndexOf(RoundNames, Nothing)
                            RoundPick.SetValue(GetTextPick.GetValue(NewStart), FirstOcur)
                            RoundNames.SetValue(Avatar, FirstOcur)
                            DapiESP(Avatar, "Your Pick of " & RTB_ChatText.Text & " Has been Accepted", 5000)
                        End If
                        PicsEnd = Now()
                        Diff = PicsEnd.Subtract(PicsStart)
                        While Diff.TotalMilliseconds < interval
                            PicsEnd = Now()
                            Diff = PicsEnd.Subtract(PicsStart)
                        End While
                    End If
                End If
            End If
            NewStart = NewStart + 1
        End While
        ' The sort orders the players by name, and RoundPick is reordered with it so each pick
        ' stays paired with its name.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        NewStart = 0
        While NewStart < RoundNames.Length
            If Not RoundNames.GetValue(NewStart) = Nothing Then
                Avatar = CStr(RoundNames.GetValue(NewStart))
                RTB_TieBreaker.AppendText(Avatar + " - ")
                RTB_TieBreaker.AppendText(CStr(RoundPick.GetValue(NewStart)))
                RTB_TieBreaker.AppendText(Chr(13) & Chr(10))
            End If
            NewStart = NewStart + 1
        End While
        GB_TieBreaker.Enabled = True

    End Sub
    Private Function MakeNumber(word As String)
        Dim NewStart As Integer
        Dim AscValue As Integer
        Dim NewWord As String
        For NewStart = 1 To word.Length
            AscValue = Asc(Mid(word, NewStart, 1))
            ' Codes 48 to 57 are the characters "0" to "9".
            If 47 < AscValue And AscValue < 58 Then
                NewWord = NewWord & Mid(word, NewStart, 1)
            End If
        Next
        If NewWord = "" Then Return 0
        Return NewWord

    End Function

    Private Sub Button_PickNumber_Click(sender As Object, e As EventArgs) Handles Button_PickNumber.Click
        ' The GetNumbers handler runs first so that picks sent since the last read are accepted
        ' before the draw.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False

        Dim t As New Random
        Dim result As Integer
        Dim NewStart As Integer
        Dim Distance As Integer
        Dim Diff As TimeSpan

        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' Random.Next excludes its upper bound, so the host's number is from 1 to 100.
        result = t.Next(1, 101)
        TB_Temp.Text = CStr(result)
        PickStart = Now()
        DapiSpeak("The Host picks " & TB_Temp.Text, 5000)
        PickEnd = Now()
        Diff = PickEnd.Subtract(PickStart)
        While Diff.TotalMilliseconds < interval
            PickEnd = Now()
            Diff = PickEnd.Subtract(PickStart)
        End While
        NewStart = 0
        While NewStart < RoundNames.Length
            If Not RoundNames.GetValue(NewStart) = Nothing Then
                Dim j As Integer = CInt(RoundPick.GetValue(NewStart) - result)
                ' This is the absolute difference. Example: a pick of 30 against 42 gives j = -12,
                ' and Sqrt(144) = 12.
                Distance = CInt(Math.Sqrt(j * j))
                j = Array.IndexOf(GetText, Nothing)
                ' GetText and GetTextPick are reused here as name and distance pairs, which
                ' replaces the guesses just collected.
                GetText.SetValue(RoundNames.GetValue(NewStart), j)
                GetTextPick.SetValue(Distance, j)
            End If
            NewStart = NewStart + 1
        End While

        ' Sorting by distance puts the closest players first in the announcements.
        Array.Sort(GetTextPick, GetText)
        NewStart = 0
        While NewStart < GetText.Length
            If Not GetText.GetValue(NewStart) = Nothing Then
                Dim j As Integer
                j = Array.IndexOf(RoundNames, GetText.GetValue(NewStart))
                ' TB_Temp holds the player's own guess, and RTB_ChatText holds the distance as
                ' text for the message.
                TB_Temp.Text = CStr(RoundPick.GetValue(j))
                RTB_ChatText.Text = CStr(GetTextPick.GetValue(NewStart))
                PickStart = Now()
                ' A distance of 0 means an exact match, which gets its own message.
                If GetTextPick.GetValue(NewStart) = 0 Then
                    DapiSpeak(GetText.GetValue(NewStart) + " Got it Spot On WTG !!", 5000)
                Else
                    DapiSpeak(GetText.GetValue(NewStart) + " Was '" + RTB_ChatText.Text + "' Away, with a guess of " + TB_Temp.Text, 5000)
                End If
                PickEnd = Now()
                Diff = PickEnd.Subtract(PickStart)
                While Diff.TotalMilliseconds < interval
                    PickEnd = Now()
                    Diff = PickEnd.Subtract(PickStart)
                End While
            End If
            NewStart = NewStart + 1
        End While
        PickStart = Now()
        DapiSpeak(" ++ End of List ++ ", 5000)
        PickEnd = Now()
        Diff = PickEnd.Subtract(PickStart)
        While Diff.TotalMilliseconds < interval
            PickEnd = Now()
            Diff = PickEnd.Subtract(PickStart)
        End While
        GB_TieBreaker.Enabled = True

    End Sub

    Private Sub CLB_TieBreaker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CLB_TieBreaker.SelectedIndexChanged
        If CLB_TieBreaker.SelectedIndex > -1 Then
            ' Selecting an item flips its check state, so a single click checks or unchecks a
            ' player.
            If CLB_TieBreaker.GetItemCheckState(CLB_TieBreaker.SelectedIndex) = CheckState.Checked Then
                CLB_TieBreaker.SetItemChecked(CLB_TieBreaker.SelectedIndex, False)
            Else
                CLB_TieBreaker.SetItemChecked(CLB_TieBreaker.SelectedIndex, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When any players are checked, their names are read out after a header. EndList = 0 adds a
    ''' closing "End Of List" line, but the final wait runs either way. With nothing checked, the
    ''' function announces that everyone may answer.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer)
        GB_TieBreaker.Enabled = False
        Dim j As Integer
        Dim Diff As TimeSpan
        If CLB_TieBreaker.CheckedItems.Count > 0 Then
            WhoCanStart = Now()
            DapiSpeak("Only The Following People May Answer", 5000)
            WhoCanEnd = Now()
            Diff = WhoCanEnd.Subtract(WhoCanStart)
            While Diff.TotalMilliseconds < interval
                WhoCanEnd = Now()
                Diff = WhoCanEnd.Subtract(WhoCanStart)
            End While

            While j < CLB_TieBreaker.Items.Count
                If CLB_TieBreaker.GetItemCheckState(j) = CheckState.Checked Then
                    WhoCanStart = Now()
                    ' The spoken name is taken from the list item text by ReturnAvieName.
                    DapiSpeak(ReturnAvieName(CStr(CLB_TieBreaker.Items.Item(j))), 5000)
                    WhoCanEnd = Now()
                    Diff = WhoCanEnd.Subtract(WhoCanStart)
                    While Diff.TotalMilliseconds < interval
                        WhoCanEnd = Now()
                        Diff = WhoCanEnd.Subtract(WhoCanStart)
                    End While
                End If
                j = j + 1
            End While
            WhoCanStart = Now()
            If EndList = 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            End If
            WhoCanEnd = Now()
            Diff = WhoCanEnd.Subtract(WhoCanStart)
            While Diff.TotalMilliseconds < interval
                WhoCanEnd = Now()
                Diff = WhoCanEnd.Subtract(WhoCanStart)
            End While
        Else
            WhoCanStart = Now()
            DapiSpeak("Everyone May Answer", 5000)
            WhoCanEnd = Now()
            Diff = WhoCanEnd.Subtract(WhoCanStart)
            While Diff.TotalMilliseconds < interval
                WhoCanEnd = Now()
                Diff = WhoCanEnd.Subtract(WhoCanStart)
            End While
        End If
        GB_TieBreaker.Enabled = True
    End Function

    Private Sub Button_NeedsToAnswer_Click(sender As Object, e As EventArgs) Handles Button_NeedsToAnswer.Click
        Button_GetNumbers.PerformClick()

        GB_TieBreaker.Enabled = False
        Dim j As Integer
        Dim k As Integer
        If CLB_TieBreaker.CheckedItems.Count > 0 Then
            NeedsToAnswerStart = Now()
            Dim Diff As TimeSpan
            DapiSpeak("Checking Who Still needs to Send in a Number", 5000)
            NeedsToAnswerEnd = Now()
            Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
            While Diff.TotalMilliseconds < interval
                NeedsToAnswerEnd = Now()
                Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
            End While

            While j < CLB_TieBreaker.Items.Count
                If CLB_TieBreaker.GetItemCheckState(j) = CheckState.Checked Then
                    ' A checked player counts as still needing to answer when their name is not
                    ' yet in RoundNames. k records that at least one such name was read out.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CStr(CLB_TieBreaker.Items.Item(j)))) = -1 Then
                        k = 1
                        NeedsToAnswerStart = Now()
                        DapiSpeak(ReturnAvieName(CStr(CLB_TieBreaker.Items.Item(j))), 5000)
                        NeedsToAnswerEnd = Now()
                        Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
                        While Diff.TotalMilliseconds < interval
                            NeedsToAnswerEnd = Now()
                            Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
                        End While
                    End If
                End If
                j = j + 1
            End While
            NeedsToAnswerStart = Now()
            ' The closing line depends on k: "End Of List" follows any names read out, and
            ' otherwise everyone has answered.
            If k > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Sent in a Number", 5000)
            End If
            NeedsToAnswerEnd = Now()
            Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
            While Diff.TotalMilliseconds < interval
                NeedsToAnswerEnd = Now()
                Diff = NeedsToAnswerEnd.Subtract(NeedsToAnswerStart)
            End While
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        ' Picking the host's number becomes possible after this check has run, whatever its
        ' result.
        Button_PickNumber.Enabled = True
    End Sub
End Class
