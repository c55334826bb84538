''' <summary>
''' Checks start-up by running the application object as the program runs it, with the Register
''' dialog answered OK. When the Table form is shown, its title and status text are captured, and a
''' close is posted through BeginInvoke so Run can return. The checks afterwards expect the Register
''' dialog as the only one seen, the unregistered title and the welcome line.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramStartsWithRegisterThenTheUnregisteredTable()
        Dim Title As String = Nothing, Status As String = Nothing
        Ui.Run(Sub()
                   Ui.Answers.Add("OK")
                   Dim Game = Gin_Rummy_Net.My.MyProject.Forms.Table
                   AddHandler Game.Shown, Sub()
                                              Title = Game.Text
                                              Status = Game.TSLbl.Text
                                              Game.BeginInvoke(New Action(AddressOf Game.Close))
                                          End Sub
                   Dim App As New Gin_Rummy_Net.My.MyApplication()
                   App.Run(New String() {})
               End Sub)
        Assert.Equal("Register: This copy of Gin Rummy is unregistered.", Ui.Seen.Single())
        Assert.Equal("Gin Rummy Unregistered copy.", Title)
        Assert.Equal(Gin_Rummy_Net.My.Settings.Sname & " welcome to Gin Rummy Press F2 or click Play and then New Game to deal the cards.", Status)
    End Sub

End Class
