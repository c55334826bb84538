<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RulesTxt = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RulesTxt
        '
        Me.RulesTxt.Location = New System.Drawing.Point(12, 12)
        Me.RulesTxt.Multiline = True
        Me.RulesTxt.Name = "RulesTxt"
        Me.RulesTxt.ReadOnly = True
        Me.RulesTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RulesTxt.Size = New System.Drawing.Size(476, 400)
        Me.RulesTxt.Text = Global.Gin_Rummy_Net.My.Resources.Resources.Paget__rules
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(413, 420)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 25)
        Me.OKButton.Text = "OK"
        '
        'Help1
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(500, 457)
        Me.Controls.Add(Me.RulesTxt)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "Help1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gin Rummy Rules"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RulesTxt As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
