' Lets the host edit, load, save and resend a board of four clue categories (suspects, victims,
' rooms and weapons) kept in LV_GameBoard(1) to LV_GameBoard(4). Each row holds a name in subitem
' 0 and a state in subitem 1, such as blank, "answer", "public" or "private". Calling a player
' draws a random name from LB_LeftToCall and opens the dice panel. A roll then leads to
' RandomClue, to ListClueChoice or to the guess panel. CountClues turns the state column into
' status-bar counts, which RandomClue and ListClueChoice read to decide whether clues remain, and
' most announcements are followed by a busy-wait until interval milliseconds have passed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the basic view is checked, NormalDisplay runs first, and Button_ExitGameBoard_Click
    ''' calls BasicDisplay on the way out, so the two handlers work as a pair.
    ''' </summary>
    Private Sub MI_EditGameBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EditGameBoard.Click
        If MI_ViewBasic.Checked = True Then
            NormalDisplay()
        End If

        GB_EditGameBoard.BringToFront()
        GB_EditGameBoard.Enabled = True
        ' Editing starts on suspects; the text box is filled by CB_Clues_SelectedIndexChanged when
        ' the index changes, so it is cleared first and the board as it is now is shown.
        CB_Clues.SelectedIndex = -1
        CB_Clues.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Text typed but not applied with Button_UpdateBoard never reaches LV_GameBoard, and
    ''' re-entering the editor refills the text box from the board, so such text is lost.
    ''' </summary>
    Private Sub Button_ExitGameBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitGameBoard.Click
        GB_EditGameBoard.SendToBack()
        GB_EditGameBoard.Enabled = False
        If MI_ViewBasic.Checked = True Then
            BasicDisplay()
        End If
        Call SaveSettings()
        WhichBox()
    End Sub
    Private Sub CB_Clues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Clues.SelectedIndexChanged
        ' CB_Clues index 0 to 3 maps to LV_GameBoard(1) to LV_GameBoard(4). Index -1, as set by
        ' MI_EditGameBoard_Click, leaves the text box untouched.
        If CB_Clues.SelectedIndex > -1 Then
            TB_GameBoard.Clear()

            ' Each name goes on its own CrLf-ended line, which is the form
            ' Button_UpdateBoard_Click parses back.
            For conta As Integer = 0 To LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Count - 1
                TB_GameBoard.AppendText(LV_GameBoard(CB_Clues.SelectedIndex + 1).Items(conta).SubItems(0).Text & vbCrLf)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the selected category from the text box, one name per line, then writes the whole
    ''' board to the recovery file.
    ''' </summary>
    Private Sub Button_UpdateBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UpdateBoard.Click
        If CB_Clues.SelectedIndex > -1 Then
            ' The category is replaced, not merged, and every rebuilt row gets a blank state, so
            ' any answer or clue marks in it are lost.
            LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Clear()
            Dim LineStart As Integer = 1
            Dim LineEnd As Integer

            ' Lines typed under Mono end in a bare line feed: every line ends in CrLf before parsing.
            TB_GameBoard.Text = Replace(Replace(TB_GameBoard.Text, vbCrLf, vbLf), vbLf, vbCrLf)
            ' Repeated passes collapse any run of blank lines, so three CrLf in a row end as one.
            ' A single leading CrLf can still remain, and the loop below skips it.
            Do While InStr(TB_GameBoard.Text, vbCrLf & vbCrLf) > 0
                TB_GameBoard.Text = Replace(TB_GameBoard.Text, vbCrLf & vbCrLf, vbCrLf)
            Loop
            ' Commas and brackets are removed because MI_ReSendBoard_Click joins names with commas
            ' and the board file marks sections with bracketed headers.
            TB_GameBoard.Text = Replace(TB_GameBoard.Text, ",", "")
            TB_GameBoard.Text = Replace(TB_GameBoard.Text, "[", "")
            TB_GameBoard.Text = Replace(TB_GameBoard.Text, "]", "")
            ' LineStart is the 1-based start of the current line, and 0 ends parsing; each category
            ' keeps at most 7 entries. For example, with "Knife" CrLf "Rope", the first pass adds
            ' "Knife" and moves LineStart to 8. No CrLf follows, so "Rope" is taken from position 8
            ' and parsing stops.
            Do While LineStart > 0 And LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Count < 7
                ' InStr is 1-based and returns 0 when no CrLf follows LineStart, which sends
                ' control to the last-line branch.
                LineEnd = InStr(LineStart, TB_GameBoard.Text, vbCrLf)
                If LineEnd > LineStart Then
                    ' Mid takes LineEnd - LineStart characters, so the CrLf itself is not copied.
                    ' The blank second subitem is the state column the rest of the form reads.
                    LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Add(Mid(TB_GameBoard.Text, LineStart, LineEnd - LineStart))
                    LV_GameBoard(CB_Clues.SelectedIndex + 1).Items(LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Count - 1).SubItems.Add("")
                    LineStart = LineEnd + 2
                ElseIf LineEnd = LineStart Then
                    ' An empty line, as at the start of the text, is skipped.
                    LineStart = LineEnd + 2
                Else
                    ' When the text ends in CrLf, LineStart is already past the last character, so
                    ' no empty row is added.
                    If LineStart <= TB_GameBoard.TextLength Then
                        LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Add(Mid(TB_GameBoard.Text, LineStart))
                        LV_GameBoard(CB_Clues.SelectedIndex + 1).Items(LV_GameBoard(CB_Clues.SelectedIndex + 1).Items.Count - 1).SubItems.Add("")
                    End If
                    LineStart = 0
                End If
            Loop
            Call SaveGameBoard(recoverpath + "\GetAClueGB.gac")
        End If
    End Sub
    ''' <summary>
    ''' Writes four bracketed headers, each followed by its names one per line with LF endings. The
    ''' text is built in RTB_Settings and saved through that control, in the layout LoadGameBoard
    ''' reads. Only subitem 0 is written, so answer and clue states are not kept in the file.
    ''' </summary>
    Private Function SaveGameBoard(ByVal FileName As String)
        Dim Conta1 As Integer

        RTB_Settings.Clear()
        ' Assigning Text rather than appending discards whatever LoadGameBoard or earlier saves
        ' left in RTB_Settings.
        RTB_Settings.Text = ("[suspects]" & vbLf)
        For Conta1 = 0 To ListView1.Items.Count - 1
            RTB_Settings.AppendText(ListView1.Items(Conta1).SubItems(0).Text & vbLf)
        Next
        RTB_Settings.AppendText("[victims]" & vbLf)
        For Conta1 = 0 To ListView2.Items.Count - 1
            RTB_Settings.AppendText(ListView2.Items(Conta1).SubItems(0).Text & vbLf)
        Next
        RTB_Settings.AppendText("[Rooms]" & vbLf)
        For Conta1 = 0 To ListView3.Items.Count - 1
            RTB_Settings.AppendText(ListView3.Items(Conta1).SubItems(0).Text & vbLf)
        Next
        RTB_Settings.AppendText("[Weapons]" & vbLf)
        For Conta1 = 0 To ListView4.Items.Count - 1
            RTB_Settings.AppendText(ListView4.Items(Conta1).SubItems(0).Text & vbLf)
        Next

        ' PlainText mode writes the text without RTF markup, so the file holds only the header and
        ' name lines.
        RTB_Settings.SaveFile(FileName, RichTextBoxStreamType.PlainText)
    End Function
    ''' <summary>
    ''' Finds each header's 1-based position and checks that all four appear in order. It then fills
    ''' LV_GameBoard(1) to LV_GameBoard(4) from the lines between one header and the next, at most 7
    ''' names each. If the check fails, the board is left as it was and a message is shown.
    ''' </summary>
    Private Function LoadGameBoard(ByVal FileName As String)
        Dim Conta1 As Integer
        Dim Conta2 As Integer
        Dim Conta3 As Integer
        Dim HeaderPos(0 To 4) As Integer

        RTB_Settings.LoadFile(FileName, RichTextBoxStreamType.PlainText)

        ' The extra LF makes sure the last name in the file is followed by a line end, so the
        ' inner loop can find where it ends.
        RTB_Settings.AppendText(vbLf)

        HeaderPos.SetValue(InStr(RTB_Settings.Text, "[suspects]" & vbLf), 0)
        HeaderPos.SetValue(InStr(RTB_Settings.Text, "[victims]" & vbLf), 1)
        HeaderPos.SetValue(InStr(RTB_Settings.Text, "[Rooms]" & vbLf), 2)
        HeaderPos.SetValue(InStr(RTB_Settings.Text, "[Weapons]" & vbLf), 3)
        ' Slot 4 is a sentinel one past the end of the text, so the Weapons section is bounded
        ' like the others.
        HeaderPos.SetValue(RTB_Settings.TextLength + 1, 4)

        ' Header matching is case-sensitive and must match the mixed case SaveGameBoard writes. A
        ' missing header gives 0, which fails the ordering test.
        If HeaderPos.GetValue(0) > 0 AndAlso HeaderPos.GetValue(1) > HeaderPos.GetValue(0) AndAlso HeaderPos.GetValue(2) > HeaderPos.GetValue(1) AndAlso HeaderPos.GetValue(3) > HeaderPos.GetValue(2) Then

            For Conta1 = 0 To 3

                LV_GameBoard(Conta1 + 1).Items.Clear()

                ' Conta2 first finds the LF that ends the header line, and Conta3 is the start of
                ' the first name. For example, with "[suspects]" at position 1 and "Plum" below
                ' it, that LF is at 11, Conta3 is 12 and the next LF is at 16, so Mid takes 4
                ' characters.
                Conta2 = InStr(CInt(HeaderPos.GetValue(Conta1)) + 1, RTB_Settings.Text, vbLf)
                Conta3 = Conta2 + 1
                Conta2 = InStr(Conta2 + 1, RTB_Settings.Text, vbLf)
                ' A name must end before the next header's position, so header text is never taken
                ' as a name. An empty line inside a section yields an empty row, and an empty
                ' section adds nothing.
                Do While Conta2 > 0 And Conta2 < HeaderPos.GetValue(Conta1 + 1) And LV_GameBoard(Conta1 + 1).Items.Count < 7
                    LV_GameBoard(Conta1 + 1).Items.Add(Mid(RTB_Settings.Text, Conta3, Conta2 - Conta3))
                    LV_GameBoard(Conta1 + 1).Items(LV_GameBoard(Conta1 + 1).Items.Count - 1).SubItems.Add("")
                    Conta3 = Conta2 + 1
                    Conta2 = InStr(Conta3, RTB_Settings.Text, vbLf)
                Loop
            Next
        Else
            MsgBox("Invalid Game Board")
        End If
    End Function
    ''' <summary>
    ''' After loading, the board is saved to the recovery file. Old .txt files are read the same
    ''' way, so they need the same header layout.
    ''' </summary>
    Private Sub MI_LoadBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_LoadBoard.Click
        Dim OD1 As New OpenFileDialog

        OD1.DefaultExt = "*.gac"
        OD1.Filter = "Get A Clue GameBoard Files|*.gac|Text File (Old Files)|*.txt"
        If OD1.ShowDialog() = DialogResult.OK And OD1.FileName.Length > 0 Then
            Call LoadGameBoard(OD1.FileName)
            Call SaveGameBoard(recoverpath + "\GetAClueGB.gac")
        End If
    End Sub
    ''' <summary>
    ''' Writes the current board to the chosen file through SaveGameBoard.
    ''' </summary>
    Private Sub MI_SaveBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_SaveBoard.Click
        Dim SD1 As New SaveFileDialog

        SD1.DefaultExt = "*.gac"
        SD1.Filter = "Get A Clue GameBoard Files|*.gac"
        If SD1.ShowDialog() = DialogResult.OK And SD1.FileName.Length > 0 Then
            Call SaveGameBoard(SD1.FileName)
        End If

    End Sub
    ''' <summary>
    ''' Sends the four categories to the selected player, one message each, with a pause after every
    ''' send. The form is disabled for the whole loop, so no other input is handled during the
    ''' waits.
    ''' </summary>
    Private Sub MI_ReSendBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ReSendBoard.Click
        Dim Avatar As String
        Dim BoardRow As String
        Dim Conta1 As Integer
        Dim Conta2 As Integer
        Dim DiffTime As TimeSpan

        Me.Enabled = False
        If LB_AllPlayers.SelectedIndex > -1 Then
            Avatar = LB_AllPlayers.SelectedItem
            For Conta1 = 1 To 4
                ' For example, category 3 holding Hall and Study gives "ñNewboard3::Hall,Study,",
                ' and every name is followed by a comma, including the last.
                BoardRow = "ñNewboard" & Conta1.ToString & "::"
                For Conta2 = 0 To LV_GameBoard(Conta1).Items.Count - 1
                    BoardRow = BoardRow & LV_GameBoard(Conta1).Items(Conta2).SubItems(0).Text & ","
                Next
                ' The pause is timed from before the send, so the send itself counts toward
                ' interval.
                PDate1 = Now
                DapiESP(Avatar, BoardRow, 5000)
                EDate1 = Now
                DiffTime = EDate1.Subtract(PDate1)
                ' This loop spins without yielding, so the form neither repaints nor responds
                ' until interval has passed.
                Do While DiffTime.TotalMilliseconds < interval
                    EDate1 = Now
                    DiffTime = EDate1.Subtract(PDate1)
                Loop
            Next
        Else
            MsgBox("Error, No Player Selected")
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks one random row in each category as the answer, overwriting that row's state, and then
    ''' recounts.
    ''' </summary>
    Private Function MakeAnswer()
        Dim Conta1 As Integer
        Dim Conta2 As Integer

        For Conta1 = 1 To 4
            ' The upper bound of Random.Next is exclusive, so every row can be picked. Each
            ' category needs at least one row, since with none Next(0, 0) returns 0 and Items(0)
            ' does not exist.
            Conta2 = randObj.Next(0, LV_GameBoard(Conta1).Items.Count)
            LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "answer"
        Next
        ' Recounting keeps the new answer rows out of the blank count shown in the status bar.
        Call CountClues()
    End Function
    ''' <summary>
    ''' Draws a random player from LB_LeftToCall, moves them to LB_Called and opens the dice panel.
    ''' When nobody is left, it offers to start the next round by refilling LB_LeftToCall from
    ''' LB_AllPlayers and raising RoundNumber. The button is disabled meanwhile and re-enabled on
    ''' every exit path.
    ''' </summary>
    Private Sub Button_CallPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CallPlayer.Click
        Dim Conta1 As Integer
        Dim Conta2 As Integer
        Dim DiffTime As TimeSpan

        Button_CallPlayer.Enabled = False
        ' GB_DiceRolls is still enabled when the last called player has not rolled, because
        ' DiceRoll disables it.
        If GB_DiceRolls.Enabled = True Then
            If MsgBox("Error, Player has not yet taken their turn, do you wish to bypass?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Else
                Button_CallPlayer.Enabled = True
                Exit Sub
            End If
        End If

        If LB_LeftToCall.Items.Count > 0 Then
            ' The draw spans Count*1000 values and is then reduced modulo Count. For example, with
            ' 3 players and a draw of 2000, Conta2 is 2000/3 rounded to 667. Since 667*3 = 2001
            ' exceeds 2000, Conta2 becomes 666, and Conta1 = 2000 - 1998 = 2.
            Conta1 = randObj.Next(0, LB_LeftToCall.Items.Count * 1000)
            If Conta1 >= LB_LeftToCall.Items.Count Then
                Conta2 = Conta1 / LB_LeftToCall.Items.Count
                ' Assigning the result of / to an Integer rounds to nearest and can overshoot by
                ' one, so this step turns it into a floor.
                If (Conta2 * LB_LeftToCall.Items.Count) > Conta1 Then
                    Conta2 = Conta2 - 1
                End If
                Conta1 = Conta1 - (Conta2 * LB_LeftToCall.Items.Count)
            End If

            TB_Player.Text = LB_LeftToCall.Items(Conta1)

            LB_Called.Items.Add(LB_LeftToCall.Items(Conta1))
            LB_LeftToCall.Items.RemoveAt(Conta1)

            ' A player already listed in LB_UsedFreeGuess gets the guess panel closed and a
            ' message without the free-guess offer.
            If LB_UsedFreeGuess.Items.IndexOf(TB_Player.Text) = -1 Then
                GB_Guess.Enabled = True
                DapiESP(TB_Player.Text, "You have been called, Please either roll a Die, say 'ROLL' or use your Free Guess", 5000)
            Else
                GB_Guess.Enabled = False
                DapiESP(TB_Player.Text, "You have been called, Please either roll a Die or say 'ROLL'", 5000)
            End If
            GB_DiceRolls.Enabled = True

            ' PDate2 is taken before DapiSpeak, so the call's own time counts toward the pause.
            PDate2 = Now
            DapiSpeak("WTG " & TB_Player.Text & " You have been called", 5000)
            EDate2 = Now
            DiffTime = EDate2.Subtract(PDate2)
            Do While DiffTime.TotalMilliseconds < interval
                EDate2 = Now
                DiffTime = EDate2.Subtract(PDate2)
            Loop

            ' FreeClue runs while RoundNumber has not passed the NUD_GiveFreeFor value. For
            ' example, a value of 2 covers every round up to 2.
            If NUD_GiveFreeFor.Value >= RoundNumber Then
                Call FreeClue()
            End If
            ' SBP_RollValue shows the last roll, and reads N/A until this player rolls.
            SBP_RollValue.Text = "N/A"
            Call RunBackUp()
        Else
            If LB_AllPlayers.Items.Count > 0 Then
                ' Declining leaves both lists as they are, so the next click asks again.
                If MsgBox("All Players Called, Are you ready for the next round?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    LB_LeftToCall.Items.Clear()
                    LB_Called.Items.Clear()
                    For Conta1 = 0 To LB_AllPlayers.Items.Count - 1
                        LB_LeftToCall.Items.Add(LB_AllPlayers.Items(Conta1))
                    Next

                    PDate2 = Now
                    DapiSpeak(" * End of Round " & RoundNumber.ToString & " * ", 5000)
                    EDate2 = Now
                    DiffTime = EDate2.Subtract(PDate2)
                    Do While DiffTime.TotalMilliseconds < interval
                        EDate2 = Now
                        DiffTime = EDate2.Subtract(PDate2)
                    Loop

                    ' Clues are repeated right after the end-of-round announcement and before
                    ' RoundNumber rises.
                    If CB_RepeatClues.Checked Then
                        Call RepeatClues()
                    End If
                    TB_Player.Clear()
                    RoundNumber = RoundNumber + 1
                    SBP_RoundNo.Text = RoundNumber.ToString
                    Label_Round.Text = "Round Number = " & RoundNumber.ToString
                    Call RunBackUp()
                End If
            Else
                MsgBox("Error, No Players to call from")
            End If
        End If

        Button_CallPlayer.Enabled = True
    End Sub

    ''' <summary>
    ''' Announces, one category at a time, the names whose state is "public", joined by " | ", or
    ''' &lt;None&gt; when a category has none. For example, Knife and Rope give "Weapons = Knife |
    ''' Rope". Each announcement is followed by the interval wait.
    ''' </summary>
    Private Function RepeatClues()
        Dim Conta1 As Integer
        Dim Conta2 As Integer
        Dim OutSpeak As String
        Dim DiffTime As TimeSpan

        PDate3 = Now
        DapiSpeak("The Public Clues so far are :-", 5000)
        EDate3 = Now
        DiffTime = EDate3.Subtract(PDate3)
        Do While DiffTime.TotalMilliseconds < interval
            EDate3 = Now
            DiffTime = EDate3.Subtract(PDate3)
        Loop

        For Conta2 = 1 To 4

            OutSpeak = ""
            For Conta1 = 0 To LV_GameBoard(Conta2).Items.Count - 1
                If LV_GameBoard(Conta2).Items(Conta1).SubItems(1).Text = "public" Then
                    OutSpeak = OutSpeak & LV_GameBoard(Conta2).Items(Conta1).SubItems(0).Text & " | "
                End If
            Next
            If OutSpeak = "" Then
                OutSpeak = "<None>"
            Else
                ' The last three characters are the final " | ", which are cut off.
                OutSpeak = Mid(OutSpeak, 1, OutSpeak.Length - 3)
            End If

            Select Case Conta2
                Case 1
                    OutSpeak = "Suspects = " & OutSpeak
                Case 2
                    OutSpeak = "Victims = " & OutSpeak
                Case 3
                    OutSpeak = "Rooms = " & OutSpeak
                Case 4
                    OutSpeak = "Weapons = " & OutSpeak
            End Select

            PDate3 = Now
            DapiSpeak(OutSpeak, 5000)
            EDate3 = Now
            DiffTime = EDate3.Subtract(PDate3)
            Do While DiffTime.TotalMilliseconds < interval
                EDate3 = Now
                DiffTime = EDate3.Subtract(PDate3)
            Loop
        Next
    End Function
    Private Sub Button_DiceRoll1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll1.Click
        Call DiceRoll(1, False)
    End Sub
    Private Sub Button_DiceRoll2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll2.Click
        Call DiceRoll(2, False)
    End Sub
    Private Sub Button_DiceRoll3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll3.Click
        Call DiceRoll(3, False)
    End Sub
    Private Sub Button_DiceRoll4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll4.Click
        Call DiceRoll(4, False)
    End Sub
    Private Sub Button_DiceRoll5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll5.Click
        Call DiceRoll(5, False)
    End Sub
    Private Sub Button_DiceRoll6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DiceRoll6.Click
        Call DiceRoll(6, False)
    End Sub
    Private Sub Button_RollForPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RollForPlayer.Click
        Dim Conta1 As Integer
        ' Next(1, 7) yields 1 to 6 because the upper bound is exclusive.
        Conta1 = randObj.Next(1, 7)
        Call DiceRoll(Conta1, True)
    End Sub
    ''' <summary>
    ''' Announces the roll and closes GB_DiceRolls, which tells Button_CallPlayer_Click the turn was
    ''' taken. It then announces and applies the outcome: 1 and 2 call RandomClue, 3 and 4 call
    ''' ListClueChoice, and 5 and 6 open the guess panel. Hoster picks the wording that credits the
    ''' host, and a roll outside 1 to 6 is announced but matches no case.
    ''' </summary>
    Public Function DiceRoll(ByVal Roll As Integer, ByVal Hoster As Boolean)
        Dim DiffTime As TimeSpan

        GB_DiceRolls.Enabled = False
        SBP_RollValue.Text = Roll.ToString

        PDate4 = Now
        If Hoster = True Then
            Call DapiSpeak("The Hoster has rolled a " & Roll.ToString & " for " & TB_Player.Text, 5000)
        Else
            Call DapiSpeak(TB_Player.Text & " rolled a " & Roll.ToString, 5000)
        End If
        EDate4 = Now
        DiffTime = EDate4.Subtract(PDate4)
        Do While DiffTime.TotalMilliseconds < interval
            EDate4 = Now
            DiffTime = EDate4.Subtract(PDate4)
        Loop

        ' This closes the guess panel even if the free-guess offer opened it when the player was
        ' called, and only a 5 or 6 opens it again.
        GB_Guess.Enabled = False
        ' The second wait is timed from before the outcome announcement and any clue work, so that
        ' work counts toward interval.
        PDate4 = Now
        Select Case Roll
            Case 1
                Call DapiSpeak(" 1) Player Receives a Random Private Clue ", 5000)
                ' Outcomes 1 and 2 make the same RandomClue call, and 3 and 4 the same
                ' ListClueChoice call. Private versus public appears only in the announcement.
                Call RandomClue()
            Case 2
                Call DapiSpeak(" 2) Everyone Receives a Random Public Clue ", 5000)
                Call RandomClue()
            Case 3
                Call DapiSpeak(" 3) Player's Choice of Private Clue ", 5000)
                Call ListClueChoice()
            Case 4
                Call DapiSpeak(" 4) Player's Choice of Public Clue ", 5000)
                Call ListClueChoice()
            Case 5
                Call DapiSpeak(" 5) Player Takes a Private Guess ", 5000)
                GB_Guess.Enabled = True
            Case 6
                Call DapiSpeak(" 6) Player Takes a Public Guess ", 5000)
                GB_Guess.Enabled = True
        End Select
        EDate4 = Now
        DiffTime = EDate4.Subtract(PDate4)
        Do While DiffTime.TotalMilliseconds < interval
            EDate4 = Now
            DiffTime = EDate4.Subtract(PDate4)
        Loop
        Call RunBackUp()
    End Function
    ''' <summary>
    ''' Turns every "private" state back to blank, so those rows count as unassigned again. It does
    ''' not recount, while ListClueChoice and RandomClue call CountClues after it.
    ''' </summary>
    Private Function ClearPrivateClues()
        Dim Conta1 As Integer
        Dim Conta2 As Integer

        Call DapiSpeak(" * The Host has cleared all Private Clues * ", 5000)

        For Conta1 = 1 To 4
            For Conta2 = 0 To LV_GameBoard(Conta1).Items.Count - 1
                If LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "private" Then
                    LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = ""
                End If
            Next
        Next
    End Function
    Private Sub MI_ClearPrivateClues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ClearPrivateClues.Click
        If MsgBox("Are you sure you want to clear all private clues?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call ClearPrivateClues()
        End If
    End Sub

    ''' <summary>
    ''' Counts "public" rows for SBP_PublicClueGiven and blank rows for SBP_CluesLeftAmount; answer
    ''' and private rows count in neither. For example, four categories of 6 rows with one answer
    ''' each, 3 public and 2 private give 3 and 24 - 4 - 3 - 2 = 15.
    ''' </summary>
    Private Function CountClues()
        Dim Conta1 As Integer
        Dim Conta2 As Integer
        Dim PubCount As Integer = 0
        Dim QueCount As Integer = 0

        For Conta1 = 1 To 4
            For Conta2 = 0 To LV_GameBoard(Conta1).Items.Count - 1
                If LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "public" Then
                    PubCount += 1
                Else
                    If LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "" Then
                        QueCount += 1
                    End If
                End If
            Next
        Next
        SBP_PublicClueGiven.Text = PubCount.ToString

        ' Once SBP_CluesLeftAmount reads N/A it is left alone, so the no-clues state survives
        ' recounts.
        If SBP_CluesLeftAmount.Text <> "N/A" Then
            SBP_CluesLeftAmount.Text = QueCount.ToString
        End If
    End Function
    ''' <summary>
    ''' Opens the clue group, enabling only the give buttons for categories that still have a blank
    ''' row, and announces those categories joined by " / ".
    ''' </summary>
    Private Function ListClueChoice()
        Dim Conta1 As Integer
        Dim Conta2 As Integer

        ' SBP_CluesLeftAmount at 0 means no unassigned clues remain; declining to clear sets it to
        ' N/A, which stops further clues.
        If SBP_CluesLeftAmount.Text = "0" Then
            If MsgBox("There are no clues left to give out, do you want to clear the Private Clues?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call ClearPrivateClues()
                Call CountClues()
            Else
                SBP_CluesLeftAmount.Text = "N/A"
            End If
        End If
        If SBP_CluesLeftAmount.Text = "N/A" Then
            Call DapiSpeak(" * Sorry there are no clues left to give * ", 5000)
        Else
            Dim Listout As String = " * Player can pick from "
            GB_Clues.Enabled = True
            Button_GiveSuspectClue.Enabled = False
            Button_GiveVictimClue.Enabled = False
            Button_GiveRoomClue.Enabled = False
            Button_GiveWeaponClue.Enabled = False
            For Conta1 = 1 To 4
                For Conta2 = 0 To LV_GameBoard(Conta1).Items.Count - 1
                    If LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "" Then
                        ' Setting the loop variable to 10 ends the For early, and Next then leaves
                        ' it at 11.
                        Conta2 = 10
                    End If
                Next
                ' Without a blank row, Conta2 ends at the row count, and the editors and loader
                ' keep that at 7 at most, so a value above 8 means a blank was found.
                If Conta2 > 8 Then
                    Select Case Conta1
                        Case 1
                            Listout = Listout & "Suspects / "
                            Button_GiveSuspectClue.Enabled = True
                        Case 2
                            Listout = Listout & "Victims / "
                            Button_GiveVictimClue.Enabled = True
                        Case 3
                            Listout = Listout & "Rooms / "
                            Button_GiveRoomClue.Enabled = True
                        Case 4
                            Listout = Listout & "Weapons / "
                            Button_GiveWeaponClue.Enabled = True
                    End Select
                End If
            Next
            ' Removes the trailing " / " left by the last category added.
            Listout = Mid(Listout, 1, Listout.Length - 3)
            Call DapiSpeak(Listout & " * ", 5000)
        End If
    End Function
    ''' <summary>
    ''' Flags the categories that have a blank row and picks one flagged category by walking a
    ''' random number of steps. After an interval pause, it passes that category number, 1 to 4, to
    ''' SayClue.
    ''' </summary>
    Private Function RandomClue()
        Dim HasBlankClue(0 To 4) As Boolean
        Dim Conta1 As Integer
        Dim Conta2 As Integer

        ' A count of 0 offers to clear private clues and recount, and declining sets N/A, as in
        ' ListClueChoice.
        If SBP_CluesLeftAmount.Text = "0" Then
            If MsgBox("There are no clues left to give out, do you want to clear the Private Clues?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call ClearPrivateClues()
                Call CountClues()
            Else
                SBP_CluesLeftAmount.Text = "N/A"
            End If
        End If
        If SBP_CluesLeftAmount.Text = "N/A" Then
            Call DapiSpeak(" * Sorry there are no clues left to give * ", 5000)
        Else
            For Conta1 = 1 To 4
                ' Slot 0 is never used, so each index matches its category number.
                HasBlankClue.SetValue(False, Conta1)
                For Conta2 = 0 To LV_GameBoard(Conta1).Items.Count - 1
                    If LV_GameBoard(Conta1).Items(Conta2).SubItems(1).Text = "" Then
                        ' Same early exit as in ListClueChoice: a value above 8 afterwards means a
                        ' blank row was found.
                        Conta2 = 10
                    End If
                Next
                If Conta2 > 8 Then
                    HasBlankClue.SetValue(True, Conta1)
                End If
            Next
            Conta1 = 1
            ' This walks round categories 1 to 4, spending a step only on flagged categories, and
            ' stops on the flagged one where the count reaches zero. For example, with only 2 and
            ' 4 flagged and a count of 3, category 2 brings it to 2, category 4 to 1, then
            ' category 2 to 0, so 2 is chosen. The loop ends only if at least one category is
            ' flagged, which the SBP_CluesLeftAmount check above is relied on to ensure.
            Conta2 = randObj.Next(10, 300)
            Do While Conta2 > 0
                If HasBlankClue.GetValue(Conta1) = True Then
                    Conta2 -= 1
                End If
                If Conta2 > 0 Then
                    Conta1 += 1
                    If Conta1 > 4 Then
                        Conta1 = 1
                    End If
                End If
            Loop
            ' PDate5 is set just before the wait, so this is a plain pause of interval
            ' milliseconds.
            PDate5 = Now
            EDate5 = Now
            Dim DiffTime2 As TimeSpan = EDate5.Subtract(PDate5)
            Do While DiffTime2.TotalMilliseconds < interval
                EDate5 = Now
                DiffTime2 = EDate5.Subtract(PDate5)
            Loop
            ' Only the category is chosen here, and no row within it is picked.
            Call SayClue(Conta1)
        End If
    End Function
End Class
