<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests share files in the working folder and Form1's shared fields, which is why the
''' assembly turns off parallel test runs.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartingOpensTheWindowWritesTheMacroFileAndLoadsTheLastBoard()
        OnUi(Sub()
                 NewRoom()
                 ' The board file gets each section header followed by its column of Board, one
                 ' entry per line. Select's index c pairs the c-th header with Board(c).
                 File.WriteAllText("GetAClueGB.gac", String.Join("", {"[suspects]", "[victims]", "[Rooms]", "[Weapons]"}.Select(
                                   Function(h, c) h & vbLf & String.Join(vbLf, Board(c)) & vbLf)))
                 Reopen(Sub(host)
                            Assert.EndsWith(" " & Form1.version_no, host.Text)
                            Assert.True(File.Exists("GetAClueHost.file"))
                            Assert.Equal("Macro 1", host.GroupBox_Macro.Text)
                            Assert.Equal(Board, Shown(host))
                        End Sub)
             End Sub)
    End Sub

    ''' <summary>
    ''' Only ESP lines carrying "$" or "ñregister" register their sender, and Carl's "hello" gets no
    ''' reply. Dan's final line is read even though it has no trailing line feed.
    ''' </summary>
    <Fact>
    Public Sub StartThenGetRegsRegistersThePlayersWhoEspedTheHost()
        Play(Sub(host)
                 File.WriteAllText("vzchat.txt", "")
                 host.Button_Start.PerformClick()
                 Assert.Equal("Host", Form1.hostname)
                 Assert.Contains(vbLf & "Host: Your Host for today is Host" & vbLf, Chat())
                 Say("ESP from Alice: $", "ESP from Bob: ñregister", "ESP from Carl: hello")
                 File.AppendAllText("vzchat.txt", "ESP from Dan: $")
                 host.Button_GetRegs.PerformClick()
                 Assert.Equal({"Alice", "Bob", "Dan"}, host.LB_AllPlayers.Items.Cast(Of String)())
                 Assert.Contains("ESP to Alice: Registration Accepted", Chat())
                 Assert.Contains("ESP to Bob: Registration Accepted", Chat())
                 Assert.DoesNotContain("ESP to Carl", Chat())
                 ' Each newly registered player starts with a zero entry in today's points.
                 Assert.Contains("Alice = 0", host.rtb_pointsday.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub GetRegsAddsNoPlayerTwiceAndNoPlayerTheHostRemoved()
        Play(Sub(host)
                 StartWith(host, "Alice", "Bob")
                 host.LB_AllPlayers.SelectedItem = "Bob"
                 host.Button_DeletePlayer.PerformClick()
                 Say("ESP from Alice: ñregister", "ESP from Dan: $")
                 ' Alice is already listed and Bob was deleted by the host, so Dan is the only
                 ' player added and the only one told.
                 Dim lines As String = Said(Sub() host.Button_GetRegs.PerformClick())
                 Assert.Equal({"Alice", "Dan"}, host.LB_AllPlayers.Items.Cast(Of String)())
                 Assert.Equal("ESP to Dan: Registration Accepted" & vbLf, lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartAndGetRegsSayTheChatIsNotRunning()
        Play(Sub(host)
                 File.Delete("vzchat.txt")
                 ' Without the chat file, Start shows a warning and stays enabled for another try;
                 ' Get Regs warns the same way if the file disappears later.
                 Assert.Equal({"VZones is not running"}, Answering(Sub() host.Button_Start.PerformClick()))
                 Assert.True(host.Button_Start.Enabled)
                 File.WriteAllText("vzchat.txt", "Welcome back" & vbLf)
                 host.Button_Start.PerformClick()
                 File.Delete("vzchat.txt")
                 Assert.Equal({"VZones is not running"}, Answering(Sub() host.Button_GetRegs.PerformClick()))
             End Sub)
    End Sub
End Class
