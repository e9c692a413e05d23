''' <summary>
''' Drives a live Form1 through Room's Play, FillBoard and StartWith helpers, then checks the chat
''' transcript and the board lists after Say Board. The first test checks that the board goes out
''' one line per row, and that the resend goes by ESP to the selected player only. The second test
''' checks that a bad board is refused and keeps calling disabled, while the good board is accepted.
''' </summary>
Public Class BoardTests
    <Fact>
    Public Sub SayBoardSendsEachRowAndResendsThemToTheSelectedPlayer()
        Play(Sub(host)
                 FillBoard(host, Board)
                 StartWith(host, "Alice", "Bob")
                 Dim lines As String = Said(Sub() host.Button_SayBoard.PerformClick())
                 For c As Integer = 0 To 3
                     Assert.Contains("Host: ñNewboard" & (c + 1) & "::" & String.Join(",", Board(c)) & "," & vbLf, lines)
                     ' Column 1 of each list holds the clue marks, and exactly one entry per row
                     ' is marked "answer" once the board has been said.
                     Assert.Single(Shown(host, 1)(c), "answer")
                 Next
                 Assert.False(host.MI_EditGameBoard.Enabled)
                 host.LB_AllPlayers.SelectedItem = "Bob"
                 lines = Said(Sub() host.MI_ReSendBoard.PerformClick())
                 Assert.Equal(String.Join("", Board.Select(Function(row, c) "ESP to Bob: ñNewboard" & (c + 1) & "::" & String.Join(",", row) & "," & vbLf)), lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub BoardCheckNeedsFourRowsOfSevenWithNoNameInTwoRows()
        Play(Sub(host)
                 StartWith(host, "Alice")
                 Dim shortRow As String()() = Board.Select(Function(row) row.ToArray()).ToArray()
                 ' The first copy has row 2 cut to six names, and the second copy has its last
                 ' weapon renamed to "Plum", which row 0 already holds, so each copy breaks one
                 ' rule.
                 shortRow(2) = shortRow(2).Take(6).ToArray()
                 Dim repeated As String()() = Board.Select(Function(row) row.ToArray()).ToArray()
                 repeated(3)(6) = "Plum"
                 For Each bad In {shortRow, repeated}
                     FillBoard(host, bad)
                     Assert.Equal({"Error, the GameBoard is not valid"}, Answering(Sub() host.Button_SayBoard.PerformClick()))
                     Assert.False(host.Button_CallPlayer.Enabled)
                 Next
                 FillBoard(host, Board)
                 Assert.Empty(Answering(Sub() host.Button_SayBoard.PerformClick()))
                 Assert.True(host.Button_CallPlayer.Enabled)
                 Assert.Equal(4, Shown(host, 1).Sum(Function(row) row.Count(Function(m) m = "answer")))
             End Sub)
    End Sub
End Class
