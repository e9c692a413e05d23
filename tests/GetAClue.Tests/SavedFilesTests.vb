''' <summary>Each file the program saves comes back whole through the program itself.</summary>
Public Class SavedFilesTests
    ''' <summary>
    ''' Six settings are changed in the settings panel and saved by its exit button. The test then
    ''' checks the settings file line by line, and checks that a new form in a second session loads
    ''' each value back.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreSavedOneLineEachAndReadBackOnTheNextStart()
        Play(Sub(host)
                 host.MI_EditSettings.PerformClick()
                 host.delay_num.SelectedIndex = 2
                 host.CB_AlwaysOnTop.Checked = True
                 host.NUD_ListTopPlayers.Value = 5
                 host.NUD_GiveFreeFor.Value = 3
                 host.CB_MouseOverClue.Checked = False
                 host.CB_BackupFail.Checked = False
                 ' Leaving the settings panel is what writes GetAClueHost.hsf, so the file is read
                 ' only after this click.
                 host.Button_ExitSettings.PerformClick()
                 Dim lines As String() = File.ReadAllLines("GetAClueHost.hsf")
                 ' Check boxes are stored in two forms: Always On Top and the backup warning as
                 ' Checked or Unchecked, but the mouse-over clue box as "Resize Clues = False".
                 ' The text speed is stored as its list index, here 2.
                 For Each line As String In {"Text Speed = 2", "Always On Top = Checked", "Top # Players = 5", "Give Free For # Players = 3",
                                             "Resize Clues = False", "Warn if Backup Fails = Unchecked"}
                     Assert.Contains(line, lines)
                 Next
             End Sub)
        ' Reopen gives a freshly built form, so every value asserted here must have come from the
        ' files saved above.
        OnUi(Sub() Reopen(Sub(again)
                              Assert.Equal(2, again.delay_num.SelectedIndex)
                              Assert.True(again.CB_AlwaysOnTop.Checked)
                              Assert.Equal(5D, again.NUD_ListTopPlayers.Value)
                              ' The loaded count also rebuilds the menu caption, so 5 players
                              ' gives "List Top 5 Players".
                              Assert.Equal("List Top 5 Players", again.MI_ListTopPlayers.Text)
                              Assert.Equal(3D, again.NUD_GiveFreeFor.Value)
                              Assert.False(again.CB_MouseOverClue.Checked)
                              Assert.False(again.CB_BackupFail.Checked)
                          End Sub))
    End Sub

    <Fact>
    Public Sub MacroLinesAreSavedAndSaidAfterTheNextStart()
        Play(Sub(host)
                 host.MI_EditMacros.PerformClick()
                 host.NUD_MacroNo.Value = 3
                 host.RTB_Macro.Text = "Welcome all" & vbLf & "Good luck"
                 host.Button_SaveMacros.PerformClick()
                 host.Button_MacroExit.PerformClick()
                 ' Macro 3's text sits between its own marker and macro 4's marker, with its line
                 ' feed kept inside it.
                 Assert.Contains("@~@3@~@Welcome all" & vbLf & "Good luck@~@4@~@", File.ReadAllText("GetAClueHost.file"))
             End Sub)
        OnUi(Sub() Reopen(Sub(again)
                              again.NUD_MacroNo.Value = 3
                              Assert.Equal("Welcome all" & vbLf & "Good luck", again.RTB_Macro.Text)
                              ' Each line of a macro is said as its own host line, prefixed "Host:
                              ' " and ended by a line feed.
                              Assert.Equal("Host: Welcome all" & vbLf & "Host: Good luck" & vbLf, Said(Sub() again.Button_macro3.PerformClick()))
                          End Sub))
    End Sub

    <Fact>
    Public Sub PointsAreSavedToAFileAndLoadedBack()
        Play(Sub(host)
                 StartWith(host, "Alice", "Bob")
                 host.Button_pointsday.PerformClick()
                 AddPoints(host, "Alice", 5)
                 ' Moving the points needs a confirmation, which Answering supplies; afterwards
                 ' the month list holds "Alice = 5", as checked below.
                 Answering(Sub() host.button_movepoints.PerformClick())
                 host.Button_pointsday.PerformClick()
                 AddPoints(host, "Bob", 7)
                 AddPoints(host, "Alice", 2)
                 ' All three point lists are captured before saving; Carl's 9 points, added after
                 ' the save, must be gone once the file is loaded.
                 Dim day As String = host.rtb_pointsday.Text, month As String = host.rtb_pointsmonth.Text, weeks As String = host.RTB_weekbyweek.Text
                 Assert.Contains("Alice = 5", month)
                 Assert.Contains("Week by Week", weeks)
                 Dim saved As String = Path.GetFullPath("saved.hps")
                 Answering(Sub() host.Button_savepoints.PerformClick(), fileName:=saved)
                 AddPoints(host, "Carl", 9)
                 Answering(Sub() host.Button_Loadpoints.PerformClick(), fileName:=saved)
                 Assert.Equal(day, host.rtb_pointsday.Text)
                 Assert.Equal(month, host.rtb_pointsmonth.Text)
                 ' Carriage returns are dropped on both sides, so only the week-by-week lines and
                 ' their order must match after loading.
                 Assert.Equal(weeks.Replace(vbCr, ""), host.RTB_weekbyweek.Text.Replace(vbCr, ""))
                 ' A file holding only a points line is refused with an error dialog, and today's
                 ' list stays as it was.
                 File.WriteAllText("plain.hps", "Alice = 1" & vbLf)
                 Assert.Equal({"Error Unable to Load, Unsupported File"}, Answering(Sub() host.Button_Loadpoints.PerformClick(), fileName:=Path.GetFullPath("plain.hps")))
                 Assert.Equal(day, host.rtb_pointsday.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheGameBoardIsSavedToAFileAndLoadedBack()
        Play(Sub(host)
                 FillBoard(host, Board)
                 Assert.Equal(Board, Shown(host))
                 Dim saved As String = Path.GetFullPath("today.gac")
                 Answering(Sub() host.MI_SaveBoard.PerformClick(), fileName:=saved)
                 FillBoard(host, Board.Reverse().ToArray())
                 host.MI_EditGameBoard.PerformClick()
                 host.Button_ExitGameBoard.PerformClick()
                 Answering(Sub() host.MI_LoadBoard.PerformClick(), fileName:=saved)
                 Assert.Equal(Board, Shown(host))
                 ' Updating the board from the editor after a load must keep the loaded entries,
                 ' so the editor holds them too.
                 host.MI_EditGameBoard.PerformClick()
                 host.Button_UpdateBoard.PerformClick()
                 host.Button_ExitGameBoard.PerformClick()
                 Assert.Equal(Board, Shown(host))
                 ' A file of only suspect names, with none of the section headers, is rejected.
                 File.WriteAllText("plain.gac", String.Join(vbLf, Board(0)) & vbLf)
                 Assert.Equal({"Invalid Game Board"}, Answering(Sub() host.MI_LoadBoard.PerformClick(), fileName:=Path.GetFullPath("plain.gac")))
             End Sub)
    End Sub

    <Fact>
    Public Sub RecoverBringsBackTheGameAfterANewStart()
        Dim marks As String()() = Nothing, panels As String() = Nothing, lists As String()() = Nothing
        Dim clue As String() = Nothing, score As String = Nothing, day As String = Nothing, round As Integer
        ' These two lambdas take the texts of every status bar panel and of the four player lists,
        ' so the state before and after Recover can be compared as arrays.
        Dim panelsOf = Function(host As Form1) host.StatusBar1.Panels.Cast(Of StatusBarPanel).Select(Function(p) p.Text).ToArray()
        Dim listsOf = Function(host As Form1) {host.LB_AllPlayers, host.LB_Called, host.LB_LeftToCall, host.LB_UsedFreeGuess}.Select(
                          Function(lb) lb.Items.Cast(Of String).ToArray()).ToArray()
        Play(Sub(host)
                 FillBoard(host, Board)
                 StartWith(host, "Alice", "Bob")
                 ' The clicks below play one short game: two calls, with rolls of 2 and 6, and
                 ' then a correct guess that wins 50 points and records a winner.
                 host.Button_DP.PerformClick()
                 host.Button_SayBoard.PerformClick()
                 host.Button_CallPlayer.PerformClick()
                 host.Button_DiceRoll2.PerformClick()
                 host.Button_CallPlayer.PerformClick()
                 host.Button_DiceRoll6.PerformClick()
                 Guess(host, Answer(host))
                 Assert.Contains(" Got all 4 correct and gains 50 points !!", Form1.LastScore)
                 marks = Shown(host, 1) : panels = panelsOf(host) : lists = listsOf(host) : round = Form1.RoundNumber
                 ' The clue array is cloned so the kept copy cannot follow later changes to
                 ' Form1.LastClue.
                 clue = CType(Form1.LastClue.Clone(), String()) : score = Form1.LastScore : day = host.rtb_pointsday.Text
             End Sub)
        Dim winner As String = Form1.AlreadyWon(0)
        OnUi(Sub()
                 ' With shared fields reset and a new form, every value checked after Recover can
                 ' only come from what the first session saved.
                 ResetShared()
                 Reopen(Sub(again)
                            again.delay_num.SelectedIndex = 0
                            again.MI_Recover.PerformClick()
                            Assert.Equal(Board, Shown(again))
                            Assert.Equal(marks, Shown(again, 1))
                            Assert.Equal(round, Form1.RoundNumber)
                            Assert.Equal(panels, panelsOf(again))
                            Assert.Equal(lists, listsOf(again))
                            ' Empty slots in AlreadyWon are skipped, so exactly one recorded
                            ' winner must come back.
                            Assert.Equal({winner}, Form1.AlreadyWon.Where(Function(w) w IsNot Nothing))
                            Assert.Equal(clue, Form1.LastClue)
                            Assert.Equal(score, Form1.LastScore)
                            Assert.True(again.MI_Whodunnit.Enabled)
                            Assert.Equal(day, again.rtb_pointsday.Text)
                        End Sub)
             End Sub)
    End Sub
End Class
