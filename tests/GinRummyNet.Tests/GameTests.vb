''' <summary>
''' The game's jobs, played through Table as the program makes it: North deals the first hand of a
''' table, so South plays first, and each test then lays the cards out as it needs them.
''' </summary>
Public Class GameTests

    ' South: A, 3, 6 and 8 of diamonds, 5 and 9 of clubs, 2 and 7 of hearts, 4 and J of spades.
    Shared ReadOnly SouthJunk() As Integer = {C(Suits.Diamonds, 1), C(Suits.Diamonds, 3), C(Suits.Diamonds, 6), C(Suits.Diamonds, 8), C(Suits.Clubs, 5), C(Suits.Clubs, 9), C(Suits.Hearts, 2), C(Suits.Hearts, 7), C(Suits.Spades, 4), C(Suits.Spades, 11)}
    ' North: no pair and no neighbours, far too much deadwood to knock after one draw.
    Shared ReadOnly NorthJunk() As Integer = {C(Suits.Spades, 13), C(Suits.Hearts, 12), C(Suits.Diamonds, 11), C(Suits.Clubs, 10), C(Suits.Spades, 8), C(Suits.Hearts, 6), C(Suits.Diamonds, 4), C(Suits.Clubs, 2), C(Suits.Clubs, 7), C(Suits.Hearts, 9)}

    Private Shared Function C(ByVal Suit As Suits, ByVal Value As Integer) As Integer
        Return Ui.C(Suit, Value)
    End Function

    Private Shared Function Items(ByVal List As ListBox) As String
        Return String.Join(",", List.Items.Cast(Of Object))
    End Function

    <Fact>
    Public Sub NewGameDealsAHandAndAsksFirstDuringAGame()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt()
                   Assert.Equal("Round 1", Game.LblRndNum.Text)
                   Assert.Equal({10, 10, 1, 31}, {Ui.Held(Where.SouthPos).Length, Ui.Held(Where.NorthPos).Length, Ui.Held(Where.Discard).Length, Ui.Held(Where.Deck).Length})
                   Assert.Equal(31, Ui.Field(Game, "NumStock"))
                   Dim Hand = Ui.Held(Where.SouthPos)
                   Ui.Answers.Add("No")
                   Game.NewGameToolStripMenuItem.PerformClick()
                   Assert.Equal(Hand, Ui.Held(Where.SouthPos))
                   Ui.Answers.AddRange({"Yes", "Not Wanted"})
                   Game.NewGameToolStripMenuItem.PerformClick()
                   Assert.Equal("Round 1", Game.LblRndNum.Text)
                   Assert.Equal(Players.South, Ui.Field(Game, "WhoDeals"))
                   Assert.Equal(10, Ui.Held(Where.NorthPos).Length)
               End Sub)
        Assert.Equal(2, Ui.Seen.Where(Function(s) s.StartsWith("Abandon current game?")).Count())
    End Sub

    <Fact>
    Public Sub SouthDrawsFromTheDiscardPileAndLaterFromTheStock()
        Ui.Run(Sub()
                   Dim Upcard = C(Suits.Clubs, 12)
                   Dim Game = Ui.Dealt(SouthJunk, NorthJunk, Upcard)
                   Ui.ClickCard(SouthJunk(0), MouseButtons.Left)
                   Assert.EndsWith("you must take Stock or Discard card first.", Game.TSLbl.Text)
                   Ui.ClickCard(Upcard, MouseButtons.Left)
                   Assert.Equal(11, Ui.Held(Where.SouthPos).Length)
                   Assert.Equal(Where.SouthPos, Cards(Upcard).Position)
                   ' South discards; North draws from the stock and discards.
                   Ui.ClickCard(SouthJunk(0), MouseButtons.Right)
                   Assert.Equal(10, Ui.Held(Where.NorthPos).Length)
                   Assert.Equal(30, Ui.Held(Where.Deck).Length)
                   Assert.Equal("In Stock 30", Game.LblCardsLeft.Text)
                   Ui.ClickCard(Ui.Held(Where.Deck)(0), MouseButtons.Left)
                   Assert.Equal(11, Ui.Held(Where.SouthPos).Length)
                   Assert.Equal(29, Ui.Held(Where.Deck).Length)
                   Assert.Equal("In Stock 29", Game.LblCardsLeft.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PassingTheUpcardLetsNorthTakeItAndPlayFirst()
        Ui.Run(Sub()
                   ' North holds the two of clubs, so it wants the three.
                   Dim Upcard = C(Suits.Clubs, 3)
                   Dim Game = Ui.Dealt(SouthJunk, NorthJunk, Upcard)
                   Ui.Answers.Add("Right")
                   Ui.ClickCard(Ui.Held(Where.Deck)(0), MouseButtons.Left)
                   Assert.Equal(Where.NorthPos, Cards(Upcard).Position)
                   Assert.Equal(Where.Discard, Cards(C(Suits.Spades, 13)).Position)
                   Assert.Equal({10, 10}, {Ui.Held(Where.SouthPos).Length, Ui.Held(Where.NorthPos).Length})
                   Assert.EndsWith("please take Discard or a Stock card by left clicking on one you want.", Game.TSLbl.Text)
               End Sub)
        Assert.StartsWith("North wants Discard card.", Ui.Seen.Last())
    End Sub

    <Fact>
    Public Sub SouthDiscardsWithARightClickButNotTheCardJustTaken()
        Ui.Run(Sub()
                   Dim Upcard = C(Suits.Clubs, 12)
                   Dim Game = Ui.Dealt(SouthJunk, NorthJunk, Upcard)
                   Ui.ClickCard(Upcard, MouseButtons.Left)
                   Ui.Answers.Add("Right")
                   Ui.ClickCard(Upcard, MouseButtons.Right)
                   Assert.Equal(Where.SouthPos, Cards(Upcard).Position)
                   Ui.ClickCard(SouthJunk(9), MouseButtons.Right)
                   Assert.NotEqual(Where.SouthPos, Cards(SouthJunk(9)).Position)
                   Assert.Equal({10, 10}, {Ui.Held(Where.SouthPos).Length, Ui.Held(Where.NorthPos).Length})
                   Assert.Equal(Where.Discard, Cards(CInt(Ui.Field(Game, "DiscardCard"))).Position)
                   Assert.DoesNotContain(CInt(Ui.Field(Game, "DiscardCard")), SouthJunk)
               End Sub)
        Assert.StartsWith("Card may not be discarded.", Ui.Seen.Single(Function(s) Not s.StartsWith("Register")))
    End Sub

    <Fact>
    Public Sub SortSameAndSortSuitsLayTheHandOut()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt(SouthJunk, NorthJunk, C(Suits.Clubs, 12))
                   Game.CmdSortSame.PerformClick()
                   Dim ByPlace = SouthJunk.OrderBy(Function(i) Cds(i).Left).ToArray()
                   Assert.Equal(SouthJunk.OrderBy(Function(i) Cards(i).Value).Select(Function(i) Cards(i).Value), ByPlace.Select(Function(i) Cards(i).Value))
                   Game.CmdSortSuits.PerformClick()
                   Assert.Equal(SouthJunk.OrderBy(Function(i) i), SouthJunk.OrderBy(Function(i) Cds(i).Left))
               End Sub)
    End Sub

    ' South: 7s of diamonds, clubs and hearts; 2, 3, 4 of spades; 9, 10, J of hearts; A of diamonds.
    Shared ReadOnly SouthMelds() As Integer = {C(Suits.Diamonds, 7), C(Suits.Clubs, 7), C(Suits.Hearts, 7), C(Suits.Spades, 2), C(Suits.Spades, 3), C(Suits.Spades, 4), C(Suits.Hearts, 9), C(Suits.Hearts, 10), C(Suits.Hearts, 11), C(Suits.Diamonds, 1)}
    ' North: 7 and 5 of spades and Q of hearts fit South's melds; the rest is 63 of deadwood.
    Shared ReadOnly NorthFits() As Integer = {C(Suits.Spades, 7), C(Suits.Spades, 5), C(Suits.Hearts, 12), C(Suits.Diamonds, 13), C(Suits.Clubs, 11), C(Suits.Diamonds, 9), C(Suits.Clubs, 3), C(Suits.Hearts, 5), C(Suits.Spades, 10), C(Suits.Diamonds, 12)}

    Private Shared Sub Meld(ByVal Game As Table, ByVal Label As Label, ParamArray Indexes() As Integer)
        For Each i In Indexes
            Ui.ClickCard(i, MouseButtons.Left)
            Ui.Click(Label, EventArgs.Empty)
        Next
    End Sub

    <Fact>
    Public Sub SouthKnocksMeldsAndIsScoredOnce()
        Ui.Run(Sub()
                   ' The king of clubs is not wanted by North, so South draws from the stock.
                   Dim Game = Ui.Dealt(SouthMelds, NorthFits, C(Suits.Clubs, 13))
                   Ui.ClickCard(Ui.Held(Where.Deck)(0), MouseButtons.Left)
                   Dim Drawn = Ui.Held(Where.SouthPos).Except(SouthMelds).Single()
                   Game.CmdKnock.PerformClick()
                   Meld(Game, Game.LblMeld1, SouthMelds(0), SouthMelds(1), SouthMelds(2))
                   Meld(Game, Game.LblMeld2, SouthMelds(3), SouthMelds(4), SouthMelds(5))
                   Meld(Game, Game.LblMeld3, SouthMelds(6), SouthMelds(7), SouthMelds(8))
                   Assert.Equal({SouthMelds(9), Drawn}.OrderBy(Function(i) i), Ui.Held(Where.SouthPos))
                   Ui.Answers.AddRange({"O.K", "Exit"})
                   Ui.ClickCard(Drawn, MouseButtons.Right)
                   ' North laid off its 7 and 5 of spades and Q of hearts: 63 against South's 1.
                   Assert.All(NorthFits.Take(3), Sub(i) Assert.Equal(Where.InMeld, Cards(i).Position))
                   Assert.Equal("Rnd,1", Items(Game.Rnd))
                   Assert.Equal("South,62", Items(Game.South))
                   Assert.Equal("62", Items(Game.TotS))
               End Sub)
        Assert.Single(Ui.Seen, Function(s) s.StartsWith("South wins hand 1"))
        Assert.Single(Ui.Seen, Function(s) s.StartsWith("Play next hand or Exit"))
    End Sub

    <Fact>
    Public Sub SouthsMeldsTakeOnlyCardsThatFitAndComeBackWhenTooMuchIsLeft()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt(SouthMelds, NorthFits, C(Suits.Clubs, 13))
                   Ui.ClickCard(C(Suits.Clubs, 13), MouseButtons.Left)
                   Game.CmdKnock.PerformClick()
                   ' The ace of diamonds fits neither the 7 nor the spade run.
                   Ui.Answers.AddRange({"Try Again!", "Carry On", "Right"})
                   Meld(Game, Game.LblMeld1, SouthMelds(0), SouthMelds(9))
                   Assert.Equal(Where.SouthPos, Cards(SouthMelds(9)).Position)
                   Assert.Equal(480, Cds(SouthMelds(9)).Top)
                   ' A second meld may not start while the first is open.
                   Meld(Game, Game.LblMeld2, SouthMelds(3))
                   Assert.Equal(Where.SouthPos, Cards(SouthMelds(3)).Position)
                   Meld(Game, Game.LblMeld1, SouthMelds(1), SouthMelds(2))
                   Meld(Game, Game.LblMeld2, SouthMelds(3), SouthMelds(4), SouthMelds(5), SouthMelds(9))
                   Assert.Equal(Where.SouthPos, Cards(SouthMelds(9)).Position)
                   Game.CmdTakeBack.PerformClick()
                   Assert.Equal(11, Ui.Held(Where.SouthPos).Length)
                   Assert.False(Melds(1).Started)
                   ' Knocked again with only the set laid, 3 + 4 + 9 + 10 + J + A is left after the discard.
                   Game.CmdKnock.PerformClick()
                   Meld(Game, Game.LblMeld1, SouthMelds(0), SouthMelds(1), SouthMelds(2))
                   Ui.Answers.Add("O.K")
                   Ui.ClickCard(C(Suits.Diamonds, 1), MouseButtons.Right)
                   Assert.Equal(11, Ui.Held(Where.SouthPos).Length)
                   Assert.False(CType(Ui.Field(Game, "Knocked"), Boolean())(Players.South))
                   ' With all else melded and the K of clubs alone in a fourth meld, the cards come back too.
                   Game.CmdKnock.PerformClick()
                   Meld(Game, Game.LblMeld1, SouthMelds(0), SouthMelds(1), SouthMelds(2))
                   Meld(Game, Game.LblMeld2, SouthMelds(3), SouthMelds(4), SouthMelds(5))
                   Meld(Game, Game.LblMeld3, SouthMelds(6), SouthMelds(7), SouthMelds(8))
                   Meld(Game, Game.LblMeld4, C(Suits.Clubs, 13))
                   Ui.Answers.Add("O.K")
                   Ui.ClickCard(C(Suits.Diamonds, 1), MouseButtons.Right)
                   Assert.Equal(11, Ui.Held(Where.SouthPos).Length)
               End Sub)
        Assert.Equal({"Try Again", "Unfinished Meld", "Card Not Meld Here", "Cards in hand value over 10.", "Cards in hand value over 10."}, Ui.Seen.Skip(1).Select(Function(s) s.Split(":"c)(0)))
        Assert.Contains("You have an unfinished Meld", Ui.Seen.Last())
    End Sub

    <Fact>
    Public Sub ARunsThirdCardMustBeOfItsSuit()
        Ui.Run(Sub()
                   ' Q and K of diamonds, then the ace of clubs, whose index follows the king's.
                   Dim Game = Ui.Dealt({C(Suits.Diamonds, 12), C(Suits.Diamonds, 13), C(Suits.Clubs, 1)}.Concat(SouthJunk.Take(7)).ToArray(), NorthJunk, C(Suits.Clubs, 13))
                   Ui.ClickCard(C(Suits.Clubs, 13), MouseButtons.Left)
                   Game.CmdKnock.PerformClick()
                   Ui.Answers.Add("Carry On!")
                   Meld(Game, Game.LblMeld1, C(Suits.Diamonds, 12), C(Suits.Diamonds, 13), C(Suits.Clubs, 1))
                   Assert.Equal(Where.SouthPos, Cards(C(Suits.Clubs, 1)).Position)
                   Assert.False(Melds(1).Finished)
               End Sub)
        Assert.StartsWith("Card will not meld here.", Ui.Seen.Last())
    End Sub

    ' North: 5, 6, 7 of clubs; Q of diamonds, clubs and hearts; 2, 3, 4 of hearts; A of spades.
    Shared ReadOnly NorthMelds() As Integer = {C(Suits.Clubs, 5), C(Suits.Clubs, 6), C(Suits.Clubs, 7), C(Suits.Diamonds, 12), C(Suits.Clubs, 12), C(Suits.Hearts, 12), C(Suits.Hearts, 2), C(Suits.Hearts, 3), C(Suits.Hearts, 4), C(Suits.Spades, 1)}
    ' South: 2 of spades to throw, 8 of clubs and Q of spades to lay off, 66 of deadwood besides.
    Shared ReadOnly SouthLaysOff() As Integer = {C(Suits.Spades, 2), C(Suits.Clubs, 8), C(Suits.Spades, 12), C(Suits.Diamonds, 13), C(Suits.Hearts, 13), C(Suits.Diamonds, 11), C(Suits.Diamonds, 9), C(Suits.Spades, 10), C(Suits.Diamonds, 6), C(Suits.Diamonds, 4)}

    <Fact>
    Public Sub NorthTakesTheDiscardKnocksAndSouthLaysOff()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt(SouthLaysOff, NorthMelds, C(Suits.Spades, 9))
                   Ui.ClickCard(C(Suits.Spades, 9), MouseButtons.Left)
                   Ui.Answers.AddRange({"Right", "Right", "O.K", "Exit"})
                   ' North takes the 2 of spades beside its ace, throws the ace and knocks with 2.
                   Ui.ClickCard(SouthLaysOff(0), MouseButtons.Right)
                   Assert.Equal(Where.Discard, Cards(C(Suits.Spades, 1)).Position)
                   Assert.All(NorthMelds.Take(9), Sub(i) Assert.Equal(Where.InMeld, Cards(i).Position))
                   Assert.Equal({C(Suits.Spades, 2)}, Ui.Held(Where.NorthPos))
                   Assert.Equal(Where.InMeld, Cards(C(Suits.Clubs, 8)).Position)
                   Assert.Equal(Where.InMeld, Cards(C(Suits.Spades, 12)).Position)
                   ' South has 9 + 13 + 13 + 11 + 9 + 10 + 6 + 4 = 75 left.
                   Assert.Equal("North,73", Items(Game.North))
                   Assert.Equal("73", Items(Game.TotN))
               End Sub)
        Assert.Equal({"North is Knocking", "Cards will be layed off.", "North wins hand 1", "Play next hand or Exit"}, Ui.Seen.Skip(1).Select(Function(s) s.Split(":"c)(0)))
    End Sub

    <Fact>
    Public Sub NorthWithAllElevenCardsInMeldsThrowsTheTopOrBottomOfARunAndGoesGin()
        ' North's ten cards, the card South throws for North to take, the card North throws and the
        ' score: Gin's 25 and South's deadwood.
        Dim Cases = {
            ({C(Suits.Clubs, 2), C(Suits.Clubs, 3), C(Suits.Clubs, 4), C(Suits.Hearts, 5), C(Suits.Diamonds, 5), C(Suits.Spades, 5), C(Suits.Spades, 7), C(Suits.Spades, 8), C(Suits.Spades, 10), C(Suits.Spades, 11)},
             C(Suits.Spades, 9), C(Suits.Spades, 11), "North,97"),
            ({C(Suits.Spades, 3), C(Suits.Spades, 4), C(Suits.Spades, 5), C(Suits.Spades, 6), C(Suits.Hearts, 8), C(Suits.Diamonds, 8), C(Suits.Clubs, 8), C(Suits.Clubs, 10), C(Suits.Diamonds, 10), C(Suits.Hearts, 10)},
             C(Suits.Spades, 7), C(Suits.Spades, 3), "North,96")}
        ' 1. The 9 of spades fills 7 to J of spades, so North throws the J. South: 13 + 12 + 1 + 3 + 6 + 8 + 5 + 9 + 2 + 13.
        ' 2. The 7 of spades is the new top of 3 to 7 of spades, so North throws the 3. South: 13 + 12 + 1 + 3 + 6 + 5 + 9 + 2 + 7 + 13.
        For Each Hand In Cases
            Ui.Run(Sub()
                       Dim South = {Hand.Item2, C(Suits.Hearts, 13), C(Suits.Diamonds, 12)}.Concat(SouthJunk.Except(Hand.Item1).Take(7)).ToArray()
                       Dim Game = Ui.Dealt(South, Hand.Item1, C(Suits.Clubs, 13))
                       Ui.ClickCard(C(Suits.Clubs, 13), MouseButtons.Left)
                       Ui.Answers.AddRange({"Right", "Right", "O.K", "Exit"})
                       Ui.ClickCard(Hand.Item2, MouseButtons.Right)
                       Assert.Equal(Where.Discard, Cards(Hand.Item3).Position)
                       Assert.Empty(Ui.Held(Where.NorthPos))
                       Assert.Equal(Hand.Item4, Items(Game.North))
                   End Sub)
            Assert.Equal({"North is Knocking", "No Cards may be layed off.", "North wins hand 1", "Play next hand or Exit"}, Ui.Seen.Skip(1).Select(Function(s) s.Split(":"c)(0)))
        Next
    End Sub

    <Fact>
    Public Sub AHandWithTwoCardsLeftInTheStockIsDealtAgain()
        Ui.Run(Sub()
                   Dim Game = Ui.Dealt(SouthJunk, NorthJunk, C(Suits.Clubs, 13))
                   ' Leave three cards in the stock: the rest lie on the discard pile.
                   For Each i In Ui.Held(Where.Deck).Skip(3)
                       Cards(i).Position = Where.Discard
                   Next
                   Ui.SetField(Game, "NumStock", 3)
                   Ui.ClickCard(Ui.Held(Where.Deck)(0), MouseButtons.Left)
                   Ui.Answers.AddRange({"O.K", "Not Wanted"})
                   Ui.ClickCard(SouthJunk(0), MouseButtons.Right)
                   Assert.Equal("Round 1", Game.LblRndNum.Text)
                   Assert.Equal(Players.South, Ui.Field(Game, "WhoDeals"))
                   Assert.Equal(10, Ui.Held(Where.SouthPos).Length)
               End Sub)
        Assert.StartsWith("Draw declared", Ui.Seen(1))
    End Sub

End Class
