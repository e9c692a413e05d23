''' <summary>
''' Checks the points panels, where the day, month and week-by-week buttons choose which total Say,
''' Add, Change and Move act on. Points are added through Room's AddPoints, then read from the rich
''' text boxes with carriage returns removed, and from what each button says. Moving adds today's
''' points to the month, empties today, and adds a block to the week-by-week log. Confirm boxes are
''' answered Yes by Answering.
''' </summary>
Public Class PointsTests
    <Fact>
    Public Sub PointsAreShownAndSaidForTodayAndTheMonth()
        Play(Sub(host)
                 StartWith(host, "Alice", "Bob", "Carl", "Dan")
                 host.Button_pointsday.PerformClick()
                 AddPoints(host, "Bob", 4)
                 AddPoints(host, "Carl", 2)
                 AddPoints(host, "Dan", 2)
                 ' The button for the view now shown is disabled, and the move button names its
                 ' target.
                 Assert.False(host.Button_pointsday.Enabled)
                 Assert.Equal("Add to Month", host.button_movepoints.Text)
                 ' Today's list is sorted highest first, so Bob with 4 leads, and Alice with 0
                 ' comes last in what is said.
                 Assert.Equal("Bob = 4" & vbLf, host.rtb_pointsday.Text.Replace(vbCr, "").Substring(0, 8))
                 Dim lines As String = Said(Sub() host.Button_saypoints.PerformClick())
                 Assert.StartsWith("Host: Points For Today" & vbLf & "Host: Bob = 4" & vbLf, lines)
                 Assert.EndsWith("Host: Alice = 0" & vbLf & "Host:  ++ End of Points ++ " & vbLf, lines)
                 ' Game Total says the same lines as Say Points for today.
                 Assert.Equal(lines, Said(Sub() host.Button_GameTotal.PerformClick()))
                 host.NUD_ListTopPlayers.Value = 2
                 lines = Said(Sub() host.MI_ListTopPlayers.PerformClick())
                 ' Top 2 lists both players tied at 2, so Bob, Carl and Dan appear and only Alice,
                 ' with 0, is left out.
                 Assert.StartsWith("Host: The Top 2 Players for today are" & vbLf & "Host: Bob - 4" & vbLf, lines)
                 Assert.EndsWith("Host:  ** End of List ** " & vbLf, lines)
                 Assert.Contains("Host: Carl - 2" & vbLf, lines)
                 Assert.Contains("Host: Dan - 2" & vbLf, lines)
                 Assert.DoesNotContain("Alice", lines)
                 Answering(Sub() host.button_movepoints.PerformClick())
                 Assert.False(host.Button_pointsmonth.Enabled)
                 lines = Said(Sub() host.Button_saypoints.PerformClick())
                 Assert.StartsWith("Host: Total Points for this Month" & vbLf & "Host: Bob = 4" & vbLf, lines)
                 ' In the week-by-week view, Say Points says nothing.
                 host.Button_pointsWBW.PerformClick()
                 Assert.False(host.Button_pointsWBW.Enabled)
                 Assert.Equal("", Said(Sub() host.Button_saypoints.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub ManualAddChangeAndMoveToTheMonthKeepTheScores()
        Play(Sub(host)
                 StartWith(host, "Alice")
                 host.Button_pointsday.PerformClick()
                 ' Alice is already listed, so Add changes her total from 0 to 3, while the
                 ' unknown Zed is added with 5.
                 Assert.Equal("Host: Todays Points for Alice have been Manually Changed from 0 to 3" & vbLf, Said(Sub() AddPoints(host, "Alice", 3)))
                 Assert.Equal("Host: Zed Has been Manually added to Today with 5 Points" & vbLf, Said(Sub() AddPoints(host, "Zed", 5)))
                 host.CB_Pointsday.SelectedItem = "Alice"
                 ' Selecting a name loads their points into the change box.
                 Assert.Equal(3D, host.NUD_pointschange.Value)
                 host.NUD_pointschange.Value = 8
                 Assert.Equal("Host: Todays Points for Alice have been Manually Changed from 3 to 8" & vbLf, Said(Sub() host.Button_changepoints.PerformClick()))
                 Answering(Sub() host.button_movepoints.PerformClick())
                 host.Button_pointsday.PerformClick()
                 AddPoints(host, "Alice", 1)
                 ' The first move put Alice's 8 in the month, and moving today's 1 makes 9, with
                 ' Zed's 5 kept.
                 Assert.Equal({"Are You Sure you want to Move the Points to the Monthly Total ?"}, Answering(Sub() host.button_movepoints.PerformClick()))
                 Assert.Equal("Alice = 9" & vbLf & "Zed = 5" & vbLf, host.rtb_pointsmonth.Text.Replace(vbCr, ""))
                 Assert.Equal("", host.rtb_pointsday.Text)
                 Dim weeks As String = host.RTB_weekbyweek.Text.Replace(vbCr, "")
                 ' Each move adds one week-by-week header, so two moves give two, ending with the
                 ' latest day's points.
                 Assert.Equal(2, weeks.Split(CChar(vbLf)).Count(Function(l) l = "=========Week by Week Points============"))
                 Assert.EndsWith("Alice = 1" & vbLf, weeks)
                 host.Button_pointsmonth.PerformClick()
                 Assert.Equal("Host: Yan Has been Manually added to The Monthly Score with 2 Points" & vbLf, Said(Sub() AddPoints(host, "Yan", 2)))
                 ' With the day button enabled, Add also changes today's points, so Alice gets 2
                 ' today and her month total goes from 9 to 11.
                 host.Button_pointsday.Enabled = False
                 Assert.Equal("Host: Alice Has been Manually added to Today with 2 Points" & vbLf & "Host: The Monthly Points for Alice have been Manually Changed from 9 to 11" & vbLf,
                              Said(Sub() AddPoints(host, "Alice", 2)))
                 host.CB_Pointsday.SelectedItem = "Alice"
                 host.CB_Pointsmonth.SelectedItem = "Alice"
                 host.NUD_pointschange.Value = 4
                 ' Change sets both totals to 4: today goes from 2 to 4 and the month from 11 to
                 ' 4.
                 Assert.Equal("Host: Todays Points for Alice have been Manually Changed from 2 to 4" & vbLf & "Host: The Monthly Points for Alice have been Manually Changed from 11 to 4" & vbLf,
                              Said(Sub() host.Button_changepoints.PerformClick()))
             End Sub)
    End Sub
End Class
