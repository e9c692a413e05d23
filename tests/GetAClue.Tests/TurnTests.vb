''' <summary>
''' Checks one turn at a time: calling a player, rolling a die for them and the clues that follow,
''' as seen in chat and in the game state. Each test starts a game with GameWith and then clicks the
''' host's buttons. Called players move from the left-to-call list to the called list, and once none
''' are left the next call asks whether to begin a new round. Said captures what an action writes to
''' chat, and Answering collects and answers the dialogs it raises.
''' </summary>
Public Class TurnTests
    <Fact>
    Public Sub CallPlayerCallsARegisteredPlayerAndGivesTheFreeClue()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob")
                 ' With the free-clue count left as set up, the called player also gets a free
                 ' clue by ESP alongside the call.
                 Dim lines As String = Said(Sub() host.Button_CallPlayer.PerformClick())
                 Dim player As String = host.TB_Player.Text
                 Assert.Contains(player, {"Alice", "Bob"})
                 Assert.Contains("ESP to " & player & ": You have been called, Please either roll a Die, say 'ROLL' or use your Free Guess", lines)
                 Assert.Contains("ESP to " & player & ": Your free clue is | ", lines)
                 Assert.Equal({player}, host.LB_Called.Items.Cast(Of String)())
                 Assert.True(host.GB_DiceRolls.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub EveryPlayerIsCalledOnceARoundThenTheNextRoundStarts()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob", "Carl")
                 host.CB_RepeatClues.Checked = True
                 Dim asked As New List(Of String)
                 For turn As Integer = 1 To 3
                     asked.AddRange(Answering(Sub() host.Button_CallPlayer.PerformClick()))
                 Next
                 Assert.Equal({"Alice", "Bob", "Carl"}, host.LB_Called.Items.Cast(Of String)().OrderBy(Function(p) p))
                 ' The three calls raise two dialogs between them; only their number is checked.
                 Assert.Equal(2, asked.Count)
                 ' Rolling for the third player and calling once more, with nobody left, brings
                 ' the next-round question. Accepting it ends round 1, lists the public clues,
                 ' refills left-to-call and empties the called list.
                 Dim lines As String = Said(Sub() asked = Answering(Sub()
                                                                       host.Button_DiceRoll5.PerformClick()
                                                                       host.Button_CallPlayer.PerformClick()
                                                                   End Sub))
                 Assert.Equal({"All Players Called, Are you ready for the next round?"}, asked)
                 Assert.Contains("Host:  * End of Round 1 * " & vbLf & "Host: The Public Clues so far are :-" & vbLf, lines)
                 Assert.Equal(2, Form1.RoundNumber)
                 Assert.Equal("Round Number = 2", host.Label_Round.Text)
                 Assert.Equal(3, host.LB_LeftToCall.Items.Count)
                 Assert.Empty(host.LB_Called.Items)
                 lines = Said(Sub() host.Button_CallPlayer.PerformClick())
                 ' Calls in round 2 come without a free clue.
                 Assert.DoesNotContain("free clue", lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub DiceRollsAnnounceTheRuleAndGiveTheClue()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob", "Carl")
                 host.NUD_GiveFreeFor.Value = 0
                 host.Button_CallPlayer.PerformClick()
                 Dim p As String = host.TB_Player.Text
                 Dim lines As String = Said(Sub() host.Button_DiceRoll1.PerformClick())
                 Assert.Contains("Host: " & p & " rolled a 1" & vbLf & "Host:  1) Player Receives a Random Private Clue " & vbLf, lines)
                 Assert.Contains("ESP to " & p & ": Your clue is ", lines)
                 host.Button_CallPlayer.PerformClick()
                 p = host.TB_Player.Text
                 lines = Said(Sub() host.Button_DiceRoll3.PerformClick())
                 Assert.Contains("Host:  3) Player's Choice of Private Clue " & vbLf & "Host:  * Player can pick from Suspects / Victims / Rooms / Weapons * " & vbLf, lines)
                 Assert.True(host.GB_Clues.Enabled)
                 lines = Said(Sub() host.Button_GiveWeaponClue.PerformClick())
                 Assert.StartsWith("Host:  * The Clue Selected was Weapons * " & vbLf & "ESP to " & p & ": Your clue is ", lines)
                 ' The last word of the weapon clue must be one of the weapons in Board(3), the
                 ' fourth column.
                 Assert.Contains(lines.Split(" "c).Last().Trim(), Board(3))
                 host.Button_CallPlayer.PerformClick()
                 lines = Said(Sub() host.Button_RollForPlayer.PerformClick())
                 ' Rolling for the player makes the host announce a roll of 1 to 6 on the called
                 ' player's behalf.
                 Assert.Matches("^Host: The Hoster has rolled a [1-6] for " & host.TB_Player.Text & vbLf, lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrivateCluesGoByEspPublicCluesToTheRoomAndNoAnswerIsHandedOut()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob", "Carl")
                 host.NUD_GiveFreeFor.Value = 0
                 Dim callNext = Sub()
                                    ' When everyone has been called, the first click raises the
                                    ' next-round question, which Answering accepts, and the second
                                    ' click makes the actual call.
                                    If host.LB_LeftToCall.Items.Count = 0 Then Answering(Sub() host.Button_CallPlayer.PerformClick())
                                    host.Button_CallPlayer.PerformClick()
                                End Sub
                 Dim clues As New List(Of String)
                 For turn As Integer = 1 To 24
                     callNext()
                     ' Odd turns roll 1, whose clue is sent privately by ESP, and even turns roll
                     ' 2, whose clue is said to the room, so 24 turns give 12 of each.
                     Dim lines As String = Said(Sub() If turn Mod 2 = 0 Then host.Button_DiceRoll2.PerformClick() Else host.Button_DiceRoll1.PerformClick())
                     Dim given As String = If(turn Mod 2 = 0, "Host: The Clue is ", "ESP to " & host.TB_Player.Text & ": Your clue is ")
                     Assert.Contains(given, lines)
                     ' The clue is the rest of the line after its prefix, up to the next line
                     ' feed.
                     clues.Add(lines.Substring(lines.IndexOf(given) + given.Length).Split(CChar(vbLf))(0))
                 Next
                 ' All 24 clues must differ and none may be part of the answer. The status panel
                 ' at index 9 then reads 0, and the board shows 12 public marks.
                 Assert.Equal(24, clues.Distinct().Count())
                 Assert.Empty(clues.Intersect(Answer(host)))
                 Assert.Equal("0", host.StatusBar1.Panels(9).Text)
                 Assert.Equal(12, Shown(host, 1).Sum(Function(row) row.Count(Function(m) m = "public")))
                 callNext()
                 Dim asked As List(Of String) = Nothing
                 ' With no clues left, roll 1 asks to clear the private clues. Accepting clears
                 ' them and gives a fresh private clue, leaving exactly one private mark.
                 Dim said1 As String = Said(Sub() asked = Answering(Sub() host.Button_DiceRoll1.PerformClick()))
                 Assert.Equal({"There are no clues left to give out, do you want to clear the Private Clues?"}, asked)
                 Assert.Contains("Host:  * The Host has cleared all Private Clues * ", said1)
                 Assert.Contains("ESP to " & host.TB_Player.Text & ": Your clue is ", said1)
                 Assert.Equal(1, Shown(host, 1).Sum(Function(row) row.Count(Function(m) m = "private")))
             End Sub)
    End Sub
End Class
