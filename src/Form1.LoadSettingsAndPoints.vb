Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Get window handle of ListView's header
        SysHdr32Handle = GetWindow(ListView1.Handle, GW_CHILD)

        'Create ListViewHeader instance
        ListViewHeader1 = New ListViewHeader(SysHdr32Handle)
        SysHdr32Handle = GetWindow(ListView2.Handle, GW_CHILD)


        'Create ListViewHeader instance
        ListViewHeader2 = New ListViewHeader(SysHdr32Handle)

        SysHdr32Handle = GetWindow(ListView3.Handle, GW_CHILD)


        'Create ListViewHeader instance
        ListViewHeader3 = New ListViewHeader(SysHdr32Handle)

        SysHdr32Handle = GetWindow(ListView4.Handle, GW_CHILD)


        'Create ListViewHeader instance
        ListViewHeader4 = New ListViewHeader(SysHdr32Handle)
        Button_Start.BringToFront()

        'add Version number to tile bar
        Me.Text &= " " & version_no

        'START the DAPI
        DapiStart("GetAClueHost")

        'Fill Control Arrays
        SetControlArray()

        'set path to main folder
        recoverpath = CurDir()
        'set panels to correct size
        SetPanelSizes()

        'Load Program Data if exists
        'else  Save data file and load file
        If File.Exists(recoverpath & "\GetAClueHost.file") Then
            LoadMacrosFromfile(recoverpath & "\GetAClueHost.file")
        Else
            ' When no macro file exists, the defaults are written first so the same load path
            ' always runs.
            SaveMacrostofile(recoverpath & "\GetAClueHost.file")
            LoadMacrosFromfile(recoverpath & "\GetAClueHost.file")
        End If
        SetMacroToolTips()
        'load settings or use defaults
        If File.Exists(recoverpath & "\GetAClueHost.hsf") Then
            LoadSettings()
        Else
            ' These defaults are used only when there is no settings file.
            delay_num.SelectedIndex = 4
            GoNormalSize()
        End If

        'load last gameboard
        If File.Exists(recoverpath & "\GetAClueGB.gac") Then
            LoadGameBoard(recoverpath & "\GetAClueGB.gac")
        End If

        'adding events dynamically for clueboard
        Dim l As Int32
        For l = 1 To 4
            Me.Controls.Add(LV_GameBoard(l))
            AddHandler LV_GameBoard(l).MouseEnter, AddressOf GameBoardOver
            AddHandler LV_GameBoard(l).MouseLeave, AddressOf GameBoardOut
        Next
        WhichBox()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If MsgBox("Are you sure you want to Exit ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            ' A cancelled close keeps DAPI running. DapiStop is reached only after Yes.
            e.Cancel = True ' abort the form close event
            Exit Sub
        End If
        'STOP the DAPI
        DapiStop()
    End Sub


    Private Function SaveSettings()
        RTB_Settings.Clear()
        RTB_Settings.Text = "!! Get-A-Clue Settings File !!" & vbLf
        RTB_Settings.AppendText("Text Speed = " & delay_num.SelectedIndex.ToString & vbLf)
        ' CheckState.ToString writes the names LoadSettings looks for, Checked and Unchecked.
        RTB_Settings.AppendText("Always On Top = " & CB_AlwaysOnTop.CheckState.ToString & vbLf)
        RTB_Settings.AppendText("Top # Players = " & NUD_ListTopPlayers.Value.ToString & vbLf)
        RTB_Settings.AppendText("Give Free For # Players = " & NUD_GiveFreeFor.Value.ToString & vbLf)
        ' Boolean.ToString writes True or False, which LoadSettings matches exactly.
        RTB_Settings.AppendText("NameCaller View = " & (MI_NameCaller.Checked).ToString & vbLf)
        RTB_Settings.AppendText("GamePoints View = " & (MI_GamePoints.Checked).ToString & vbLf)
        RTB_Settings.AppendText("Resize Clues = " & (CB_MouseOverClue.Checked).ToString & vbLf)
        RTB_Settings.AppendText("Warn if Backup Fails = " & CB_BackupFail.CheckState.ToString & vbLf)


        RTB_Settings.SaveFile(recoverpath & "\GetAClueHost.hsf", RichTextBoxStreamType.PlainText)
    End Function

    Private Function LoadSettings()
        Dim position As Integer
        Dim poistarget As Integer

        'load settings from file
        RTB_Settings.LoadFile(recoverpath & "\GetAClueHost.hsf", RichTextBoxStreamType.PlainText)
        ' A final line feed keeps the last setting line terminated, as the matches below expect.
        RTB_Settings.AppendText(vbLf)
        ' Every setting line follows a line feed because the title line comes first. position+1
        ' skips that line feed, so the whole "Text Speed = n" line goes to MakeNumber.
        position = InStr(RTB_Settings.Text, vbLf & "Text Speed = ")
        If position > 0 Then
            position = position + 1
            poistarget = InStr(position, RTB_Settings.Text, vbLf)
            delay_num.SelectedIndex = MakeNumber(Mid(RTB_Settings.Text, position, (poistarget - position)))
        End If

        ' The trailing vbLf makes this match only the exact value. CheckState is written as
        ' Checked, Unchecked or Indeterminate, and anything other than Checked turns Always On Top
        ' off.
        position = InStr(RTB_Settings.Text, vbLf & "Always On Top = Checked" & vbLf)
        If position > 0 Then
            CB_AlwaysOnTop.Checked = True
            Me.TopMost = True
        Else
            CB_AlwaysOnTop.Checked = False
            Me.TopMost = False
        End If


        If InStr(RTB_Settings.Text, vbLf & "NameCaller View = True" & vbLf) > 0 Then
            MI_NameCaller.Checked = True
        Else
            MI_NameCaller.Checked = False
        End If

        If InStr(RTB_Settings.Text, vbLf & "GamePoints View = True" & vbLf) > 0 Then
            MI_GamePoints.Checked = True
        Else
            MI_GamePoints.Checked = False
        End If

        ' Resize Clues is on unless the file says False, so an older file without this line keeps
        ' it enabled.
        If InStr(RTB_Settings.Text, vbLf & "Resize Clues = False" & vbLf) > 0 Then
            CB_MouseOverClue.Checked = False
        Else
            CB_MouseOverClue.Checked = True
        End If

        ' Backup warnings stay on unless the file says Unchecked exactly.
        If InStr(RTB_Settings.Text, vbLf & "Warn if Backup Fails = Unchecked" & vbLf) > 0 Then
            CB_BackupFail.Checked = False
        Else
            CB_BackupFail.Checked = True
        End If

        position = InStr(RTB_Settings.Text, vbLf & "Top # Players = ")
        If position > 0 Then
            position = position + 1
            poistarget = InStr(position, RTB_Settings.Text, vbLf)
            position = MakeNumber(Mid(RTB_Settings.Text, position, (poistarget - position)))
            ' Only 1 to 100 is accepted. Any other value keeps the current setting and menu text.
            If position > 0 And position < 101 Then
                NUD_ListTopPlayers.Value = position
                If NUD_ListTopPlayers.Value > 1 Then
                    MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
                Else
                    MI_ListTopPlayers.Text = "List Top Player"
                End If
            End If
        End If


        position = InStr(RTB_Settings.Text, vbLf & "Give Free For # Players = ")
        If position > 0 Then
            position = position + 1
            poistarget = InStr(position, RTB_Settings.Text, vbLf)
            position = MakeNumber(Mid(RTB_Settings.Text, position, (poistarget - position)))
            ' No lower bound is checked here, so a value below the NUD minimum would throw.
            If position < 1000 Then
                NUD_GiveFreeFor.Value = position
            End If
        End If

        ' As in the View menu: GamePoints with NameCaller gives the large layout, either one alone
        ' gives the normal one, and neither gives the basic layout.
        If MI_GamePoints.Checked Then
            If MI_NameCaller.Checked Then
                GoSuperSize()
            Else
                GoNormalSize()
            End If
        ElseIf MI_NameCaller.Checked Then
            GoNormalSize()
        Else
            GoBasic()
        End If
    End Function

    Sub SetControlArray()
        'create control arrays
        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth
        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2
        'set gaming display screen array up
        LV_GameBoard(1) = ListView1
        LV_GameBoard(2) = ListView2
        LV_GameBoard(3) = ListView3
        LV_GameBoard(4) = ListView4

    End Sub

    Private Function savePointsfile(ByVal filename As String)
        'set rtb to clear
        RTB_Points.Clear()

        ' An empty name leaves RTB_Points cleared and writes nothing.
        If filename = "" Then
            Exit Function
        End If


        RTB_Points.Text = "============Round Points==============="
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText("============Daily Points===============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsday.Text)
        RTB_Points.AppendText("===========Monthly Points==============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsmonth.Text)
        RTB_Points.AppendText(RTB_weekbyweek.Text)

        Try
            ' A failed save is swallowed so the game can go on. The host only hears about it when
            ' Warn if Backup Fails is on.
            RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)

        Catch ex As Exception

            If CB_BackupFail.Checked = True Then
                MsgBox("Error saving points, File already in use" & vbCrLf & "Crash Avoided (Game should continue ok)")
            End If


        End Try
    End Function


    Private Function loadpointsfile(ByVal filename As String)
        Dim isround, isday, ismonth, isweek As Integer

        'set rtb to clear
        RTB_Points.Clear()

        If filename <> "" Then

            'load points from file
            RTB_Points.LoadFile(filename, RichTextBoxStreamType.PlainText)
            ' A final line feed keeps the last entry terminated, as the parser below expects.
            RTB_Points.AppendText(vbLf)

            'check to see if unsupported points version
            isround = InStr(1, RTB_Points.Text, "============Round Points===============")
            isday = InStr(1, RTB_Points.Text, "============Daily Points===============")
            ismonth = InStr(1, RTB_Points.Text, "===========Monthly Points==============")
            isweek = InStr(1, RTB_Points.Text, "=========Week by Week Points============")
            ' Without a Week by Week header, the month section runs to the end of the text.
            If isweek < 1 Then
                isweek = RTB_Points.TextLength
            End If


            ' All three headers must be present, or nothing is cleared or loaded. The current
            ' scores stay as they were and are still resorted below.
            If isround < 1 Or isday < 1 Or ismonth < 1 Then
                'unsupported file
                MsgBox("Error Unable to Load, Unsupported File")
            Else

                'clear points parts
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)

                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)

                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)

                Dim position As Integer
                Dim poistarget As Integer
                Dim z As Integer
                Dim points As Integer

                'load round array
                position = 41
                ' The parser expects each 39-character header to be followed by one line-feed
                ' character, so 40 characters cover a header line. When Daily Points starts 40
                ' characters after Round Points, the round section is empty and is skipped.
                If isday - isround > 40 Then 'checks if anypoints score above
                    z = 0
                    While position < isday
                        ' Each entry is "name = points" ending in a line feed, for example "Ace =
                        ' 15". The name goes to the name array and 15 to the score array at the
                        ' same index z. CInt throws if the text after " = " is not a number.
                        poistarget = InStr(position, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        myarround.SetValue(tb_pointsmanual.Text, z)
                        position = poistarget + 3
                        poistarget = InStr(position, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        points = CInt(tb_pointsmanual.Text)
                        myarround2.SetValue(points, z)
                        position = poistarget + 1
                        z = z + 1
                    End While
                End If

                'load day array
                z = 0
                ' After the round loop, or at 41 when there were no round entries, position sits
                ' on the Daily header, so +40 moves to the first day entry. Month uses the same
                ' step.
                position = position + 40
                If ismonth - isday > 40 Then
                    While position < ismonth
                        poistarget = InStr(position, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        myarrday.SetValue(tb_pointsmanual.Text, z)
                        position = poistarget + 3
                        poistarget = InStr(position, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        points = CInt(tb_pointsmanual.Text)
                        myarrday2.SetValue(points, z)
                        position = poistarget + 1
                        z = z + 1
                    End While
                End If
                z = 0
                'load month array
                position = position + 40
                If isweek - ismonth > 40 Then
                    While position < isweek
                        poistarget = InStr(position, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        myarrmonth.SetValue(tb_pointsmanual.Text, z)
                        position = poistarget + 3
                        poistarget = InStr(position, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, position, poistarget - position)
                        points = CInt(tb_pointsmanual.Text)
                        myarrmonth2.SetValue(points, z)
                        position = poistarget + 1
                        z = z + 1
                    End While
                End If

                'load the Week by Week into its own Textbox
                RTB_weekbyweek.Clear()
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, isweek)
                ' When the week header was missing, isweek equals TextLength, so Mid returns only
                ' the last character. Anything under 10 characters is treated as no week data.
                If RTB_weekbyweek.TextLength < 10 Then
                    RTB_weekbyweek.Clear()
                End If
            End If
        End If


        ReSort_Points()

    End Function

    Private Function ReSort_Points()

        ' Sorting names by score ascending and then reversing both arrays puts the highest score
        ' first. Array.Sort is not stable, so players with equal scores may change order on each
        ' resort.
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)

        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)

        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)

        'redo points displays
        ShowPointsDay()
        ShowPointsMonth()
        'autosave the points
        savePointsfile(recoverpath & "\GetACluePoints.hps")
        Button_DP.Enabled = True
        Button_TieBreaker.Enabled = True
    End Function

    Private Function ShowPointsDay()
        Dim i As Integer
        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Total_Day = 0
        'First need to make the CB_Pointsday into correct shape
        CB_Pointsday.Items.Clear()
        'recreate based on conditions
        'scoreboard

        For i = 0 To myarrday.Length - 1
            'first load to hidden textbox
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrday.GetValue(i)
            ' Empty slots hold Nothing and are left out of the list, the text and Total_Day.
            If tb_pointsmanual.Text <> "" Then

                CB_Pointsday.Items.Add(tb_pointsmanual.Text)
                'load to rtb_pointsday
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(" = ")

                'load the Array Score into the hidden textbox
                tb_pointsmanual.Clear()
                Total_Day = Total_Day + CInt(myarrday2.GetValue(i))
                tb_pointsmanual.Text = myarrday2.GetValue(i)


                'load Score into the rtb_Points
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                ' A plain line feed: Mono's box keeps a carriage return, which would be said with each line.
                rtb_pointsday.AppendText(vbLf)

            End If

        Next
        ' tb_pointsmanual doubles as scratch space here, so anything typed in it is lost after
        ' each redraw.
        tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"

    End Function

    Private Function ShowPointsMonth()
        Dim i As Integer
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Total_Month = 0
        'First need to make the CB_Pointsmonth into correct shape
        CB_Pointsmonth.Items.Clear()
        'recreate based on conditions
        'scoreboard
        For i = 0 To myarrmonth.Length - 1
            'first load to hidden textbox
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrmonth.GetValue(i)
            If tb_pointsmanual.Text <> "" Then

                CB_Pointsmonth.Items.Add(tb_pointsmanual.Text)
                'load to rtb_pointsmonth
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(" = ")

                'load the Array Score into the hidden textbox
                tb_pointsmanual.Clear()
                Total_Month = Total_Month + CInt(myarrmonth2.GetValue(i))
                tb_pointsmanual.Text = myarrmonth2.GetValue(i)

                'load Score into the rtb_Points
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                ' A plain line feed: Mono's box keeps a carriage return, which would be said with each line.
                rtb_pointsmonth.AppendText(vbLf)

            End If

        Next
        tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"

    End Function

    Private Function Manual_add_score_day()
        Dim part1 As String

        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
            Exit Function
        End If
        Dim found, newtotal, oldtotal As Integer
        ' The name read here comes from tb_pointsmanual. ShowPointsDay and ShowPointsMonth clear
        ' that box after each resort, so a name has to be picked again before the next add.
        found = Array.IndexOf(myarrday, tb_pointsmanual.Text)
        If found > -1 Then
            'found so add up
            newtotal = Convert.ToInt32(NUD_manualadd.Value)
            oldtotal = CInt(myarrday2.GetValue(found))
            newtotal = newtotal + oldtotal
            part1 = CStr(newtotal)
            Dim part2 As String = CStr(oldtotal)
            DapiSpeak("Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & part2 & " to " & part1, 5000)
            myarrday2.SetValue(newtotal, found)
        Else
            'not found check for blank spot and add
            found = Array.IndexOf(myarrday, Nothing)
            myarrday.SetValue(tb_pointsmanual.Text, found)
            newtotal = Convert.ToInt32(NUD_manualadd.Value)
            myarrday2.SetValue(newtotal, found)
            part1 = CStr(newtotal)
            DapiSpeak(tb_pointsmanual.Text & " Has been Manually added to Today with " & part1 & " Points", 5000)
        End If

        ReSort_Points()


    End Function

    Private Function Manual_add_month()
        Dim part1 As String

        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
            Exit Function
        End If
        Dim found, newtotal, oldtotal As Integer
        found = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
        If found > -1 Then
            'found so add up
            newtotal = Convert.ToInt32(NUD_manualadd.Value)
            oldtotal = CInt(myarrmonth2.GetValue(found))
            newtotal = newtotal + oldtotal
            part1 = CStr(newtotal)
            Dim part2 As String = CStr(oldtotal)
            DapiSpeak("The Monthly Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & part2 & " to " & part1, 5000)
            myarrmonth2.SetValue(newtotal, found)
        Else
            'not found check for blank spot and add
            found = Array.IndexOf(myarrmonth, Nothing)
            myarrmonth.SetValue(tb_pointsmanual.Text, found)
            newtotal = Convert.ToInt32(NUD_manualadd.Value)
            myarrmonth2.SetValue(newtotal, found)
            part1 = CStr(newtotal)
            DapiSpeak(tb_pointsmanual.Text & " Has been Manually added to The Monthly Score with " & part1 & " Points", 5000)
        End If

        ReSort_Points()

    End Function
    Private Sub Button_addpoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click
        Button_addpoints.Enabled = False
        ' A disabled Button_pointsday marks the day list as the target. If both buttons are
        ' disabled, both day and month get the points: the day add's resort clears the name box,
        ' so the name is kept for the month add.
        Dim Avatar As String = tb_pointsmanual.Text
        If Not Button_pointsday.Enabled Then
            'add to day
            Manual_add_score_day()
        End If

        If Not Button_pointsmonth.Enabled Then
            'add to month
            tb_pointsmanual.Text = Avatar
            Manual_add_month()
        End If
        Button_addpoints.Enabled = True
    End Sub

    Private Function ChangeDayScore()
        Dim Ninteger, found As Integer
        Dim Sdata, Sdataold, NString As String

        Sdata = CB_Pointsday.Text
        ' "Pick Avatar" is the text ShowPointsDay leaves in the box, so it means no player is
        ' chosen.
        If CB_Pointsday.Text = "Pick Avatar" Then
            Exit Function
        End If

        'this code should find the right points to change
        found = Array.IndexOf(myarrday, Sdata)
        If found > -1 Then
            ' Unlike the manual add, this replaces the score with the NUD value instead of adding
            ' to it.
            Ninteger = Convert.ToInt32(NUD_pointschange.Value)
            NString = CStr(Ninteger)
            Sdataold = CStr(myarrday2.GetValue(found))
            'speak to check points change
            DapiSpeak("Todays Points for " & Sdata & " have been Manually Changed from " & Sdataold & " to " & NString, 5000)
            myarrday2.SetValue(Ninteger, found)
        End If


        'finished day changes so ReSort and display
        ReSort_Points()

    End Function
    Private Function ChangeMonthScore()
        Dim Ninteger, found As Integer
        Dim Sdata, Sdataold, NString As String

        Sdata = CB_Pointsmonth.Text
        If CB_Pointsmonth.Text = "Pick Avatar" Then
            Exit Function
        End If

        'this code should find the right points to change
        found = Array.IndexOf(myarrmonth, Sdata)
        If found > -1 Then
            Ninteger = Convert.ToInt32(NUD_pointschange.Value)
            NString = CStr(Ninteger)
            Sdataold = CStr(myarrmonth2.GetValue(found))
            'speak to check points change
            DapiSpeak("The Monthly Points for " & Sdata & " have been Manually Changed from " & Sdataold & " to " & NString, 5000)
            myarrmonth2.SetValue(Ninteger, found)
        End If


        'finished month changes so ReSort and display
        ReSort_Points()

    End Function
    Private Sub Button_changepoints_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click
        Button_changepoints.Enabled = False
        ' The day change's resort resets the month box to "Pick Avatar", so the month pick and the
        ' new score are kept for the month change.
        Dim MonthAvatar As String = CB_Pointsmonth.Text
        Dim NewScore As Decimal = NUD_pointschange.Value
        If Not Button_pointsday.Enabled Then
            'add to day
            ChangeDayScore()
        End If

        If Not Button_pointsmonth.Enabled Then
            'add to month
            CB_Pointsmonth.Text = MonthAvatar
            NUD_pointschange.Value = NewScore
            ChangeMonthScore()
        End If
        Button_changepoints.Enabled = True
    End Sub

    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged
        Dim found, realpoints As Integer
        Dim Sdata As String

        Sdata = CB_Pointsday.Text
        If CB_Pointsday.Text = "Pick Avatar" Then
            Exit Sub
        End If

        'this code should move the points to the change box
        found = Array.IndexOf(myarrday, Sdata)
        If found > -1 Then
            realpoints = CInt(myarrday2.GetValue(found))
            ' This preloads the current score so a change starts from it. NumericUpDown throws if
            ' the score lies outside its Minimum and Maximum.
            NUD_pointschange.Value = realpoints
        End If

    End Sub
End Class
