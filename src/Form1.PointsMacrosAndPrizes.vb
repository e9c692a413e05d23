' Keeps per-day and per-month points tallies, a week-by-week log, nine text macros and a random
' prize draw, and reads them out line by line through the Dapi calls. Names and points live in
' parallel arrays (myarrday/myarrday2 and myarrmonth/myarrmonth2, the same index holding a name
' and its points), macros in MacroArray, and winners in AlreadyWon. The view buttons mark the
' current view by being disabled, and the say and move handlers read that to decide what to act
' on. After each spoken line the code busy-waits until interval milliseconds have passed. Option
' Strict Off lets Object values from GetValue go straight into Integer and String variables.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Timestamps for pacing: a routine stores Now in a Start field before speaking and polls the
    ''' matching End field until the gap reaches interval milliseconds.
    ''' </summary>
    Dim DayPointsStart As Date
    Dim MacroStart As Date
    Dim NeedsToAnswerStart As Date
    Dim TopPlayersStart As Date
    Dim ListPlayersStart As Date
    Dim DrawStart As Date
    Dim DPListStart As Date
    Dim MonthPointsStart As Date
    Dim DayPointsEnd As Date
    Dim MonthPointsEnd As Date
    Dim MacroEnd As Date
    Dim DrawEnd As Date
    Dim DPListEnd As Date
    Dim ListPlayersEnd As Date
    ''' <summary>
    ''' Set when day points are merged into the month, and printed in the week-by-week header.
    ''' </summary>
    Dim MovedToMonth As Date
    Dim HostSearchStart As Date
    Dim HostSearchEnd As Date
    Dim NewTieStart As Date
    Dim NewTieEnd As Date
    Dim PicsStart As Date
    Dim PicsEnd As Date
    Dim PickStart As Date
    Dim PickEnd As Date
    Dim WhoCanStart As Date
    Dim WhoCanEnd As Date
    Dim NeedsToAnswerEnd As Date
    Dim now1 As Date
    Dim now2 As Date
    Dim RegistrationStart As Date
    Dim RegistrationEnd As Date
    Dim TopPlayersEnd As Date
    Dim ListCalledStart As Date
    Dim ListCalledEnd As Date
    Dim ListLeftToCallStart As Date
    Dim ListLeftToCallEnd As Date
    Dim ListUsedFreeStart As Date
    Dim ListUsedFreeEnd As Date
    Dim SayBoardStart As Date
    Dim SayBoardEnd As Date
    Dim PDate1 As Date
    Dim PDate2 As Date
    Dim PDate3 As Date
    Dim PDate4 As Date
    Dim PDate5 As Date
    Dim EDate1 As Date
    Dim EDate2 As Date
    Dim EDate3 As Date
    Dim EDate4 As Date
    Dim EDate5 As Date

    ''' <summary>
    ''' Picking a name in the month list looks it up in myarrmonth and loads that player's points
    ''' from the same index of myarrmonth2 into NUD_pointschange.
    ''' </summary>
    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged
        Dim Sdata As String
        Dim found As Integer
        Dim realpoints As Integer
        Sdata = CB_Pointsmonth.Text
        ' The placeholder entry is not a player, so nothing is looked up.
        If CB_Pointsmonth.Text = "Pick Avatar" Then
        Else
            found = Array.IndexOf(myarrmonth, Sdata)
            If found > -1 Then
                ' For example, if myarrmonth holds Bob at index 2 and myarrmonth2(2) is 14, the
                ' spinner shows 14.
                realpoints = myarrmonth2.GetValue(found)
                NUD_pointschange.Value = realpoints
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button for the shown view is disabled, and the other two are enabled.
    ''' Button_saypoints_Click and button_movepoints_Click test these flags, so the move button is
    ''' live only here.
    ''' </summary>
    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click
        rtb_pointsday.BringToFront()
        CB_Pointsday.BringToFront()
        CB_Pointsday.Enabled = True
        Button_pointsday.Enabled = False
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        button_movepoints.Text = "Add to Month"
        button_movepoints.Enabled = True
    End Sub
    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click
        rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        CB_Pointsmonth.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = False
        ' Moving points only makes sense from the day view, so the move button is blanked and
        ' disabled.
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        Button_pointsWBW.Enabled = True

    End Sub
    ''' <summary>
    ''' In week-by-week view both the day and month buttons stay enabled, so Button_saypoints_Click
    ''' says nothing and button_movepoints_Click does nothing.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click
        RTB_weekbyweek.BringToFront()


        CB_Pointsmonth.Enabled = False
        CB_Pointsday.Enabled = False
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
    End Sub
    ''' <summary>
    ''' Speaks a heading, then each line of the day points box, then a closing line, pausing
    ''' interval milliseconds after each one. The say button stays disabled the whole time so a
    ''' second run cannot start.
    ''' </summary>
    Private Function say_daypoints()
        Button_saypoints.Enabled = False
        Dim ix As Object
        Dim timepassed As TimeSpan

        ix = 1
        Dim k
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        ElseIf rtb_pointsday.TextLength < 4 Then ' Empty
            MsgBox("Error, No Points to Say")
        Else
            DayPointsStart = Now
            DapiSpeak("Points For Today", 5000)
            DayPointsEnd = Now
            timepassed = DayPointsEnd.Subtract(DayPointsStart)
            ' Busy-wait: the pause is measured from just before the speak call, so time spent
            ' inside DapiSpeak counts toward interval.
            Do Until timepassed.TotalMilliseconds >= interval

                DayPointsEnd = Now
                timepassed = DayPointsEnd.Subtract(DayPointsStart)
            Loop
            Do While ix < Me.rtb_pointsday.TextLength
                DayPointsStart = Now
                ' Each line is expected to end in a line feed. For "Bob 3" & vbLf & "Amy 5" & vbLf
                ' (12 chars): ix=1, k=6 speaks "Bob 3"; ix=7, k=12 speaks "Amy 5"; ix=13 ends the
                ' loop.
                k = InStr(ix, Me.rtb_pointsday.Text, vbLf)
                DapiSpeak(Mid$(Me.rtb_pointsday.Text, ix, k - ix), 5000)
                DayPointsEnd = Now
                timepassed = DayPointsEnd.Subtract(DayPointsStart)
                Do Until timepassed.TotalMilliseconds >= interval

                    DayPointsEnd = Now
                    timepassed = DayPointsEnd.Subtract(DayPointsStart)
                Loop
                ' Steps past the line feed to the start of the next line.
                ix = k + 1
            Loop
            DapiSpeak(" ++ End of Points ++ ", 5000)
        End If
        Button_saypoints.Enabled = True
    End Function

    ''' <summary>
    ''' Works like say_daypoints, but over the month points box and with the monthly heading.
    ''' </summary>
    Private Function say_monthpoints()
        Button_saypoints.Enabled = False
        Dim ix As Object
        Dim timepassed As TimeSpan

        ix = 1
        Dim k
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        ElseIf rtb_pointsmonth.TextLength < 4 Then ' Empty
            MsgBox("Error, No Points to Say")
        Else

            MonthPointsStart = Now
            DapiSpeak("Total Points for this Month", 5000)
            MonthPointsEnd = Now
            timepassed = MonthPointsEnd.Subtract(MonthPointsStart)
            Do Until timepassed.TotalMilliseconds >= interval

                MonthPointsEnd = Now
                timepassed = MonthPointsEnd.Subtract(MonthPointsStart)
            Loop

            Do While ix < Me.rtb_pointsmonth.TextLength
                MonthPointsStart = Now
                k = InStr(ix, Me.rtb_pointsmonth.Text, vbLf)
                DapiSpeak(Mid$(Me.rtb_pointsmonth.Text, ix, k - ix), 5000)
                MonthPointsEnd = Now
                timepassed = MonthPointsEnd.Subtract(MonthPointsStart)
                Do Until timepassed.TotalMilliseconds >= interval

                    MonthPointsEnd = Now
                    timepassed = MonthPointsEnd.Subtract(MonthPointsStart)
                Loop
                ix = k + 1
            Loop
            DapiSpeak(" ++ End of Points ++ ", 5000)
        End If
        Button_saypoints.Enabled = True
    End Function

    ''' <summary>
    ''' Only the view whose button is disabled is spoken: the day view calls say_daypoints, the
    ''' month view calls say_monthpoints, and the week-by-week view says nothing.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        Button_saypoints.Enabled = False
        If Button_pointsday.Enabled Then
        Else
            say_daypoints()
        End If
        If Button_pointsmonth.Enabled Then
        Else
            say_monthpoints()
        End If
        Button_saypoints.Enabled = True
    End Sub

    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        ' Acts only in the day view; afterwards the month button is clicked from code so the
        ' merged totals are shown.
        If Button_pointsday.Enabled Then
        Else
            Day_to_month()
            Button_pointsmonth.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' After a Yes/No confirm, logs today's text to the week-by-week box, then adds each day entry
    ''' into the month arrays. Matching names add their points, and new names take the first empty
    ''' month slot. Finally it empties the day arrays and calls ReSort_Points.
    ''' </summary>
    Private Function Day_to_month()
        Dim x As Integer
        Dim n As Integer
        Dim DayPoints As Integer
        Dim MonthPoints As Integer
        If MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The log entry is written only when the day box holds more than 3 characters, which
            ' is the same emptiness test that the say routines use.
            If rtb_pointsday.TextLength > 3 Then
                MovedToMonth = Now()
                RTB_weekbyweek.AppendText("=========Week by Week Points============")
                RTB_weekbyweek.AppendText(vbCrLf)
                RTB_weekbyweek.AppendText("====== Added on " & MovedToMonth & " ======")
                RTB_weekbyweek.AppendText(vbCrLf)
                RTB_weekbyweek.AppendText(rtb_pointsday.Text)
            End If
            For x = 0 To myarrday.Length - 1 Step 1
                ' tb_pointsmanual is used as scratch space for the current day name, which is then
                ' compared and stored as its text.
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrday.GetValue(x)
                If Not tb_pointsmanual.Text = "" Then
                    ' Example: day has Bob 3 and month has Bob 10 at index n, so myarrmonth2(n)
                    ' becomes 13.
                    n = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
                    If n > -1 Then
                        DayPoints = myarrday2.GetValue(x)
                        MonthPoints = myarrmonth2.GetValue(n)
                        DayPoints = DayPoints + MonthPoints
                        myarrmonth2.SetValue(DayPoints, n)
                    Else
                        ' A name not yet in the month takes the first slot that holds Nothing,
                        ' with its day points as the starting total.
                        n = Array.IndexOf(myarrmonth, Nothing)
                        myarrmonth.SetValue(tb_pointsmanual.Text, n)
                        DayPoints = myarrday2.GetValue(x)
                        myarrmonth2.SetValue(DayPoints, n)
                    End If
                End If
            Next x
            tb_pointsmanual.Clear()
            ' The day arrays are cleared only after every entry is merged, so running the move
            ' again adds nothing twice.
            Array.Clear(myarrday, 0, myarrday.Length)
            Array.Clear(myarrday2, 0, myarrday2.Length)
            ReSort_Points()
        End If
    End Function
    ''' <summary>
    ''' Opens a file picker for .hps points files and passes the chosen path to loadpointsfile.
    ''' </summary>
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click
        Dim openFileDialog As New OpenFileDialog
        openFileDialog.DefaultExt = "*.hps"
        openFileDialog.Filter = "Marlow's Points Files|*.hps"
        If openFileDialog.ShowDialog() = DialogResult.OK And openFileDialog.FileName.Length > 0 Then
            loadpointsfile(openFileDialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Picks a .hps path and hands it to savePointsfile.
    ''' </summary>
    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim saveFileDialog As New SaveFileDialog
        saveFileDialog.DefaultExt = "*.hps"
        saveFileDialog.Filter = "Marlow's Points Files|*.hps"
        If saveFileDialog.ShowDialog() = DialogResult.OK And saveFileDialog.FileName.Length > 0 Then
            savePointsfile(saveFileDialog.FileName)
        End If

    End Sub
    ''' <summary>
    ''' Sends the chosen macro one line at a time, either spoken or, when the ESP box is ticked with
    ''' a recipient, sent by DapiESP. It pauses interval milliseconds after each line, and the macro
    ''' buttons are disabled until it finishes.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)
        GB_Macros.Enabled = False
        Dim mmark As Integer
        Dim saystuff As String
        Dim k As Integer
        Dim timepassed As TimeSpan

        ' An unset slot means there is nothing to send, and the no-macro message is shown instead.
        If MacroArray.GetValue(MacroNo) <> Nothing Then
            saystuff = MacroArray.GetValue(MacroNo)
            If Not DapiIsVZThere() Then
                MsgBox("VZones is not running")
            Else
                mmark = 1
                ' k starts above 0 only so the loop runs at least once; InStr then sets it on each
                ' pass.
                k = 2
                While mmark < saystuff.Length + 1 And k > 0
                    k = InStr(mmark, saystuff, vbLf)
                    If k > 0 Then
                        ' Blank lines (the line feed right at mmark) are skipped without a pause.
                        ' For "Hi" & vbLf & vbLf & "Bye": "Hi" is sent, the blank is skipped, and
                        ' "Bye" goes through the k=0 branch.
                        If (k - mmark) > 0 Then
                            MacroStart = Now
                            ' When CB_ESPMacro is ticked and TB_ESPMacroTo holds a name, each line
                            ' goes to that name through DapiESP instead of DapiSpeak.
                            If CB_ESPMacro.Checked = True And TB_ESPMacroTo.TextLength >= 1 Then
                                DapiESP(TB_ESPMacroTo.Text, Mid$(saystuff, mmark, k - mmark), 60000)
                            Else
                                DapiSpeak(Mid$(saystuff, mmark, k - mmark), 60000)
                            End If
                            MacroEnd = Now
                            timepassed = MacroEnd.Subtract(MacroStart)
                            Do Until timepassed.TotalMilliseconds >= interval

                                MacroEnd = Now
                                timepassed = MacroEnd.Subtract(MacroStart)
                            Loop
                        End If
                    Else
                        ' k=0 means no line feed remains, so the rest of the text from mmark is
                        ' sent as the last line.
                        If Not Mid$(saystuff, mmark, 1) = vbLf Then

                            MacroStart = Now
                            If CB_ESPMacro.Checked = True And TB_ESPMacroTo.TextLength >= 1 Then
                                DapiESP(TB_ESPMacroTo.Text, Mid$(saystuff, mmark), 60000)
                            Else
                                DapiSpeak(Mid$(saystuff, mmark), 60000)
                            End If
                            MacroEnd = Now
                            timepassed = MacroEnd.Subtract(MacroStart)
                            Do Until timepassed.TotalMilliseconds >= interval
                                MacroEnd = Now
                                timepassed = MacroEnd.Subtract(MacroStart)
                            Loop
                        End If
                    End If
                    ' Moves past the line feed. After the last line k is 0, which ends the loop
                    ' even though mmark drops to 1.
                    mmark = k + 1
                End While
            End If
        Else
            MsgBox("No Macro to Say")
        End If
        GB_Macros.Enabled = True
    End Function

    Private Function SaveMacrostofile(ByVal filename As String)
        Dim x As Integer
        Dim y As String = "0"
        Dim fs As FileStream
        Dim w As StreamWriter
        Dim s As String
        While x < MacroArray.Length
            s = s & "@~@" & y & "@~@"
            If MacroArray.GetValue(x) <> Nothing Then
                s = s + MacroArray.GetValue(x)
            Else
                s = s + "Macro " & y
            End If
            x = x + 1
            y = x.ToString
        End While
        y = x.ToString
        ' The closing marker numbered MacroArray.Length lets LoadMacrosFromfile find where the
        ' last macro ends.
        s = s & "@~@" & y & "@~@"
        fs = New FileStream(filename, FileMode.Create)
        w = New StreamWriter(fs)
        w.WriteLine(s)
        w.Close()
        fs.Close()


    End Function
    ''' <summary>
    ''' Reads the whole file and fills slot i with the text between marker i and marker i+1,
    ''' stopping at the array's end or at a missing marker. It then shows macro 1 in the editor and
    ''' refreshes the button tooltips.
    ''' </summary>
    Private Function LoadMacrosFromfile(ByVal filename As String)
        Dim saveit As Integer = 0
        Dim keytext As String = "1"
        Dim sl As Integer
        Dim ls As Integer = 1
        Dim lf As Integer
        Dim ll As Integer
        Dim fs As FileStream
        Dim tr As StreamReader
        Dim w As String
        Dim x As String

        fs = New FileStream(filename, FileMode.Open)
        tr = New StreamReader(fs)
        w = tr.ReadToEnd()
        tr.Close()
        fs.Close()

        x = "@~@" & keytext & "@~@"
        lf = InStr(ls, w, x, CompareMethod.Binary)
        ll = x.Length
        While saveit < MacroArray.Length And lf > 0
            ' ls is where the previous marker starts and ll is that marker's length, so the slice
            ' runs from just after it up to the next marker. For "@~@0@~@A@~@1@~@", ls=1, ll=7 and
            ' lf=9 give Mid(w, 8, 1) = "A".
            MacroArray.SetValue(Mid$(w, ls + ll, lf - ls - ll), saveit)
            saveit = saveit + 1
            sl = saveit + 1
            keytext = sl.ToString
            ' ll is read before x is rebuilt, so it is the length of the marker at ls. This
            ' matters at "@~@9@~@" (7 chars) going to "@~@10@~@" (8 chars).
            ll = x.Length
            x = "@~@" & keytext & "@~@"
            ls = lf
            lf = InStr(ls, w, x, CompareMethod.Binary)
        End While
        ' A missing marker means the file held fewer macros than the array, so the remaining slots
        ' get "Macro n" placeholders. When the loop stops at the array's end, lf is still positive
        ' and this is skipped.
        If lf = 0 Then
            While saveit < MacroArray.Length
                MacroArray.SetValue("Macro " & saveit.ToString, saveit)
                saveit = saveit + 1
            End While
        End If

        ' The editor opens on slot 1, the first slot that has a macro button.
        NUD_MacroNo.Value = 1
        RTB_Macro.Text = MacroArray.GetValue(1)
        GroupBox_Macro.Text = "Macro 1"
        SetMacroToolTips()


    End Function
    ''' <summary>
    ''' Builds a button tooltip from the macro's first line, capped at 30 characters. For "Welcome
    ''' all" &amp; vbLf &amp; "..." the line feed is at 12, which gives "Welcome all". Text with no
    ''' line feed is capped the same way, and an empty macro gives "MacroEmpty".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim s As String
        Dim lf As Integer
        s = MacroArray.GetValue(MacroNo)
        lf = InStr(s, vbLf, CompareMethod.Binary)
        If lf > 30 Then
            Return (Mid$(s, 1, 30))
        Else
            If lf Then ' has a position in it - and it's greater than 0 
                Select Case lf
                    ' A line feed at position 1 means the first line is blank, so a single space
                    ' is returned.
                    Case 1
                        Return (" ")
                    Case Else
                        Return (Mid$(s, 1, lf - 1))

                End Select
            Else
                If s.Length > 30 Then
                    Return (Mid$(s, 1, 30))
                Else
                    If s.Length > 0 Then
                        Return (s)
                    Else
                        Return ("MacroEmpty")
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Hides and disables the macro editor, restores the basic layout if that view is checked, and
    ''' lets WhichBox pick what to show.
    ''' </summary>
    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        GroupBox_Macro.Enabled = False
        GroupBox_Macro.SendToBack()
        If MI_ViewBasic.Checked = True Then

            BasicDisplay()
        End If
        WhichBox()


    End Sub
    ''' <summary>
    ''' Buttons 1 to 9 map to MacroArray slots 1 to 9; slot 0 has no button.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, ToolTipText(1))
        ToolTip1.SetToolTip(Button_macro2, ToolTipText(2))
        ToolTip1.SetToolTip(Button_macro3, ToolTipText(3))
        ToolTip1.SetToolTip(Button_macro4, ToolTipText(4))
        ToolTip1.SetToolTip(Button_macro5, ToolTipText(5))
        ToolTip1.SetToolTip(Button_macro6, ToolTipText(6))
        ToolTip1.SetToolTip(Button_macro7, ToolTipText(7))
        ToolTip1.SetToolTip(Button_macro8, ToolTipText(8))
        ToolTip1.SetToolTip(Button_macro9, ToolTipText(9))

    End Function
    ''' <summary>
    ''' The editor text goes into the slot chosen in NUD_MacroNo. The whole array is then written
    ''' to GetAClueHost.file under recoverpath.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        MacroArray.SetValue(RTB_Macro.Text, Convert.ToInt32(NUD_MacroNo.Value))
        SaveMacrostofile(recoverpath + "\GetAClueHost.file")
        SetMacroToolTips()
    End Sub
    ''' <summary>
    ''' Draws a random player from LB_AllPlayers who is not yet in AlreadyWon, records them,
    ''' messages them and announces the winner. s first records whether anyone is still eligible,
    ''' and is later reused as a counter.
    ''' </summary>
    Private Sub Button_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Button_DP.Enabled = False
        Dim x As Integer
        Dim n As Integer
        Dim s As Integer
        Dim timepassed As TimeSpan
        Dim DrawRandom As Random
        DrawRandom = New Random()
        If Me.LB_AllPlayers.Items.Count = 0 Then
            MsgBox("Error No Players to Draw From")
        Else
            x = 0
            s = 0
            'First Check that someone hasn't already Won
            While (x < Me.LB_AllPlayers.Items.Count)
                If Array.IndexOf(AlreadyWon, Me.LB_AllPlayers.Items(x)) = -1 Then
                    x = Me.LB_AllPlayers.Items.Count
                    s = 1
                End If
                x = x + 1
            End While
            If s = 0 Then
                ' When everyone has won, Yes clears AlreadyWon so the whole list is eligible
                ' again. No leaves s at 0 and nothing is drawn.
                If MsgBox("All current Players have been called" & vbLf & "Do you wish to Reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DrawStart = Now
                    Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                    DapiSpeak("Everyone Called, Resetting List", 5000)
                    s = 1
                    DrawEnd = Now
                    timepassed = DrawEnd.Subtract(DrawStart)
                    Do Until timepassed.TotalMilliseconds >= interval
                        DrawEnd = Now
                        timepassed = DrawEnd.Subtract(DrawStart)
                    Loop
                End If

            End If
            If s = 1 Then
                DrawStart = Now
                DapiSpeak("Drawing a Player at Random...", 5000)
                ' x is between 1 and 9999. The walk cycles through the list, counting only
                ' eligible players, and stops on the x-th one. With A, B, C where B has won and
                ' x=4, the count goes A1, C2, A3, C4, so C wins.
                x = DrawRandom.Next(1, 10000)
                s = 0
                n = -1
                While s < x
                    n = n + 1
                    If n >= Me.LB_AllPlayers.Items.Count Then
                        n = 0
                    End If
                    If Array.IndexOf(AlreadyWon, Me.LB_AllPlayers.Items(n)) = -1 Then
                        s = s + 1
                    End If
                End While
                DrawEnd = Now
                timepassed = DrawEnd.Subtract(DrawStart)
                Do Until timepassed.TotalMilliseconds >= interval

                    DrawEnd = Now
                    timepassed = DrawEnd.Subtract(DrawStart)
                Loop
                ' The winner goes into the first empty AlreadyWon slot, so later draws and
                ' MI_ListAllDPs see them.
                x = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue((Me.LB_AllPlayers.Items(n)), x)
                DapiESP(Me.LB_AllPlayers.Items(n), "You've won a Prize", 5000)
                DapiSpeak("The Winner Is - " + Me.LB_AllPlayers.Items(n).ToString, 5000)
            End If
        End If
        Button_DP.Enabled = True
    End Sub
    ''' <summary>
    ''' Counts the filled AlreadyWon slots and remembers the last one filled. One winner is
    ''' announced in a single sentence; more than one are read with a heading, pauses and a closing
    ''' line; none shows an error.
    ''' </summary>
    Private Sub MI_ListAllDPs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListAllDPs.Click
        Dim timepassed As TimeSpan

        Dim x As Integer
        Dim myoutputx As Integer = 0
        Dim myoutputy As Integer = 0

        For x = 0 To AlreadyWon.Length - 1
            If AlreadyWon.GetValue(x) <> Nothing Then
                myoutputx = myoutputx + 1
                myoutputy = x
            End If
        Next x

        If myoutputx = 1 Then
            DapiSpeak("Todays DP winner was " & AlreadyWon.GetValue(myoutputy).ToString, 5000)
        ElseIf myoutputx > 1 Then

            DapiSpeak(" * The following have won a DP this hour * ", 5000)
            For x = 0 To AlreadyWon.Length - 1
                If AlreadyWon.GetValue(x) <> Nothing Then
                    DPListStart = Now
                    DapiSpeak(AlreadyWon.GetValue(x).ToString, 5000)
                    DPListEnd = Now
                    timepassed = DPListEnd.Subtract(DPListStart)
                    Do Until timepassed.TotalMilliseconds >= interval
                        DPListEnd = Now
                        timepassed = DPListEnd.Subtract(DPListStart)
                    Loop
                End If
            Next x
            DapiSpeak(" * End of List * ", 5000)
        Else
            MsgBox("Error, no one has won a DP yet")
        End If
    End Sub

End Class
