''' <summary>
''' Fills the About dialog's caption and labels from the application's assembly title, version and
''' description when it loads, and closes itself on OK.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        LblTitle.Text = My.Application.Info.Title
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString
        LblDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
