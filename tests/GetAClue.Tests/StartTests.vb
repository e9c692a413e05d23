<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartingOpensTheWindowWithTheVersionAndWritesTheMacroFile()
        Play(Sub(host)
                 Assert.EndsWith(" " & Form1.version_no, host.Text)
                 Assert.True(File.Exists("GetAClueHost.file"))
                 Assert.Equal("Macro 1", host.GroupBox_Macro.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartThenGetRegsRegistersThePlayersWhoEspedTheHost()
        Play(Sub(host)
                 host.Button_Start.PerformClick()
                 Assert.Equal("Host", Form1.hostname)
                 Assert.Contains(vbLf & "Host: Your Host for today is Host" & vbLf, Chat())
                 Say("ESP from Alice: $", "ESP from Bob: ñregister", "ESP from Carl: hello")
                 host.Button_GetRegs.PerformClick()
                 Assert.Equal({"Alice", "Bob"}, host.LB_AllPlayers.Items.Cast(Of String)())
                 Assert.Contains("ESP to Alice: Registration Accepted", Chat())
                 Assert.Contains("ESP to Bob: Registration Accepted", Chat())
                 Assert.DoesNotContain("ESP to Carl", Chat())
             End Sub)
    End Sub
End Class
