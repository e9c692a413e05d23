''' <summary>
''' Checks how a called player's guess is found in the chat, loaded into the four board lists and
''' scored. CallAndRoll and Room's Guess helper carry each turn: call a player, roll, say a guess,
''' press Get and then Check. Scores, the last-score text and the "public"/"private" clue marks are
''' read back from Form1's shared fields and list columns. Message boxes are answered Yes unless a
''' test passes another reply to Answering.
''' </summary>
Public Class GuessTests
    ''' <summary>Calls the next player and rolls the die for them.</summary>
    Private Shared Sub CallAndRoll(ByVal host As Form1, ByVal roll As Button)
        Answering(Sub() host.Button_CallPlayer.PerformClick())
        ' If the first click raised only a prompt, which Answering answers, and left no player in
        ' TB_Player, a second click calls one.
        If host.TB_Player.Text = "" Then host.Button_CallPlayer.PerformClick()
        roll.PerformClick()
    End Sub

    ''' <summary>
    ''' Joins each list's selected texts with "|", so a category with nothing selected gives "" and
    ''' a double selection would show both names.
    ''' </summary>
    Private Shared Function Picked(ByVal host As Form1) As String()
        Return {host.ListView1, host.ListView2, host.ListView3, host.ListView4}.Select(
            Function(lv) String.Join("|", lv.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Text))).ToArray()
    End Function

    <Fact>
    Public Sub AnEspedGuessIsReadFromTheChatAndChecked()
        Play(Sub(host)
                 GameWith(host, "Alice")
                 CallAndRoll(host, host.Button_DiceRoll6)
                 ' Unmarked takes entries with no clue mark, so none is the answer and the check
                 ' must report no correct picks.
                 Dim wrong As String() = Unmarked(host)
                 ' The ESP form is four comma-separated names with a trailing comma.
                 Say("ESP from Alice: " & String.Join(",", wrong) & ",")
                 host.Button_GetGuess.PerformClick()
                 Assert.Equal(wrong, Picked(host))
                 Dim lines As String = Said(Sub() host.Button_CheckGuess.PerformClick())
                 Assert.Equal("Host: Alice has made the guess of - " & wrong(0) & " killed " & wrong(1) & " in " & wrong(2) & " with the " & wrong(3) & vbLf &
                              "Host: Alice Didnt get any correct" & vbLf, lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub GuessesAreFoundInTheEspAndTheSaidFormOnly()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob")
                 CallAndRoll(host, host.Button_DiceRoll5)
                 Dim p As String = host.TB_Player.Text
                 ' The said form comes from the called player, while the comma list comes from
                 ' "Bob2" as a plain line, not an ESP, and Get takes only the said guess.
                 Say(p & ": Plum killed Body in Hall with the Rope", "Bob2: Green,Fox,Study,Knife,")
                 host.Button_GetGuess.PerformClick()
                 Assert.Equal({"Plum", "Body", "Hall", "Rope"}, Picked(host))
                 Say("ESP from " & p & ": Green,Fox,Study,Knife,")
                 host.Button_GetGuess.PerformClick()
                 ' A newer ESP guess from the called player replaces the older said one in the
                 ' selections.
                 Assert.Equal({"Green", "Fox", "Study", "Knife"}, Picked(host))
                 ' The line is appended with no trailing line feed, and Get still reads it as the
                 ' newest guess.
                 File.AppendAllText("vzchat.txt", "ESP from " & p & ": Plum,Fox,Study,Knife,")
                 host.Button_GetGuess.PerformClick()
                 Assert.Equal({"Plum", "Fox", "Study", "Knife"}, Picked(host))
                 ' Every candidate is invalid: "Nobody" is not on the board, and the ESP holds
                 ' only three names. Get therefore reports none and clears all four selections.
                 File.WriteAllText("vzchat.txt", "Welcome" & vbLf & p & ": Plum killed Nobody in Hall with the Rope" & vbLf & "ESP from " & p & ": Green,Fox,Attic" & vbLf)
                 Assert.Equal({"No Guesses Found"}, Answering(Sub() host.Button_GetGuess.PerformClick()))
                 Assert.Equal({"", "", "", ""}, Picked(host))
                 Assert.Equal({"Error, Not all categories have a selection"}, Answering(Sub() host.Button_CheckGuess.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub ScoresGiveOnePointACorrectPickAndFiftyForAllFour()
        Play(Sub(host)
                 GameWith(host, "Alice", "Bob")
                 Dim solution As String() = Answer(host)
                 Dim picks As String() = Unmarked(host)
                 CallAndRoll(host, host.Button_DiceRoll6)
                 Guess(host, picks)
                 ' A wrong pick marks that entry "public" in column 1. Board's row order is used
                 ' to find the entry's index in each list.
                 Assert.Equal(Enumerable.Repeat("public", 4), Enumerable.Range(0, 4).Select(Function(c) Shown(host, 1)(c)(Array.IndexOf(Board(c), picks(c)))))
                 For correct As Integer = 1 To 3
                     ' For example, correct = 2 gives solution(0), solution(1), picks(2) and
                     ' picks(3), so exactly two names are right.
                     Dim p As String() = solution.Take(correct).Concat(picks.Skip(correct)).ToArray()
                     CallAndRoll(host, host.Button_DiceRoll5)
                     Dim player As String = host.TB_Player.Text
                     ' myarrday and myarrday2 run in parallel: the player's index in the names
                     ' gives their points today.
                     Dim before As Integer = Form1.myarrday2(Array.IndexOf(Form1.myarrday, player))
                     Guess(host, p)
                     ' One correct pick uses the singular "Point", and two or three use "Points",
                     ' adding one point per correct pick.
                     Assert.Equal(If(correct = 1, player & " Got 1 correct and gains 1 Point", player & " Got " & correct & " correct and gains " & correct & " Points"), Form1.LastScore)
                     Assert.Equal(before + correct, Form1.myarrday2(Array.IndexOf(Form1.myarrday, player)))
                 Next
                 ' Whodunnit stays disabled until a guess with all four names right has been
                 ' checked.
                 Assert.False(host.MI_Whodunnit.Enabled)
                 CallAndRoll(host, host.Button_DiceRoll6)
                 Guess(host, solution)
                 Assert.EndsWith(" Got all 4 correct and gains 50 points !!", Form1.LastScore)
                 Assert.True(host.MI_Whodunnit.Enabled)
                 Assert.Equal("Host: The Solution for today was - " & solution(0) & " killed " & solution(1) & " in " & solution(2) & " with the " & solution(3) & vbLf,
                              Said(Sub() host.MI_Whodunnit.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheFreeGuessIsOfferedOncePerPlayer()
        Play(Sub(host)
                 GameWith(host, "Alice")
                 ' The player is called but no die is rolled, and the Guess that follows is met by
                 ' the free-guess question, which Answering answers Yes.
                 host.Button_CallPlayer.PerformClick()
                 Dim asked As List(Of String) = Guess(host, {"Plum", "Body", "Hall", "Rope"})
                 Assert.Equal({"Does the player want to use their Free Guess?"}, asked)
                 Assert.Contains("Host: Alice has used their free guess with - Plum killed Body in Hall with the Rope", Chat())
                 Assert.Equal({"Alice"}, host.LB_UsedFreeGuess.Items.Cast(Of String)())
                 ' The first click's boxes are answered and the second click calls Alice again,
                 ' the only player.
                 Answering(Sub() host.Button_CallPlayer.PerformClick())
                 host.Button_CallPlayer.PerformClick()
                 Assert.Contains("ESP to Alice: You have been called, Please either roll a Die or say 'ROLL'" & vbLf, Chat())
                 ' Alice is already in the used list, so no free-guess question is asked this
                 ' time.
                 Assert.Empty(Guess(host, {"Plum", "Body", "Hall", "Rope"}))
                 Assert.Equal({"Alice"}, host.LB_UsedFreeGuess.Items.Cast(Of String)())
                 host.TC_NameCaller.SelectedTab = host.TabPage4
                 host.LB_UsedFreeGuess.SelectedIndex = 0
                 ' The Give Another Free Guess button is pressed on TabPage4 with Alice selected,
                 ' which announces the removal and empties the used list.
                 Assert.Contains("Host: Alice has has their Free Guess removed, they may now guess again", Said(Sub() host.Button_GiveAnotherFreeGuess.PerformClick()))
                 Assert.Empty(host.LB_UsedFreeGuess.Items)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheClueMenuRepeatsTheLastClueAndScoreAndClearsPrivateClues()
        Play(Sub(host)
                 GameWith(host, "Alice")
                 Assert.Equal({"Error, No clues have been given out yet"}, Answering(Sub() host.MI_RepeatClue.PerformClick()))
                 host.Button_CallPlayer.PerformClick()
                 ' Calling a player ESPs them a free clue, and Repeat Clue sends the same text
                 ' back to them as "Your Last Clue was".
                 Dim free As String = Chat().Split(CChar(vbLf)).Last(Function(l) l.StartsWith("ESP to Alice: Your free clue is | "))
                 Assert.Equal(free.Replace("Your free clue is | ", "Your Last Clue was ") & vbLf, Said(Sub() host.MI_RepeatClue.PerformClick()))
                 host.Button_DiceRoll2.PerformClick()
                 ' A roll of 2 gives a public clue that is kept as the two parts of LastClue and
                 ' repeated to the room.
                 Dim publicClue As String = Form1.LastClue(0) & " - " & Form1.LastClue(1)
                 Assert.Equal("Host: The Last Clue was " & publicClue & vbLf, Said(Sub() host.MI_RepeatClue.PerformClick()))
                 Assert.Equal({"Error, No scores have been given out yet"}, Answering(Sub() host.MI_RepeatScore.PerformClick()))
                 Answering(Sub() host.Button_CallPlayer.PerformClick())
                 host.Button_CallPlayer.PerformClick()
                 host.Button_DiceRoll6.PerformClick()
                 Guess(host, Unmarked(host))
                 Assert.Equal("Host: " & Form1.LastScore & vbLf, Said(Sub() host.MI_RepeatScore.PerformClick()))
                 ' The checked guess left at least one "private" mark, and Clear Private Clues
                 ' announces itself and removes every one.
                 Assert.Contains("private", Shown(host, 1).SelectMany(Function(r) r))
                 Assert.Equal("Host:  * The Host has cleared all Private Clues * " & vbLf, Said(Sub() host.MI_ClearPrivateClues.PerformClick()))
                 Assert.DoesNotContain("private", Shown(host, 1).SelectMany(Function(r) r))
                 Answering(Sub() host.Button_CallPlayer.PerformClick())
                 host.Button_CallPlayer.PerformClick()
                 host.Button_DiceRoll3.PerformClick()
                 Answering(Sub() host.Button_CallPlayer.PerformClick())
                 host.Button_CallPlayer.PerformClick()
                 host.Button_GiveSuspectClue.PerformClick()
                 ' After a roll of 3 and then the suspect-clue button, Repeat Clue again reports
                 ' that no clues have been given.
                 Assert.Equal({"Error, No clues have been given out yet"}, Answering(Sub() host.MI_RepeatClue.PerformClick()))
             End Sub)
    End Sub
End Class
