<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on a thread of its own, where the game's forms are made as the program makes
''' them, and answers the game's modal dialogs as a player would: each dialog that opens takes the
''' first waiting answer that fits it, a button caption or a step of the test's own.
''' </summary>
Friend Class Ui

    Public Shared Answers As New List(Of Object)
    ''' <summary>Title and text of each dialog answered, in order.</summary>
    Public Shared Seen As New List(Of String)

    ''' <summary>
    ''' Runs Steps with the players named South and North and, unless a test asks for them, animation
    ''' and sound off; the settings are set back and saved afterwards.
    ''' </summary>
    Public Shared Sub Run(ByVal Steps As Action, Optional ByVal Quick As Boolean = True)
        Answers.Clear()
        Seen.Clear()
        Dim Settings = Gin_Rummy_Net.My.Settings
        Dim Kept() As Object = {Settings.Sname, Settings.Nname, Settings.AnimOn, Settings.SoundOn}
        Settings.Sname = "South"
        Settings.Nname = "North"
        If Quick Then
            Settings.AnimOn = False
            Settings.SoundOn = False
        End If
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     Dim Clicker As New Windows.Forms.Timer With {.Interval = 40}
                                     AddHandler Clicker.Tick, AddressOf Answer
                                     Clicker.Start()
                                     Try
                                         Steps()
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                     Clicker.Dispose()
                                     For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         Open.Dispose()
                                     Next
                                     Application.DoEvents()
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Dim Ended = Worker.Join(120000)
        Settings.Sname = Kept(0)
        Settings.Nname = Kept(1)
        Settings.AnimOn = Kept(2)
        Settings.SoundOn = Kept(3)
        Settings.Save()
        If Not Ended Then Throw New TimeoutException("The test's steps did not end; open dialogs: " & String.Join(" | ", Seen))
        If Failure IsNot Nothing Then Throw New TargetInvocationException(Failure)
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Dialog.Modal OrElse Not Dialog.Visible Then Continue For
            For Each Wanted In Answers
                Dim TestStep As Action(Of Form) = TryCast(Wanted, Action(Of Form))
                Dim Btn = Dialog.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = TryCast(Wanted, String))
                If TestStep Is Nothing And Btn Is Nothing Then Continue For
                Answers.Remove(Wanted)
                Seen.Add(Dialog.Text & ": " & String.Join(" ", Dialog.Controls.OfType(Of Label).Select(Function(l) l.Text)))
                ' Answered once this tick is over, so that a dialog which the answer opens is answered too.
                If TestStep IsNot Nothing Then Dialog.BeginInvoke(TestStep, Dialog) Else Dialog.BeginInvoke(New Action(AddressOf Btn.PerformClick))
                Exit Sub
            Next
        Next
    End Sub

    ''' <summary>Clicks a card as the mouse does, with the left or the right button.</summary>
    Public Shared Sub ClickCard(ByVal Index As Integer, ByVal Button As MouseButtons)
        Click(Cds(Index), New MouseEventArgs(Button, 1, 0, 0, 0))
    End Sub

    ''' <summary>Raises a control's Click as the mouse does.</summary>
    Public Shared Sub Click(ByVal Target As Control, ByVal Args As EventArgs)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>The table as the program makes it, shown, with the Register dialog answered.</summary>
    Public Shared Function NewTable() As Table
        Answers.Add("OK")
        Dim Game As Table = Gin_Rummy_Net.My.MyProject.Forms.Table
        Game.Show()
        Return Game
    End Function

    ''' <summary>A new table with a hand dealt, then laid out as Arrange lays it when cards are given.</summary>
    Public Shared Function Dealt(Optional ByVal SouthCards() As Integer = Nothing, Optional ByVal NorthCards() As Integer = Nothing, Optional ByVal Upcard As Integer = 0) As Table
        Dim Game = NewTable()
        Game.NewGameToolStripMenuItem.PerformClick()
        If SouthCards IsNot Nothing Then Arrange(Game, SouthCards, NorthCards, Upcard)
        Return Game
    End Function

    Public Shared Function Field(ByVal Game As Table, ByVal Name As String) As Object
        Return GetType(Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Game)
    End Function

    Public Shared Sub SetField(ByVal Game As Table, ByVal Name As String, ByVal Value As Object)
        GetType(Table).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Game, Value)
    End Sub

    Public Shared Function CallPrivate(ByVal Game As Table, ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(Table).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Game, Args)
    End Function

    ''' <summary>
    ''' Lays the cards out as a test wants them after a deal: these to South, these to North, Upcard
    ''' on the discard spot and the rest in the stock.
    ''' </summary>
    Public Shared Sub Arrange(ByVal Game As Table, ByVal SouthCards() As Integer, ByVal NorthCards() As Integer, ByVal Upcard As Integer)
        For i = 1 To 52
            Cards(i).Position = Where.Deck
        Next
        For Each i In SouthCards
            Cards(i).Position = Where.SouthPos
        Next
        For Each i In NorthCards
            Cards(i).Position = Where.NorthPos
        Next
        Cards(Upcard).Position = Where.Discard
        SetField(Game, "DiscardCard", Upcard)
        SetField(Game, "NumStock", 52 - SouthCards.Length - NorthCards.Length - 1)
    End Sub

    Public Shared Function Held(ByVal Who As Where) As Integer()
        Return Enumerable.Range(1, 52).Where(Function(i) Cards(i).Position = Who).ToArray()
    End Function

    ''' <summary>The index of a card: suit in GivingImage's order, value 1 to 13.</summary>
    Public Shared Function C(ByVal Suit As Suits, ByVal Value As Integer) As Integer
        Return Suit * 13 + Value
    End Function
End Class
