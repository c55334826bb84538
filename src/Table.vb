''' <summary>
''' Runs a two-player Gin Rummy table on a Windows form, where South is the person clicking cards
''' and North is played by the code. Each of the 52 cards has its state in the shared Cards array
''' (Position, Value, Suit, meld flags) and its on-screen PictureBox in Cds, both indexed 1 to 52 in
''' blocks of 13 for diamonds, clubs, hearts and spades, Ace to King. A deal runs ClearNewDeal and
''' DealCards, after which turns alternate: South plays through card_click and MoveCardToDiscard,
''' North through PlayNorth and GetDeadWoodCount, and each discard hands control to the other side.
''' A knock moves play to meld building, through the six meld labels for South or MakeMeldsG for
''' North, then to laying off and GetHandScores, which scores the hand and either ends the game at
''' 100 points or deals again. Form-level flags such as PlayerTurn, CardTakenP, DiscardedP,
''' FirstTime, HandWon and Knocked decide which clicks and routines are acted on at any moment.
''' </summary>
Public Class Table

    ''' <summary>
    ''' Index of the South card currently raised and waiting for a meld label click; 0 means no card
    ''' is chosen. MakingMeld, CheckCanAddToMeld and BackYouGo all set it back to 0 once the card is
    ''' placed or returned.
    ''' </summary>
    Dim CardToMeld As Integer
    ''' <summary>
    ''' True from the end of a deal until the first decision about the upturned discard is made;
    ''' both card_click and PlayNorth take their first-turn branches only while it is set.
    ''' </summary>
    Dim FirstTime As Boolean
    ''' <summary>
    ''' Set by DealCards and cleared when a game is won or abandoned; ClearNewDeal wipes the score
    ''' columns, totals and round counter only while this is False.
    ''' </summary>
    Dim GameStarted As Boolean
    ''' <summary>
    ''' Meld slot 1 to 6 last chosen, either by a meld label click or by North's meld builders.
    ''' MakingMeld marks the card with this slot, so every label handler sets it before calling
    ''' GeneralRoutine.
    ''' </summary>
    Dim MeldNum As Integer
    ''' <summary>
    ''' Count of cards still in the stock. It starts at 52 and drops by one for each card dealt,
    ''' turned up or drawn, so after a deal of 20 cards and one upturned card it reads 31.
    ''' </summary>
    Dim NumStock As Integer
    ''' <summary>
    ''' Round counter written to the score column; a drawn hand lowers it by one before redealing so
    ''' that the next round reuses the same number.
    ''' </summary>
    Dim RndNumber As Integer
    ''' <summary>
    ''' Chooses how SortSouth lays out the hand: True keeps card index order, which groups by suit,
    ''' and False groups by Value from Ace to King.
    ''' </summary>
    Dim SortSuits As Boolean
    ''' <summary>
    ''' Flipped at the start of every deal. Table_Load starts it at South, so the first DealCards
    ''' makes North the dealer and lets South play first.
    ''' </summary>
    Dim WhoDeals As Players
    'Local Form Vars
    Dim BoxScore(2) As Integer
    Dim BottomCardMeld(6) As Integer
    ''' <summary>
    ''' True once South has drawn from the stock or the discard pile this turn; PlayPlayer clears
    ''' it, and card_click refuses melding or discarding until it is set.
    ''' </summary>
    Dim CardTakenP As Boolean
    ''' <summary>
    ''' Sum of Values left in each hand, indexed by Players. GetHandScores and PlayPlayer rebuild it
    ''' from zero, while MoveCardToDiscard adds South's hand onto it after a South knock.
    ''' </summary>
    Dim DeadWoodCount(2) As Integer
    ''' <summary>
    ''' Index of the card each player took from the discard pile this turn, 0 for none. It stops
    ''' South throwing that same card back and steers North's first-turn branch and its choice of
    ''' discard.
    ''' </summary>
    Dim DiscardTaken(2) As Integer
    ''' <summary>
    ''' Index of the card on top of the discard pile, set when the deal turns a card up and again by
    ''' every discard.
    ''' </summary>
    Dim DiscardCard As Integer
    ''' <summary>
    ''' True once South has discarded this turn; card_click ignores all further clicks until
    ''' PlayPlayer clears it at the start of South's next turn.
    ''' </summary>
    Dim DiscardedP As Boolean
    ''' <summary>
    ''' Pair, Prial and Fours are indexed by rank Ace to King; CheckHandSets sets at most one of
    ''' them for each rank, for a rank held two, three or four times outside runs.
    ''' </summary>
    Dim Fours(13) As Boolean
    ''' <summary>
    ''' Set when a hand is scored or a game is abandoned; PlayNorth and PlayPlayer return at once
    ''' while it is True, which stops turns passing after the hand is over.
    ''' </summary>
    Dim HandWon As Boolean
    ''' <summary>
    ''' Per player, True once that player has knocked; it decides whether South's left clicks pick
    ''' cards for melds, whether a discard ends the hand and whether South must lay off.
    ''' </summary>
    Dim Knocked(2) As Boolean
    ''' <summary>
    ''' True while South may act. North's discard sets it and South's ordinary discard clears it
    ''' just before North plays, so meld labels and card clicks are ignored during North's turn.
    ''' </summary>
    Dim PlayerTurn As Boolean
    Dim Pair(13) As Boolean
    Dim Prial(13) As Boolean
    ''' <summary>
    ''' Hand points per player. A player with 100 or more who also leads ends the game; BoxScore
    ''' gains 25 per hand won and is added in only for the final totals.
    ''' </summary>
    Dim Scores(2) As Integer
    Dim TopCardMeld(6) As Integer


    'Set up painting for customised form and give image to controls

    'Setting up cards

    'Making new cards - done once to Sub called when tables form loads.
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Paints the whole client area with a BurlyWood to DarkGoldenrod gradient along the vector
        ' from (0,0) to (Width,23), then the dark green playing table as a 324 by 300 rectangle at
        ' (110,120). The brush is disposed here because it is created on every paint.
        Dim g As Graphics = e.Graphics
        Dim linearbrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
           New Point(0, 0), New Point(Me.Width, 23), _
           Color.BurlyWood, Color.DarkGoldenrod)
        g.FillRectangle(linearbrush, Me.ClientRectangle)
        linearbrush.Dispose()
        e.Graphics.FillRectangle(Brushes.DarkGreen, 110, 120, 324, 300)
    End Sub
    ''' <summary>
    ''' Attaches each card's face image to Cards(i).Img: 1 to 13 are diamonds Ace to King, 14 to 26
    ''' clubs, 27 to 39 hearts and 40 to 52 spades. This ordering is what lets the run checks treat
    ''' neighbouring indices in one suit as neighbouring ranks. The PictureBoxes keep the card back
    ''' until a face is needed.
    ''' </summary>
    Public Sub GivingImage()
        'Give images
        Cards(1).Img = My.Resources.DA
        Cards(2).Img = My.Resources.D2
        Cards(3).Img = My.Resources.D3
        Cards(4).Img = My.Resources.D4
        Cards(5).Img = My.Resources.D5
        Cards(6).Img = My.Resources.D6
        Cards(7).Img = My.Resources.D7
        Cards(8).Img = My.Resources.D8
        Cards(9).Img = My.Resources.D9
        Cards(10).Img = My.Resources.D10
        Cards(11).Img = My.Resources.DJ
        Cards(12).Img = My.Resources.DQ
        Cards(13).Img = My.Resources.DK

        Cards(14).Img = My.Resources.CA
        Cards(15).Img = My.Resources.C2
        Cards(16).Img = My.Resources.C3
        Cards(17).Img = My.Resources.C4
        Cards(18).Img = My.Resources.C5
        Cards(19).Img = My.Resources.C6
        Cards(20).Img = My.Resources.C7
        Cards(21).Img = My.Resources.C8
        Cards(22).Img = My.Resources.C9
        Cards(23).Img = My.Resources.C10
        Cards(24).Img = My.Resources.CJ
        Cards(25).Img = My.Resources.CQ
        Cards(26).Img = My.Resources.CK

        Cards(27).Img = My.Resources.HA
        Cards(28).Img = My.Resources.H2
        Cards(29).Img = My.Resources.H3
        Cards(30).Img = My.Resources.H4
        Cards(31).Img = My.Resources.H5
        Cards(32).Img = My.Resources.H6
        Cards(33).Img = My.Resources.H7
        Cards(34).Img = My.Resources.H8
        Cards(35).Img = My.Resources.H9
        Cards(36).Img = My.Resources.H10
        Cards(37).Img = My.Resources.HJ
        Cards(38).Img = My.Resources.HQ
        Cards(39).Img = My.Resources.HK

        Cards(40).Img = My.Resources.SA
        Cards(41).Img = My.Resources.S2
        Cards(42).Img = My.Resources.S3
        Cards(43).Img = My.Resources.S4
        Cards(44).Img = My.Resources.S5
        Cards(45).Img = My.Resources.S6
        Cards(46).Img = My.Resources.S7
        Cards(47).Img = My.Resources.S8
        Cards(48).Img = My.Resources.S9
        Cards(49).Img = My.Resources.S10
        Cards(50).Img = My.Resources.SJ
        Cards(51).Img = My.Resources.SQ
        Cards(52).Img = My.Resources.SK
    End Sub
    ''' <summary>
    ''' Creates the 52 PictureBoxes once, when the form loads. Each box is stored in Cds at its card
    ''' index and tagged with that index, so a click can be mapped back to Cards. All cards start in
    ''' the deck pile, and GivingImage then fills in the face images.
    ''' </summary>
    Public Sub MakingCards()
        Dim X As Integer
        Dim Y As Integer
        Dim i As Short
        ' X and Y are Integers, so the 0.75 steps below are rounded: 300 - 0.75 gives 299.25,
        ' stored as 299, and 200 + 0.75 gives 200.75, stored as 201. Each card therefore sits one
        ' pixel left of and one pixel below the card before it.
        X = 300
        Y = 200
        For i = 1 To 52
            Card = New PictureBox
            Card.Image = My.Resources.Back3
            Card.BorderStyle = BorderStyle.None
            Card.Padding = New Padding(1, 1, 1, 1)
            Card.BackColor = Color.Black
            Card.SizeMode = PictureBoxSizeMode.AutoSize
            Card.Size = New System.Drawing.Size(54, 72)
            ' card_click reads this tag to learn which of the 52 cards was clicked.
            Card.Tag = i
            Card.Parent = Me
            ' Every card routes to card_click, which reads e.Button to tell a left click (take or
            ' select) from a right click (discard).
            AddHandler Card.Click, AddressOf card_click
            Cds(i) = Card
            Cds(i).Visible = True
            Cds(i).Location = New Point(X, Y)
            X = X - 0.75
            Y = Y + 0.75
            Cards(i).Position = Where.Deck
        Next
        ' Runs after the loop because it only fills Cards(i).Img; the boxes keep showing the back
        ' image.
        GivingImage()
    End Sub

    'Setting up menu item commands

    'Help sub forms 
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub
    Private Sub ViewStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewStatisticsToolStripMenuItem.Click
        ' Shows the games-won counts kept in the settings, GWS for South and GWN for North, under
        ' the names also stored there.
        Result = MBox(My.Settings.Sname & " you have won " & My.Settings.GWS & " games and " & My.Settings.Nname & " has won " & My.Settings.GWN & " games", "O.K", "", "", 2, "Statistics of games won.")
    End Sub
    Private Sub ClearStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearStatisticsToolStripMenuItem.Click
        ' Message = 0 is treated as the first button, here "Yes Please"; only then are both
        ' counters zeroed and the settings saved.
        Result = MBox(My.Settings.Sname & " are you sure you want to delete all current games won statistics?", "Yes Please", "Ooops No", "", 1, "Really delete all stats.?")
        If Message = 0 Then
            My.Settings.GWS = 0
            My.Settings.GWN = 0
            My.Settings.Save()
        End If
    End Sub
    Private Sub CmdTakeBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdTakeBack.Click
        TakeBackP()
    End Sub
    Private Sub CmdKnock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdKnock.Click
        ' Knock runs first; setting Knocked(South) then makes card_click treat left clicks on hand
        ' cards as picks for melding.
        Knock()
        Knocked(Players.South) = True
        TSLbl.Text = My.Settings.Sname & " click label above cards on green table to make melds then right click a card to discard."
        ' The Knock button is hidden so South cannot knock twice, and Take Back is offered so
        ' melds can be undone through TakeBackP.
        CmdKnock.Visible = False
        CmdTakeBack.Visible = True
    End Sub
    Private Sub CmdSortSame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSortSame.Click
        ' SortSuits chooses the layout SortSouth uses; False groups the hand by Value.
        SortSuits = False
        SortSouth()
    End Sub
    Private Sub CmdSortSuits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSortSuits.Click
        ' True lays the hand out in index order, which keeps each suit together.
        SortSuits = True
        SortSouth()
    End Sub
    Private Sub Table_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An unregistered copy shows the registration dialog modally before anything else is set
        ' up.
        If My.Settings.Registered = False Then Register.ShowDialog()
        ' MakingCards has to come first, since it creates the PictureBoxes in Cds that every later
        ' layout routine moves.
        MakingCards()
        SetUpCards()
        ' Each score column starts with a header entry; ClearNewDeal rebuilds these same headers
        ' at the start of every new game.
        Rnd.Items.Add("Rnd")
        North.Items.Add("North")
        South.Items.Add("South")
        TotN.Items.Add("Total")
        TotS.Items.Add("Total")
        LblNameN.Text = My.Settings.Nname
        LblNameS.Text = My.Settings.Sname
        ' The options form's radio buttons are set to match the saved settings before that form is
        ' ever shown.
        If My.Settings.AnimOn = True Then
            OptionsForm.RBAniOn.Checked = True
            OptionsForm.RBAniOff.Checked = False
        Else
            OptionsForm.RBAniOff.Checked = True
            OptionsForm.RBAniOn.Checked = False
        End If
        If My.Settings.SoundOn = True Then
            OptionsForm.RBSoundON.Checked = True
            OptionsForm.RBSoundOff.Checked = False
        Else
            OptionsForm.RBSoundOff.Checked = True
            OptionsForm.RBSoundON.Checked = False
        End If
        ' Speed is matched against 100, 250 and 450 for Fast, Normal and Slow; any other stored
        ' value leaves all three speed buttons unchecked.
        If My.Settings.Speed = 100 Then
            OptionsForm.RBFast.Checked = True
            OptionsForm.RBSlow.Checked = False
            OptionsForm.RBNormal.Checked = False
        End If
        If My.Settings.Speed = 250 Then
            OptionsForm.RBNormal.Checked = True
            OptionsForm.RBSlow.Checked = False
            OptionsForm.RBFast.Checked = False
        End If
        If My.Settings.Speed = 450 Then
            OptionsForm.RBSlow.Checked = True
            OptionsForm.RBNormal.Checked = False
            OptionsForm.RBFast.Checked = False
        End If
        If My.Settings.Registered = True Then Me.Text = "Gin Rummy - Registered copy." Else Me.Text = "Gin Rummy Unregistered copy."
        ' WhoDeals starts at South because DealCards flips it before dealing, so the first deal is
        ' made by North.
        SortSuits = False
        WhoDeals = Players.South
        TSLbl.Text = My.Settings.Sname & " welcome to Gin Rummy Press F2 or click Play and then New Game to deal the cards."
    End Sub
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Help1.ShowDialog()
    End Sub
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        OptionsForm.ShowDialog()
    End Sub
    Private Sub ShowOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOptionsToolStripMenuItem.Click
        OptionsForm.ShowDialog()
    End Sub
    Private Sub NewGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewGameToolStripMenuItem.Click
        ' Abandoning mid-game clears GameStarted so ClearNewDeal also wipes the score columns and
        ' round number, and sets HandWon so PlayNorth and PlayPlayer stop acting on the old hand.
        If GameStarted = True Then
            Result = MBox(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to start a new game?", "Yes", "No", "", 1, "Abandon current game?")
            If Message = 0 Then
                GameStarted = False
                HandWon = True
            Else
                Exit Sub
            End If
        End If
        DealCards()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Confirmation is asked only while a game is in progress; End then stops the program after
        ' the form is closed.
        If GameStarted = True Then
            Result = MBox(My.Settings.Sname & " you are in the middle of a game, are you sure you wish to leave?", "Yes", "No", "", 1, "Abandone current game?")
            If Message = 0 Then
                Me.Close()
                Application.Exit()
                End
            Else
                Exit Sub
            End If
        End If
        Me.Close()
        Application.Exit()
        End
    End Sub

    'End of menu commands
    'And other choice buttons

    'Start of Game Code
    Private Sub TakeBackP()
        ' Undoes every meld South has built since knocking: all six meld slots are emptied, every
        ' card loses its meld marks, cards in melds return to South's hand and the hand is laid
        ' out again. South is then back in the pre-knock state and may knock again or simply
        ' discard.
        Dim i As Integer
        Dim j As Integer
        For i = 1 To 6
            Melds(i).BottomCard = 0
            Melds(i).TopCard = 0
            Melds(i).Finished = False
            Melds(i).Started = False
            Melds(i).NumCards = 0
            Melds(i).SameKind = False
            Melds(i).Suits = False
            Melds(i).IntSuit = 0
        Next
        ' InMeldNum is cleared for every card and every slot, so no card stays linked to a meld
        ' slot that has just been emptied.
        For i = 1 To 52
            For j = 1 To 6
                Cards(i).InMeldNum(j) = False
            Next
        Next
        For i = 1 To 52
            If Cards(i).Position = Where.InMeld Then
                Cards(i).Position = Where.SouthPos
                Cards(i).InSet = False
                Cards(i).InRun = False
            End If
        Next
        SortSouth()
        ' MeldNum back to 0 and Knocked(South) back to False make left clicks on hand cards stop
        ' selecting cards for melds until South knocks again.
        MeldNum = 0
        Knocked(Players.South) = False
        CmdKnock.Visible = True
        CmdTakeBack.Visible = True
    End Sub
    'Checking that when player knocks the deadwood is less than 11
    Private Function CheckNumInHand(ByVal CardToDiscardGinVal As Integer) As Boolean
        ' Sums South's hand values and subtracts the card about to be discarded. A hand of 3, 4
        ' and 9 with the 9 discarded leaves 7, which passes. A meld left with fewer than three cards
        ' fails first, as its cards are no meld. On failure every meld is taken back.
        Dim HandTotal As Integer
        ' The result starts False, so leaving early for an unfinished meld tells card_click to
        ' cancel the discard.
        CheckNumInHand = False
        For i = 1 To 6
            If Melds(i).Started = True Then
                If Melds(i).Finished = False Then
                    Result = MBox("You have an unfinished Meld.Cards will be returned to your hand. Either Knock to try again or Discard a card.", "O.K", "", "", 2, "Cards in hand value over 10.")
                    TakeBackP()
                    Exit Function
                End If
            End If
        Next
        ' Only cards still at SouthPos are summed, so cards already placed in melds are left out,
        ' while the card about to be discarded is still counted and is subtracted below.
        For i = 1 To 52
            If Cards(i).Position = Where.SouthPos Then HandTotal = HandTotal + Cards(i).Value
        Next
        If (HandTotal - CardToDiscardGinVal) <= 10 Then
            CheckNumInHand = True
        Else
            Result = MBox(My.Settings.Sname & " you have cards left to a value bigger than 10. Cards will be returned to your hand. Either Knock to try again or Discard a card.", "O.K", "", "", 2, "Cards in hand value over 10.")
            TakeBackP()
        End If
    End Function
    'The main part of card routine
    Private Sub card_click(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Handles every left and right click on a card. Clicks are first filtered by game state;
        ' before South has drawn, a click on the stock or discard pile takes a card; after
        ' drawing, a left click raises a hand card for melding once South has knocked, and a right
        ' click discards. The clicked card only tells which pile was chosen: a stock click draws a
        ' random stock card through TakeDeckCard.
        Dim i As Short
        If GameStarted = False Then
            'Do nothing
        Else
            If PlayerTurn = False Then Exit Sub
            ' The tag holds the card index 1 to 52 set in MakingCards.
            i = sender.Tag
            'Checking not working on cards by clicking when it should not
            If Cards(i).Position = Where.NorthPos Then Exit Sub
            If GameStarted = False Then Exit Sub
            If Knocked(Players.North) = True Then Exit Sub
            If Cards(i).Position = Where.InMeld Then Exit Sub
            If DiscardedP = True Then Exit Sub
            ' A hand card clicked before drawing only brings a reminder to take a card first.
            If Cards(i).Position = Where.SouthPos Then
                If CardTakenP = False Then
                    TSLbl.Text = My.Settings.Sname & " you must take Stock or Discard card first."
                    Exit Sub
                End If
            End If
            'Clicking on the stock or discard pile
            If CardTakenP = False Then
                ' On the first turn a click on the stock first offers the upturned card to North.
                ' If North wants it, North takes it and plays first; otherwise South draws from
                ' the stock as usual.
                If FirstTime = True Then
                    FirstTime = False
                    If Cards(i).Position = Where.Deck Then
                        If CheckWantDiscardNorth() = True Then
                            Result = MBox(My.Settings.Nname & " wants Discard card and will now play first", "Right", "", "", 2, My.Settings.Nname & " wants Discard card.")
                            DiscardTaken(Players.North) = DiscardCard
                            MoveCardToHand(Players.North, DiscardCard)
                            PlayNorth()
                            Exit Sub
                        Else
                            FirstTime = False
                            LblCardsLeft.Text = "In Stock " & NumStock
                            TakeDeckCard(Players.South)
                            ' PlayerTurn is set here so the meld labels and later clicks act for
                            ' South.
                            PlayerTurn = True
                            CardTakenP = True
                            TSLbl.Text = My.Settings.Sname & " either click Knock button or discard a card with right click."
                            Exit Sub
                        End If
                    ElseIf Cards(i).Position = Where.Discard Then
                        FirstTime = False
                        DiscardTaken(Players.South) = i
                        MoveCardToHand(Players.South, i)
                        TSLbl.Text = My.Settings.Sname & " either click Knock button or discard a card with right click."
                        Exit Sub
                    End If
                Else
                    ' After the first turn, a stock click draws a random stock card and a discard
                    ' click takes the top discard into South's hand.
                    If Cards(i).Position = Where.Deck Then
                        LblCardsLeft.Text = "In Stock " & NumStock
                        TakeDeckCard(Players.South)
                        TSLbl.Text = My.Settings.Sname & " either left click Knock button or discard a card with right click."
                        Exit Sub
                    ElseIf Cards(i).Position = Where.Discard Then
                        DiscardTaken(Players.South) = i
                        MoveCardToHand(Players.South, i)
                        TSLbl.Text = My.Settings.Sname & " either left click Knock button or discard a card with right click."
                        Exit Sub
                    End If
                End If
            End If
            ' After drawing, further clicks on the stock, the discard pile, North's cards and
            ' melded cards do nothing.
            If CardTakenP = True Then
                If Cards(i).Position = Where.Deck Then Exit Sub
                If Cards(i).Position = Where.Discard Then Exit Sub
                If Cards(i).Position = Where.NorthPos Then Exit Sub
                If Cards(i).Position = Where.InMeld Then Exit Sub
                ' After knocking, a left click raises one hand card 15 pixels and keeps its index
                ' in CardToMeld until a meld label is clicked; choosing a second card first is
                ' refused. Before knocking, a left click on a hand card only gives a hint.
                If e.Button = MouseButtons.Left Then
                    If Cards(i).Position = Where.SouthPos And Knocked(Players.South) = True Then
                        If CardToMeld > 0 Then
                            TSLbl.Text = My.Settings.Sname & " you already have a card to meld so meld it and then click another card hand."
                            Exit Sub
                        Else
                            TSLbl.Text = My.Settings.Sname & " click one card hand only then Meld label at top to which you wish to meld the card."
                            CardToMeld = i
                            Cds(CardToMeld).Top = Cds(CardToMeld).Top - 15
                            Exit Sub
                        End If
                    ElseIf Cards(i).Position = Where.SouthPos And Knocked(Players.South) = False Then
                        TSLbl.Text = My.Settings.Sname & " you must click Knock button before you can Meld or right click to discard."
                        Exit Sub
                    End If
                End If
                ' A right click discards. After a knock the discard must first pass CheckNumInHand
                ' with this card's value; for example a hand totalling 12 with a 3 thrown leaves 9
                ' and is allowed.
                If Cards(i).Position = Where.SouthPos And e.Button = MouseButtons.Right Then
                    If Knocked(Players.South) = True Then
                        If CheckNumInHand(Cards(i).Value) = False Then Exit Sub
                    End If
                    ' A card taken from the discard pile this turn may not be thrown straight
                    ' back.
                    If Cards(i).CardNumber = DiscardTaken(Players.South) Then
                        Result = MBox(My.Settings.Sname & " sorry, you are not allowed to discard a card just taken from Discard pile.", "Right", "", "", 2, "Card may not be discarded.")
                        Exit Sub
                    Else
                        MoveCardToDiscard(i, Players.South)
                    End If
                End If
            End If
        End If
    End Sub
    'Dealing cards
    'New sets of cards
    Private Function GetSingleCard() As Integer
        ' Picks random indices 1 to 52 until one is still at Where.Deck, so a card already dealt,
        ' held, melded or discarded is never chosen twice.
        Dim RndNum As Integer
        Dim RNG As New Random
        Do
            Randomize()
            ' The upper bound of Random.Next is exclusive, so RndNum runs from 1 to 52.
            RndNum = RNG.Next(1, 53)
            If Cards(RndNum).Position = Where.Deck Then Exit Do
        Loop
        GetSingleCard = RndNum
    End Function
    ''' <summary>
    ''' Deals one random stock card to North face down: it is shown mid-table, paused, moved to
    ''' North's side and then the whole North row is laid out again. DelayMS is set to 100 while
    ''' dealing and set back to the Speed setting at the end.
    ''' </summary>
    Private Sub DealNorth()
        DelayMS = 100
        ' NumStock drops here before the draw and after it in DealSouth; either way each dealt
        ' card lowers it by one.
        NumStock = NumStock - 1
        Dim CardNum As Integer
        CardNum = GetSingleCard()
        Cards(CardNum).Position = Where.NorthPos
        Cds(CardNum).Visible = True
        ' North's cards always show the back image, so South never sees them.
        Cds(CardNum).Image = My.Resources.Back3
        Cds(CardNum).Location = New Point(200, 110)
        Cds(CardNum).BringToFront()
        PauseIt()
        Cds(CardNum).Location = New Point(185, 48)
        Cds(CardNum).BringToFront()
        PlayCard()
        LblCardsLeft.Text = "In Stock " & NumStock
        SortNorth()
        DelayMS = My.Settings.Speed
    End Sub
    'Sorting cards
    'North sort
    Private Sub SortNorth()
        ' Lays North's held cards as backs in index order at y 35, starting at x 109 and 30 pixels
        ' apart; ten cards span x 109 to 379.
        Dim ACard As Integer
        ACard = 109
        DelayMS = 5
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                Cds(i).Image = My.Resources.Back3
                Cds(i).Top = 35
                Cds(i).Left = ACard
                ACard = ACard + 30
                Cds(i).BringToFront()
            End If
        Next
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Deals one random stock card to South, shows it mid-table, pauses, then moves it down and
    ''' lays the whole hand out face up through SortSouth.
    ''' </summary>
    Private Sub DealSouth()
        DelayMS = 100
        Dim CardNum As Integer
        CardNum = GetSingleCard()
        Cards(CardNum).Position = Where.SouthPos
        Cds(CardNum).Visible = True
        Cds(CardNum).Location = New Point(216, 386)
        Cds(CardNum).BringToFront()
        PauseIt()
        Cds(CardNum).Location = New Point(190, 465)
        Cds(CardNum).BringToFront()
        PlayCard()
        NumStock = NumStock - 1
        LblCardsLeft.Text = "In Stock " & NumStock
        SortSouth()
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Lays South's hand face up at y 480, starting at x 109 and 40 pixels apart, so eleven cards
    ''' end at x 509. With SortSuits the order is card index order, diamonds Ace to King then clubs,
    ''' hearts and spades; otherwise cards are grouped by Value from Ace to King, keeping index
    ''' order inside each value.
    ''' </summary>
    Private Sub SortSouth()
        Dim ACard As Integer
        ACard = 109
        If SortSuits = True Then
            For i = 1 To 52
                If Cards(i).Position = Where.SouthPos Then
                    Cds(i).Image = Cards(i).Img
                    Cds(i).Top = 480
                    Cds(i).Left = ACard
                    ACard = ACard + 40
                    Cds(i).BringToFront()
                End If
            Next i
        Else
            SortSuits = False
            For m = Numbers.Ace To Numbers.King
                For n = 1 To 52
                    If Cards(n).Position = Where.SouthPos Then
                        If Cards(n).Value = m Then
                            Cds(n).Image = Cards(n).Img
                            Cds(n).Top = 480
                            Cds(n).Left = ACard
                            Cds(n).BringToFront()
                            ACard = ACard + 40
                        End If
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Resets everything for a new hand: all boxes are hidden with backs, meld slots and card flags
    ''' are cleared, every card goes back to the deck and the stock count returns to 52. Game-level
    ''' state (score columns, totals, round number, BoxScore and Scores) is wiped only while
    ''' GameStarted is False, that is when a new game begins.
    ''' </summary>
    Private Sub ClearNewDeal()
        For i = 1 To 52
            Cds(i).Visible = False
            Cds(i).Image = My.Resources.Back3
        Next
        If GameStarted = False Then
            Rnd.Items.Clear()
            North.Items.Clear()
            South.Items.Clear()
            TotN.Items.Clear()
            TotS.Items.Clear()
            Rnd.Items.Add("Rnd")
            North.Items.Add("North")
            South.Items.Add("South")
            TotN.Items.Add("Total")
            TotS.Items.Add("Total")
        End If
        If GameStarted = False Then RndNumber = 0
        LblCardsLeft.Text = "Stock"
        CmdSortSame.Visible = False
        CmdSortSuits.Visible = False
        SS.Text = "Information and Instructions"
        For i = 1 To 52
            For j = 1 To 6
                ' ReDim without Preserve creates a fresh array each pass, so after the last pass
                ' with j = 6 every card holds a new seven-entry InMeldNum, indexes 0 to 6, all
                ' False.
                ReDim Cards(i).InMeldNum(j)
                Cards(i).InMeldNum(j) = False
            Next
        Next
        For i = 1 To 6
            Melds(i).TopCard = 0
            Melds(i).BottomCard = 0
            Melds(i).NumCards = 0
            Melds(i).Suits = False
            Melds(i).SameKind = False
            Melds(i).Started = False
            Melds(i).Finished = False
            Melds(i).IntSuit = 10
        Next
        For i = 1 To 52
            Cards(i).InRun = False
            Cards(i).InSet = False
            Cards(i).Position = Where.Deck
            Cards(i).TempReserveSet = False
            Cards(i).TempReserveRun = False
        Next
        If GameStarted = False Then
            For i = Players.South To Players.North
                BoxScore(i) = 0
                Scores(i) = 0
            Next
        End If
        ' Per-hand turn flags are reset for both players whatever the game state, so a new hand
        ' never inherits a knock or a taken discard.
        CardTakenP = False
        For i = Players.South To Players.North
            DeadWoodCount(i) = 0
            DiscardTaken(i) = 0
            Knocked(i) = False
        Next
        DiscardCard = 0
        DiscardedP = False
        FirstTime = True
        HandWon = False
        For i = 1 To 6
            BottomCardMeld(i) = 0
            TopCardMeld(i) = 0
        Next
        MeldNum = 0
        ' All 52 cards are back in the stock before DealCards starts drawing.
        NumStock = 52
        LblCardsLeft.Text = "Stock " & NumStock
        For i = Numbers.Ace To Numbers.King
            Pair(i) = False
            Prial(i) = False
            Fours(i) = False
        Next
    End Sub
    'Sort deck (undealt) cards
    Private Sub SortDeck()
        ' Stacks the cards left in the stock as backs at the left edge, starting at (0,334). ACard
        ' and DTop are Integers, so 0 + 0.75 rounds to 1 and 334 - 0.75 rounds to 333: each card
        ' sits one pixel right and one pixel up from the one before.
        Dim ACard As Integer
        Dim DTop As Integer
        ACard = 0
        DTop = 334
        For i = 1 To 52
            If Cards(i).Position = Where.Deck Then
                Cds(i).Visible = True
                Cds(i).Image = My.Resources.Back3
                Cds(i).Left = ACard
                Cds(i).Top = DTop
                Cds(i).BringToFront()
                ACard = ACard + 0.75
                DTop = DTop - 0.75
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts a hand: resets state, advances the round, flips the dealer and deals ten cards each,
    ''' alternating with the non-dealer first. One more card is turned up as the discard at (0,219),
    ''' leaving 31 in stock, then the stock and South's hand are laid out and the first turn begins.
    ''' </summary>
    Private Sub DealCards()
        ClearNewDeal()
        RndNumber = RndNumber + 1
        LblRndNum.Text = "Round " & RndNumber
        CmdSortSame.Visible = False
        CmdSortSuits.Visible = False
        Dim i As Byte
        Dim j As Integer
        For i = Players.South To Players.North
            DeadWoodCount(i) = 0
        Next
        GameStarted = True
        ' The dealer alternates every hand, including the first, because WhoDeals is flipped
        ' before it is read.
        If WhoDeals = Players.South Then WhoDeals = Players.North Else WhoDeals = Players.South
        ' The player who is not dealing gets the first card of each pair and plays first.
        If WhoDeals = Players.North Then
            TSLbl.Text = My.Settings.Nname & " will deal and you will play first"
            For i = 1 To 10
                DealSouth()
                DealNorth()
            Next
        Else
            TSLbl.Text = My.Settings.Sname & " you will deal and " & My.Settings.Nname & "will play first"
            For j = 1 To 10
                DealNorth()
                DealSouth()
            Next
        End If
        ' The upturned card starts the discard pile and is shown face up.
        DiscardCard = GetSingleCard()
        NumStock = NumStock - 1
        LblCardsLeft.Text = " In Stock " & NumStock
        Cards(DiscardCard).Position = Where.Discard
        Cds(DiscardCard).Image = Cards(DiscardCard).Img
        Cds(DiscardCard).Visible = True
        Cds(DiscardCard).Location = New Point(0, 219)
        Cds(DiscardCard).BringToFront()
        PauseIt()
        SortDeck()
        SortSouth()
        CmdSortSame.Visible = True
        CmdSortSuits.Visible = True
        ' FirstTime is set again after dealing so the first player gets the choice about the
        ' upturned card.
        FirstTime = True
        ' If North dealt, South starts and PlayPlayer resets South's turn flags and prompts;
        ' otherwise PlayNorth makes North's first choice at once.
        If WhoDeals = Players.North Then
            TSLbl.Text = My.Settings.Sname & " your turn, please left click on Stock or Discard pile to take a card. "
            PlayerTurn = True
            PlayPlayer()
        Else
            TSLbl.Text = My.Settings.Nname & " will play first "
            PlayNorth()
        End If
    End Sub
    'Which player will take and card and where will it go
    Private Sub MoveCardToHand(ByVal WhichPlayer As Players, ByVal TheIndex As Integer)
        DelayMS = 500
        ' Position takes the player value directly; the same Players value is what
        ' CheckRunforReserve and CheckNextInRun compare Position with when they look for a
        ' player's cards.
        Cards(TheIndex).Position = WhichPlayer
        If WhichPlayer = Players.North Then
            PauseIt()
            Cds(TheIndex).Location = New Point(100, 180)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(190, 100)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(220, 57)
            Cds(TheIndex).BringToFront()
            CardSndSlow()
            SortNorth()
        Else
            ' South's card is turned face up before it moves; North's keeps whatever image it had
            ' until SortNorth gives it the back.
            Cds(TheIndex).Image = Cards(TheIndex).Img
            PauseIt()
            Cds(TheIndex).Location = New Point(80, 275)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(150, 370)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(165, 450)
            Cds(TheIndex).BringToFront()
            CardSndSlow()
            CardTakenP = True
            SortSouth()
        End If
        If WhichPlayer = Players.South Then
            ' Taking a card completes South's draw, so the Knock button becomes available.
            CardTakenP = True
            CmdKnock.Visible = True
        End If
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Draws a random stock card for a player: the stock count drops, MoveCardToHand animates the
    ''' card, and the remaining stock is stacked again. MoveCardToHand already lays the hand out, so
    ''' the sort below repeats that unless North has knocked.
    ''' </summary>
    Private Sub TakeDeckCard(ByVal WhichPlayer As Players)
        Dim RndNum As Integer
        NumStock = NumStock - 1
        LblCardsLeft.Text = "In Stock " & NumStock
        RndNum = GetSingleCard()
        Cards(RndNum).Position = WhichPlayer
        MoveCardToHand(WhichPlayer, RndNum)
        SortDeck()
        If Knocked(Players.North) = False Then
            If WhichPlayer = Players.North Then SortNorth() Else SortSouth()
        End If
    End Sub
    'Who plays first and when
    'Start of North play routine
    Private Sub PlayNorth()
        If HandWon = True Then Exit Sub
        If GameStarted = False Then Exit Sub
        ' DiscardTaken(North) is above 0 on the first turn only when card_click already gave North
        ' the upturned card.
        If FirstTime = True And DiscardTaken(Players.North) > 0 Then
            FirstTime = False
            GetDeadWoodCount()
        ElseIf FirstTime = True And DiscardTaken(Players.North) = 0 Then
            FirstTime = False
            If CheckWantDiscardNorth() = True Then
                DiscardTaken(Players.North) = DiscardCard
                MoveCardToHand(Players.North, DiscardCard)
                GetDeadWoodCount()
            Else
                ' When South takes the refused upturned card, South keeps the turn and must now
                ' knock or discard; North does not draw.
                Result = MBox(My.Settings.Nname & " does not want the Discard card, do you wish to take it?", "Want it", "Not Wanted", "", 1, "Want Discard or not?")
                If Message = 0 Then
                    DiscardTaken(Players.South) = DiscardCard
                    MoveCardToHand(Players.South, DiscardCard)
                    CardTakenP = True
                    PlayerTurn = True
                    TSLbl.Text = My.Settings.Sname & " either click Knock button or discard a card with right click."
                Else
                    TakeDeckCard(Players.North)
                    GetDeadWoodCount()
                End If
            End If
            'Has North taken the Discard card
        ElseIf DiscardTaken(Players.North) > 0 Then
            GetDeadWoodCount()
            'Will he take it?
        Else
            If CheckWantDiscardNorth() = True Then
                DiscardTaken(Players.North) = DiscardCard
                MoveCardToHand(Players.North, DiscardCard)
                GetDeadWoodCount()
            Else
                TakeDeckCard(Players.North)
                GetDeadWoodCount()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Decides North's discard and whether North knocks. Cards in runs of three or more and in sets
    ''' of three or four are reserved; the rest are sorted by Value and the highest, other than a
    ''' card just taken from the discard pile, becomes High. If the free cards other than High total
    ''' 10 or less North knocks and throws High, otherwise it just discards High; free values 2, 5
    ''' and 9 with 9 thrown leave 7, so North knocks.
    ''' </summary>
    Private Sub GetDeadWoodCount()
        Dim j As Integer
        Dim High As Integer
        Dim DeadWoodLeft As Integer
        Dim Temp As Integer
        Dim ShortMeld() As Integer
        Dim NumShort As Integer
        ' Reserve marks and set flags are cleared so nothing carries over from North's last turn.
        For i = 1 To 52
            Cards(i).TempReserveSet = False
            Cards(i).TempReserveRun = False
        Next
        For i = Numbers.Ace To Numbers.King
            Prial(i) = False
            Pair(i) = False
            Fours(i) = False
        Next
        'Check for hand sets to not be taken when checking for meld to discard
        CheckRunforReserve(Players.North)
        ' CheckHandSets counts only cards not already reserved for a run, so no card is counted in
        ' both a run and a set.
        CheckHandSets(Players.North)
        'Checking for card to discard
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                For j = Numbers.Ace To Numbers.King
                    If Fours(j) = True Then
                        If Cards(i).Value = j Then Cards(i).TempReserveSet = True
                    End If
                Next
            End If
        Next
        ' Cards of a rank held three times are reserved too; pairs stay free and count as
        ' deadwood.
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                For j = Numbers.Ace To Numbers.King
                    If Prial(j) = True Then
                        If Cards(i).Value = j Then Cards(i).TempReserveSet = True
                    End If
                Next
            End If
        Next

        ' North holds eleven cards at this point, so eleven free slots, used from index 1, are
        ' enough.
        ReDim ShortMeld(11)
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                If Cards(i).TempReserveRun = False And Cards(i).TempReserveSet = False Then
                    NumShort = NumShort + 1
                    ShortMeld(NumShort) = i
                End If
            End If
        Next
        ' A bubble sort by Value over the free cards, lowest first; NumShort - 1 passes are enough
        ' to order them.
        For i = 1 To NumShort - 1
            For j = 1 To NumShort - 1
                If Cards(ShortMeld(j)).Value > Cards(ShortMeld(j + 1)).Value Then
                    Temp = ShortMeld(j)
                    ShortMeld(j) = ShortMeld(j + 1)
                    ShortMeld(j + 1) = Temp
                End If
            Next
        Next
        ' Scanning from the highest Value down, the first card that is not the one just taken from
        ' the discard pile becomes High; if every free card is that card, High stays 0 for the
        ' next loop.
        For i = NumShort To 1 Step -1
            If Cards(ShortMeld(i)).CardNumber <> DiscardTaken(Players.North) Then
                High = Cards(ShortMeld(i)).CardNumber
                Exit For
            End If
        Next
        ' With no free card but the one just taken, North throws a card of a four of a kind or the
        ' top or bottom card of a run of four or more, which leaves its other ten cards in melds.
        ' The scan runs down, so a run's top card goes before its bottom card.
        For i = 52 To 1 Step -1
            If High = 0 And Cards(i).Position = Where.NorthPos And i <> DiscardTaken(Players.North) Then
                If Fours(Cards(i).Value) Or (i > 3 AndAlso Cards(i).TempReserveRun AndAlso Cards(i - 3).TempReserveRun AndAlso Cards(i - 3).Suit = Cards(i).Suit AndAlso CheckNextInRun(Players.North, Cards(i).Value, Cards(i).Suit) = 0) Or
                    (i < 50 AndAlso Cards(i).TempReserveRun AndAlso Cards(i + 3).TempReserveRun AndAlso Cards(i + 3).Suit = Cards(i).Suit AndAlso (Cards(i).Value = Numbers.Ace OrElse Cards(i - 1).Position <> Where.NorthPos)) Then High = i
            End If
        Next
        ' Deadwood counts every free card except High, since High is about to leave the hand.
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                If Cards(i).TempReserveRun = False And Cards(i).TempReserveSet = False And Cards(i).CardNumber <> High Then
                    DeadWoodLeft = DeadWoodLeft + Cards(i).Value
                End If
            End If
        Next
        If DeadWoodLeft <= 10 Then
            ActivateKnockedGeorge(High)
        Else
            MoveCardToDiscard(High, Players.North)
        End If
    End Sub
    ''' <summary>
    ''' Counts, per Value, WhichPlayer's cards that are neither reserved for a run nor already in a
    ''' run, and flags the rank as a pair, three of a kind or four of a kind; three 7s outside runs
    ''' set Prial(7) only.
    ''' </summary>
    Private Sub CheckHandSets(ByVal WhichPlayer As Players)
        Dim k As Integer
        For i = Numbers.Ace To Numbers.King
            Pair(i) = False
            Prial(i) = False
            Fours(i) = False
        Next
        ' Local counter indexed by Value, 1 to 13 for Ace to King.
        Dim CardNumber(13) As Integer
        For i = 1 To 52
            If Cards(i).Position = WhichPlayer Then
                If Cards(i).TempReserveRun = False And Cards(i).InRun = False Then
                    CardNumber(Cards(i).Value) += 1
                End If
            End If
        Next
        For j = Numbers.Ace To Numbers.King
            k = CardNumber(j)
            If k = 2 Then
                Pair(j) = True
            ElseIf k = 3 Then
                Prial(j) = True
            ElseIf k = 4 Then
                Fours(j) = True
            ElseIf k > 4 Then
                MsgBox("If you are reading this then something is very wrong)")
            End If
        Next
    End Sub
    'Check for cards to meld in either Run or Set 
    Public Sub SortMelds(ByVal MeldsIndex As Integer)
        ' Draws meld MeldsIndex as a column under its label, each card 15 pixels below the last,
        ' starting at y 136. TopCard becomes the lowest index in the meld and BottomCard the highest,
        ' also after cards are laid off onto it. For a run these are its lowest and highest ranks.
        Dim XPos As Integer
        Dim YPos As Integer
        YPos = 136
        DelayMS = 0
        ' Each meld slot has its own column; a MeldsIndex outside 1 to 6 leaves XPos at 0.
        Select Case MeldsIndex
            Case Is = 1
                XPos = 107
            Case Is = 2
                XPos = 164
            Case Is = 3
                XPos = 220
            Case Is = 4
                XPos = 263
            Case Is = 5
                XPos = 320
            Case Is = 6
                XPos = 377
        End Select
        For i = 1 To 52
            If Cards(i).InMeldNum(MeldsIndex) = True Then
                Melds(MeldsIndex).TopCard = i
                Exit For
            End If
        Next
        For i = 1 To 52
            If Cards(i).InMeldNum(MeldsIndex) = True Then Melds(MeldsIndex).BottomCard = i
        Next
        ' Cards are placed in index order, so a run is shown from its lowest rank at the top down
        ' to its highest.
        For i = 1 To 52
            If Cards(i).InMeldNum(MeldsIndex) = True Then
                Cds(i).Image = Cards(i).Img
                Cds(i).Location = New Point(XPos, YPos)
                YPos = YPos + 15
                Cds(i).BringToFront()
            End If
        Next
        PlayCardSound()
        DelayMS = My.Settings.Speed
    End Sub
    ''' <summary>
    ''' Finds one run of three or more in WhichPlayer's hand and moves it into the first free meld
    ''' slot. Walking held cards in index order, each card whose next rank in the same suit is found
    ''' adds one to MeldNumber; the first card without a successor after two or more hits closes the
    ''' run, whose cards FirstCard to ThirdCard then go to the meld. Only one run is taken per call.
    ''' </summary>
    Private Sub CheckRunToMakeMelds(ByVal WhichPlayer As Players)
        Dim FirstCard As Integer
        Dim TheNext As Integer
        Dim ThirdCard As Integer
        Dim MeldNumber As Integer
        DelayMS = 0
        For i = 1 To 52
            If Cards(i).Position = WhichPlayer Then
                ' For hearts 4, 5 and 6 at indices 30 to 32: card 30 finds 31 (count 1), 31 finds
                ' 32 (count 2), and 32 finds nothing, so indices 30 to 32 become the meld.
                TheNext = CheckNextInRun(WhichPlayer, Cards(i).Value, Cards(i).Suit)
                If TheNext > 0 Then
                    If FirstCard = 0 Then FirstCard = i
                    ThirdCard = TheNext
                    MeldNumber = MeldNumber + 1
                ElseIf MeldNumber >= 2 Then
                    ' The first slot not yet started receives the run; MeldNum keeps that slot for
                    ' SortMelds below.
                    For j = 1 To 6
                        If Melds(j).Started = False Then
                            MeldNum = j
                            Exit For
                        End If
                    Next
                    ' Every index from FirstCard to ThirdCard is marked, and NumCards grows by one
                    ' for each card placed.
                    For k = FirstCard To ThirdCard
                        Cards(k).InMeldNum(MeldNum) = True
                        Melds(MeldNum).Suits = True
                        Melds(MeldNum).Started = True
                        Melds(MeldNum).NumCards = Melds(MeldNum).NumCards + 1
                        Cards(k).InMeldNum(MeldNum) = True
                        Cards(k).InRun = True
                        Cards(k).Position = Where.InMeld
                    Next
                    Exit For
                Else
                    FirstCard = 0
                    MeldNumber = 0
                End If
            End If
        Next
        ' If no run was found, MeldNum still holds its earlier slot and that meld is simply drawn
        ' again.
        SortMelds(MeldNum)
        PlayCardSound()
        DelayMS = My.Settings.Speed
    End Sub
    'Laying out the sets of the same kind
    Private Sub CheckSetsToMakeMelds(ByVal WhichPlayer As Players)
        For i = Numbers.Ace To Numbers.King
            If Prial(i) = True Then
                For j = 1 To 6
                    If Melds(j).Started = False Then
                        MeldNum = j
                        Exit For
                    End If
                Next
                ' Clearing the flag keeps later calls from melding this rank again.
                Prial(i) = False
                For k = 1 To 52
                    If Cards(k).Position = WhichPlayer Then
                        If Cards(k).Value = i Then
                            Melds(MeldNum).SameKind = True
                            Melds(MeldNum).Started = True
                            Melds(MeldNum).NumCards += 1
                            Cards(k).InMeldNum(MeldNum) = True
                            Cards(k).InSet = True
                            Cards(k).Position = Where.InMeld
                        End If
                    End If
                Next
                SortMelds(MeldNum)
                Exit For
            End If
        Next
        For i = Numbers.Ace To Numbers.King
            If Fours(i) = True Then
                For j = 1 To 6
                    If Melds(j).Started = False Then
                        MeldNum = j
                        Exit For
                    End If
                Next
                Fours(i) = False
                For k = 1 To 52
                    If Cards(k).Position = WhichPlayer Then
                        If Cards(k).Value = i Then
                            Melds(MeldNum).SameKind = True
                            Melds(MeldNum).Started = True
                            Melds(MeldNum).NumCards += 1
                            Cards(k).InMeldNum(MeldNum) = True
                            Cards(k).InSet = True
                            Cards(k).Position = Where.InMeld
                        End If
                    End If
                Next
                SortMelds(MeldNum)
                Exit For
            End If
        Next
        DelayMS = My.Settings.Speed
    End Sub
    'North lays out its runs and sets after knocking
    Private Sub MakeMeldsG()
        CheckRunToMakeMelds(Players.North)
        CheckRunToMakeMelds(Players.North)
        CheckRunToMakeMelds(Players.North)
        CheckHandSets(Players.North)
        CheckSetsToMakeMelds(Players.North)
        CheckSetsToMakeMelds(Players.North)
        CheckSetsToMakeMelds(Players.North)
        Knocked(Players.North) = True
        PlayPlayer()
    End Sub

    'End of North's turn
    'Finding the lowest card and discarding it
    Private Sub ActivateKnockedGeorge(ByVal CardToDiscard As Integer)
        Knocked(Players.North) = True
        Knock()
        Result = MBox(My.Settings.Nname & " is Knocking and will now make melds and discard", "Right", "", "", 2, My.Settings.Nname & " is Knocking")
        MoveCardToDiscard(CardToDiscard, Players.North)
        MakeMeldsG()
    End Sub

    'routines to check for player adding to melds after player has Knocked 
    Private Sub CheckLayingOffOnMelds(ByVal WhichPlayer As Players)
        ' Moves every card of WhichPlayer that fits an existing meld onto it. For a set the value
        ' must match. For a run the card must be in the same suit and one rank below TopCard or
        ' one rank above BottomCard.
        'For when it is set of the same kind at start
        For i = 1 To 6
            If Melds(i).SameKind = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Value = Cards(Melds(i).TopCard).Value Then
                            Cards(j).InMeldNum(i) = True
                            Cards(j).InSet = True
                            Cards(j).Position = Where.InMeld
                            SortMelds(i)
                        End If
                    End If
                Next
            End If
        Next
        'Working when min meld is a run of the same suit
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next

        'We are working with the meld off from front of run.
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value - 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value - 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value - 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value - 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).TopCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).TopCard).Value - 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next

        'Working with the meld off the back end of run.
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        For i = 1 To 6
            If Melds(i).Suits = True Then
                For j = 1 To 52
                    If Cards(j).Position = WhichPlayer Then
                        If Cards(j).Suit = Cards(Melds(i).BottomCard).Suit Then
                            If Cards(j).Value = Cards(Melds(i).BottomCard).Value + 1 Then
                                Cards(j).InMeldNum(i) = True
                                Cards(j).InSet = True
                                Cards(j).Position = Where.InMeld
                                SortMelds(i)
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' After South knocks with deadwood left, North lays its matching cards off onto South's melds
    ''' and then the hand is scored.
    ''' </summary>
    Private Sub EndRoundMeldG()
        CheckLayingOffOnMelds(Players.North)
        GetHandScores()
    End Sub
    'After Laying of card scores and hand or game won or deal next hand
    Private Sub GetHandScores()
        DeadWoodCount(Players.South) = 0
        DeadWoodCount(Players.North) = 0
        For i = 1 To 52
            If Cards(i).Position = Where.SouthPos Then DeadWoodCount(Players.South) = DeadWoodCount(Players.South) + Cards(i).Value
        Next
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                DeadWoodCount(Players.North) = DeadWoodCount(Players.North) + Cards(i).Value
                Cds(i).Image = Cards(i).Img
            End If
        Next
        ' For example, North knocking with 6 against South's 14 scores 8 for North; North knocking
        ' with 9 against South's 7 gives South 2 + 25 = 27.
        If Knocked(Players.North) = True Then
            If DeadWoodCount(Players.North) > 0 Then
                If DeadWoodCount(Players.North) < DeadWoodCount(Players.South) Then
                    BoxScore(Players.North) = BoxScore(Players.North) + 25
                    Scores(Players.North) = Scores(Players.North) + (DeadWoodCount(Players.South) - DeadWoodCount(Players.North))
                    Rnd.Items.Add(RndNumber)
                    North.Items.Add(DeadWoodCount(Players.South) - DeadWoodCount(Players.North))
                    South.Items.Add("-")
                    TotN.Items.Clear()
                    TotN.Items.Add(Scores(Players.North))
                    HandWon = True
                    Result = MBox(My.Settings.Nname & " knocked with " & DeadWoodCount(Players.North) & " you have  " & DeadWoodCount(Players.South) & " " & My.Settings.Nname & " scores  " & (DeadWoodCount(Players.South) - DeadWoodCount(Players.North)), "O.K", "", "", 5, My.Settings.Nname & " wins hand " & RndNumber)
                End If
            End If
            ' With Gin the first block is skipped because it needs deadwood above 0, and the
            ' undercut block below is skipped for the same reason.
            If DeadWoodCount(Players.North) = 0 Then
                BoxScore(Players.North) = BoxScore(Players.North) + 25
                Scores(Players.North) = Scores(Players.North) + (DeadWoodCount(Players.South) + 25)
                Rnd.Items.Add(RndNumber)
                South.Items.Add("-")
                North.Items.Add(DeadWoodCount(Players.South) + 25)
                TotN.Items.Clear()
                TotN.Items.Add(Scores(Players.North))
                HandWon = True
                Result = MBox(My.Settings.Nname & " knocked with Gin and scores your deadwood which was   " & DeadWoodCount(Players.South) & " plus 25 points for the Gin.", "O.K", "", "", 5, My.Settings.Nname & " wins hand " & RndNumber)
            End If
            If DeadWoodCount(Players.North) > 0 Then
                If DeadWoodCount(Players.North) > DeadWoodCount(Players.South) Or DeadWoodCount(Players.North) = DeadWoodCount(Players.South) Then
                    BoxScore(Players.South) = BoxScore(Players.South) + 25
                    Scores(Players.South) = Scores(Players.South) + (DeadWoodCount(Players.North) - DeadWoodCount(Players.South) + 25)
                    Result = MBox(My.Settings.Nname & " knocked with " & DeadWoodCount(Players.North) & " you have  " & DeadWoodCount(Players.South) & " You undercut  " & My.Settings.Nname & " and receive difference between his deadwood and yours plus 25 points for undercut making " & (DeadWoodCount(Players.North) - DeadWoodCount(Players.South) + 25), "O.K", "", "", 4, My.Settings.Sname & " wins hand " & RndNumber)
                    Rnd.Items.Add(RndNumber)
                    North.Items.Add("-")
                    South.Items.Add(DeadWoodCount(Players.North) - DeadWoodCount(Players.South) + 25)
                    TotS.Items.Clear()
                    TotS.Items.Add(Scores(Players.South))
                    HandWon = True
                End If
            End If
        End If
        ' The same three cases with South as the knocker; South knocking with 4 against North's 20
        ' scores 16.
        If Knocked(Players.South) = True Then
            If DeadWoodCount(Players.South) > 0 Then
                If DeadWoodCount(Players.South) < DeadWoodCount(Players.North) Then
                    BoxScore(Players.South) = BoxScore(Players.South) + 25
                    Scores(Players.South) = Scores(Players.South) + (DeadWoodCount(Players.North) - DeadWoodCount(Players.South))
                    Rnd.Items.Add(RndNumber)
                    North.Items.Add("-")
                    South.Items.Add(DeadWoodCount(Players.North) - DeadWoodCount(Players.South))
                    TotS.Items.Clear()
                    TotS.Items.Add(Scores(Players.South))
                    HandWon = True
                    Result = MBox(My.Settings.Sname & " you knocked with " & DeadWoodCount(Players.South) & " " & My.Settings.Nname & " has " & DeadWoodCount(Players.North) & " You score " & (DeadWoodCount(Players.North) - DeadWoodCount(Players.South)), "O.K", "", " ", 4, My.Settings.Sname & " wins hand " & RndNumber)
                End If
            End If
            If DeadWoodCount(Players.South) = 0 Then
                BoxScore(Players.South) = BoxScore(Players.South) + 25
                Scores(Players.South) = Scores(Players.South) + (DeadWoodCount(Players.North) + 25)
                Rnd.Items.Add(RndNumber)
                North.Items.Add("-")
                South.Items.Add(DeadWoodCount(Players.North) + 25)
                TotS.Items.Clear()
                TotS.Items.Add(Scores(Players.South))
                HandWon = True
                Result = MBox("You knocked with Gin and score " & My.Settings.Nname & " 's deadwood which was " & DeadWoodCount(Players.North) & " plus 25 points for the Gin.", "O.K", "", "", 4, My.Settings.Sname & " wins hand " & RndNumber)
            End If
            If DeadWoodCount(Players.South) > 0 Then
                If DeadWoodCount(Players.South) > DeadWoodCount(Players.North) Or DeadWoodCount(Players.South) = DeadWoodCount(Players.North) Then
                    BoxScore(Players.North) = BoxScore(Players.North) + 25
                    Scores(Players.North) = Scores(Players.North) + (DeadWoodCount(Players.South) - DeadWoodCount(Players.North) + 25)
                    Rnd.Items.Add(RndNumber)
                    South.Items.Add("-")
                    North.Items.Add(DeadWoodCount(Players.South) - DeadWoodCount(Players.North) + 25)
                    TotN.Items.Clear()
                    TotN.Items.Add(Scores(Players.North))
                    HandWon = True
                    Result = MBox("You knocked with " & DeadWoodCount(Players.South) & My.Settings.Nname & " has " & DeadWoodCount(Players.North) & My.Settings.Nname & " undercut you and receives difference between your deadwood and his plus 25 points for undercut making " & (DeadWoodCount(Players.South) - DeadWoodCount(Players.North) + 25), "O.K", " ", " ", 5, My.Settings.Nname & " wins hand " & RndNumber)
                End If
            End If
        End If
        ' The game ends only when a player has 100 or more and leads; at equal scores neither
        ' branch ends it. North on 104 against 60 wins, with a shown total of 104 plus BoxScore
        ' plus a 100 bonus.
        If Scores(Players.North) >= 100 And Scores(Players.North) > Scores(Players.South) Then
            GameStarted = False
            My.Settings.GWN = My.Settings.GWN + 1
            My.Settings.Save()
            Result = MBox(My.Settings.Nname & " won this game and including box scores and game won bonus has a total score of " & Scores(Players.North) + BoxScore(Players.North) + 100 & " your score including box scores is " & Scores(Players.South) + BoxScore(Players.South), "New Game", "Exit Game", "", 5, My.Settings.Nname & " wins the game.")
            GameStarted = False
            TotS.Items.Clear()
            TotN.Items.Clear()
            North.Items.Add(Scores(Players.North) + BoxScore(Players.North) + 100)
            South.Items.Add(Scores(Players.South) + BoxScore(Players.South))
            HandWon = True
            ' Message = 0 is treated as New Game; GameStarted is already False, so DealCards,
            ' through ClearNewDeal, also wipes the score columns and totals.
            If Message = 0 Then DealCards() Else Me.Close() : Application.Exit()
        Else
            If Scores(Players.South) >= 100 And Scores(Players.South) > Scores(Players.North) Then
                My.Settings.GWS = My.Settings.GWS + 1
                My.Settings.Save()
                Result = MBox(My.Settings.Sname & " You won this game and including your box scores and game won bonus have a total score of " & Scores(Players.South) + BoxScore(Players.South) + 100 & " " & My.Settings.Nname & " 's score including box scores is " & Scores(Players.North) + BoxScore(Players.North), "New Game", "Exit Game", "", 4, My.Settings.Sname & " wins the game.")
                GameStarted = False
                HandWon = True
                TotS.Items.Clear()
                South.Items.Add(Scores(Players.South) + BoxScore(Players.South) + 100)
                TotN.Items.Clear()
                If Message = 0 Then
                    DealCards()
                    Exit Sub
                End If
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
            ' No game winner yet, so after a scored hand South chooses between dealing the next
            ' hand and quitting.
            If HandWon = True Then
                Result = MBox(My.Settings.Sname & " hand is over but not the game.", "Deal Next Hand", "Exit", "", 1, "Play next hand or Exit")
                If Message = 0 Then DealCards() Else Me.Close() : Application.Exit()
            End If
        End If
    End Sub

    'Checking cards can be discarded movig card from hand to discard
    Private Sub MoveCardToDiscard(ByVal TheIndex As Integer, ByVal Who As Players)
        Dim i As Integer
        If Who = Players.North Then
            Cds(TheIndex).Image = Cards(TheIndex).Img
            Cds(TheIndex).Location = New Point(147, 95)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(100, 193)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(53, 228)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(1, 219)
            Cds(TheIndex).BringToFront()
            CardSndSlow()
            Cards(TheIndex).Position = Where.Discard
        Else
            ' South's discard ends South's chance to knock this turn, so the button is hidden
            ' before the card moves.
            CmdKnock.Visible = False
            Cds(TheIndex).Location = New Point(100, 334)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(56, 259)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(20, 238)
            Cds(TheIndex).BringToFront()
            PauseIt()
            Cds(TheIndex).Location = New Point(1, 219)
            Cds(TheIndex).BringToFront()
            CardSndSlow()
            Cards(TheIndex).Position = Where.Discard
            SortSouth()
        End If
        DiscardCard = TheIndex
        ' Both branches end with the card face up on top of the pile, where a later click or
        ' North's check finds it as DiscardCard.
        Cds(TheIndex).Image = Cards(TheIndex).Img
        Cds(TheIndex).BringToFront()
        CmdTakeBack.Visible = False
        DiscardedP = True
        ' The draw rule applies only while nobody has knocked; RndNumber is lowered so the
        ' increment in DealCards gives the same round number again.
        If Knocked(Players.South) = False And Knocked(Players.North) = False Then
            If NumStock = 2 Then
                Result = MBox("There are only two cards left in Stock pile so this hand is a draw and the cards will be dealt again.", "O.K", "", "", 2, "Draw declared")
                RndNumber = RndNumber - 1
                DealCards()
                Exit Sub
            End If
        End If
        If Who = Players.North And Knocked(Players.North) = True Then
            Exit Sub
        ElseIf Who = Players.South And Knocked(Players.South) = True Then
            ' The Values left in South's hand after the discard are added up; a total of 0 means
            ' Gin, so North gets no chance to lay off and the hand is scored at once.
            For i = 1 To 52
                If Cards(i).Position = Where.SouthPos Then
                    DeadWoodCount(Players.South) = DeadWoodCount(Players.South) + Cards(i).Value
                End If
            Next i
            If DeadWoodCount(Players.South) = 0 Then
                GetHandScores()
            Else
                EndRoundMeldG()
            End If
            Exit Sub
        ElseIf Who = Players.North Then
            PlayerTurn = True
            PlayPlayer()
        Else
            PlayerTurn = False
            PlayNorth()
        End If
    End Sub
    'Should North be allowed to take Stock or Discard card if it does not meld?
    Private Function CheckWantDiscardNorth() As Boolean
        CheckWantDiscardNorth = False
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                If Cards(i).Suit = Cards(DiscardCard).Suit Then
                    If Cards(i).Value = Cards(DiscardCard).Value + 1 Or Cards(i).Value = Cards(DiscardCard).Value - 1 Then
                        Cards(i).TempReserveRun = True
                        Return True
                    End If
                End If
            End If
        Next i
        ' The set flags are counted again first, so the answer reflects North's hand as it is now.
        CheckHandSets(Players.North)
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then
                For j = Numbers.Ace To Numbers.King
                    If Pair(j) = True Or Prial(j) = True Then
                        If Cards(DiscardCard).Value = j Then
                            Return True
                        End If
                    End If
                Next
            End If
        Next
    End Function
    ''' <summary>
    ''' Marks every card in each run of three or more in the player's hand with TempReserveRun,
    ''' using the same walk as CheckRunToMakeMelds. Unlike that routine it resets the counter and
    ''' carries on after each run, so all runs are marked and nothing is moved.
    ''' </summary>
    Private Sub CheckRunforReserve(ByVal WhichPlayer As Players)
        Dim FirstCard As Integer
        Dim TheNext As Integer
        Dim ThirdCard As Integer
        Dim MeldNumber As Integer
        For i = 1 To 52
            Cards(i).TempReserveRun = False
        Next
        For i = 1 To 52
            If Cards(i).Position = WhichPlayer Then
                TheNext = CheckNextInRun(WhichPlayer, Cards(i).Value, Cards(i).Suit)
                If TheNext > 0 Then
                    If FirstCard = 0 Then FirstCard = i
                    ThirdCard = TheNext
                    MeldNumber = MeldNumber + 1
                ElseIf MeldNumber >= 2 Then
                    For j = FirstCard To ThirdCard
                        Cards(j).TempReserveRun = True
                    Next
                    FirstCard = 0
                    MeldNumber = 0
                Else
                    FirstCard = 0
                    MeldNumber = 0
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the first index j, scanning 1 to 52, of a card held by WhichPlayer in suit TheSuit
    ''' whose Value is one above Cards(i).Value, or 0 when there is none.
    ''' </summary>
    Private Function CheckNextInRun(ByVal WhichPlayer As Players, ByVal i As Integer, ByVal TheSuit As Suits) As Integer
        CheckNextInRun = 0
        For j = 1 To 52
            If Cards(j).Position = WhichPlayer Then
                If Cards(j).Value = Cards(i).Value + 1 Then
                    If Cards(j).Suit = TheSuit Then
                        CheckNextInRun = j
                        Exit For
                    End If
                End If
            End If
        Next
    End Function

    'Routines for North to meld after laying off by player to meld
    Private Sub LayOffMeldsP()
        ' After North knocks, South's matching cards are laid off onto North's melds.
        CheckLayingOffOnMelds(Players.South)
    End Sub
    'Start of player's turn.
    Private Sub PlayPlayer()
        If HandWon = True Then Exit Sub
        If GameStarted = False Then Exit Sub
        Dim i As Integer
        CardTakenP = False
        DiscardedP = False
        For i = Players.South To Players.North
            DiscardTaken(i) = 0
        Next
        DeadWoodCount(Players.North) = 0
        For i = 1 To 52
            If Cards(i).Position = Where.NorthPos Then DeadWoodCount(Players.North) = DeadWoodCount(Players.North) + Cards(i).Value
        Next
        If Knocked(Players.North) = True Then
            If DeadWoodCount(Players.North) > 0 Then
                Result = MBox(My.Settings.Nname & " has Knocked and any cards you can lay off will now be melded. The deadwood in your hand will then be checked", "Right", "", "", 2, "Cards will be layed off.")
                LayOffMeldsP()
                GetHandScores()
            Else
                Result = MBox(My.Settings.Nname & " has gone Gin so you may not lay off any card.", "Right", "", "", 2, "No Cards may be layed off.")
                GetHandScores()
            End If
        Else
            If DiscardTaken(Players.South) = -1 Then
                Result = MBox(My.Settings.Sname & " you have taken Discard card, either Knock or discard a card", "Right", "", "", 2, "Knock or Discard")
            Else
                TSLbl.Text = My.Settings.Sname & " please take Discard or a Stock card by left clicking on one you want."
            End If
        End If
    End Sub
    'Meld routines for Players's starting routine computer plays.
    Private Sub CheckCanAddToMeld(ByVal MeldsIndex As Integer, ByVal Index As Integer)
        If PlayerTurn = False Then Exit Sub
        ' A meld that has not reached three cards cannot take more cards through this route, so
        ' the card is returned.
        If Melds(MeldsIndex).Finished = False Then
            BackYouGo(Index)
            Result = MBox(My.Settings.Sname & " Sorry, you have not made a Meld of three and cannot add a single card until you have done so.", "Right", "", "", 2, "Cannot Meld single card  yet.")
            Exit Sub
        ElseIf Melds(MeldsIndex).SameKind = True Then
            If Cards(Index).Value = Cards(Melds(MeldsIndex).TopCard).Value Then
                Melds(MeldsIndex).NumCards = Melds(MeldsIndex).NumCards + 1
                Cards(Index).Position = Where.InMeld
                Cards(Index).InMeldNum(MeldsIndex) = True
                SortMelds(MeldsIndex)
                PlayCard()
                CardToMeld = 0
                Exit Sub
            End If
        End If
        If Melds(MeldsIndex).Suits = True Then
            If Cards(Index).Suit = Cards(Melds(MeldsIndex).TopCard).Suit Then
                If Index = Melds(MeldsIndex).BottomCard + 1 Or Index = Melds(MeldsIndex).TopCard - 1 Then
                    Melds(MeldsIndex).NumCards = Melds(MeldsIndex).NumCards + 1
                    Cards(Index).Position = Where.InMeld
                    Cards(Index).InMeldNum(MeldsIndex) = True
                    SortMelds(MeldsIndex)
                    PlayCard()
                    CardToMeld = 0
                    Exit Sub
                End If
            End If
        End If
        ' Reached when neither the set nor the run rule accepted the card.
        BackYouGo(Index)
        Result = MBox(My.Settings.Sname & " sorry, this card will not Meld with the cards already placed - perhaps in wrong order. Please try again.", "Carry On", "", "", 2, "Card Not Meld Here")
    End Sub
    ''' <summary>
    ''' Returns a raised card to the hand: hiding and showing the box forces a redraw, CardToMeld is
    ''' cleared and SortSouth puts the card back in the row at y 480.
    ''' </summary>
    Private Sub BackYouGo(ByVal Index As Integer)
        Cds(Index).Visible = False
        Cds(Index).Visible = True
        CardToMeld = 0
        SortSouth()
    End Sub
    Private Sub CheckingThirdCard(ByVal MeldsIndex As Integer, ByVal Index As Integer)
        ' The third card finishes the meld: the same value for a set, or the index next to either
        ' end for a run in the run's suit, so that, as in CheckCanAddToMeld, the King of diamonds
        ' at 13 and the Ace of clubs at 14 do not join.
        If Melds(MeldsIndex).SameKind = True Then
            If Cards(Index).Value = Cards(Melds(MeldsIndex).TopCard).Value Then
                MakingMeld(MeldsIndex, Index, 3)
                Exit Sub
            End If
        End If
        If Melds(MeldsIndex).Suits = True And Cards(Index).Suit = Cards(Melds(MeldsIndex).TopCard).Suit Then
            If Index = Melds(MeldsIndex).TopCard - 1 Or Index = Melds(MeldsIndex).BottomCard + 1 Then
                MakingMeld(MeldsIndex, Index, 3)
                Exit Sub
            End If
        End If
        ' Neither rule matched, so the card goes back to the hand and the meld keeps its two
        ' cards.
        BackYouGo(Index)
        Result = MBox(My.Settings.Sname & " sorry, this card will not Meld with the cards already placed - perhaps in wrong order. Please try again. You can take the cards back if you wish by clicking on button below or Discarding.", "Carry On!", "", "", 2, "Card will not meld here.")
    End Sub
    ''' <summary>
    ''' Decides what a two-card meld will be. A card of the same suit at an index next to the first
    ''' makes it a run and records its suit; a card of the same Value makes it a set; anything else
    ''' is returned. With the 5 of hearts at 31 first, the 6 of hearts at 32 starts a run and the 5
    ''' of spades at 44 starts a set.
    ''' </summary>
    Private Sub CheckingSecond(ByVal MeldsIndex As Integer, ByVal Index As Integer)
        If Cards(Index).Suit = Cards(Melds(MeldsIndex).TopCard).Suit Then
            If Index = Melds(MeldsIndex).TopCard + 1 Or (Index = Melds(MeldsIndex).TopCard - 1) Then
                Melds(MeldsIndex).IntSuit = Cards(Index).Suit
                Melds(MeldsIndex).Suits = True
                MakingMeld(MeldsIndex, Index, 2)
                Exit Sub
            End If
        End If
        If Cards(Index).Value = Cards(Melds(MeldsIndex).TopCard).Value Then
            Melds(MeldsIndex).SameKind = True
            MakingMeld(MeldsIndex, Index, 2)
        Else
            BackYouGo(Index)
            Result = MBox(My.Settings.Sname & " sorry, this card will not meld with the cards already placed - perhaps in wrong order. Please try again", "Try Again!", "", "", 2, "Try Again")
        End If
    End Sub
    ''' <summary>
    ''' The shared step for placing South's card into a meld: ThePosition 1 opens the slot, 2 adds
    ''' to it and 3 adds and finishes it, after which CheckCanAddToMeld handles any further card.
    ''' The card is marked against MeldNum, moved to InMeld and the column redrawn; Take Back stays
    ''' available.
    ''' </summary>
    Private Sub MakingMeld(ByVal MeldsIndex As Integer, ByVal Index As Integer, ByVal ThePosition As Byte)
        CmdTakeBack.Visible = True
        If ThePosition = 1 Then Melds(MeldsIndex).Started = True
        Melds(MeldsIndex).NumCards = Melds(MeldsIndex).NumCards + 1
        Cards(Index).InMeldNum(MeldNum) = True
        Cards(Index).Position = Where.InMeld
        SortMelds(MeldsIndex)
        PlayCard()
        If ThePosition >= 3 Then Melds(MeldsIndex).Finished = True
        CardToMeld = 0
    End Sub
    ''' <summary>
    ''' Routes South's raised card by the state of the chosen slot: an empty slot takes a first
    ''' card, a slot with one card goes to CheckingSecond, one with two to CheckingThirdCard, and a
    ''' finished meld to CheckCanAddToMeld.
    ''' </summary>
    Private Sub GeneralRoutine(ByVal MeldsIndex As Integer, ByVal Index As Integer)
        If PlayerTurn = False Then Exit Sub
        If Melds(MeldsIndex).Started = False Then
            MakingMeld(MeldsIndex, Index, 1)
        ElseIf Melds(MeldsIndex).NumCards = 1 Then
            CheckingSecond(MeldsIndex, Index)
        ElseIf Melds(MeldsIndex).NumCards = 2 Then
            CheckingThirdCard(MeldsIndex, Index)
        ElseIf Melds(MeldsIndex).Finished = True Then
            CheckCanAddToMeld(MeldsIndex, Index)
        End If
    End Sub
    ''' <summary>
    ''' Meld label 1 acts only during South's turn with a card raised. If any other slot holds an
    ''' unfinished meld the card is returned, so South builds one meld at a time; otherwise slot 1
    ''' becomes MeldNum and the card is placed.
    ''' </summary>
    Private Sub LblMeld1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld1.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(2).Started = True And Melds(2).Finished = False) Or (Melds(3).Started = True And Melds(3).Finished = False) Or (Melds(4).Started = True And Melds(4).Finished = False) Or (Melds(5).Started = True And Melds(5).Finished = False) Or (Melds(6).Started = True And Melds(6).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 1
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub
    ''' <summary>
    ''' Same checks as label 1, for meld slot 2.
    ''' </summary>
    Private Sub LblMeld2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld2.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(1).Started = True And Melds(1).Finished = False) Or (Melds(3).Started = True And Melds(3).Finished = False) Or (Melds(4).Started = True And Melds(4).Finished = False) Or (Melds(5).Started = True And Melds(5).Finished = False) Or (Melds(6).Started = True And Melds(6).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 2
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub
    ''' <summary>
    ''' Same checks as label 1, for meld slot 3.
    ''' </summary>
    Private Sub LblMeld3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld3.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(1).Started = True And Melds(1).Finished = False) Or (Melds(2).Started = True And Melds(2).Finished = False) Or (Melds(4).Started = True And Melds(4).Finished = False) Or (Melds(5).Started = True And Melds(5).Finished = False) Or (Melds(6).Started = True And Melds(6).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 3
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub
    ''' <summary>
    ''' Same checks as label 1, for meld slot 4.
    ''' </summary>
    Private Sub LblMeld4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld4.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(1).Started = True And Melds(1).Finished = False) Or (Melds(2).Started = True And Melds(2).Finished = False) Or (Melds(3).Started = True And Melds(3).Finished = False) Or (Melds(5).Started = True And Melds(5).Finished = False) Or (Melds(6).Started = True And Melds(6).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 4
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub
    ''' <summary>
    ''' Same checks as label 1, for meld slot 5.
    ''' </summary>
    Private Sub LblMeld5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld5.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(1).Started = True And Melds(1).Finished = False) Or (Melds(2).Started = True And Melds(2).Finished = False) Or (Melds(3).Started = True And Melds(3).Finished = False) Or (Melds(4).Started = True And Melds(4).Finished = False) Or (Melds(6).Started = True And Melds(6).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 5
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub
    ''' <summary>
    ''' Same checks as label 1, for meld slot 6.
    ''' </summary>
    Private Sub LblMeld6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMeld6.Click
        If PlayerTurn = False Then Exit Sub
        If CardToMeld = 0 Then Exit Sub
        If (Melds(1).Started = True And Melds(1).Finished = False) Or (Melds(2).Started = True And Melds(2).Finished = False) Or (Melds(3).Started = True And Melds(3).Finished = False) Or (Melds(4).Started = True And Melds(4).Finished = False) Or (Melds(5).Started = True And Melds(5).Finished = False) Then
            BackYouGo(CardToMeld)
            Result = MBox(My.Settings.Sname & " you have an unfinished meld. Please finish it before staring a new one, or cancel all cards and start again", "Right", "", "", 2, "Unfinished Meld")
        Else
            MeldNum = 6
            GeneralRoutine(MeldNum, CardToMeld)
        End If
    End Sub


End Class
