Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " FreeClue "


    ''' <summary>
    ''' A count of "0" offers to clear the private clues. Declining sets the panel to "N/A", which
    ''' skips this and later free clues while it stays that way.
    ''' </summary>
    Private Function FreeClue()
        ' Check to see if a private clue is free to give out
        If SBP_CluesLeftAmount.Text = "0" Then
            If MsgBox("There are no clues left to give out, do you want to clear the Private Clues?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ClearPrivateClues()
                CountClues()
            Else
                SBP_CluesLeftAmount.Text = "N/A"
            End If
        End If

        If SBP_CluesLeftAmount.Text <> "N/A" Then

            ' Pick a random clue type (1-4), exculding clue types which are fully private
            Dim HasBlankClue(4) As Boolean
            Dim ClueType As Integer
            Dim ClueIndexNo As Integer

            ' Setting ClueIndexNo to 10 ends the inner loop early and leaves it at 11 after Next. A
            ' value above 8 then marks the category as holding at least one blank clue, so True
            ' here means a clue can still be drawn. The test holds only while each list has 8 or
            ' fewer items.
            For ClueType = 1 To 4
                HasBlankClue.SetValue(False, ClueType)
                For ClueIndexNo = 0 To LV_GameBoard(ClueType).Items.Count - 1
                    If LV_GameBoard(ClueType).Items(ClueIndexNo).SubItems(1).Text = "" Then 'Looking for blank clues
                        ClueIndexNo = 10
                    End If
                Next
                If ClueIndexNo > 8 Then
                    HasBlankClue.SetValue(True, ClueType)
                End If
            Next

            ClueType = 1
            Dim RandomLoops As Integer
            RandomLoops = randObj.Next(10, 300)

            ' Walks categories 1 to 4 round and round, counting down only on those with a blank
            ' clue, so it stops on the RandomLoops-th open one. With categories 1, 2 and 4 open
            ' and RandomLoops = 10 it stops on 1. At least one open category is needed, or this
            ' never ends.
            While RandomLoops > 0
                If (HasBlankClue.GetValue(ClueType) = True) Then
                    RandomLoops = RandomLoops - 1
                End If
                If RandomLoops > 0 Then
                    ClueType = ClueType + 1
                    If ClueType > 4 Then ClueType = 1
                End If
            End While

            Static starttime As DateTime
            Static endtime As DateTime

            starttime = Now
            endtime = Now

            Dim span As TimeSpan
            span = endtime.Subtract(starttime)
            ' Spins on the UI thread for interval milliseconds, so the form does not respond until
            ' the time has passed.
            While span.TotalMilliseconds < interval
                endtime = Now
                span = endtime.Subtract(starttime)
            End While

            ' Now we have a random clue type, pick a clue
            Dim ClueSelected As Integer
            RandomLoops = randObj.Next(10, 300)
            ClueSelected = 0
            ' Same counting walk over the items. Only blank clues count, so private, public and
            ' answer items are never drawn. The chosen category is known to have a blank clue,
            ' which lets the loop end.
            While RandomLoops > 0
                If LV_GameBoard(ClueType).Items(ClueSelected).SubItems(1).Text = "" Then
                    RandomLoops = RandomLoops - 1
                End If
                If RandomLoops > 0 Then
                    ClueSelected = ClueSelected + 1
                    If ClueSelected >= LV_GameBoard(ClueType).Items.Count Then ClueSelected = 0
                End If
            End While

            ' Marking the item private takes it out of later draws, which only count blank items.
            LV_GameBoard(ClueType).Items(ClueSelected).SubItems(1).Text = "private"

            ' Cleared first so a player name from an earlier private clue is not kept for a public
            ' one, which would send the repeat privately.
            Array.Clear(LastClue, 0, LastClue.Length)
            Select Case ClueType
                Case 1
                    DapiESP(TB_Player.Text, "Your free clue is | Suspects - " & LV_GameBoard(ClueType).Items(ClueSelected).SubItems(0).Text, 5000)
                    LastClue.SetValue("Suspects", 0)
                Case 2
                    DapiESP(TB_Player.Text, "Your free clue is | Victims - " & LV_GameBoard(ClueType).Items(ClueSelected).SubItems(0).Text, 5000)
                    LastClue.SetValue("Victims", 0)
                Case 3
                    DapiESP(TB_Player.Text, "Your free clue is | Rooms - " & LV_GameBoard(ClueType).Items(ClueSelected).SubItems(0).Text, 5000)
                    LastClue.SetValue("Rooms", 0)
                Case 4
                    DapiESP(TB_Player.Text, "Your free clue is | Weapons - " & LV_GameBoard(ClueType).Items(ClueSelected).SubItems(0).Text, 5000)
                    LastClue.SetValue("Weapons", 0)
            End Select
            LastClue.SetValue(LV_GameBoard(ClueType).Items(ClueSelected).SubItems(0).Text, 1)
            LastClue.SetValue(TB_Player.Text, 2)

        End If 'If clues arent free
    End Function


#End Region

#Region " Clue Related Events "

    Private Sub Button_GiveSuspectClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GiveSuspectClue.Click
        GB_Clues.Enabled = False
        SayClue(1)
    End Sub

    Private Sub Button_GiveVictimClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GiveVictimClue.Click
        GB_Clues.Enabled = False
        SayClue(2)
    End Sub

    Private Sub Button_GiveRoomClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GiveRoomClue.Click
        GB_Clues.Enabled = False
        SayClue(3)
    End Sub

    Private Sub Button_GiveWeaponClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GiveWeaponClue.Click
        GB_Clues.Enabled = False
        SayClue(4)
    End Sub

    ''' <summary>
    ''' The chosen list must have a blank clue, or the draw loop never ends. A SBP_RollValue value of
    ''' 1 or 3 gives the clue privately and 2 or 4 publicly. Any other value announces the category
    ''' only and marks no clue.
    ''' </summary>
    Private Function SayClue(ByVal ClueNo As Integer)

        Dim ClueSelected As Integer
        Dim RandomLoops As Integer

        ClueSelected = 0
        RandomLoops = randObj.Next(10, 300)
        While RandomLoops > 0
            If LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(1).Text = "" Then
                RandomLoops = RandomLoops - 1
            End If
            If RandomLoops > 0 Then
                ClueSelected = ClueSelected + 1
                If ClueSelected >= LV_GameBoard(ClueNo).Items.Count Then ClueSelected = 0
            End If
        End While

        Array.Clear(LastClue, 0, LastClue.Length)
        Select Case ClueNo
            Case 1
                DapiSpeak(" * The Clue Selected was Suspects * ", 5000)
                LastClue.SetValue("Suspects", 0)
            Case 2
                DapiSpeak(" * The Clue Selected was Victims * ", 5000)
                LastClue.SetValue("Victims", 0)
            Case 3
                DapiSpeak(" * The Clue Selected was Rooms * ", 5000)
                LastClue.SetValue("Rooms", 0)
            Case 4
                DapiSpeak(" * The Clue Selected was Weapons * ", 5000)
                LastClue.SetValue("Weapons", 0)
        End Select

        Select Case SBP_RollValue.Text
            Case "1", "3"
                LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(1).Text = "private"
                DapiESP(TB_Player.Text, "Your clue is " & LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(0).Text, 5000)
                LastClue.SetValue(LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(0).Text, 1)
                LastClue.SetValue(TB_Player.Text, 2)
            Case "2", "4"
                LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(1).Text = "public"
                DapiSpeak("The Clue is " & LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(0).Text, 5000)
                LastClue.SetValue(LV_GameBoard(ClueNo).Items(ClueSelected).SubItems(0).Text, 1)
        End Select

        CountClues()
        RunBackUp()

    End Function

#End Region

#Region " ESP Guess Checking "

    ' Gets all the text from the Dragon Chat Window,
    ' finds the last entry from the player
    ' Gets the last line of text, and checks if its an ESP Guess
    ' If it is, it checks if it follows the format style, and picks corresponding clues on the board
    ' If the guess is either incorrect or cant find any avies, then it displays a messagebox with error / info

    Private Sub Button_GetGuess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetGuess.Click

        If TB_Player.TextLength > 0 Then

            ' clear any items from the lists
            Dim x1Loop As Integer

            For x1Loop = 1 To 4
                LV_GameBoard(x1Loop).SelectedItems.Clear()
            Next

            Dim Buffer As Object
            Dim Found As Boolean = False
            Dim ESPGuess As Boolean = False
            RTB_ChatText.Clear()
            ' A buffer of 32678 null characters and its length go to DapiGetText. A result under 5
            ' characters is treated as a time-out.
            Buffer = New String(Chr(0), 32678)
            RTB_ChatText.Text = DapiGetText(CType(Buffer, String), Len(Buffer), 5000)
            If RTB_ChatText.TextLength < 5 Then
                MsgBox("DapiTimeOut - No Text Grabbed")
            Else

                Dim CurrentLoop As Integer

                CurrentLoop = RTB_ChatText.TextLength

                Dim SpeakGuess As Integer           ' Charcter # of where the last speak guess starts 
                Dim ESPGuessLine As Integer         ' Charcter # of where the last ESP Guess starts
                Dim StartofLine As Integer          ' Character # of where the current clue starts ( after SpeakGuess or ESPGuessLine )
                Dim EndofLine As Integer            ' Character # of where the current clue ends

                ' Searches backwards from the end for the player's latest line, either "ESP from
                ' name: " or "name: ". The leading line feed stops a name that only ends another
                ' player's name from matching. The later of the two matches wins.
                While CurrentLoop > 0 And Found = False

                    ESPGuessLine = InStrRev(RTB_ChatText.Text, ControlChars.Lf & "ESP from " & TB_Player.Text & ": ", CurrentLoop)
                    SpeakGuess = InStrRev(RTB_ChatText.Text, ControlChars.Lf & TB_Player.Text & ": ", CurrentLoop)
                    If SpeakGuess > ESPGuessLine Then

                        CurrentLoop = SpeakGuess
                        ESPGuess = False
                    Else

                        CurrentLoop = ESPGuessLine
                        ESPGuess = True
                    End If
                    If CurrentLoop > 0 Then
                        StartofLine = InStr(CurrentLoop, RTB_ChatText.Text, ": ") + 2
                        ' The guess runs from after the first ": " up to the line feed that ends
                        ' the line, or to the end of the text when the line has none.
                        EndofLine = InStr(StartofLine, RTB_ChatText.Text, ControlChars.Lf)
                        If EndofLine = 0 Then EndofLine = RTB_ChatText.TextLength + 1
                        If ESPGuess = True Then
                            Found = CheckValidESPGuess(Mid(RTB_ChatText.Text, StartofLine, EndofLine - StartofLine))
                        Else
                            Found = CheckValidSpeakGuess(Mid(RTB_ChatText.Text, StartofLine, EndofLine - StartofLine))
                        End If
                        ' Stepping back one character puts the next InStrRev before this line's
                        ' line feed, so an invalid guess falls through to the player's previous
                        ' line. The loop ends on the first valid guess, or when neither pattern is
                        ' found.
                        CurrentLoop = CurrentLoop - 1
                    End If
                End While

                If Found = False Then
                    MsgBox("No Guesses Found")
                    ' Clears picks left behind by lines that matched the format only in part.
                    For x1Loop = 1 To 4
                        LV_GameBoard(x1Loop).SelectedItems.Clear()
                    Next

                End If

            End If
        Else : MsgBox("Error, No Player Called")

        End If


    End Sub

    ' Find an ESP guess that follows a standard format
    ' If its correct, then it selects it on the board
    ' If its not a valid guess, then a message box will be displayed
    Private Function CheckValidESPGuess(ByVal GuessString As String) As Boolean

        Dim p1 As Integer = 0
        Dim p2 As Integer = 0
        Dim p3 As Integer = 0
        Dim p4 As Integer = 0
        Dim idx As Integer
        Dim ValidGuess As Boolean = False

        'Check the Format, if the format is correct, build up the guess 
        p1 = InStr(GuessString, ",")
        If p1 > 0 Then p2 = InStr(p1 + 1, GuessString, ",")
        If p2 > 0 Then p3 = InStr(p2 + 1, GuessString, ",")
        If p3 > 0 Then p4 = InStr(p3 + 1, GuessString, ",")

        ' Needs four commas, and any text after the fourth is ignored. For "s,v,r,w," the commas
        ' sit at 2, 4, 6 and 8. A missing comma leaves the later positions at 0, which fails this
        ' test.
        If p1 < p2 And p2 < p3 And p3 < p4 Then
            ValidGuess = True
            ' A negative index leaves that list unselected and makes the guess invalid, but picks
            ' already selected in earlier lists stay selected.
            idx = CInt(AvieIndex(Mid(GuessString, 1, p1 - 1), 1))
            If idx > -1 Then
                LV_GameBoard(1).Items(idx).Selected = True
            Else : ValidGuess = False
            End If
            idx = CInt(AvieIndex(Mid(GuessString, p1 + 1, p2 - p1 - 1), 2))
            If idx > -1 Then
                LV_GameBoard(2).Items(idx).Selected = True
            Else : ValidGuess = False
            End If
            idx = CInt(AvieIndex(Mid(GuessString, p2 + 1, p3 - p2 - 1), 3))
            If idx > -1 Then
                LV_GameBoard(3).Items(idx).Selected = True
            Else : ValidGuess = False
            End If
            idx = CInt(AvieIndex(Mid(GuessString, p3 + 1, p4 - p3 - 1), 4))
            If idx > -1 Then
                LV_GameBoard(4).Items(idx).Selected = True
            Else : ValidGuess = False
            End If
        End If
        Return ValidGuess
    End Function

    ' Find an Speak guess that follows a standard format
    ' If its correct, then it selects it on the board
    ' If its not a valid guess, then a message box will be displayed
    Private Function CheckValidSpeakGuess(ByVal GuessString As String) As Boolean

        ' # killed ### in #### with the ######

        Dim p1 As Integer = 0
        Dim p2 As Integer = 0
        Dim p3 As Integer = 0
        Dim idx As Integer
        Dim ValidGuess As Boolean = False

        'Check the Format, if the format is correct, build up the guess
        p1 = InStr(GuessString, " killed ")
        If p1 > 0 Then p2 = InStr(p1 + 1, GuessString, " in ")
        If p2 > 0 Then p3 = InStr(p2 + 1, GuessString, " with the ")

        If p1 < p2 And p2 < p3 Then
            ValidGuess = True
            idx = CInt(AvieIndex(Mid(GuessString, 1, p1 - 1), 1))
            If idx > -1 Then
                LV_GameBoard(1).Items(idx).Selected = True
            Else : ValidGuess = False
            End If

            ' p1 points at the space before "killed", and adding 7 moves it to the space after, so
            ' Mid starts at the victim. In "s killed v in r with the w", p1 = 2 becomes 9 and
            ' Mid(10, 11 - 9 - 1) gives "v".
            p1 = p1 + 7
            idx = CInt(AvieIndex(Mid(GuessString, p1 + 1, p2 - p1 - 1), 2))
            If idx > -1 Then
                LV_GameBoard(2).Items(idx).Selected = True
            Else : ValidGuess = False
            End If

            ' " in " is four characters, so +3 lands on its trailing space. In the same example p2
            ' = 11 becomes 14 and Mid(15, 1) gives "r".
            p2 = p2 + 3
            idx = CInt(AvieIndex(Mid(GuessString, p2 + 1, p3 - p2 - 1), 3))
            If idx > -1 Then
                LV_GameBoard(3).Items(idx).Selected = True
            Else : ValidGuess = False
            End If

            ' " with the " is ten characters, so p3 = 16 becomes 25 and everything from 26 onward,
            ' "w", is taken as the weapon.
            p3 = p3 + 9
            idx = CInt(AvieIndex(Mid(GuessString, p3 + 1), 4))
            If idx > -1 Then
                LV_GameBoard(4).Items(idx).Selected = True
            Else : ValidGuess = False
            End If


        End If
        Return ValidGuess
    End Function

#End Region

#Region " Checking the Guess - Painting the Board - Free Guess "

    Private Sub Button_CheckGuess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CheckGuess.Click

        Dim callpos As String
        callpos = SBP_RollValue.Text
        If callpos = "N/A" Then
            ' The free guess is offered only when SBP_RollValue reads N/A and the player is not yet
            ' in LB_UsedFreeGuess.
            If LB_UsedFreeGuess.Items.IndexOf(TB_Player.Text) = -1 Then
                If MsgBox("Does the player want to use their Free Guess?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    callpos = "FreeGuess"
                End If
            End If
        End If

        Dim x1Loop As Integer
        Dim idx As Integer
        Dim GuessString As String
        Dim Points2Give As Integer
        Dim iresult As Integer


        Points2Give = 0
        GuessString = ""
        iresult = 0
        x1Loop = 1
        ' Setting x1Loop to 10 marks a list with no selection. After the increment it is 11, which
        ' the check below reads as at least 10.
        Do While x1Loop <= 4
            If LV_GameBoard(x1Loop).SelectedIndices.Count = 0 Then x1Loop = 10
            x1Loop = x1Loop + 1
        Loop

        If x1Loop >= 10 Then
            MsgBox("Error, Not all categories have a selection")
        End If

        ' A callpos of "5" is a private guess announced by ESP, "6" is a public one, and
        ' "FreeGuess" is the single free guess each player gets. Any other value does nothing
        ' beyond the selection check.
        If (callpos = "5" Or callpos = "6" Or callpos = "FreeGuess") And x1Loop < 10 Then

            GB_Guess.Enabled = False
            GB_DiceRolls.Enabled = False


            x1Loop = 1
            Do While x1Loop <= 4
                idx = LV_GameBoard(x1Loop).SelectedIndices(0)


                If LV_GameBoard(x1Loop).Items(idx).SubItems(1).Text = "answer" Then
                    Points2Give = Points2Give + 1
                End If

                GuessString = GuessString & LV_GameBoard(x1Loop).Items(idx).SubItems(0).Text

                Select Case x1Loop
                    Case 1
                        GuessString = GuessString & " killed "
                    Case 2
                        GuessString = GuessString & " in "
                    Case 3
                        GuessString = GuessString & " with the "
                End Select
                x1Loop = x1Loop + 1
            Loop

            If callpos = "5" Then
                DapiESP(TB_Player.Text, "You have made the guess of - " & GuessString, 5000)

            ElseIf callpos = "FreeGuess" Then
                LB_UsedFreeGuess.Items.Add(TB_Player.Text)
                DapiSpeak(TB_Player.Text & " has used their free guess with - " & GuessString, 5000)

            Else
                DapiSpeak(TB_Player.Text & " has made the guess of - " & GuessString, 5000)
            End If

            ' Each selected "answer" is worth one point. All four give 50 instead of 4, mark the
            ' game solved and expose the solution menu.
            Select Case Points2Give
                Case 0

                    iresult = 0
                    ' On a wrong guess every pick is known to be wrong, so all four are marked
                    ' public. A private guess is the exception and reveals nothing to the others.
                    If callpos <> "5" Then
                        x1Loop = 1
                        Do While x1Loop <= 4
                            idx = LV_GameBoard(x1Loop).SelectedIndices(0)
                            LV_GameBoard(x1Loop).Items(idx).SubItems(1).Text = "public"
                            x1Loop = x1Loop + 1
                        Loop
                        CountClues()
                    End If
                Case 1, 2, 3
                    iresult = Points2Give
                Case 4
                    MI_Whodunnit.Enabled = True
                    MI_Whodunnit.Visible = True
                    GameSolved = True
                    iresult = 50
            End Select


            If (iresult > 0) Then

                ' myarrday and myarrday2 are parallel, so a player's name and points share an
                ' index. A new player takes the first Nothing slot, which means the array needs
                ' one free. A player holding 3 who scores 2 is stored as 5.
                x1Loop = Array.IndexOf(myarrday, TB_Player.Text)
                If x1Loop = -1 Then 'Player hasnt got any points yet, give them an array
                    x1Loop = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(TB_Player.Text, x1Loop)
                    'Find a blank array and set the player to it
                Else : iresult = iresult + CInt(myarrday2.GetValue(x1Loop)) 'Add up his past results
                End If
                myarrday2.SetValue(iresult, x1Loop)
                ReSort_Points()
            End If

            Select Case Points2Give
                Case 0
                    LastScore = TB_Player.Text & " Didnt get any correct"
                Case 1
                    LastScore = TB_Player.Text & " Got 1 correct and gains 1 Point"
                Case 2, 3
                    LastScore = TB_Player.Text & " Got " & Points2Give.ToString & " correct and gains " & Points2Give.ToString & " Points"
                Case 4
                    LastScore = TB_Player.Text & " Got all 4 correct and gains 50 points !!"
            End Select
            ' The backup follows the new score, so Recover can repeat it.
            RunBackUp()

            Dim s9 As String
            s9 = LastScore
            DapiSpeak(s9, 5000)

            x1Loop = 1
            Do While x1Loop <= 4
                LV_GameBoard(x1Loop).SelectedItems.Clear()
                x1Loop = x1Loop + 1
            Loop

        End If
    End Sub

#End Region

#Region " Repeat Clue "

    Private Sub MI_RepeatClue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_RepeatClue.Click
        ' Slot 1 holds the clue, unset when the last clue button only named its category. With
        ' slot 2 set, the clue is repeated privately to that player; otherwise it is spoken
        ' publicly.
        If LastClue.GetValue(1) = Nothing Then
            MsgBox("Error, No clues have been given out yet")
        Else

            If LastClue.GetValue(2) = Nothing Then
                DapiSpeak("The Last Clue was " & LastClue.GetValue(0).ToString & " - " & LastClue.GetValue(1).ToString, 5000)
            Else : DapiESP(LastClue.GetValue(2).ToString, "Your Last Clue was " & LastClue.GetValue(0).ToString & " - " & LastClue.GetValue(1).ToString, 5000)

            End If

        End If

    End Sub

#End Region

#Region " Repeat Score & Whodunnit "

    Private Sub MI_Whodunnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Whodunnit.Click

        ' Say whodunnit and what
        If GameSolved = True Then
            If MsgBox("Are you sure you want to say the Solution ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim x1Loop As Integer
                Dim x2Loop As Integer
                Dim GuessString As String

                x1Loop = 1
                Do While x1Loop <= 4
                    ' Setting x2Loop to 40 ends the scan at the first "answer". This needs each
                    ' list to hold an answer and fewer than 40 items.
                    For x2Loop = 0 To LV_GameBoard(x1Loop).Items.Count

                        If LV_GameBoard(x1Loop).Items(x2Loop).SubItems(1).Text = "answer" Then
                            GuessString = GuessString & LV_GameBoard(x1Loop).Items(x2Loop).SubItems(0).Text
                            x2Loop = 40

                        End If
                    Next


                    Select Case x1Loop
                        Case 1
                            GuessString = GuessString & " killed "
                        Case 2
                            GuessString = GuessString & " in "
                        Case 3
                            GuessString = GuessString & " with the "
                    End Select
                    x1Loop = x1Loop + 1
                Loop

                DapiSpeak("The Solution for today was - " & GuessString, 5000)
            End If
        Else
            MsgBox("Error, Game not solved yet")
        End If

    End Sub

    Private Sub MI_RepeatScore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_RepeatScore.Click
        If LastScore = "" Then
            MsgBox("Error, No scores have been given out yet")
        Else
            Dim s As String
            s = LastScore
            DapiSpeak(s, 5000)
        End If
    End Sub

#End Region

#Region " Game Board Mouse Over "

    ''' <summary>
    ''' Enlarges the hovered list to the ClueSize2 panel's size and raises it. In basic view the
    ''' weapons list also moves to that panel's position. GameBoardOut restores the ClueSize1 size,
    ''' and the ClueSize1 location for the weapons list in either view.
    ''' </summary>
    Private Sub GameBoardOver(ByVal sender As Object, ByVal e As EventArgs)
        If CB_MouseOverClue.Checked Then
            Dim listselect As String
            listselect = CType(sender, Control).Name
            Select Case listselect
                Case "ListView1"
                    LV_GameBoard(1).Size = ClueSize2.Size
                    LV_GameBoard(1).BringToFront()
                Case "ListView2"
                    LV_GameBoard(2).Size = ClueSize2.Size
                    LV_GameBoard(2).BringToFront()
                Case "ListView3"
                    LV_GameBoard(3).Size = ClueSize2.Size
                    LV_GameBoard(3).BringToFront()
                Case "ListView4"
                    LV_GameBoard(4).Size = ClueSize2.Size
                    LV_GameBoard(4).BringToFront()
                    If MI_ViewBasic.Checked Then LV_GameBoard(4).Location = ClueSize2.Location
            End Select
        End If
    End Sub

    Private Sub GameBoardOut(ByVal sender As Object, ByVal e As EventArgs)
        ' Under Mono, growing and raising the list under the pointer reports a leave: the list
        ' stays grown while the pointer is still over it.
        If CB_MouseOverClue.Checked AndAlso Not CType(sender, Control).ClientRectangle.Contains(CType(sender, Control).PointToClient(Cursor.Position)) Then
            Dim listselect As String
            listselect = CType(sender, Control).Name
            Select Case listselect
                Case "ListView1"
                    LV_GameBoard(1).Size = ClueSize1.Size
                Case "ListView2"
                    LV_GameBoard(2).Size = ClueSize1.Size
                Case "ListView3"
                    LV_GameBoard(3).Size = ClueSize1.Size
                Case "ListView4"
                    LV_GameBoard(4).Location = ClueSize1.Location
                    LV_GameBoard(4).Size = ClueSize1.Size
            End Select
        End If
    End Sub

#Region " Make the titles non-clickable "

    ''' <summary>
    ''' Subclasses the list header window. Turning WM_SETCURSOR and WM_LBUTTONDOWN into WM_NULL
    ''' keeps the resize cursor from showing and stops header clicks and column dragging.
    ''' </summary>
    Private Class ListViewHeader
        Inherits NativeWindow
        Private ptrHWnd As IntPtr
        Protected Overrides Sub WndProc(ByRef m As Message)
            Select Case m.Msg
                Case &H20                   'WM_SETCURSOR
                    m.Msg = 0               'WM_NULL
                Case &H201                  'WM_LBUTTONDOWN
                    m.Msg = 0               'WM_NULL
            End Select
            MyBase.WndProc(m)
        End Sub
        Public Sub New(ByVal ControlHandle As IntPtr)
            ptrHWnd = ControlHandle
            AssignHandle(ptrHWnd)
        End Sub
    End Class

#End Region

#End Region

End Class
