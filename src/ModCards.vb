''' <summary>
''' The card and meld state that Table plays with, and the pause and sounds it uses while cards move.
''' </summary>
Module ModCards

    Public Enum Players
        South = 1
        North = 2
    End Enum

    ' SouthPos and NorthPos equal Players.South and Players.North, as MoveCardToHand requires.
    Public Enum Where
        Deck = 0
        SouthPos = Players.South
        NorthPos = Players.North
        Discard
        InMeld
    End Enum

    Public Enum Numbers
        Ace = 1
        Two
        Three
        Four
        Five
        Six
        Seven
        Eight
        Nine
        Ten
        Jack
        Queen
        King
    End Enum

    ' The order GivingImage lays the cards in: 1-13 diamonds, 14-26 clubs, 27-39 hearts, 40-52 spades.
    Public Enum Suits
        Diamonds
        Clubs
        Hearts
        Spades
    End Enum

    Public Structure PlayingCard
        Dim Img As Image
        Dim Position As Where
        Dim Value As Integer
        Dim Suit As Suits
        Dim CardNumber As Integer
        Dim InMeldNum() As Boolean
        Dim InSet As Boolean
        Dim InRun As Boolean
        Dim TempReserveSet As Boolean
        Dim TempReserveRun As Boolean
    End Structure

    Public Structure Meld
        Dim TopCard As Integer
        Dim BottomCard As Integer
        Dim NumCards As Integer
        Dim IntSuit As Integer
        Dim Started As Boolean
        Dim Finished As Boolean
        Dim SameKind As Boolean
        Dim Suits As Boolean
    End Structure

    Public Cards(52) As PlayingCard
    Public Melds(6) As Meld
    Public Cds(52) As PictureBox
    Public Card As PictureBox
    Public DelayMS As Integer

    ' Each card gets its Value and Suit from its index, in the order GivingImage documents.
    Public Sub SetUpCards()
        For i = 1 To 52
            Cards(i).Value = (i - 1) Mod 13 + 1
            Cards(i).Suit = (i - 1) \ 13
            Cards(i).CardNumber = i
        Next
    End Sub

    Public Sub PauseIt()
        If My.Settings.AnimOn = False Then Exit Sub
        Table.Refresh()
        System.Threading.Thread.Sleep(DelayMS)
    End Sub

    Private Sub PlaySound(ByVal Sound As System.IO.Stream)
        If My.Settings.SoundOn = True Then My.Computer.Audio.Play(Sound, AudioPlayMode.WaitToComplete)
    End Sub

    Public Sub PlayCard()
        PlaySound(My.Resources.playcard)
    End Sub

    Public Sub PlayCardSound()
        PlaySound(My.Resources.CardDown)
    End Sub

    Public Sub CardSndSlow()
        PlaySound(My.Resources.deal)
    End Sub

    Public Sub Knock()
        PlaySound(My.Resources.knocking_wav)
    End Sub

End Module
