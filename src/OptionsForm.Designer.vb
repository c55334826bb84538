<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.optionsLabel = New System.Windows.Forms.Label()
        Me.playerNameLabel = New System.Windows.Forms.Label()
        Me.PlayerNameTxtBox = New System.Windows.Forms.TextBox()
        Me.PartnerNameLabel = New System.Windows.Forms.Label()
        Me.PartnerNameTxtBox = New System.Windows.Forms.TextBox()
        Me.OptionsCancel = New System.Windows.Forms.Button()
        Me.OptionsOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBSoundON = New System.Windows.Forms.RadioButton()
        Me.RBSoundOff = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RBAniOn = New System.Windows.Forms.RadioButton()
        Me.RBAniOff = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RBSlow = New System.Windows.Forms.RadioButton()
        Me.RBFast = New System.Windows.Forms.RadioButton()
        Me.RBNormal = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'optionsLabel
        '
        Me.optionsLabel.BackColor = System.Drawing.Color.Transparent
        Me.optionsLabel.Font = New System.Drawing.Font("Segoe Script", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionsLabel.ForeColor = System.Drawing.Color.SandyBrown
        Me.optionsLabel.Location = New System.Drawing.Point(68, 9)
        Me.optionsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.optionsLabel.Name = "optionsLabel"
        Me.optionsLabel.Size = New System.Drawing.Size(503, 98)
        Me.optionsLabel.TabIndex = 1
        Me.optionsLabel.Text = "Select Options"
        '
        'playerNameLabel
        '
        Me.playerNameLabel.AutoSize = True
        Me.playerNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.playerNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.playerNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.playerNameLabel.Location = New System.Drawing.Point(4, 121)
        Me.playerNameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.playerNameLabel.Name = "playerNameLabel"
        Me.playerNameLabel.Size = New System.Drawing.Size(251, 23)
        Me.playerNameLabel.TabIndex = 3
        Me.playerNameLabel.Text = "Please enter your name here" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.playerNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PlayerNameTxtBox
        '
        Me.PlayerNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.PlayerNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlayerNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.PlayerNameTxtBox.Location = New System.Drawing.Point(373, 121)
        Me.PlayerNameTxtBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PlayerNameTxtBox.Name = "PlayerNameTxtBox"
        Me.PlayerNameTxtBox.Size = New System.Drawing.Size(227, 30)
        Me.PlayerNameTxtBox.TabIndex = 4
        Me.PlayerNameTxtBox.Text = "Your Name"
        Me.PlayerNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PartnerNameLabel
        '
        Me.PartnerNameLabel.AutoSize = True
        Me.PartnerNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.PartnerNameLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerNameLabel.ForeColor = System.Drawing.Color.LawnGreen
        Me.PartnerNameLabel.Location = New System.Drawing.Point(4, 177)
        Me.PartnerNameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PartnerNameLabel.Name = "PartnerNameLabel"
        Me.PartnerNameLabel.Size = New System.Drawing.Size(276, 23)
        Me.PartnerNameLabel.TabIndex = 3
        Me.PartnerNameLabel.Text = "Please enter North's name here"
        Me.PartnerNameLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PartnerNameTxtBox
        '
        Me.PartnerNameTxtBox.BackColor = System.Drawing.Color.DarkBlue
        Me.PartnerNameTxtBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerNameTxtBox.ForeColor = System.Drawing.Color.Turquoise
        Me.PartnerNameTxtBox.Location = New System.Drawing.Point(373, 169)
        Me.PartnerNameTxtBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PartnerNameTxtBox.Name = "PartnerNameTxtBox"
        Me.PartnerNameTxtBox.Size = New System.Drawing.Size(227, 30)
        Me.PartnerNameTxtBox.TabIndex = 4
        Me.PartnerNameTxtBox.Text = "North Name"
        Me.PartnerNameTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OptionsCancel
        '
        Me.OptionsCancel.BackColor = System.Drawing.Color.Maroon
        Me.OptionsCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OptionsCancel.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsCancel.ForeColor = System.Drawing.Color.PaleGreen
        Me.OptionsCancel.Image = My.Resources.Resources.BtnCancel1
        Me.OptionsCancel.Location = New System.Drawing.Point(382, 361)
        Me.OptionsCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsCancel.Name = "OptionsCancel"
        Me.OptionsCancel.Size = New System.Drawing.Size(117, 71)
        Me.OptionsCancel.TabIndex = 1
        Me.OptionsCancel.UseVisualStyleBackColor = False
        '
        'OptionsOK
        '
        Me.OptionsOK.BackColor = System.Drawing.Color.Maroon
        Me.OptionsOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OptionsOK.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsOK.ForeColor = System.Drawing.Color.PaleGreen
        Me.OptionsOK.Image = My.Resources.Resources.BtnSave1
        Me.OptionsOK.Location = New System.Drawing.Point(157, 361)
        Me.OptionsOK.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsOK.Name = "OptionsOK"
        Me.OptionsOK.Size = New System.Drawing.Size(144, 71)
        Me.OptionsOK.TabIndex = 0
        Me.OptionsOK.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox1.Controls.Add(Me.RBSoundON)
        Me.GroupBox1.Controls.Add(Me.RBSoundOff)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(31, 245)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(197, 108)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Card sounds on or off?"
        '
        'RBSoundON
        '
        Me.RBSoundON.AutoSize = True
        Me.RBSoundON.Location = New System.Drawing.Point(25, 26)
        Me.RBSoundON.Margin = New System.Windows.Forms.Padding(4)
        Me.RBSoundON.Name = "RBSoundON"
        Me.RBSoundON.Size = New System.Drawing.Size(93, 21)
        Me.RBSoundON.TabIndex = 1
        Me.RBSoundON.TabStop = True
        Me.RBSoundON.Text = "Sound On"
        Me.RBSoundON.UseVisualStyleBackColor = True
        '
        'RBSoundOff
        '
        Me.RBSoundOff.AutoSize = True
        Me.RBSoundOff.Location = New System.Drawing.Point(25, 53)
        Me.RBSoundOff.Margin = New System.Windows.Forms.Padding(4)
        Me.RBSoundOff.Name = "RBSoundOff"
        Me.RBSoundOff.Size = New System.Drawing.Size(93, 21)
        Me.RBSoundOff.TabIndex = 0
        Me.RBSoundOff.TabStop = True
        Me.RBSoundOff.Text = "Sound Off" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RBSoundOff.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox2.Controls.Add(Me.RBAniOn)
        Me.GroupBox2.Controls.Add(Me.RBAniOff)
        Me.GroupBox2.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(236, 245)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(197, 108)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Animation on or off?"
        '
        'RBAniOn
        '
        Me.RBAniOn.AutoSize = True
        Me.RBAniOn.Location = New System.Drawing.Point(25, 25)
        Me.RBAniOn.Margin = New System.Windows.Forms.Padding(4)
        Me.RBAniOn.Name = "RBAniOn"
        Me.RBAniOn.Size = New System.Drawing.Size(120, 21)
        Me.RBAniOn.TabIndex = 1
        Me.RBAniOn.TabStop = True
        Me.RBAniOn.Text = "Animation On"
        Me.RBAniOn.UseVisualStyleBackColor = True
        '
        'RBAniOff
        '
        Me.RBAniOff.AutoSize = True
        Me.RBAniOff.Location = New System.Drawing.Point(25, 53)
        Me.RBAniOff.Margin = New System.Windows.Forms.Padding(4)
        Me.RBAniOff.Name = "RBAniOff"
        Me.RBAniOff.Size = New System.Drawing.Size(120, 21)
        Me.RBAniOff.TabIndex = 0
        Me.RBAniOff.TabStop = True
        Me.RBAniOff.Text = "Animation Off"
        Me.RBAniOff.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Moccasin
        Me.GroupBox3.Controls.Add(Me.RBSlow)
        Me.GroupBox3.Controls.Add(Me.RBFast)
        Me.GroupBox3.Controls.Add(Me.RBNormal)
        Me.GroupBox3.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(441, 245)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(197, 108)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Change Speed  of Play"
        '
        'RBSlow
        '
        Me.RBSlow.AutoSize = True
        Me.RBSlow.Location = New System.Drawing.Point(25, 73)
        Me.RBSlow.Margin = New System.Windows.Forms.Padding(4)
        Me.RBSlow.Name = "RBSlow"
        Me.RBSlow.Size = New System.Drawing.Size(103, 21)
        Me.RBSlow.TabIndex = 2
        Me.RBSlow.TabStop = True
        Me.RBSlow.Text = "Slow Speed"
        Me.RBSlow.UseVisualStyleBackColor = True
        '
        'RBFast
        '
        Me.RBFast.AutoSize = True
        Me.RBFast.Location = New System.Drawing.Point(25, 25)
        Me.RBFast.Margin = New System.Windows.Forms.Padding(4)
        Me.RBFast.Name = "RBFast"
        Me.RBFast.Size = New System.Drawing.Size(101, 21)
        Me.RBFast.TabIndex = 1
        Me.RBFast.TabStop = True
        Me.RBFast.Text = "Fast Speed"
        Me.RBFast.UseVisualStyleBackColor = True
        '
        'RBNormal
        '
        Me.RBNormal.AutoSize = True
        Me.RBNormal.Location = New System.Drawing.Point(25, 47)
        Me.RBNormal.Margin = New System.Windows.Forms.Padding(4)
        Me.RBNormal.Name = "RBNormal"
        Me.RBNormal.Size = New System.Drawing.Size(121, 21)
        Me.RBNormal.TabIndex = 0
        Me.RBNormal.TabStop = True
        Me.RBNormal.Text = "Normal Speed"
        Me.RBNormal.UseVisualStyleBackColor = True
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(676, 454)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OptionsOK)
        Me.Controls.Add(Me.OptionsCancel)
        Me.Controls.Add(Me.PartnerNameTxtBox)
        Me.Controls.Add(Me.PlayerNameTxtBox)
        Me.Controls.Add(Me.PartnerNameLabel)
        Me.Controls.Add(Me.playerNameLabel)
        Me.Controls.Add(Me.optionsLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "OptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gin Rummy Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents optionsLabel As System.Windows.Forms.Label
    Private WithEvents playerNameLabel As System.Windows.Forms.Label
    Friend WithEvents PlayerNameTxtBox As System.Windows.Forms.TextBox
    Private WithEvents PartnerNameLabel As System.Windows.Forms.Label
    Friend WithEvents PartnerNameTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionsCancel As System.Windows.Forms.Button
    Friend WithEvents OptionsOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBSoundON As System.Windows.Forms.RadioButton
    Friend WithEvents RBSoundOff As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAniOn As System.Windows.Forms.RadioButton
    Friend WithEvents RBAniOff As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBSlow As System.Windows.Forms.RadioButton
    Friend WithEvents RBFast As System.Windows.Forms.RadioButton
    Friend WithEvents RBNormal As System.Windows.Forms.RadioButton
End Class
