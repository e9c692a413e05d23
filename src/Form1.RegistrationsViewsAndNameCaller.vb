' Runs the main form's player-registration, announcement, list-editing, layout-switching and
' game-board checks for a hosted chat game. GetRegs reads chat text and adds newly registered
' names to LB_AllPlayers, LB_LeftToCall and the myarrday/myarrday2 arrays, then calls
' ReSort_Points and RunBackUp. The list, top-player, board and registration routines send messages
' through DapiSpeak or DapiESP. After each message except the closing one, they busy-loop until
' the shared interval in milliseconds has passed since that message began, which spaces the
' messages out. Layout changes depend on the check states of MI_ViewBasic, MI_NameCaller and
' MI_GamePoints, and WhichBox only brings a panel forward when no editing group box is enabled.
Imports System.Text
Imports System.Security.Cryptography.DESCryptoServiceProvider
Imports System.Security.Cryptography
Imports System.IO
Imports System.Media
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decrypts Base64 DES text with a fixed IV, using the first 8 characters of sDecrKey as the
    ''' UTF-8 key. Any failure, such as bad Base64, a key that is not 8 bytes long or wrong padding
    ''' after a wrong key, returns the exception message instead of plaintext. Callers get a string
    ''' either way.
    ''' </summary>
    Private Shared Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            ' Left returns fewer characters when the key is short, and non-ASCII characters can
            ' encode to more than 8 bytes. DES needs exactly 8 key bytes, so either case makes
            ' CreateDecryptor throw into the Catch.
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            ' The decryptor is wrapped in a write-mode stream over ms, so plaintext accumulates in
            ' ms as ciphertext is written.
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' Flushing the final block removes the padding. Without it, ms would lack the last
            ' block of plaintext.
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function


