''' <summary>
''' Drives the tie breaker panel by clicks and checks what it says in chat, what it shows in its
''' picks box and which dialogs appear. OpenTieBreaker gives Alice, Bob and Carl 3, 2 and 1 points
''' today, opens the panel on those scores, ticks the named entrants and starts. Each test then
''' feeds picks as ESP chat lines, collects them with Get Numbers and asks who still has to answer.
''' Said returns the chat written during an action, and Answering returns the dialog texts that
''' action raised.
''' </summary>
Public Class TieBreakerTests
    ''' <summary>Today's points (Alice 3, Bob 2, Carl 1), the tie breaker opened on them, the entrants ticked, and Start TB.</summary>
    Private Shared Sub OpenTieBreaker(ByVal host As Form1, ByVal ParamArray ticked() As String)
        StartWith(host, "Alice", "Bob", "Carl")
        host.Button_pointsday.PerformClick()
        AddPoints(host, "Alice", 3)
        AddPoints(host, "Bob", 2)
        AddPoints(host, "Carl", 1)
        host.Button_TieBreaker.PerformClick()
        ' Entries read like "3 - Alice", so Substring(4) leaves the name; with no names passed,
        ' every box ends up unticked.
        For i As Integer = 0 To host.CLB_TieBreaker.Items.Count - 1
            host.CLB_TieBreaker.SetItemChecked(i, ticked.Contains(CStr(host.CLB_TieBreaker.Items(i)).Substring(4)))
        Next
        host.Button_StartTie.PerformClick()
    End Sub

    <Fact>
    Public Sub TheTieBreakerTakesPicksAndCallsTheClosestFirst()
        Play(Sub(host)
                 OpenTieBreaker(host)
                 Dim lines As String = Chat().Substring(Chat().IndexOf("Host: Starting New TieBreaker"))
                 Assert.Equal({"3 - Alice", "2 - Bob", "1 - Carl"}, host.CLB_TieBreaker.Items.Cast(Of String))
                 Assert.Equal("Host: Starting New TieBreaker" & vbLf & "Host: Everyone May Answer" & vbLf & "Host: Please ESP Host a Number from 1 to 100 now" & vbLf, lines)
                 ' Carl's eleven-digit pick gets no reply and no entry, and Bob's last line is
                 ' read without a trailing line feed.
                 Say("ESP from Alice: 10", "ESP from Carl: 12345678901")
                 File.AppendAllText("vzchat.txt", "ESP from Bob: 90")
                 lines = Said(Sub() host.Button_GetNumbers.PerformClick())
                 Assert.Equal("ESP to Alice: Your Pick of 10 Has been Accepted" & vbLf & "ESP to Bob: Your Pick of 90 Has been Accepted" & vbLf, lines)
                 Assert.Equal("Alice - 10" & vbLf & "Bob - 90" & vbLf, host.RTB_TieBreaker.Text.Replace(vbCr, ""))
                 Assert.Equal({"No Selected Avatars - Everyone can answer"}, Answering(Sub() host.Button_NeedsToAnswer.PerformClick()))
                 lines = Said(Sub() host.Button_PickNumber.PerformClick())
                 ' The host's pick is random, so the expected order is worked out here. Since 50
                 ' is halfway between 10 and 90, a pick of 30 puts Alice (20 away) before Bob (60
                 ' away), and at exactly 50 either may come first.
                 Dim picked As Integer = CInt(lines.Split(CChar(vbLf))(0).Replace("Host: The Host picks ", ""))
                 Dim first As String = If(picked = 50, "(Alice|Bob)", If(picked < 50, "Alice", "Bob"))
                 Assert.Matches("^Host: The Host picks \d+\nHost: " & first & " (Was|Got).*\nHost: (Alice|Bob) (Was|Got).*\nHost:  \+\+ End of List \+\+ \n$", lines)
                 Assert.Contains("Host: Alice " & If(picked = 10, "Got it Spot On WTG !!", "Was '" & Math.Abs(picked - 10) & "' Away, with a guess of 10"), lines)
                 ' Reset returns the panel to its state before Start TB, and Exit then disables
                 ' the whole tie breaker group.
                 host.Button_ReSetTie.PerformClick()
                 Assert.True(host.Button_StartTie.Enabled)
                 Assert.False(host.Button_GetNumbers.Enabled)
                 host.Button_ExitTie.PerformClick()
                 Assert.False(host.GB_TieBreaker.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ATakenNumberIsRefusedAChangedOneTakenAndOnlyTickedEntrantsCount()
        Play(Sub(host)
                 OpenTieBreaker(host, "Alice", "Bob")
                 Dim lines As String = Chat()
                 Assert.Contains("Host: Only The Following People May Answer" & vbLf & "Host: Alice" & vbLf & "Host: Bob" & vbLf & "Host: Please ESP", lines)
                 ' Carl is not ticked, so his 50 is ignored; Bob's 10 repeats Alice's accepted
                 ' pick and is refused.
                 Say("ESP from Alice: 10", "ESP from Bob: 10", "ESP from Carl: 50")
                 lines = Said(Sub() host.Button_GetNumbers.PerformClick())
                 Assert.Equal("ESP to Alice: Your Pick of 10 Has been Accepted" & vbLf & "ESP to Bob: Your Pick of 10 Has Already been sent in, Please pick again" & vbLf, lines)
                 Dim refused As String = "ESP to Bob: Your Pick of 10 Has Already been sent in, Please pick again" & vbLf
                 Assert.Equal(refused & "Host: Checking Who Still needs to Send in a Number" & vbLf & "Host: Bob" & vbLf & "Host:  ++ End Of List ++ " & vbLf,
                              Said(Sub() host.Button_NeedsToAnswer.PerformClick()))
                 Assert.Equal(refused & "ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100" & vbLf, Said(Sub() host.MI_ESPNeedsToPick.PerformClick()))
                 Say("ESP from Alice: 20", "ESP from Bob: 20")
                 lines = Said(Sub() host.Button_GetNumbers.PerformClick())
                 ' Alice moving from 10 to 20 is taken as a change, which then makes Bob's 20 a
                 ' repeat.
                 Assert.Equal("ESP to Alice: Your Pick has been change to 20" & vbLf & "ESP to Bob: Your Pick of 20 Has Already been sent in, Please pick again" & vbLf, lines)
                 Assert.Equal("Host: Only The Following People May Answer" & vbLf & "Host: Alice" & vbLf & "Host: Bob" & vbLf & "Host:  ++ End Of List ++ " & vbLf,
                              Said(Sub() host.Button_ListWhoCanAnswer.PerformClick()))
                 ' Auto fill gives Bob, the one ticked entrant without a pick, a random number;
                 ' Carl never appears.
                 lines = Said(Sub() host.MI_AutoFill.PerformClick())
                 Assert.Contains("Host: Bob Has not answered and a Number has been randomly picked for them" & vbLf, lines)
                 Assert.Matches("^Alice - 20\r?\nBob - \d+\r?\n$", host.RTB_TieBreaker.Text)
                 Assert.DoesNotContain("Carl", host.RTB_TieBreaker.Text)
             End Sub)
    End Sub
End Class
