Option Strict Off
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Puts the form into tie-breaker setup. The number-picking and answer buttons are turned off,
    ''' and only the tie-breaker checklist and the start button stay usable, so the tie list is
    ''' chosen before any numbers are gathered.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CLB_TieBreaker.Enabled = True
        Button_StartTie.Enabled = True
    End Sub

    ''' <summary>
    ''' WhoCan is passed 0; what that argument selects is decided inside WhoCan.
    ''' </summary>
    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)
    End Sub

    ''' <summary>
    ''' Walks every checked tie-breaker entry and sends one ESP prompt to each avatar not yet found
    ''' in RoundNames, waiting after each prompt, so avatars are prompted one at a time. The group
    ''' box is disabled during the walk and re-enabled at the end, along with the pick button,
    ''' whether or not anyone was prompted.
    ''' </summary>
    Private Sub MI_ESPNeedsToPick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ESPNeedsToPick.Click
        ' Runs the Get Numbers handler first so RoundNames reflects the latest answers before
        ' deciding who still owes a number. PerformClick raises Click only when the button can be
        ' selected, so if the button is disabled this step does nothing.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim x As Integer
        Dim NoOne As Integer
        ' With nothing checked, no one is prompted and only the message is shown.
        If CLB_TieBreaker.CheckedItems.Count > 0 Then
            While x < CLB_TieBreaker.Items.Count
                If CLB_TieBreaker.GetItemCheckState(x) = CheckState.Checked Then
                    ' List entries hold text of the form "prefix - name", and only the part after
                    ' " - " is matched against RoundNames. An index of -1 means this avatar has
                    ' not sent a number yet.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CLB_TieBreaker.Items(x))) = -1 Then
                        ' NoOne records that at least one prompt went out. It stays 0 when every
                        ' checked avatar has already answered, which triggers the message below.
                        NoOne = 1
                        now1 = Now()
                        Dim elapsed As TimeSpan
                        DapiESP(ReturnAvieName(CLB_TieBreaker.Items(x)), "TieBreaker - Please ESP me a Number between 1 & 100", 5000)
                        now2 = Now()
                        elapsed = now2.Subtract(now1)
                        ' Busy-waits on the UI thread until interval milliseconds have passed
                        ' since now1. now1 was taken before the DapiESP call, so the time spent
                        ' inside that call counts toward the wait. The form neither repaints nor
                        ' responds during this spin.
                        Do Until elapsed.TotalMilliseconds >= interval
                            now2 = Now()
                            elapsed = now2.Subtract(now1)
                        Loop
                    End If
                End If
                x = x + 1
            End While
            If NoOne <> 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub


    ''' <summary>
    ''' Returns the text after the first " - ". For "3 - Bob", InStr gives 2 and Mid starts at 5,
    ''' giving "Bob". With no separator InStr gives 0, so Mid starts at 3 and the first two
    ''' characters are dropped ("Bob" becomes "b").
    ''' </summary>
    Private Function ReturnAvieName(ByVal aviename As String)
        Dim pos As Object, rest As String
        pos = InStr(aviename, " - ")
        rest = Mid(aviename, pos + 3)
        Return rest
    End Function

    ''' <summary>
    ''' Follows the same walk as the ESP handler, but gives each checked avatar with no entry in
    ''' RoundNames a random number through AutoGenPic and announces it. It then sorts the full
    ''' name/number list and prints it into RTB_TieBreaker; the sorting and printing run even when
    ''' nothing is checked.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim x As Integer
        Dim avister As String
        Dim NoOne As Integer
        If CLB_TieBreaker.CheckedItems.Count > 0 Then
            ' Each DapiSpeak is followed by the same busy-wait on interval, so announcements start
            ' at least interval milliseconds apart.
            now1 = Now()
            Dim elapsed As TimeSpan
            DapiSpeak("Checking Who Hasn't Sent in a Number & AutoGenerating", 5000)
            now2 = Now()
            elapsed = now2.Subtract(now1)
            Do Until elapsed.TotalMilliseconds >= interval
                now2 = Now()
                elapsed = now2.Subtract(now1)
            Loop
            While x < CLB_TieBreaker.Items.Count
                If CLB_TieBreaker.GetItemCheckState(x) = CheckState.Checked Then
                    avister = ReturnAvieName(CLB_TieBreaker.Items(x))
                    ' AutoGenPic writes the avatar into RoundNames, so any later pass finds that
                    ' avatar and skips it.
                    If Array.IndexOf(RoundNames, avister) = -1 Then
                        NoOne = 1
                        now1 = Now()
                        AutoGenPic(avister)
                        DapiSpeak(avister & " Has not answered and a Number has been randomly picked for them", 5000)
                        now2 = Now()
                        elapsed = now2.Subtract(now1)
                        Do Until elapsed.TotalMilliseconds >= interval
                            now2 = Now()
                            elapsed = now2.Subtract(now1)
                        Loop
                    End If
                End If
                x = x + 1
            End While
            ' The closing announcement depends on NoOne: " ++ End Of List ++ " if at least one
            ' number was generated, otherwise the everyone-answered line.
            now1 = Now()
            If NoOne > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Already Sent in a Number", 5000)
            End If
            now2 = Now()
            elapsed = now2.Subtract(now1)
            Do Until elapsed.TotalMilliseconds >= interval
                now2 = Now()
                elapsed = now2.Subtract(now1)
            Loop
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        ' Sorts RoundNames and moves each RoundPick entry along with its key, keeping every name
        ' paired with its number. Nothing names sort to the front and are skipped when printing.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        x = 0
        While x < RoundNames.Length
            ' With Option Strict Off this comparison treats an empty string as equal to Nothing,
            ' so both unused and blank slots are left out of the printed list.
            If RoundNames.GetValue(x) <> Nothing Then
                avister = CStr(RoundNames.GetValue(x))
                RTB_TieBreaker.AppendText(avister & " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(x))
                RTB_TieBreaker.AppendText(vbCrLf)
            End If
            x = x + 1
        End While

        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub


    ''' <summary>
    ''' Picks a number in 1..100 that no entry in RoundPick already holds; Random.Next excludes its
    ''' upper bound of 101. The avatar and the number are stored at the same index of the two
    ''' parallel arrays. rest is never assigned, so the function returns Nothing.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String)
        Dim rest As Object
        ' A new Random is created and clock-seeded on each call, so calls in quick succession can
        ' start from the same sequence; the reroll loop below still keeps the number unique.
        Dim aRandom As New Random
        Dim nRandomNumber As Integer = aRandom.Next(1, 101)
        Dim lastpic As Integer
        ' Rerolls until the number is absent from RoundPick. The loop ends only when a free value
        ' turns up, so at least one of the 100 values must still be unused.
        While Array.IndexOf(RoundPick, nRandomNumber) > -1
            nRandomNumber = aRandom.Next(1, 101)
        End While
        ' rest is Nothing here, so IndexOf finds the first empty slot in RoundNames. The same
        ' index is used for RoundPick to keep the pair aligned.
        lastpic = Array.IndexOf(RoundNames, rest)
        RoundNames.SetValue(Avie, lastpic)
        RoundPick.SetValue(nRandomNumber, lastpic)
        Return rest
    End Function

    ''' <summary>
    ''' Returns the row index in LV_GameBoard(LVbox) whose item text equals Avie exactly, or -1 when
    ''' no row matches.
    ''' </summary>
    Private Function AvieIndex(ByVal Avie As String, ByVal LVbox As Integer)
        Dim x As Integer
        Dim rest As Integer = -1
        For x = 0 To LV_GameBoard(LVbox).Items.Count - 1
            If LV_GameBoard(LVbox).Items(x).Text = Avie Then
                rest = x
                ' Setting x to Count ends the loop after the first match, so the first matching
                ' row is the one returned.
                x = LV_GameBoard(LVbox).Items.Count
            End If
        Next
        Return rest
    End Function

    ''' <summary>
    ''' Serialises the game state as "key = value" lines separated by vbLf, encrypts the whole text,
    ''' and writes it to GetAClueHost.hbu under recoverpath. RecoverHoster parses this exact layout,
    ''' so any key or value format changed here must change there too.
    ''' </summary>
    Private Function RunBackUp()
        Dim GameboardData As String = "Get-A-Clue Backup" & vbLf
        Dim x As Integer
        Dim y As Integer
        ' Writes boards 1 to 4, one line per row, as "GameBoard board/row = subitem1,itemtext".
        ' For example, row 0 of board 2 with item text "Bob" and subitem "12" becomes "GameBoard
        ' 2/0 = 12,Bob".
        For x = 1 To 4
            For y = 0 To LV_GameBoard(x).Items.Count - 1
                GameboardData = GameboardData & "GameBoard " & x.ToString & "/" & y.ToString & " = " & _
                LV_GameBoard(x).Items.Item(y).SubItems(1).Text & "," & LV_GameBoard(x).Items.Item(y).SubItems(0).Text & vbLf
            Next
        Next
        GameboardData = GameboardData & "Round Number = " & RoundNumber.ToString & vbLf
        ' Exactly panels 0 to 9 are written, so StatusBar1 must have at least ten panels.
        For x = 0 To 9
            GameboardData = GameboardData & "StatusBar" & x.ToString & " = " & _
            StatusBar1.Panels(x).Text & vbLf
        Next
        ' Only the Enabled state of these group boxes and clue buttons is saved, as "True" or
        ' "False". Recovery tests for the exact text "= True".
        GameboardData = GameboardData & "GB_DiceRolls = " & GB_DiceRolls.Enabled.ToString & vbLf
        GameboardData = GameboardData & "GB_Guess = " & GB_Guess.Enabled.ToString & vbLf
        GameboardData = GameboardData & "GB_Clues = " & GB_Clues.Enabled.ToString & vbLf
        GameboardData = GameboardData & "Button_GiveSuspectClue = " & Button_GiveSuspectClue.Enabled.ToString & vbLf
        GameboardData = GameboardData & "Button_GiveVictimClue = " & Button_GiveVictimClue.Enabled.ToString & vbLf
        GameboardData = GameboardData & "Button_GiveRoomClue = " & Button_GiveRoomClue.Enabled.ToString & vbLf
        GameboardData = GameboardData & "Button_GiveWeaponClue = " & Button_GiveWeaponClue.Enabled.ToString & vbLf

        GameboardData = GameboardData & "Player = " & TB_Player.Text & vbLf
        ' Slots of AlreadyWon that are Nothing, or empty under Option Strict Off, are skipped;
        ' each filled slot becomes its own "DP Winner" line.
        For x = 0 To AlreadyWon.Length - 1
            If AlreadyWon.GetValue(x) <> Nothing Then
                GameboardData = GameboardData & "DP Winner = " & AlreadyWon.GetValue(x).ToString & vbLf
            End If
        Next
        ' Each list box item becomes a separate line with the same key, and recovery collects them
        ' by repeated search in file order.
        For x = 0 To LB_AllPlayers.Items.Count - 1
            GameboardData = GameboardData + ("LB_AllPlayers = " + LB_AllPlayers.Items.Item(x) + vbLf)
        Next
        For x = 0 To LB_Called.Items.Count - 1
            GameboardData = GameboardData + ("LB_Called = " + LB_Called.Items.Item(x) + vbLf)
        Next
        For x = 0 To LB_LeftToCall.Items.Count - 1
            GameboardData = GameboardData + ("LB_LeftToCall = " + LB_LeftToCall.Items.Item(x) + vbLf)
        Next
        For x = 0 To LB_UsedFreeGuess.Items.Count - 1
            GameboardData = GameboardData + ("LB_UsedFreeGuess = " + LB_UsedFreeGuess.Items.Item(x) + vbLf)
        Next
        For x = 0 To 2
            If LastClue.GetValue(x) <> Nothing Then
                GameboardData = GameboardData & "LastClue" & x.ToString & " = " & LastClue.GetValue(x).ToString & vbLf
            End If
        Next
        ' LastScore is written as-is, so a value containing vbLf would be cut at its first line
        ' break when read back.
        GameboardData = GameboardData & "LastScore = " & LastScore & vbLf
        If GameSolved = True Then
            GameboardData = GameboardData & "Game Solved = True" & vbLf
        Else
            GameboardData = GameboardData & "Game Solved = False" & vbLf
        End If
        Try
            ' The Base64 ciphertext is placed in a RichTextBox and saved as plain text, so the
            ' file holds only that text. If Encrypt fails, it returns the exception message, and
            ' that message is saved in place of the data.
            RTB_FileTemp.Text = Encrypt(GameboardData, "BACKUP_KEY_PLACEHOLDER")
            RTB_FileTemp.SaveFile(recoverpath + "\GetAClueHost.hbu", RichTextBoxStreamType.PlainText)
        Catch ex As Exception
            ' Any write failure, such as the file being open elsewhere, is caught here. The
            ' message appears only when CB_BackupFail is checked; otherwise a failed backup passes
            ' without notice.
            If CB_BackupFail.Checked = True Then
                MsgBox("Error saving backup, File already in use" & vbNewLine & _
                "Crash Avoided (Game should continue ok)")
            End If
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the game from the file RunBackUp writes. It loads and decrypts the file, finds each
    ''' key by text search, and puts each value back into the board, arrays, status bar, list boxes
    ''' and button states. Start and Recover are disabled as soon as the file exists, and they stay
    ''' disabled without anything being restored if Start(1) returns False.
    ''' </summary>
    Private Function RecoverHoster()
        Dim x As Integer
        Dim y As Integer
        Dim position As Integer
        Dim indelim As Integer
        Dim indelim2 As Integer
        If File.Exists(recoverpath + "\GetAClueHost.hbu") Then
            Button_Start.Enabled = False
            MI_Start.Enabled = False
            MI_Recover.Enabled = False
            If Start(1) = True Then
                DapiSpeak("Attempting to Recover", 5000)
                ' The points file is loaded first when present; if it is absent, recovery still
                ' continues.
                If File.Exists(recoverpath + "\GetACluePoints.hps") Then loadpointsfile(recoverpath + "\GetACluePoints.hps")

                'Load File
                RTB_FileTemp.LoadFile(recoverpath + "\GetAClueHost.hbu", RichTextBoxStreamType.PlainText)
                ' Decrypt must use the same key string as Encrypt in RunBackUp, or the text will
                ' not round-trip.
                RTB_FileTemp.Text = Decrypt(RTB_FileTemp.Text, "BACKUP_KEY_PLACEHOLDER")

                'GameBoard
                For x = 1 To 4
                    ' Each board is cleared and then rebuilt from rows 0 to 6 only; rows beyond 6
                    ' in the file are not read back.
                    LV_GameBoard(x).Items.Clear()
                    For y = 0 To 6
                        position = InStr(RTB_FileTemp.Text, vbLf & "GameBoard " & x.ToString & "/" & y.ToString & " = ")
                        If position > 0 Then
                            ' InStr returns the 1-based position of the leading vbLf. With
                            ' single-digit board and row numbers the pattern is 17 characters
                            ' long, so adding 17 lands on the first character of the value.
                            position = position + 17
                            indelim = InStr(position, RTB_FileTemp.Text, ",")
                            indelim2 = InStr(position, RTB_FileTemp.Text, vbLf)
                            ' The value is split at its first comma. The text after the comma
                            ' becomes the item text and the text before it becomes the first
                            ' subitem, reversing the order RunBackUp wrote: "12,Bob" gives item
                            ' "Bob" and subitem "12".
                            LV_GameBoard(x).Items.Add(Mid(RTB_FileTemp.Text, indelim + 1, indelim2 - indelim - 1))
                            LV_GameBoard(x).Items(LV_GameBoard(x).Items.Count - 1).SubItems.Add(Mid(RTB_FileTemp.Text, position, indelim - position))
                        End If
                    Next
                Next
                'End of GameBoard

                'LastClue
                Array.Clear(LastClue, 0, LastClue.Length)
                ' LastClue keys are searched without a leading vbLf, and position > 1 rejects a
                ' match at the very start of the text. "LastClue0 = " is 12 characters, which is
                ' where the offset comes from.
                For x = 0 To 2
                    position = InStr(RTB_FileTemp.Text, "LastClue" & x.ToString & " = ")
                    If position > 1 Then
                        position = position + 12
                        indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                        LastClue.SetValue(Mid(RTB_FileTemp.Text, position, indelim - position), x)
                    End If
                Next
                'End of LastClue

                'Round Number
                position = InStr(RTB_FileTemp.Text, "Round Number = ")
                If position > 0 Then
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    ' position is not advanced here, so the whole "Round Number = n" text is
                    ' passed to MakeNumber.
                    RoundNumber = MakeNumber(Mid(RTB_FileTemp.Text, position, indelim - position))
                End If
                Label_Round.Text = "Round Number = " & RoundNumber.ToString
                'End of RoundNumber

                'Statusbars
                For x = 0 To 9
                    position = InStr(RTB_FileTemp.Text, vbLf & "StatusBar" & x.ToString & " = ")
                    If position > 0 Then
                        ' The leading vbLf plus "StatusBar0 = " is 14 characters. A panel whose
                        ' key is missing keeps its current text.
                        position = position + 14
                        indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                        StatusBar1.Panels(x).Text = Mid(RTB_FileTemp.Text, position, indelim - position)
                    End If
                Next
                'End of StatusBars

                'Guess/Dice/Clues
                If InStr(RTB_FileTemp.Text, vbLf & "GB_DiceRolls = True") > 0 Then
                    ' Each flag is set True only when its line reads exactly "= True"; a missing
                    ' line or any other value disables the control.
                    GB_DiceRolls.Enabled = True
                Else
                    GB_DiceRolls.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "GB_Guess = True") > 0 Then
                    GB_Guess.Enabled = True
                Else
                    GB_Guess.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "GB_Clues = True") > 0 Then
                    GB_Clues.Enabled = True
                Else
                    GB_Clues.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "Button_GiveSuspectClue = True") > 0 Then
                    Button_GiveSuspectClue.Enabled = True
                Else
                    Button_GiveSuspectClue.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "Button_GiveVictimClue = True") > 0 Then
                    Button_GiveVictimClue.Enabled = True
                Else
                    Button_GiveVictimClue.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "Button_GiveRoomClue = True") > 0 Then
                    Button_GiveRoomClue.Enabled = True
                Else
                    Button_GiveRoomClue.Enabled = False
                End If
                If InStr(RTB_FileTemp.Text, vbLf & "Button_GiveWeaponClue = True") > 0 Then
                    Button_GiveWeaponClue.Enabled = True
                Else
                    Button_GiveWeaponClue.Enabled = False
                End If
                'End of Guess/Dice/Clues

                'InProg Active button
                position = InStr(RTB_FileTemp.Text, vbLf & "Player = ")
                If position > 0 Then
                    ' The leading vbLf plus "Player = " is 10 characters.
                    position = position + 10
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    TB_Player.Text = Mid(RTB_FileTemp.Text, position, indelim - position)
                End If
                'End of InProg Active Button

                'DP Winner
                position = InStr(RTB_FileTemp.Text, vbLf & "DP Winner = ")
                ' Repeated keys are read in file order, with each search restarting just past the
                ' previous key. Each winner goes into the first Nothing slot of AlreadyWon, and
                ' existing entries are not cleared first.
                While position > 0
                    position = position + 13
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    x = Array.IndexOf(AlreadyWon, Nothing)
                    AlreadyWon.SetValue(Mid(RTB_FileTemp.Text, position, indelim - position), x)
                    position = InStr(position, RTB_FileTemp.Text, vbLf & "DP Winner = ")
                End While
                'End of DP Winner

                'LB_AllPlayers
                position = InStr(RTB_FileTemp.Text, vbLf & "LB_AllPlayers = ")
                ' The four list boxes are appended to without being cleared, so items present
                ' before recovery remain. Each offset is the key length plus one for vbLf: 17
                ' here, then 13, 17 and 20 for the other lists.
                While position > 0
                    position = position + 17
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    LB_AllPlayers.Items.Add(Mid(RTB_FileTemp.Text, position, indelim - position))
                    position = InStr(position, RTB_FileTemp.Text, vbLf & "LB_AllPlayers = ")
                End While
                'End of LB_AllPlayers

                'LB_Called
                position = InStr(RTB_FileTemp.Text, vbLf & "LB_Called = ")
                While position > 0
                    position = position + 13
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    LB_Called.Items.Add(Mid(RTB_FileTemp.Text, position, indelim - position))
                    position = InStr(position, RTB_FileTemp.Text, vbLf & "LB_Called = ")
                End While
                'End of LB_Called

                'LB_LeftToCall
                position = InStr(RTB_FileTemp.Text, vbLf & "LB_LeftToCall = ")
                While position > 0
                    position = position + 17
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    LB_LeftToCall.Items.Add(Mid(RTB_FileTemp.Text, position, indelim - position))
                    position = InStr(position, RTB_FileTemp.Text, vbLf & "LB_LeftToCall = ")
                End While
                'End of LB_LeftToCall

                'LB_UsedFreeGuess
                position = InStr(RTB_FileTemp.Text, vbLf & "LB_UsedFreeGuess = ")
                While position > 0
                    position = position + 20
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    LB_UsedFreeGuess.Items.Add(Mid(RTB_FileTemp.Text, position, indelim - position))
                    position = InStr(position, RTB_FileTemp.Text, vbLf & "LB_UsedFreeGuess = ")
                End While
                'End of LB_UsedFreeGuess

                'Game Solved
                If InStr(RTB_FileTemp.Text, vbLf & "Game Solved = True") > 0 Then
                    MI_Whodunnit.Enabled = True
                    MI_Whodunnit.Visible = True
                    GameSolved = True
                Else
                    MI_Whodunnit.Enabled = False
                    MI_Whodunnit.Visible = False
                    GameSolved = False
                End If
                'End of Game Solved

                'LastScore
                position = InStr(RTB_FileTemp.Text, vbLf & "LastScore = ")
                ' Without a LastScore line, the score becomes an empty string rather than keeping
                ' its earlier value.
                If position > 0 Then
                    position = position + 13
                    indelim = InStr(position, RTB_FileTemp.Text, vbLf)
                    LastScore = Mid(RTB_FileTemp.Text, position, indelim - position)
                Else
                    LastScore = ""
                End If
                'End of LastScore

                If RoundNumber > 0 OrElse LB_Called.Items.Count > 0 Then
                    'Game Appears to be in progress so Enable a few things
                    Button_CallPlayer.Enabled = True
                    ' A round number above 0, or anyone already called, counts as a game in
                    ' progress. In that case edit mode is closed, settings are saved and WhichBox
                    ' runs. Editing and loading the board are then locked, while resending the
                    ' board is allowed.
                    If GB_EditGameBoard.Enabled = True Then
                        'Disable Edit mode if we were in it
                        GB_EditGameBoard.SendToBack()
                        GB_EditGameBoard.Enabled = False
                        If MI_ViewBasic.Checked = True Then
                            BasicDisplay()
                        End If
                        SaveSettings()
                        WhichBox()
                    End If
                    MI_EditGameBoard.Enabled = False
                    MI_LoadBoard.Enabled = False
                    MI_ReSendBoard.Enabled = True
                End If

                DapiSpeak("Recovery complete", 5000)
            End If
        Else
            MsgBox("Error, No Recover Files Found")
        End If
    End Function

    ''' <summary>
    ''' Encrypts with DES in its default mode and padding and returns Base64. The key is the first
    ''' eight characters of strEncrKey as UTF-8, and the IV is fixed. DES needs exactly eight key
    ''' bytes, so a shorter key, or one containing multibyte characters, throws; the catch then
    ''' returns the exception message instead of ciphertext.
    ''' </summary>
    Private Shared Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String

        Dim byKey() As Byte = {}
        Dim IV() As Byte = {18, 52, 86, 120, 144, 171, 205, 239}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block; without it, the final partial block
            ' would be missing from ms.
            cs.FlushFinalBlock()
            Encrypt = Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception
            Encrypt = ex.Message
        End Try

    End Function

End Class
