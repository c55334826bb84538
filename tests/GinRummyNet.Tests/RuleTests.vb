''' <summary>
''' The rules that the game's jobs rest on: scoring, the game's end and North's choices, each run
''' through Table's own routines on a hand laid out by the test.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Card index as Ui.C computes it, Suit * 13 + Value, so each suit takes a block of 13 indexes
    ''' and the value 1 to 13 picks the card within it.
    ''' </summary>
    Private Shared Function C(ByVal Suit As Suits, ByVal Value As Integer) As Integer
        Return Ui.C(Suit, Value)
    End Function

    ''' <summary>
    ''' Deals, then leaves South and North one card each of the given deadwood (none for 0), gives
    ''' the knocker its score so far, marks the knock and scores the hand.
    ''' </summary>
    Private Shared Function Scored(ByVal Knocker As Players, ByVal NorthDead As Integer, ByVal SouthDead As Integer, ByVal KnockerScore As Integer, ParamArray Answers() As String) As Table
        ' South gets one diamond and North one club, so each hand's deadwood is that single card's
        ' count, and an empty hand stands for gin. The king of spades goes face up, so it lies in
        ' neither hand.
        Dim Game = Ui.Dealt(If(SouthDead > 0, {C(Suits.Diamonds, SouthDead)}, {}), If(NorthDead > 0, {C(Suits.Clubs, NorthDead)}, {}), C(Suits.Spades, 13))
        ' Scores and Knocked are arrays indexed by Players; only the knocker's entries are set
        ' here, so the other player keeps what the new game left.
        CType(Ui.Field(Game, "Scores"), Integer())(Knocker) = KnockerScore
        CType(Ui.Field(Game, "Knocked"), Boolean())(Knocker) = True
        ' Queued before scoring, because GetHandScores opens modal dialogs that Ui's timer answers
        ' with these.
        Ui.Answers.AddRange(Answers)
        Ui.CallPrivate(Game, "GetHandScores")
        Return Game
    End Function

    <Theory>
    <InlineData(Players.North, 3, 10, 7, 0)>
    <InlineData(Players.North, 0, 10, 35, 0)>
    <InlineData(Players.North, 5, 5, 0, 25)>
    <InlineData(Players.South, 10, 3, 0, 7)>
    <InlineData(Players.South, 10, 0, 0, 35)>
    <InlineData(Players.South, 5, 5, 25, 0)>
    Public Sub KnockGinAndUndercutScoreAsGetHandScoresStates(ByVal Knocker As Integer, ByVal NorthDead As Integer, ByVal SouthDead As Integer, ByVal NorthScore As Integer, ByVal SouthScore As Integer)
        ' Filled inside Ui.Run's worker thread but checked below, after that thread has ended.
        Dim Scores() As Integer = Nothing, Boxes() As Integer = Nothing
        Ui.Run(Sub()
                   Dim Game = Scored(Knocker, NorthDead, SouthDead, 0, "O.K", "Deal Next Hand", "Not Wanted")
                   Scores = Ui.Field(Game, "Scores")
                   Boxes = Ui.Field(Game, "BoxScore")
                   ' Deal Next Hand starts the second hand, which the round label shows.
                   Assert.Equal("Round 2", Game.LblRndNum.Text)
               End Sub)
        ' With North knocking 3 against 10, North scores 10 - 3 = 7; on gin, the 10 plus a 25
        ' bonus gives 35; at 5 against 5, the knock is undercut and the defender takes 25.
        Assert.Equal({NorthScore, SouthScore}, {Scores(Players.North), Scores(Players.South)})
        ' Whoever scores the hand gets one box of 25; the other box stays at 0.
        Assert.Equal({If(NorthScore > 0, 25, 0), If(SouthScore > 0, 25, 0)}, {Boxes(Players.North), Boxes(Players.South)})
    End Sub

    <Fact>
    Public Sub NorthReachingAHundredAndAheadWinsTheGame()
        ' The game-win count is a saved setting, so it is kept here and written back in Finally,
        ' whatever the result.
        Dim Won = Gin_Rummy_Net.My.Settings.GWN
        Try
            Ui.Run(Sub()
                       ' North's 95 plus 10 - 3 = 7 takes it to 102, past 100 and ahead of South.
                       Dim Game = Scored(Players.North, 3, 10, 95, "O.K", "New Game", "Not Wanted")
                       ' New Game restarts play, so the round label goes back to 1.
                       Assert.Equal("Round 1", Game.LblRndNum.Text)
                       Assert.Equal("North", String.Join(",", Game.North.Items.Cast(Of Object)))
                   End Sub)
            ' Reload drops the in-memory value, so the check below passes only if the win was
            ' saved.
            Gin_Rummy_Net.My.Settings.Reload()
            Assert.Equal(Won + 1, Gin_Rummy_Net.My.Settings.GWN)
            ' 102 points, one box of 25 and the 100 for the game.
            Assert.Contains("has a total score of 227", Ui.Seen.Single(Function(s) s.StartsWith("North wins the game.")))
        Finally
            Gin_Rummy_Net.My.Settings.GWN = Won
            Gin_Rummy_Net.My.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub SouthWinningTheGameAndChoosingExitEndsWithoutAnotherHand()
        Dim Won = Gin_Rummy_Net.My.Settings.GWS
        Try
            Ui.Run(Sub()
                       ' South knocks 3 against 10 and reaches 95 + 7 = 102; Exit Game ends play
                       ' instead of starting a new game.
                       Dim Game = Scored(Players.South, 10, 3, 95, "O.K", "Exit Game", "Exit")
                       Assert.False(Ui.Field(Game, "GameStarted"))
                   End Sub)
            Assert.Equal(Won + 1, Gin_Rummy_Net.My.Settings.GWS)
            ' Skip(1) passes over the Register dialog, and the part before the first colon is each
            ' dialog's title. Only the hand and game results follow, so no further hand is dealt.
            Assert.Equal({"South wins hand 1", "South wins the game."}, Ui.Seen.Skip(1).Select(Function(s) s.Split(":"c)(0)))
        Finally
            Gin_Rummy_Net.My.Settings.GWS = Won
            Gin_Rummy_Net.My.Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub NorthWantsTheDiscardBesideASuitCardOrMatchingAPair()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt()
                   Dim North = {C(Suits.Clubs, 2), C(Suits.Spades, 8), C(Suits.Hearts, 8), C(Suits.Diamonds, 13)}
                   For Each Discard In {C(Suits.Clubs, 3), C(Suits.Diamonds, 8), C(Suits.Spades, 3)}
                       ' Laid out afresh for each discard, so each check starts from the same
                       ' hands.
                       Ui.Arrange(Game, {}, North, Discard)
                       Dim Wanted As Boolean = Ui.CallPrivate(Game, "CheckWantDiscardNorth")
                       ' The 3 of clubs sits beside the 2 of clubs, and the 8 of diamonds matches
                       ' the pair of 8s; the 3 of spades does neither, so it alone is refused.
                       Assert.Equal(Discard <> C(Suits.Spades, 3), Wanted)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub NorthKeepsRunsAndPrialsAndThrowsItsHighestFreeCardWithoutKnockingOverTen()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt()
                   ' A run of clubs, three 9s, and K, Q (just taken), 4, 2 and A free: 19 left after the K.
                   Dim Taken = C(Suits.Hearts, 12)
                   Ui.Arrange(Game, {}, {C(Suits.Clubs, 5), C(Suits.Clubs, 6), C(Suits.Clubs, 7), C(Suits.Diamonds, 9), C(Suits.Hearts, 9), C(Suits.Spades, 9), C(Suits.Diamonds, 13), Taken, C(Suits.Hearts, 4), C(Suits.Diamonds, 2), C(Suits.Spades, 1)}, C(Suits.Clubs, 13))
                   ' Marks the queen as the card North has just taken, so of North's two ten-point
                   ' free cards the king is the one expected to go.
                   CType(Ui.Field(Game, "DiscardTaken"), Integer())(Players.North) = Taken
                   Ui.CallPrivate(Game, "GetDeadWoodCount")
                   Assert.Equal(Where.Discard, Cards(C(Suits.Diamonds, 13)).Position)
                   ' Eleven cards less the one discard.
                   Assert.Equal(10, Ui.Held(Where.NorthPos).Length)
                   ' Deadwood stays above ten after the discard, so North does not knock.
                   Assert.False(CType(Ui.Field(Game, "Knocked"), Boolean())(Players.North))
                   ' The turn passes to South.
                   Assert.True(Ui.Field(Game, "PlayerTurn"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CardsAreLaidOffAtBothEndsOfARun()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt()
                   ' North lays 5, 6, 7 of hearts; South's 4 and then 8 of hearts go onto them.
                   Ui.Arrange(Game, {C(Suits.Hearts, 4), C(Suits.Hearts, 8), C(Suits.Spades, 13)}, {C(Suits.Hearts, 5), C(Suits.Hearts, 6), C(Suits.Hearts, 7), C(Suits.Clubs, 2)}, C(Suits.Spades, 1))
                   Ui.Answers.AddRange({"Right", "O.K", "Exit"})
                   Ui.CallPrivate(Game, "MakeMeldsG")
                   ' Both hearts have left South's hand, so the 4 went onto the low end of the run
                   ' and the 8 onto the high end.
                   Assert.Equal({C(Suits.Spades, 13)}, Ui.Held(Where.SouthPos))
               End Sub)
    End Sub

End Class