#Region "Get_Regs Button Routines (GetRegs())"

    ''' <summary>
    ''' The button stays disabled until both spoken prompts have been sent, and it is re-enabled
    ''' afterwards.
    ''' </summary>
    Private Sub Button_AskForRegs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_AskForRegs.Click
        Button_AskForRegs.Enabled = False
        AskForRegs()
        Button_AskForRegs.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends two prompts back to back with no interval wait between them, unlike the list routines.
    ''' It returns no value.
    ''' </summary>
    Private Function AskForRegs()

        DapiSpeak(" ¤ Get A Clue! ¤ ", 5000)
        DapiSpeak("Please register your card now or ESP me a $ to play Manually", 5000)

    End Function

    ''' <summary>
    ''' Disables the button for the whole grab-and-register pass so the pass cannot be started again
    ''' from this button while it runs.
    ''' </summary>
    Private Sub Button_GetRegs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_GetRegs.Click
        Button_GetRegs.Enabled = False
        GetRegs()
        Button_GetRegs.Enabled = True
    End Sub

    ''' <summary>
    ''' Grabs the chat text and finds the last line posted by the host under hostname and
    ''' hostername. It then scans each later "ESP from &lt;name&gt;: &lt;message&gt;" line and
    ''' registers the sender when the message is "ñregister" or "$". ReSort_Points, RunBackUp and
    ''' the player-count update run on every path, even when nothing was grabbed.
    ''' </summary>
    Private Function GetRegs()

        Dim txtStartPos As Integer
        Dim txtFoundPos As Integer

        'CHECK TO SEE IF VZONES IS RUNNING
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
        Else

            '<Prepare For VZone Grabbing>

            RTB_ChatText.Clear()

            Dim Buffer As Object
            ' A buffer of 32678 null characters is passed with its own length, and DapiGetText's
            ' return value becomes the chat box text.
            Buffer = New String(CChar(vbNullChar), 32678)
            RTB_ChatText.Text = DapiGetText(Buffer, Len(Buffer), 5000)

            '</Prepare For VZone Grabbing>


            'CHECK THAT IF WE TRIED TO GRAB TEXT THAT IT IN FACT TIMED-OUT...
            If RTB_ChatText.TextLength < 5 Then
                ' Fewer than 5 characters in the grab is treated as a timeout, and no
                ' registrations are processed.
                MsgBox("DapiTimeOut - No Text Grabbed")
            Else

                'SET TEXT-TO-FIND VARIABLES
                '..with hostname plus a wild-card for the remainder.
                txtStartPos = 1
                txtFoundPos = 1

                'FIND THE STARTING POINT AFTER WHICH WE START LOOKING FOR CARD-GRABS IN THE GRABBED TEXT
                '...so we only HOSTGRAB NEW CARDS AFTER THE LAST TIME WE HOSTGRABBED THEM
                While txtFoundPos > 0
                    ' Each match moves the start one past that match, so the loop ends just past
                    ' the last host line, or at 1 if there is none. For example, matches at 40 and
                    ' 300 give 41, then 301, and the next search returns 0.
                    txtFoundPos = InStr(txtStartPos, RTB_ChatText.Text, vbLf & hostname & ": " & hostername, CompareMethod.Binary)
                    If txtFoundPos > 0 Then txtStartPos = txtFoundPos + 1
                End While

                'GRAB EACH AVIE'S CARD ...
                Dim ESPFROMname As String
                Dim ESPFROMMsgTypeName As String
                Dim ColonPos As Integer

                ' The loop ends when the scan position reaches the text end, or when it is set to
                ' 0 because no further ESP line exists.
                Do While txtStartPos < RTB_ChatText.TextLength And txtStartPos > 0
                    '----------------------------------------------------------------
                    ' GRAB THE DapiESP FROM NAME
                    '----------------------------------------------------------------
                    txtFoundPos = InStr(txtStartPos, RTB_ChatText.Text, vbLf & "ESP from ", CompareMethod.Binary)
                    If txtFoundPos > 0 Then
                        ' Skipping the line feed puts txtFoundPos on "E". "ESP from " is 9
                        ' characters, so the name starts at txtFoundPos + 9. For example, a line
                        ' feed at 100 gives 101, the name starts at 110, and ": " at 115 gives
                        ' Mid(text, 110, 5).
                        txtFoundPos += 1
                        ColonPos = InStr(txtFoundPos, RTB_ChatText.Text, ": ", CompareMethod.Binary)
                        ' When there is no ": ", the text length is used as the end of the name,
                        ' and the message computed below comes out empty.
                        If ColonPos < 1 Then ColonPos = RTB_ChatText.TextLength
                        ESPFROMname = Mid(RTB_ChatText.Text, txtFoundPos + 9, ColonPos - (txtFoundPos + 9))
                        '----------------------------------------------------------------
                        ' GRAB THE DapiESP FROM MSGTYPE NAME
                        '----------------------------------------------------------------
                        ' With no line feed left, the message runs to the end of the grabbed text.
                        txtStartPos = InStr(ColonPos, RTB_ChatText.Text, vbLf, CompareMethod.Binary)
                        ' The scan resumes at this line feed, so the next search for line feed
                        ' plus "ESP from" can still match the very next line.
                        If txtStartPos = 0 Then txtStartPos = RTB_ChatText.TextLength + 1
                        ' The message runs from just after ": " up to the next line feed. Math.Max
                        ' keeps the length at zero or more when the line feed comes right after
                        ' the colon.
                        ESPFROMMsgTypeName = Mid(RTB_ChatText.Text, ColonPos + 2, Math.Max(0, txtStartPos - (ColonPos + 2)))

                        '----------------------------------------------------------------
                        ' GRAB AVIE CARD IF REG WAS SUBMITTED
                        '----------------------------------------------------------------
                        If ESPFROMMsgTypeName = "ñregister" Or ESPFROMMsgTypeName = "$" Then

                            Dim Dayrank As Integer

                            ' A name is added only when it is not already listed and no host line
                            ' after this ESP says it was removed. That wording is the same text
                            ' Button_DeletePlayer speaks, so a deleted player is re-added only if
                            ' they register again after the removal notice.
                            If LB_AllPlayers.Items.IndexOf(ESPFROMname) = -1 And InStr(ColonPos, RTB_ChatText.Text, vbLf & hostname & ": " & ESPFROMname & " has been removed from the list", CompareMethod.Binary) = 0 Then
                                LB_AllPlayers.Items.Add(ESPFROMname)
                                ' A player already in LB_Called is registered but is not queued to
                                ' be called again this round.
                                If LB_Called.Items.IndexOf(ESPFROMname) = -1 Then
                                    LB_LeftToCall.Items.Add(ESPFROMname)
                                End If
                                ' myarrday holds names and myarrday2 holds the matching day points
                                ' at the same index. A new name takes the first Nothing slot with
                                ' 0 points. If no slot is empty, IndexOf gives -1 and SetValue
                                ' throws.
                                Dayrank = Array.IndexOf(myarrday, ESPFROMname)
                                If Dayrank = -1 Then
                                    Dayrank = Array.IndexOf(myarrday, Nothing)
                                    myarrday.SetValue(ESPFROMname, Dayrank)
                                    myarrday2.SetValue(0, Dayrank)
                                End If
                                ' The confirmation is timed from its start, and the loop holds
                                ' until interval milliseconds have passed before the next ESP line
                                ' is handled.
                                RegistrationStart = Now()
                                DapiESP(ESPFROMname, "Registration Accepted", 5000)
                                RegistrationEnd = Now()
                                Dim tsp As TimeSpan = RegistrationEnd.Subtract(RegistrationStart)
                                While tsp.TotalMilliseconds < interval
                                    RegistrationEnd = Now()
                                    tsp = RegistrationEnd.Subtract(RegistrationStart)
                                End While
                            End If
                        End If

                    Else
                        ' No more ESP lines remain, so setting 0 ends the scan loop.
                        txtStartPos = 0
                    End If
                Loop

            End If
        End If

        txtStartPos = 0

        ' Runs after every pass, so points are re-sorted and a backup is written even when no new
        ' registration was found.
        ReSort_Points()
        RunBackUp()

        SBP_PlayerCount.Text = LB_AllPlayers.Items.Count.ToString()
    End Function
