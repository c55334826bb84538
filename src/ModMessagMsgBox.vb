''' <summary>
''' The program's own message dialog, used in place of MsgBox.
''' </summary>
Module ModMessagMsgBox

    Public Result As Integer
    Public Message As Integer

    ''' <summary>
    ''' Shows TheText under TheTitle with a button for each caption that is not blank, and the
    ''' question picture for Kind 1 or the information picture otherwise. The dialog closes only
    ''' through its buttons; Message becomes the place of the button clicked, 0 for the first, and
    ''' is returned.
    ''' </summary>
    Public Function MBox(ByVal TheText As String, ByVal Button1 As String, ByVal Button2 As String, ByVal Button3 As String, ByVal Kind As Integer, ByVal TheTitle As String) As Integer
        Dim Chosen As Integer = -1
        Dim Box As New Form With {.Text = TheTitle, .FormBorderStyle = FormBorderStyle.FixedDialog, .ControlBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(440, 170)}
        ' The picture is drawn from a copy: under Mono the bitmap as read from the resources did not
        ' show in this dialog.
        Dim Picture As New PictureBox With {.Location = New Point(12, 12), .SizeMode = PictureBoxSizeMode.AutoSize}
        If Kind = 1 Then Picture.Image = New Bitmap(My.Resources.MsgboxQuestion1) Else Picture.Image = New Bitmap(My.Resources.MSGBInfo1)
        Box.Controls.Add(Picture)
        Box.Controls.Add(New Label With {.Text = TheText, .Location = New Point(72, 12), .Size = New Size(356, 105)})
        Dim Captions() As String = {Button1, Button2, Button3}
        Dim XPos As Integer = 72
        For i = 0 To 2
            If Captions(i).Trim <> "" Then
                Dim Place As Integer = i
                Dim Btn As New Button With {.Text = Captions(i), .Location = New Point(XPos, 128), .AutoSize = True}
                AddHandler Btn.Click, Sub()
                                          Chosen = Place
                                          Box.Close()
                                      End Sub
                Box.Controls.Add(Btn)
                XPos = XPos + 120
            End If
        Next
        AddHandler Box.FormClosing, Sub(sender As Object, e As FormClosingEventArgs) e.Cancel = (Chosen < 0 And e.CloseReason = CloseReason.UserClosing)
        Box.ShowDialog()
        Box.Dispose()
        Message = Chosen
        Return Message
    End Function

End Module
