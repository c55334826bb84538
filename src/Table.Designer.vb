<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Table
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.menu = New System.Windows.Forms.MenuStrip()
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblNameN = New System.Windows.Forms.Label()
        Me.LblNameS = New System.Windows.Forms.Label()
        Me.Rnd = New System.Windows.Forms.ListBox()
        Me.North = New System.Windows.Forms.ListBox()
        Me.South = New System.Windows.Forms.ListBox()
        Me.TotS = New System.Windows.Forms.ListBox()
        Me.TotN = New System.Windows.Forms.ListBox()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.LblCardsLeft = New System.Windows.Forms.Label()
        Me.CmdSortSame = New System.Windows.Forms.Button()
        Me.CmdSortSuits = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblDiscard = New System.Windows.Forms.Label()
        Me.SS = New System.Windows.Forms.StatusStrip()
        Me.TSLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblRndNum = New System.Windows.Forms.Label()
        Me.CmdKnock = New System.Windows.Forms.Button()
        Me.CmdTakeBack = New System.Windows.Forms.Button()
        Me.LblMeld1 = New System.Windows.Forms.Label()
        Me.LblMeld2 = New System.Windows.Forms.Label()
        Me.LblMeld3 = New System.Windows.Forms.Label()
        Me.LblMeld4 = New System.Windows.Forms.Label()
        Me.LblMeld5 = New System.Windows.Forms.Label()
        Me.LblMeld6 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu.SuspendLayout()
        Me.SS.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.back1
        Me.PictureBox1.Location = New System.Drawing.Point(377, 136)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 73)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'menu
        '
        Me.menu.BackColor = System.Drawing.Color.SandyBrown
        Me.menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.HelpToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.menu.Location = New System.Drawing.Point(0, 0)
        Me.menu.Name = "menu"
        Me.menu.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.menu.Size = New System.Drawing.Size(684, 24)
        Me.menu.TabIndex = 1
        Me.menu.Text = "MenuStrip1"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.PlayToolStripMenuItem.Text = "Play - F2"
        '
        'NewGameToolStripMenuItem
        '
        Me.NewGameToolStripMenuItem.Name = "NewGameToolStripMenuItem"
        Me.NewGameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewGameToolStripMenuItem.Text = "New Game"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.HelpToolStripMenuItem.Text = "Help - F1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowOptionsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.OptionsToolStripMenuItem.Text = "Options - F3"
        '
        'ShowOptionsToolStripMenuItem
        '
        Me.ShowOptionsToolStripMenuItem.Name = "ShowOptionsToolStripMenuItem"
        Me.ShowOptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.ShowOptionsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ShowOptionsToolStripMenuItem.Text = "Show Options"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewStatisticsToolStripMenuItem, Me.ClearStatisticsToolStripMenuItem})
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'ViewStatisticsToolStripMenuItem
        '
        Me.ViewStatisticsToolStripMenuItem.Name = "ViewStatisticsToolStripMenuItem"
        Me.ViewStatisticsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ViewStatisticsToolStripMenuItem.Text = "View Statistics"
        '
        'ClearStatisticsToolStripMenuItem
        '
        Me.ClearStatisticsToolStripMenuItem.Name = "ClearStatisticsToolStripMenuItem"
        Me.ClearStatisticsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ClearStatisticsToolStripMenuItem.Text = "Clear Statistics"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'LblNameN
        '
        Me.LblNameN.AutoSize = True
        Me.LblNameN.BackColor = System.Drawing.Color.PowderBlue
        Me.LblNameN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNameN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameN.Location = New System.Drawing.Point(51, 24)
        Me.LblNameN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNameN.Name = "LblNameN"
        Me.LblNameN.Size = New System.Drawing.Size(96, 18)
        Me.LblNameN.TabIndex = 2
        Me.LblNameN.Text = "North Player"
        '
        'LblNameS
        '
        Me.LblNameS.AutoSize = True
        Me.LblNameS.BackColor = System.Drawing.Color.Aquamarine
        Me.LblNameS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNameS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameS.Location = New System.Drawing.Point(6, 431)
        Me.LblNameS.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNameS.Name = "LblNameS"
        Me.LblNameS.Size = New System.Drawing.Size(98, 18)
        Me.LblNameS.TabIndex = 3
        Me.LblNameS.Text = "South Player"
        '
        'Rnd
        '
        Me.Rnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Rnd.BackColor = System.Drawing.Color.Gold
        Me.Rnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Rnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rnd.FormattingEnabled = True
        Me.Rnd.ItemHeight = 15
        Me.Rnd.Location = New System.Drawing.Point(461, 84)
        Me.Rnd.Margin = New System.Windows.Forms.Padding(2)
        Me.Rnd.Name = "Rnd"
        Me.Rnd.Size = New System.Drawing.Size(56, 182)
        Me.Rnd.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Rnd, "Round Number")
        '
        'North
        '
        Me.North.BackColor = System.Drawing.Color.PowderBlue
        Me.North.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.North.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.North.FormattingEnabled = True
        Me.North.ItemHeight = 15
        Me.North.Location = New System.Drawing.Point(581, 84)
        Me.North.Margin = New System.Windows.Forms.Padding(2)
        Me.North.Name = "North"
        Me.North.Size = New System.Drawing.Size(56, 182)
        Me.North.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.North, "Opponent's score")
        '
        'South
        '
        Me.South.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.South.BackColor = System.Drawing.Color.Aquamarine
        Me.South.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.South.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.South.FormattingEnabled = True
        Me.South.ItemHeight = 15
        Me.South.Location = New System.Drawing.Point(521, 84)
        Me.South.Margin = New System.Windows.Forms.Padding(2)
        Me.South.Name = "South"
        Me.South.Size = New System.Drawing.Size(56, 182)
        Me.South.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.South, "Your Scores")
        '
        'TotS
        '
        Me.TotS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotS.BackColor = System.Drawing.Color.Aquamarine
        Me.TotS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotS.FormattingEnabled = True
        Me.TotS.ItemHeight = 15
        Me.TotS.Location = New System.Drawing.Point(521, 270)
        Me.TotS.Margin = New System.Windows.Forms.Padding(2)
        Me.TotS.Name = "TotS"
        Me.TotS.Size = New System.Drawing.Size(56, 32)
        Me.TotS.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TotS, "Your total score")
        '
        'TotN
        '
        Me.TotN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotN.BackColor = System.Drawing.Color.PowderBlue
        Me.TotN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotN.FormattingEnabled = True
        Me.TotN.ItemHeight = 15
        Me.TotN.Location = New System.Drawing.Point(581, 270)
        Me.TotN.Margin = New System.Windows.Forms.Padding(2)
        Me.TotN.Name = "TotN"
        Me.TotN.Size = New System.Drawing.Size(56, 32)
        Me.TotN.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TotN, "Opponent Total Score")
        '
        'LblTotal
        '
        Me.LblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.White
        Me.LblTotal.Location = New System.Drawing.Point(461, 270)
        Me.LblTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(56, 32)
        Me.LblTotal.TabIndex = 9
        Me.LblTotal.Text = "Totals"
        '
        'LblCardsLeft
        '
        Me.LblCardsLeft.AutoSize = True
        Me.LblCardsLeft.BackColor = System.Drawing.Color.Yellow
        Me.LblCardsLeft.Location = New System.Drawing.Point(3, 418)
        Me.LblCardsLeft.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblCardsLeft.Name = "LblCardsLeft"
        Me.LblCardsLeft.Size = New System.Drawing.Size(35, 13)
        Me.LblCardsLeft.TabIndex = 10
        Me.LblCardsLeft.Text = "Stock"
        Me.ToolTip1.SetToolTip(Me.LblCardsLeft, "Cards in Stock")
        '
        'CmdSortSame
        '
        Me.CmdSortSame.BackColor = System.Drawing.Color.LightSalmon
        Me.CmdSortSame.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSortSame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSortSame.Location = New System.Drawing.Point(0, 455)
        Me.CmdSortSame.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdSortSame.Name = "CmdSortSame"
        Me.CmdSortSame.Size = New System.Drawing.Size(104, 32)
        Me.CmdSortSame.TabIndex = 11
        Me.CmdSortSame.Text = "Sort Same"
        Me.CmdSortSame.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.CmdSortSame, "Click to sort into cards same value")
        Me.CmdSortSame.UseVisualStyleBackColor = False
        '
        'CmdSortSuits
        '
        Me.CmdSortSuits.BackColor = System.Drawing.Color.LightSalmon
        Me.CmdSortSuits.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSortSuits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSortSuits.Location = New System.Drawing.Point(0, 491)
        Me.CmdSortSuits.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdSortSuits.Name = "CmdSortSuits"
        Me.CmdSortSuits.Size = New System.Drawing.Size(104, 29)
        Me.CmdSortSuits.TabIndex = 12
        Me.CmdSortSuits.Text = "Sort Suits"
        Me.CmdSortSuits.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.CmdSortSuits, "Click to sort hand into suits")
        Me.CmdSortSuits.UseVisualStyleBackColor = False
        '
        'LblDiscard
        '
        Me.LblDiscard.AutoSize = True
        Me.LblDiscard.BackColor = System.Drawing.Color.Yellow
        Me.LblDiscard.Location = New System.Drawing.Point(3, 204)
        Me.LblDiscard.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblDiscard.Name = "LblDiscard"
        Me.LblDiscard.Size = New System.Drawing.Size(43, 13)
        Me.LblDiscard.TabIndex = 15
        Me.LblDiscard.Text = "Discard"
        Me.ToolTip1.SetToolTip(Me.LblDiscard, "Cards in Stock")
        '
        'SS
        '
        Me.SS.BackColor = System.Drawing.Color.PowderBlue
        Me.SS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSLbl})
        Me.SS.Location = New System.Drawing.Point(0, 559)
        Me.SS.Name = "SS"
        Me.SS.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.SS.Size = New System.Drawing.Size(684, 22)
        Me.SS.TabIndex = 13
        '
        'TSLbl
        '
        Me.TSLbl.Font = New System.Drawing.Font("Segoe UI", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSLbl.Name = "TSLbl"
        Me.TSLbl.Size = New System.Drawing.Size(170, 17)
        Me.TSLbl.Text = "Information and instructions"
        '
        'LblRndNum
        '
        Me.LblRndNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblRndNum.AutoSize = True
        Me.LblRndNum.BackColor = System.Drawing.Color.Yellow
        Me.LblRndNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRndNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRndNum.Location = New System.Drawing.Point(442, 24)
        Me.LblRndNum.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRndNum.Name = "LblRndNum"
        Me.LblRndNum.Size = New System.Drawing.Size(55, 18)
        Me.LblRndNum.TabIndex = 14
        Me.LblRndNum.Text = "Round"
        '
        'CmdKnock
        '
        Me.CmdKnock.BackColor = System.Drawing.Color.OrangeRed
        Me.CmdKnock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdKnock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdKnock.Location = New System.Drawing.Point(377, 408)
        Me.CmdKnock.Name = "CmdKnock"
        Me.CmdKnock.Size = New System.Drawing.Size(107, 33)
        Me.CmdKnock.TabIndex = 16
        Me.CmdKnock.Text = "Cl&ick To Knock"
        Me.CmdKnock.UseVisualStyleBackColor = False
        Me.CmdKnock.Visible = False
        '
        'CmdTakeBack
        '
        Me.CmdTakeBack.BackColor = System.Drawing.Color.LightSalmon
        Me.CmdTakeBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdTakeBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTakeBack.Location = New System.Drawing.Point(232, 408)
        Me.CmdTakeBack.Name = "CmdTakeBack"
        Me.CmdTakeBack.Size = New System.Drawing.Size(139, 33)
        Me.CmdTakeBack.TabIndex = 17
        Me.CmdTakeBack.Text = "&Take Back/Cancel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CmdTakeBack.UseVisualStyleBackColor = False
        Me.CmdTakeBack.Visible = False
        '
        'LblMeld1
        '
        Me.LblMeld1.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld1.Location = New System.Drawing.Point(107, 114)
        Me.LblMeld1.Name = "LblMeld1"
        Me.LblMeld1.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld1.TabIndex = 18
        Me.LblMeld1.Text = "MELD 1"
        '
        'LblMeld2
        '
        Me.LblMeld2.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld2.Location = New System.Drawing.Point(164, 114)
        Me.LblMeld2.Name = "LblMeld2"
        Me.LblMeld2.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld2.TabIndex = 18
        Me.LblMeld2.Text = "MELD 2"
        '
        'LblMeld3
        '
        Me.LblMeld3.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld3.Location = New System.Drawing.Point(220, 114)
        Me.LblMeld3.Name = "LblMeld3"
        Me.LblMeld3.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld3.TabIndex = 18
        Me.LblMeld3.Text = "MELD 3"
        '
        'LblMeld4
        '
        Me.LblMeld4.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld4.Location = New System.Drawing.Point(272, 114)
        Me.LblMeld4.Name = "LblMeld4"
        Me.LblMeld4.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld4.TabIndex = 18
        Me.LblMeld4.Text = "MELD 4"
        '
        'LblMeld5
        '
        Me.LblMeld5.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld5.Location = New System.Drawing.Point(324, 114)
        Me.LblMeld5.Name = "LblMeld5"
        Me.LblMeld5.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld5.TabIndex = 18
        Me.LblMeld5.Text = "MELD 5"
        '
        'LblMeld6
        '
        Me.LblMeld6.BackColor = System.Drawing.Color.Khaki
        Me.LblMeld6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMeld6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMeld6.Location = New System.Drawing.Point(377, 114)
        Me.LblMeld6.Name = "LblMeld6"
        Me.LblMeld6.Size = New System.Drawing.Size(55, 20)
        Me.LblMeld6.TabIndex = 18
        Me.LblMeld6.Text = "MELD 6"
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 581)
        Me.Controls.Add(Me.LblMeld6)
        Me.Controls.Add(Me.LblMeld5)
        Me.Controls.Add(Me.LblMeld4)
        Me.Controls.Add(Me.LblMeld3)
        Me.Controls.Add(Me.LblMeld2)
        Me.Controls.Add(Me.LblMeld1)
        Me.Controls.Add(Me.CmdTakeBack)
        Me.Controls.Add(Me.CmdKnock)
        Me.Controls.Add(Me.LblDiscard)
        Me.Controls.Add(Me.LblRndNum)
        Me.Controls.Add(Me.SS)
        Me.Controls.Add(Me.CmdSortSuits)
        Me.Controls.Add(Me.CmdSortSame)
        Me.Controls.Add(Me.LblCardsLeft)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.TotN)
        Me.Controls.Add(Me.TotS)
        Me.Controls.Add(Me.South)
        Me.Controls.Add(Me.North)
        Me.Controls.Add(Me.Rnd)
        Me.Controls.Add(Me.LblNameS)
        Me.Controls.Add(Me.LblNameN)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.menu)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menu
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gin Rummy"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu.ResumeLayout(False)
        Me.menu.PerformLayout()
        Me.SS.ResumeLayout(False)
        Me.SS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents menu As System.Windows.Forms.MenuStrip
    Friend WithEvents LblNameN As System.Windows.Forms.Label
    Friend WithEvents LblNameS As System.Windows.Forms.Label
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Rnd As System.Windows.Forms.ListBox
    Friend WithEvents North As System.Windows.Forms.ListBox
    Friend WithEvents South As System.Windows.Forms.ListBox
    Friend WithEvents TotS As System.Windows.Forms.ListBox
    Friend WithEvents TotN As System.Windows.Forms.ListBox
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents LblCardsLeft As System.Windows.Forms.Label
    Friend WithEvents CmdSortSame As System.Windows.Forms.Button
    Friend WithEvents CmdSortSuits As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SS As System.Windows.Forms.StatusStrip
    Friend WithEvents TSLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblRndNum As System.Windows.Forms.Label
    Friend WithEvents LblDiscard As System.Windows.Forms.Label
    Friend WithEvents CmdKnock As System.Windows.Forms.Button
    Friend WithEvents CmdTakeBack As System.Windows.Forms.Button
    Friend WithEvents LblMeld1 As System.Windows.Forms.Label
    Friend WithEvents LblMeld2 As System.Windows.Forms.Label
    Friend WithEvents LblMeld3 As System.Windows.Forms.Label
    Friend WithEvents LblMeld4 As System.Windows.Forms.Label
    Friend WithEvents LblMeld5 As System.Windows.Forms.Label
    Friend WithEvents LblMeld6 As System.Windows.Forms.Label
    Friend WithEvents ViewStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