#End Region


#Region "Exit Settings Menu (Button_ExitSettings_Click())"

    ''' <summary>
    ''' Disables GB_Settings before WhichBox runs, because WhichBox does nothing while
    ''' GB_Settings.Enabled is True. If the basic view is checked, BasicDisplay shrinks the form
    ''' back, since MI_EditSettings_Click switched to the normal size.
    ''' </summary>
    Private Sub Button_ExitSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_ExitSettings.Click
        'TURN OFF GB_SETTINGS
        GB_Settings.Enabled = False
        GB_Settings.SendToBack()

        'IF IN GAMEPOINTS AND TOP 10 VIEW, SET VIEW TO SHOW CORRECT NUMBER OF TOP PLAYERS
        If MI_ViewBasic.Checked = True Then BasicDisplay()

        SaveSettings()

        ' The menu label matches the saved count, using the singular form for a count of 1 or
        ' less.
        If NUD_ListTopPlayers.Value > 1 Then
            MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
        Else
            MI_ListTopPlayers.Text = "List Top Player"
        End If

        WhichBox()

    End Sub

#End Region


    ''' <summary>
    ''' Speaks the top NUD_ListTopPlayers entries from TBArray(arrptr) with the matching value from
    ''' TBArray2(arrptr). Ties at the cutoff are all spoken. The form stays disabled until the
    ''' closing message.
    ''' </summary>
    Private Sub MI_ListTopPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListTopPlayers.Click
        Dim i2 As Integer = 0
        Dim i As Integer = 0
        Dim tspr As TimeSpan
        TopPlayersStart = Now()

        'IDIOT CHECKS TO SEE IF TOP 10 IS IN TODAY-POINTS OR MONTH-POINTS MODE, AND SETS ARRPTR ACCORDINGLY
        Dim arrptr As Integer


        ' Today's list, arrptr 1, is used in the basic view or when Button_pointsday is disabled.
        ' Otherwise the month's list, arrptr 2, is used.
        If MI_ViewBasic.Checked = True Or Button_pointsday.Enabled = False Then
            Me.Enabled = False
            arrptr = 1
            DapiSpeak("The Top " & NUD_ListTopPlayers.Value.ToString() & " Players for today are", 5000)
        Else
            Me.Enabled = False
            arrptr = 2
            DapiSpeak("The Top " & NUD_ListTopPlayers.Value.ToString() & " Players for this month are", 5000)
        End If

        TopPlayersEnd = Now()
        tspr = TopPlayersEnd.Subtract(TopPlayersStart)
        While tspr.TotalMilliseconds < interval
            TopPlayersEnd = Now()
            tspr = TopPlayersEnd.Subtract(TopPlayersStart)
        End While


        ' i counts the entries spoken and i2 walks the array, so Nothing slots are skipped without
        ' using up a place in the count.
        Do While i < NUD_ListTopPlayers.Value And i2 < TBArray(arrptr).Length
            If TBArray(arrptr).GetValue(i2) <> Nothing Then
                TopPlayersStart = Now()
                DapiSpeak(TBArray(arrptr).GetValue(i2).ToString & " - " & TBArray2(arrptr).GetValue(i2).ToString, 5000)
                TopPlayersEnd = Now()
                tspr = TopPlayersEnd.Subtract(TopPlayersStart)
                While tspr.TotalMilliseconds < interval
                    TopPlayersEnd = Now()
                    tspr = TopPlayersEnd.Subtract(TopPlayersStart)
                End While
                i = i + 1
            End If
            ' When the limit is reached and the next entry has the same value, i is set back to
            ' one below the limit, so that entry is spoken too. For example, with a limit of 3 and
            ' values 50, 40, 30, 30, 20, both 30s are spoken and the loop stops before 20.
            If i >= NUD_ListTopPlayers.Value Then
                If i2 < TBArray(arrptr).Length - 1 Then
                    If TBArray2(arrptr).GetValue(i2) = TBArray2(arrptr).GetValue(i2 + 1) Then
                        i = NUD_ListTopPlayers.Value - 1
                    End If
                End If
            End If
            i2 = i2 + 1
        Loop

        DapiSpeak(" ** End of List ** ", 5000)
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' All three start entry points are disabled before Start(0) so the game cannot be started
    ''' again from the menu or button.
    ''' </summary>
    Private Sub MI_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Start.Click
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Start(0)
    End Sub

    Private Sub MI_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Recover.Click
        RecoverHoster()
    End Sub

    Private Sub MI_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_exit.Click
        Me.Close()
    End Sub

    Private Sub MI_EditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EditMacros.Click

        If MI_ViewBasic.Checked = True Then
            NormalDisplay()
        End If

        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True

    End Sub

    Private Sub MI_EditSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EditSettings.Click

        If MI_ViewBasic.Checked = True Then
            NormalDisplay()
        End If

        GB_Settings.BringToFront()
        GB_Settings.Enabled = True

    End Sub

    ''' <summary>
    ''' The About form receives this form, and this form is disabled right after the About form is
    ''' shown.
    ''' </summary>
    Private Sub MI_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_About.Click
        Dim aboutbox As New About(Me)

        aboutbox.Show()
        Me.Enabled = False
    End Sub

