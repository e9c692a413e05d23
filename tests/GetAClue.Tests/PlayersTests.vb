''' <summary>
''' Checks the player lists behind the name-caller tabs and the random prize draw, as well as the
''' numbered macros. Each list button says its list to the chat, and the move and remove buttons act
''' on the selection in the current tab's list box. The draw uses Form1.AlreadyWon to avoid repeats
''' until the host agrees to reset it. Text reaches the chat through Room's Said, and confirm boxes
''' are read through Answering.
''' </summary>
Public Class PlayersTests
    <Fact>
    Public Sub TheNameCallerTabsListMoveAndRemovePlayers()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob", "Carl")
                 Assert.Equal("Host: There are 3 Players Registered :-" & vbLf & "Host: Alice" & vbLf & "Host: Bob" & vbLf & "Host: Carl" & vbLf & "Host:  + End of List + " & vbLf,
                              Said(Sub() host.Button_ListPlayers.PerformClick()))
                 ' One player is now in the called list for this round.
                 host.Button_CallPlayer.PerformClick()
                 Dim called As String = host.TB_Player.Text
                 ' Each list and its buttons sit on their own tab, which the test selects before
                 ' pressing them.
                 host.TC_NameCaller.SelectedTab = host.TabPage2
                 Assert.Equal("Host: There has been 1 player called this round :-" & vbLf & "Host: " & called & vbLf, Said(Sub() host.Button_ListCalledPlayers.PerformClick()))
                 host.LB_Called.SelectedIndex = 0
                 Assert.Equal("Host: " & called & " has been moved back to the 'To Call' list" & vbLf, Said(Sub() host.Button_RemoveFromCalled.PerformClick()))
                 Assert.Empty(host.LB_Called.Items)
                 host.TC_NameCaller.SelectedTab = host.TabPage3
                 ' The called player was moved back, so all 3 players are left to call again.
                 Assert.Contains("Host: There are 3 Players Left to Call this round :-" & vbLf, Said(Sub() host.Button_ListLeftToCall.PerformClick()))
                 host.LB_LeftToCall.SelectedItem = "Carl"
                 Assert.Equal("Host: Carl has been removed from the 'To Call' list" & vbLf, Said(Sub() host.Button_RemoveFromToCall.PerformClick()))
                 Assert.DoesNotContain("Carl", host.LB_LeftToCall.Items.Cast(Of String))
                 host.TC_NameCaller.SelectedTab = host.TabPage4
                 Assert.Equal("Host: No one has used there Free Guess yet" & vbLf, Said(Sub() host.Button_ListUsedFree.PerformClick()))
                 host.TC_NameCaller.SelectedTab = host.TabPage1
                 host.LB_AllPlayers.SelectedItem = "Bob"
                 Dim asked As List(Of String) = Nothing
                 ' Answering inside Said gets both the confirm box's text and the chat line that
                 ' followed the Yes reply.
                 Assert.Equal("Host: Bob has been removed from the list" & vbLf, Said(Sub() asked = Answering(Sub() host.Button_DeletePlayer.PerformClick())))
                 Assert.Equal({"Are you sure you want to Delete Bob ?"}, asked)
                 Assert.Equal({"Alice", "Carl"}, host.LB_AllPlayers.Items.Cast(Of String))
                 ' Panel 1 of the status bar shows the player count, which is 2 after the delete.
                 Assert.Equal("2", host.StatusBar1.Panels(1).Text)
                 host.LB_AllPlayers.SelectedIndex = -1
                 ' With no selection, Delete shows a message and removes no one.
                 Assert.Equal({"No Avie Selected"}, Answering(Sub() host.Button_DeletePlayer.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheDpDrawsNoPlayerTwiceUntilTheListIsReset()
        Play(Sub(host)
                 StartWith(host, "Alice", "Bob")
                 Dim winners As New List(Of String)
                 For draw As Integer = 1 To 2
                     Dim lines As String = Said(Sub() host.Button_DP.PerformClick())
                     ' The drawn name is the text after the last " - " in what was said.
                     winners.Add(lines.Substring(lines.LastIndexOf(" - ") + 3).Trim())
                     Assert.Contains("ESP to " & winners.Last() & ": You've won a Prize" & vbLf, lines)
                 Next
                 ' With two players, two draws give each player once, in either order.
                 Assert.Equal({"Alice", "Bob"}, winners.OrderBy(Function(w) w))
                 Assert.Equal("Host:  * The following have won a DP this hour * " & vbLf & "Host: " & winners(0) & vbLf & "Host: " & winners(1) & vbLf & "Host:  * End of List * " & vbLf,
                              Said(Sub() host.MI_ListAllDPs.PerformClick()))
                 Dim asked As List(Of String) = Nothing
                 ' A third draw finds everyone already drawn and asks to reset. Answering it No
                 ' says nothing and draws no one.
                 Dim said1 As String = Said(Sub() asked = Answering(Sub() host.Button_DP.PerformClick(), DialogResult.No))
                 Assert.Equal({"All current Players have been called" & vbLf & "Do you wish to Reset ?"}, asked)
                 Assert.Equal("", said1)
                 said1 = Said(Sub() host.Button_DP.PerformClick())
                 Assert.StartsWith("Host: Everyone Called, Resetting List" & vbLf & "Host: Drawing a Player at Random..." & vbLf, said1)
                 ' A Yes reply clears the winners and draws again, so exactly one AlreadyWon slot
                 ' is filled afterwards.
                 Assert.Single(Form1.AlreadyWon.Where(Function(w) w IsNot Nothing))
             End Sub)
    End Sub

    <Fact>
    Public Sub MacrosSayEachLineOrEspItToTheNameGiven()
        Play(Sub(host)
                 host.MI_EditMacros.PerformClick()
                 host.NUD_MacroNo.Value = 7
                 ' The empty middle line is not said, so macro 7 gives two lines.
                 host.RTB_Macro.Text = "Hello" & vbLf & vbLf & "Rules are simple" & vbLf
                 host.Button_SaveMacros.PerformClick()
                 host.Button_MacroExit.PerformClick()
                 Assert.Equal("Host: Hello" & vbLf & "Host: Rules are simple" & vbLf, Said(Sub() host.Button_macro7.PerformClick()))
                 host.CB_ESPMacro.Checked = True
                 host.TB_ESPMacroTo.Text = "Alice"
                 Assert.Equal("ESP to Alice: Hello" & vbLf & "ESP to Alice: Rules are simple" & vbLf, Said(Sub() host.Button_macro7.PerformClick()))
                 ' Macro 1 was never edited and says "Macro 1", sent by ESP while the ESP box
                 ' stays ticked.
                 Assert.Equal("ESP to Alice: Macro 1" & vbLf, Said(Sub() host.Button_macro1.PerformClick()))
             End Sub)
    End Sub
End Class
