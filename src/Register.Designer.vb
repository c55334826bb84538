<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblUnregistered = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUnregistered
        '
        Me.LblUnregistered.Location = New System.Drawing.Point(12, 12)
        Me.LblUnregistered.Name = "LblUnregistered"
        Me.LblUnregistered.Size = New System.Drawing.Size(336, 40)
        Me.LblUnregistered.Text = "This copy of Gin Rummy is unregistered."
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(273, 60)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 25)
        Me.OKButton.Text = "OK"
        '
        'Register
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(360, 97)
        Me.Controls.Add(Me.LblUnregistered)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LblUnregistered As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