#Region "Change Form Size Routines"
    ''' <summary>
    ''' Restores the status bar panel widths saved in PanelSize slots 0 to 9, so SetPanelSizes must
    ''' have filled them first. The status bar needs at least 10 panels.
    ''' </summary>
    Private Function NormalDisplay()

        StatusBar1.Visible = True
        StatusBar1.BringToFront()
        Me.ClientSize = GB_NormalSize.Size
        Dim Zx As Integer
        For Zx = 0 To 9
            StatusBar1.Panels(Zx).Width = PanelSize.GetValue(Zx)
        Next

    End Function

    ''' <summary>
    ''' Hides the status bar and shrinks the form to GB_BasicSize. Panel widths are left unchanged.
    ''' </summary>
    Private Function BasicDisplay()

        StatusBar1.Visible = False
        StatusBar1.SendToBack()
        Me.ClientSize = GB_BasicSize.Size


    End Function
    ''' <summary>
    ''' Widens each of the 10 panels by PanelSize(10), that panel's share of the extra super-size
    ''' width. For example, widths 1200 and 800 add 40 to each panel.
    ''' </summary>
    Private Function SuperSizeDisplay()

        StatusBar1.Visible = True
        StatusBar1.BringToFront()
        Me.ClientSize = GB_SuperSize.Size
        Dim Zx As Integer
        For Zx = 0 To 9
            StatusBar1.Panels(Zx).Width = PanelSize.GetValue(Zx) + PanelSize.GetValue(10)
        Next

    End Function
#End Region

    ''' <summary>
    ''' Returns without changing anything while any editor or tie-breaker box is enabled, so each
    ''' editor's exit routine must disable its box before calling this. Otherwise it brings forward
    ''' the name-caller tabs or the points box.
    ''' </summary>
    Private Function WhichBox()
        'MAKE SURE NO OTHER BOX IS ENABLED...
        If GB_TieBreaker.Enabled = True Then Exit Function         'IF THE TIE BREAKER IS NOT YET ACCEPTED
        If GroupBox_Macro.Enabled = True Then Exit Function        'IF THE USER IS NOT DONE LOADING MACROS
        If GB_Settings.Enabled = True Then Exit Function           'IF THE USER IS NOT DONE PLAYING WITH SETTINGS
        If GB_EditGameBoard.Enabled = True Then Exit Function      'IF EDITING THE GAMEBOARD

        If MI_NameCaller.Checked = True Then
            TC_NameCaller.BringToFront()
        Else
            GB_Points.BringToFront()
        End If

    End Function

    ''' <summary>
    ''' Stores the current panel widths in PanelSize 0 to 9 and the per-panel extra width in slot 10
    ''' for SuperSizeDisplay.
    ''' </summary>
    Private Function SetPanelSizes()

        Dim Zx As Integer
        For Zx = 0 To 9
            PanelSize.SetValue(StatusBar1.Panels(Zx).Width, Zx)
        Next

        ' The division gives a Double that is rounded to even when assigned to the Integer. For
        ' example, a width difference of 405 gives 40.5, which becomes 40.
        Zx = (GB_SuperSize.Width - GB_NormalSize.Width) / 10

        PanelSize.SetValue(Zx, 10)

    End Function

    Private Sub Button_GameTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GameTotal.Click
        say_daypoints()
    End Sub

    ''' <summary>
    ''' Keeps the form's TopMost setting equal to the checkbox state.
    ''' </summary>
    Private Sub CB_AlwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AlwaysOnTop.CheckedChanged
        If CB_AlwaysOnTop.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

#Region "Change Window Viewings (GoNormalSize(),GoSuperSize(),GoBasic())"
    ''' <summary>
    ''' Moves GB_Points to the super-size location, then applies the wide layout and saves settings.
    ''' </summary>
    Private Function GoSuperSize()

        GB_Points.Location = GB_SuperSize.Location
        MI_ViewBasic.Checked = False
        SuperSizeDisplay()
        WhichBox()
        SaveSettings()

    End Function

    ''' <summary>
    ''' Puts GB_Points at the same location as TC_NameCaller, so they overlap and WhichBox decides
    ''' which one shows in front.
    ''' </summary>
    Private Function GoNormalSize()

        GB_Points.Location = TC_NameCaller.Location
        MI_ViewBasic.Checked = False
        NormalDisplay()
        WhichBox()
        SaveSettings()

    End Function

    ''' <summary>
    ''' Clears both view checks and skips WhichBox, since the basic size shows neither panel area.
    ''' </summary>
    Private Function GoBasic()

        MI_ViewBasic.Checked = True
        MI_GamePoints.Checked = False
        MI_NameCaller.Checked = False
        BasicDisplay()
        SaveSettings()

    End Function

    ''' <summary>
    ''' The resulting layout depends on both checks: both on gives super size, one on gives normal
    ''' size, and neither gives basic.
    ''' </summary>
    Private Sub MI_NameCaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_NameCaller.Click
        If MI_NameCaller.Checked = True Then

            MI_NameCaller.Checked = False
            If MI_GamePoints.Checked = False Then
                GoBasic()
            Else
                GoNormalSize()
            End If

        Else

            MI_NameCaller.Checked = True
            If MI_GamePoints.Checked = True Then
                GoSuperSize()
            Else
                GoNormalSize()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirrors MI_NameCaller_Click with the roles of the two menu checks swapped.
    ''' </summary>
    Private Sub MI_GamePoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_GamePoints.Click
        If MI_GamePoints.Checked = True Then
            MI_GamePoints.Checked = False
            If MI_NameCaller.Checked = False Then
                GoBasic()
            Else
                GoNormalSize()
            End If
        Else
            MI_GamePoints.Checked = True
            If MI_NameCaller.Checked = True Then
                GoSuperSize()
            Else
                GoNormalSize()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always switches to basic and clears both other view checks, even if basic is already shown.
    ''' </summary>
    Private Sub MI_ViewBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ViewBasic.Click

        GoBasic()

    End Sub
#End Region

#Region " List LB_AllPlayers, LB_Called, LB_LeftToCall, LB_UsedFreeGuess "
#Region " List LB_AllPlayers"
    ''' <summary>
    ''' Announces the count with singular or plural wording, then each registered name spaced by
    ''' interval. The end marker is sent only when more than one name was listed.
    ''' </summary>
    Private Sub Button_ListPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListPlayers.Click

        Button_ListPlayers.Enabled = False

        ListPlayersStart = Now()

        If LB_AllPlayers.Items.Count = 0 Then
            DapiSpeak("There are No Players Yet", 5000)
        ElseIf LB_AllPlayers.Items.Count = 1 Then
            DapiSpeak("There is 1 Player registered :-", 5000)
        Else
            DapiSpeak("There are " & LB_AllPlayers.Items.Count.ToString & " Players Registered :-", 5000)
        End If
        ListPlayersEnd = Now()
        Dim tspa As TimeSpan = ListPlayersEnd.Subtract(ListPlayersStart)

        While tspa.TotalMilliseconds < interval
            ListPlayersEnd = Now()
            tspa = ListPlayersEnd.Subtract(ListPlayersStart)
        End While

        Dim lJ As Integer
        For lJ = 0 To LB_AllPlayers.Items.Count - 1

            ListPlayersStart = Now()
            DapiSpeak(CStr(LB_AllPlayers.Items.Item(lJ)), 5000)
            ListPlayersEnd = Now()
            tspa = ListPlayersEnd.Subtract(ListPlayersStart)

            While tspa.TotalMilliseconds < interval
                ListPlayersEnd = Now()
                tspa = ListPlayersEnd.Subtract(ListPlayersStart)
            End While

        Next

        If LB_AllPlayers.Items.Count > 1 Then
            DapiSpeak(" + End of List + ", 5000)
        End If

        Button_ListPlayers.Enabled = True

    End Sub

#End Region

#Region " List LB_Called"

    ''' <summary>
    ''' Same pattern as the player list, but reads LB_Called.
    ''' </summary>
    Private Sub Button_ListCalledPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListCalledPlayers.Click

        Button_ListCalledPlayers.Enabled = False

        ListCalledStart = Now()

        If LB_Called.Items.Count = 0 Then
            DapiSpeak("There have been no players called this round", 5000)
        ElseIf LB_Called.Items.Count = 1 Then
            DapiSpeak("There has been 1 player called this round :-", 5000)
        Else
            DapiSpeak("There have been " & LB_Called.Items.Count.ToString & " Players called this round :-", 5000)
        End If
        ListCalledEnd = Now()
        Dim tspa1 As TimeSpan = ListCalledEnd.Subtract(ListCalledStart)

        While tspa1.TotalMilliseconds < interval
            ListCalledEnd = Now()
            tspa1 = ListCalledEnd.Subtract(ListCalledStart)
        End While

        Dim lK As Integer

        For lK = 0 To LB_Called.Items.Count - 1

            ListCalledStart = Now()
            DapiSpeak(CStr(LB_Called.Items.Item(lK)), 5000)
            ListCalledEnd = Now()
            tspa1 = ListCalledEnd.Subtract(ListCalledStart)

            While tspa1.TotalMilliseconds < interval
                ListCalledEnd = Now()
                tspa1 = ListCalledEnd.Subtract(ListCalledStart)
            End While

        Next

        If LB_Called.Items.Count > 1 Then
            DapiSpeak(" + End of List + ", 5000)
        End If

        Button_ListCalledPlayers.Enabled = True

    End Sub

#End Region

#Region " List LB_LeftToCall"
    ''' <summary>
    ''' Same pattern as the player list, but reads LB_LeftToCall.
    ''' </summary>
    Private Sub Button_ListLeftToCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListLeftToCall.Click

        Button_ListLeftToCall.Enabled = False
        ListLeftToCallStart = Now()

        If LB_LeftToCall.Items.Count = 0 Then
            DapiSpeak("There are No Players Left to Call this round", 5000)
        ElseIf LB_LeftToCall.Items.Count = 1 Then
            DapiSpeak("There is 1 Player Left to Call this round :-", 5000)
        Else
            DapiSpeak("There are " & LB_LeftToCall.Items.Count.ToString & " Players Left to Call this round :-", 5000)
        End If

        ListLeftToCallEnd = Now()
        Dim tspa2 As TimeSpan = ListLeftToCallEnd.Subtract(ListLeftToCallStart)

        While tspa2.TotalMilliseconds < interval
            ListLeftToCallEnd = Now()
            tspa2 = ListLeftToCallEnd.Subtract(ListLeftToCallStart)
        End While

        Dim lL As Integer
        For lL = 0 To LB_LeftToCall.Items.Count - 1
            ListLeftToCallStart = Now()
            DapiSpeak(CStr(LB_LeftToCall.Items.Item(lL)), 5000)
            ListLeftToCallEnd = Now()
            tspa2 = ListLeftToCallEnd.Subtract(ListLeftToCallStart)

            While tspa2.TotalMilliseconds < interval
                ListLeftToCallEnd = Now()
                tspa2 = ListLeftToCallEnd.Subtract(ListLeftToCallStart)
            End While

        Next

        If LB_LeftToCall.Items.Count > 1 Then
            DapiSpeak(" + End of List + ", 5000)
        End If

        Button_ListLeftToCall.Enabled = True
    End Sub

#End Region

#Region " List LB_UsedFreeGuess "

    ''' <summary>
    ''' Same pattern as the player list, but reads LB_UsedFreeGuess.
    ''' </summary>
    Private Sub Button_ListUsedFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListUsedFree.Click

        Button_ListUsedFree.Enabled = False

        ListUsedFreeStart = Now()

        If LB_UsedFreeGuess.Items.Count = 0 Then
            DapiSpeak("No one has used there Free Guess yet", 5000)
        ElseIf LB_UsedFreeGuess.Items.Count = 1 Then
            DapiSpeak("One player has used their Free Guess :-", 5000)
        Else
            DapiSpeak(LB_UsedFreeGuess.Items.Count.ToString & " Players have used their Free Guess :-", 5000)
        End If

        ListUsedFreeEnd = Now()
        Dim tspa3 As TimeSpan = ListUsedFreeEnd.Subtract(ListUsedFreeStart)

        While tspa3.TotalMilliseconds < interval
            ListUsedFreeEnd = Now()
            tspa3 = ListUsedFreeEnd.Subtract(ListUsedFreeStart)
        End While

        Dim lM As Integer
        For lM = 0 To LB_UsedFreeGuess.Items.Count - 1
            ListUsedFreeStart = Now()
            DapiSpeak(CStr(LB_UsedFreeGuess.Items.Item(lM)), 5000)
            ListUsedFreeEnd = Now()
            tspa3 = ListUsedFreeEnd.Subtract(ListUsedFreeStart)

            While tspa3.TotalMilliseconds < interval
                ListUsedFreeEnd = Now()
                tspa3 = ListUsedFreeEnd.Subtract(ListUsedFreeStart)
            End While

        Next

        If LB_UsedFreeGuess.Items.Count > 1 Then
            DapiSpeak(" + End of List + ", 5000)
        End If

        Button_ListUsedFree.Enabled = True

    End Sub

#End Region
#End Region


#Region " Remove Names From All Lists "

    ''' <summary>
    ''' Removes the selected player from LB_AllPlayers and LB_LeftToCall, but leaves LB_Called and
    ''' myarrday unchanged. The spoken text is the removal notice that GetRegs looks for.
    ''' </summary>
    Private Sub Button_DeletePlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DeletePlayer.Click

        If LB_AllPlayers.SelectedIndex > -1 Then

            Dim removeavt As String
            Dim removeavtnum As Integer
            removeavtnum = LB_AllPlayers.SelectedIndex
            removeavt = CStr(LB_AllPlayers.SelectedItem)

            If MsgBox("Are you sure you want to Delete " & removeavt & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DapiSpeak(removeavt & " has been removed from the list", 5000)
                LB_AllPlayers.Items.RemoveAt(removeavtnum)
                removeavtnum = LB_LeftToCall.Items.IndexOf(removeavt)
                If removeavtnum > -1 Then
                    LB_LeftToCall.Items.RemoveAt(removeavtnum)
                End If
            End If

            ' Runs even when the user answers No, so a backup and count refresh happen on every
            ' confirmed or cancelled selection.
            RunBackUp()
            SBP_PlayerCount.Text = LB_AllPlayers.Items.Count.ToString()
        Else
            MsgBox("No Avie Selected")
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected name from LB_Called back to the to-call list. It is re-queued only if no
    ''' other copy remains in LB_Called and the player is still registered.
    ''' </summary>
    Private Sub Button_RemoveFromCalled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RemoveFromCalled.Click

        If LB_Called.SelectedIndex > -1 Then

            Dim removeavt As String
            Dim removeavtnum As Integer
            removeavtnum = LB_Called.SelectedIndex
            removeavt = CStr(LB_Called.SelectedItem)

            If MsgBox("Are you sure you want to Move " & removeavt & " back to the 'To Call' list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DapiSpeak(removeavt & " has been moved back to the 'To Call' list", 5000)
                LB_Called.Items.RemoveAt(removeavtnum)
                If LB_Called.Items.IndexOf(removeavt) = -1 Then
                    If LB_AllPlayers.Items.IndexOf(removeavt) > -1 Then LB_LeftToCall.Items.Add(removeavt)
                End If
            End If

            RunBackUp()
        Else
            MsgBox("No Avie Selected")
        End If

    End Sub

    ''' <summary>
    ''' Removes the name from the to-call queue only. The player stays in LB_AllPlayers.
    ''' </summary>
    Private Sub Button_RemoveFromToCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RemoveFromToCall.Click

        If LB_LeftToCall.SelectedIndex > -1 Then

            Dim removeavt As String
            Dim removeavtnum As Integer
            removeavtnum = LB_LeftToCall.SelectedIndex
            removeavt = CStr(LB_LeftToCall.SelectedItem)

            If MsgBox("Are you sure you want to remove " & removeavt & " from the To-Call list ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DapiSpeak(removeavt & " has been removed from the 'To Call' list", 5000)
                LB_LeftToCall.Items.RemoveAt(removeavtnum)
            End If

            RunBackUp()
        Else
            MsgBox("No Avie Selected")
        End If

    End Sub

#End Region

#Region " Used FreeGuess Routines"
    ''' <summary>
    ''' Deleting the name from LB_UsedFreeGuess lets that player use a free guess again.
    ''' </summary>
    Private Sub Button_GiveAnotherFreeGuess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GiveAnotherFreeGuess.Click

        If LB_UsedFreeGuess.SelectedIndex > -1 Then

            Dim removeavt As String
            Dim removeavtnum As Integer
            removeavtnum = LB_UsedFreeGuess.SelectedIndex
            removeavt = CStr(LB_UsedFreeGuess.SelectedItem)

            If MsgBox("Are you sure you want to remove " & removeavt & "'s Free Guess ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                DapiSpeak(removeavt & " has has their Free Guess removed, they may now guess again", 5000)
                LB_UsedFreeGuess.Items.RemoveAt(removeavtnum)
            End If

            RunBackUp()

        Else
            MsgBox("No Avie Selected")
        End If

    End Sub
#End Region

#Region " Check GameBoard "
    ''' <summary>
    ''' Validates the board with CheckBoard, closes the board editor if it is open, and locks
    ''' editing and loading while allowing a resend. It then speaks each of the four boards and
    ''' enables calling players.
    ''' </summary>
    Private Sub Button_SayBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayBoard.Click

        Button_SayBoard.Enabled = False

        If CheckBoard() = True Then
            If GB_EditGameBoard.Enabled = True Then
                GB_EditGameBoard.SendToBack()
                GB_EditGameBoard.Enabled = False
                If MI_ViewBasic.Checked = True Then BasicDisplay()
                SaveSettings()
                WhichBox()
            End If

            MI_EditGameBoard.Enabled = False
            MI_LoadBoard.Enabled = False
            MI_ReSendBoard.Enabled = True

            ' Counted again here, as the board may have been loaded or edited after Start.
            CountClues()
            ' 28 is four boards times the seven entries CheckBoard requires, so MakeAnswer runs
            ' only while every entry still counts as a clue left.
            If SBP_CluesLeftAmount.Text = "28" Then
                MakeAnswer()
            End If

            SayBoardStart = Now()
            DapiSpeak(" * Todays GameBoard is as follows * ", 5000)
            SayBoardEnd = Now()
            Dim tspa8 As TimeSpan = SayBoardEnd.Subtract(SayBoardStart)

            While tspa8.TotalMilliseconds < interval
                SayBoardEnd = Now()
                tspa8 = SayBoardEnd.Subtract(SayBoardStart)
            End While

            Dim BoardRow As String
            Dim m As Integer
            Dim p As Integer

            For m = 1 To 4
                ' Each row is sent as "ñNewboard<m>::" followed by every entry and a trailing
                ' comma. For example, board 1 with A and B gives "ñNewboard1::A,B,".
                BoardRow = "ñNewboard" & m.ToString() & "::"
                For p = 0 To LV_GameBoard(m).Items.Count - 1
                    BoardRow = BoardRow & LV_GameBoard(m).Items(p).SubItems(0).Text & ","
                Next
                SayBoardStart = Now()
                DapiSpeak(BoardRow, 5000)
                SayBoardEnd = Now()
                tspa8 = SayBoardEnd.Subtract(SayBoardStart)

                While tspa8.TotalMilliseconds < interval
                    SayBoardEnd = Now()
                    tspa8 = SayBoardEnd.Subtract(SayBoardStart)
                End While

            Next

            DapiSpeak(" * Please Click 'Get Game Board' Now * ", 5000)

            Button_CallPlayer.Enabled = True
        Else
            MsgBox("Error, the GameBoard is not valid")
        End If

        Button_SayBoard.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns True only if each of boards 1 to 4 has exactly 7 items and no first-column text
    ''' appears in two different boards. Repeats within one board are not compared.
    ''' </summary>
    Private Function CheckBoard() As Boolean
        Dim counter As Integer
        CheckBoard = True
        For counter = 1 To 4
            If LV_GameBoard(counter).Items.Count = 7 Then
                Dim j As Integer
                Dim i As Integer
                Dim f As Integer
                For j = 0 To LV_GameBoard(counter).Items.Count - 1
                    For i = counter + 1 To 4
                        For f = 0 To LV_GameBoard(i).Items.Count - 1
                            If LV_GameBoard(i).Items(f).SubItems(0).Text = LV_GameBoard(counter).Items(j).SubItems(0).Text Then
                                CheckBoard = False
                                ' Setting every loop variable past its bound makes each enclosing
                                ' For loop end after its next bound check, which stops the whole
                                ' scan at the first shared entry.
                                f = LV_GameBoard(i).Items.Count + 1
                                i = 5
                                j = LV_GameBoard(counter).Items.Count + 1
                                counter = 5
                            End If
                        Next
                    Next
                Next
            Else
                CheckBoard = False
                ' A board without exactly 7 entries fails the check, and setting counter to 5
                ' skips the remaining boards.
                counter = 5
            End If
        Next
        Return CheckBoard
    End Function
#End Region

End Class
