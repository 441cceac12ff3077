Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'OPMERKING: De volgende procedure is vereist door de Windows Form-ontwerper
    'Deze kan worden gewijzigd met de Windows Form-ontwerper.  
    'Gebruik de code-editor niet om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopGame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveCurrentGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPreviousGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSavedGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameRulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutAgonTheQueensGuardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutProfessorIrvingFinkelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfessorFinkelsAgonGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_status = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.x01 = New System.Windows.Forms.PictureBox()
        Me.x02 = New System.Windows.Forms.PictureBox()
        Me.x03 = New System.Windows.Forms.PictureBox()
        Me.x04 = New System.Windows.Forms.PictureBox()
        Me.x05 = New System.Windows.Forms.PictureBox()
        Me.swapfield = New System.Windows.Forms.PictureBox()
        Me.z01 = New System.Windows.Forms.PictureBox()
        Me.z02 = New System.Windows.Forms.PictureBox()
        Me.z03 = New System.Windows.Forms.PictureBox()
        Me.z04 = New System.Windows.Forms.PictureBox()
        Me.z05 = New System.Windows.Forms.PictureBox()
        Me.c_01 = New System.Windows.Forms.PictureBox()
        Me.c_02 = New System.Windows.Forms.PictureBox()
        Me.c_03 = New System.Windows.Forms.PictureBox()
        Me.c_04 = New System.Windows.Forms.PictureBox()
        Me.c_05 = New System.Windows.Forms.PictureBox()
        Me.c_07 = New System.Windows.Forms.PictureBox()
        Me.c_06 = New System.Windows.Forms.PictureBox()
        Me.c_08 = New System.Windows.Forms.PictureBox()
        Me.c_10 = New System.Windows.Forms.PictureBox()
        Me.c_09 = New System.Windows.Forms.PictureBox()
        Me.c_28 = New System.Windows.Forms.PictureBox()
        Me.c_30 = New System.Windows.Forms.PictureBox()
        Me.c_29 = New System.Windows.Forms.PictureBox()
        Me.c_21 = New System.Windows.Forms.PictureBox()
        Me.c_22 = New System.Windows.Forms.PictureBox()
        Me.c_23 = New System.Windows.Forms.PictureBox()
        Me.c_24 = New System.Windows.Forms.PictureBox()
        Me.c_25 = New System.Windows.Forms.PictureBox()
        Me.c_27 = New System.Windows.Forms.PictureBox()
        Me.c_26 = New System.Windows.Forms.PictureBox()
        Me.c_13 = New System.Windows.Forms.PictureBox()
        Me.c_11 = New System.Windows.Forms.PictureBox()
        Me.c_12 = New System.Windows.Forms.PictureBox()
        Me.c_20 = New System.Windows.Forms.PictureBox()
        Me.c_19 = New System.Windows.Forms.PictureBox()
        Me.c_18 = New System.Windows.Forms.PictureBox()
        Me.c_17 = New System.Windows.Forms.PictureBox()
        Me.c_16 = New System.Windows.Forms.PictureBox()
        Me.c_14 = New System.Windows.Forms.PictureBox()
        Me.c_15 = New System.Windows.Forms.PictureBox()
        Me.btn_spinner = New System.Windows.Forms.PictureBox()
        Me.spinner = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pctCurrPlayer = New System.Windows.Forms.PictureBox()
        Me.lst_log = New System.Windows.Forms.ListBox()
        Me.txt_info = New System.Windows.Forms.TextBox()
        Me.btn_newgame = New System.Windows.Forms.PictureBox()
        Me.pb_temp = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.focus_kader = New System.Windows.Forms.PictureBox()
        Me.lamp = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lamp_backwards = New System.Windows.Forms.PictureBox()
        Me.moves = New System.Windows.Forms.PictureBox()
        Me.focus_rood = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip.SuspendLayout()
        Me.lbl_status.SuspendLayout()
        CType(Me.x01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.swapfield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.z01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.z02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.z03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.z04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.z05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_spinner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCurrPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_newgame, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_temp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.focus_kader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lamp_backwards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moves, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.focus_rood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsMenu, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1031, 24)
        Me.MenuStrip.TabIndex = 93
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem, Me.StopGame, Me.ToolStripSeparator2, Me.SaveCurrentGameToolStripMenuItem, Me.LoadPreviousGameToolStripMenuItem, Me.RemoveSavedGameToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitGameToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewGameToolStripMenuItem
        '
        Me.NewGameToolStripMenuItem.Name = "NewGameToolStripMenuItem"
        Me.NewGameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.NewGameToolStripMenuItem.Text = "New Game ..."
        '
        'StopGame
        '
        Me.StopGame.Enabled = False
        Me.StopGame.Name = "StopGame"
        Me.StopGame.Size = New System.Drawing.Size(197, 22)
        Me.StopGame.Text = "Stop Current Game"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(194, 6)
        '
        'SaveCurrentGameToolStripMenuItem
        '
        Me.SaveCurrentGameToolStripMenuItem.Name = "SaveCurrentGameToolStripMenuItem"
        Me.SaveCurrentGameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SaveCurrentGameToolStripMenuItem.Text = "Save Current Game ..."
        '
        'LoadPreviousGameToolStripMenuItem
        '
        Me.LoadPreviousGameToolStripMenuItem.Name = "LoadPreviousGameToolStripMenuItem"
        Me.LoadPreviousGameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.LoadPreviousGameToolStripMenuItem.Text = "Load Previous Game ..."
        '
        'RemoveSavedGameToolStripMenuItem
        '
        Me.RemoveSavedGameToolStripMenuItem.Name = "RemoveSavedGameToolStripMenuItem"
        Me.RemoveSavedGameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.RemoveSavedGameToolStripMenuItem.Text = "Remove Saved Game ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'ExitGameToolStripMenuItem
        '
        Me.ExitGameToolStripMenuItem.Name = "ExitGameToolStripMenuItem"
        Me.ExitGameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExitGameToolStripMenuItem.Text = "Exit Game"
        '
        'SettingsMenu
        '
        Me.SettingsMenu.Name = "SettingsMenu"
        Me.SettingsMenu.Size = New System.Drawing.Size(61, 20)
        Me.SettingsMenu.Text = "Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameRulesToolStripMenuItem, Me.AboutAgonTheQueensGuardsToolStripMenuItem, Me.AboutProfessorIrvingFinkelToolStripMenuItem, Me.ProfessorFinkelsAgonGameToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'GameRulesToolStripMenuItem
        '
        Me.GameRulesToolStripMenuItem.Name = "GameRulesToolStripMenuItem"
        Me.GameRulesToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.GameRulesToolStripMenuItem.Text = "Game Rules ..."
        '
        'AboutAgonTheQueensGuardsToolStripMenuItem
        '
        Me.AboutAgonTheQueensGuardsToolStripMenuItem.Name = "AboutAgonTheQueensGuardsToolStripMenuItem"
        Me.AboutAgonTheQueensGuardsToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.AboutAgonTheQueensGuardsToolStripMenuItem.Text = "About Senet ..."
        '
        'AboutProfessorIrvingFinkelToolStripMenuItem
        '
        Me.AboutProfessorIrvingFinkelToolStripMenuItem.Name = "AboutProfessorIrvingFinkelToolStripMenuItem"
        Me.AboutProfessorIrvingFinkelToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.AboutProfessorIrvingFinkelToolStripMenuItem.Text = "About Professor Irving Finkel ..."
        '
        'ProfessorFinkelsAgonGameToolStripMenuItem
        '
        Me.ProfessorFinkelsAgonGameToolStripMenuItem.Name = "ProfessorFinkelsAgonGameToolStripMenuItem"
        Me.ProfessorFinkelsAgonGameToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.ProfessorFinkelsAgonGameToolStripMenuItem.Text = "Professor Finkel's Senet Game (PDF) ..."
        '
        'lbl_status
        '
        Me.lbl_status.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_status.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.lbl_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status})
        Me.lbl_status.Location = New System.Drawing.Point(0, 490)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(1031, 22)
        Me.lbl_status.TabIndex = 94
        Me.lbl_status.Text = "StatusStrip1"
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'x01
        '
        Me.x01.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.x01.Image = CType(resources.GetObject("x01.Image"), System.Drawing.Image)
        Me.x01.Location = New System.Drawing.Point(493, 95)
        Me.x01.Name = "x01"
        Me.x01.Size = New System.Drawing.Size(40, 40)
        Me.x01.TabIndex = 148
        Me.x01.TabStop = False
        Me.ToolTip.SetToolTip(Me.x01, "Village of Spools")
        '
        'x02
        '
        Me.x02.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.x02.Image = CType(resources.GetObject("x02.Image"), System.Drawing.Image)
        Me.x02.Location = New System.Drawing.Point(533, 95)
        Me.x02.Name = "x02"
        Me.x02.Size = New System.Drawing.Size(40, 40)
        Me.x02.TabIndex = 147
        Me.x02.TabStop = False
        Me.ToolTip.SetToolTip(Me.x02, "Village of Spools")
        '
        'x03
        '
        Me.x03.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.x03.Image = CType(resources.GetObject("x03.Image"), System.Drawing.Image)
        Me.x03.Location = New System.Drawing.Point(573, 95)
        Me.x03.Name = "x03"
        Me.x03.Size = New System.Drawing.Size(40, 40)
        Me.x03.TabIndex = 146
        Me.x03.TabStop = False
        Me.ToolTip.SetToolTip(Me.x03, "Village of Spools")
        '
        'x04
        '
        Me.x04.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.x04.Image = CType(resources.GetObject("x04.Image"), System.Drawing.Image)
        Me.x04.Location = New System.Drawing.Point(613, 95)
        Me.x04.Name = "x04"
        Me.x04.Size = New System.Drawing.Size(40, 40)
        Me.x04.TabIndex = 145
        Me.x04.TabStop = False
        Me.ToolTip.SetToolTip(Me.x04, "Village of Spools")
        '
        'x05
        '
        Me.x05.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.x05.Image = CType(resources.GetObject("x05.Image"), System.Drawing.Image)
        Me.x05.Location = New System.Drawing.Point(653, 95)
        Me.x05.Name = "x05"
        Me.x05.Size = New System.Drawing.Size(40, 40)
        Me.x05.TabIndex = 144
        Me.x05.TabStop = False
        Me.ToolTip.SetToolTip(Me.x05, "Village of Spools")
        '
        'swapfield
        '
        Me.swapfield.BackColor = System.Drawing.Color.Transparent
        Me.swapfield.Image = CType(resources.GetObject("swapfield.Image"), System.Drawing.Image)
        Me.swapfield.Location = New System.Drawing.Point(394, 389)
        Me.swapfield.Name = "swapfield"
        Me.swapfield.Size = New System.Drawing.Size(40, 40)
        Me.swapfield.TabIndex = 563
        Me.swapfield.TabStop = False
        Me.swapfield.Visible = False
        '
        'z01
        '
        Me.z01.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.z01.Image = CType(resources.GetObject("z01.Image"), System.Drawing.Image)
        Me.z01.Location = New System.Drawing.Point(493, 405)
        Me.z01.Name = "z01"
        Me.z01.Size = New System.Drawing.Size(40, 40)
        Me.z01.TabIndex = 577
        Me.z01.TabStop = False
        Me.ToolTip.SetToolTip(Me.z01, "Village of Cones")
        '
        'z02
        '
        Me.z02.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.z02.Image = CType(resources.GetObject("z02.Image"), System.Drawing.Image)
        Me.z02.Location = New System.Drawing.Point(533, 405)
        Me.z02.Name = "z02"
        Me.z02.Size = New System.Drawing.Size(40, 40)
        Me.z02.TabIndex = 576
        Me.z02.TabStop = False
        Me.ToolTip.SetToolTip(Me.z02, "Village of Cones")
        '
        'z03
        '
        Me.z03.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.z03.Image = CType(resources.GetObject("z03.Image"), System.Drawing.Image)
        Me.z03.Location = New System.Drawing.Point(573, 405)
        Me.z03.Name = "z03"
        Me.z03.Size = New System.Drawing.Size(40, 40)
        Me.z03.TabIndex = 575
        Me.z03.TabStop = False
        Me.ToolTip.SetToolTip(Me.z03, "Village of Cones")
        '
        'z04
        '
        Me.z04.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.z04.Image = CType(resources.GetObject("z04.Image"), System.Drawing.Image)
        Me.z04.Location = New System.Drawing.Point(613, 405)
        Me.z04.Name = "z04"
        Me.z04.Size = New System.Drawing.Size(40, 40)
        Me.z04.TabIndex = 574
        Me.z04.TabStop = False
        Me.ToolTip.SetToolTip(Me.z04, "Village of Cones")
        '
        'z05
        '
        Me.z05.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.z05.Image = CType(resources.GetObject("z05.Image"), System.Drawing.Image)
        Me.z05.Location = New System.Drawing.Point(653, 405)
        Me.z05.Name = "z05"
        Me.z05.Size = New System.Drawing.Size(40, 40)
        Me.z05.TabIndex = 573
        Me.z05.TabStop = False
        Me.ToolTip.SetToolTip(Me.z05, "Village of Cones")
        '
        'c_01
        '
        Me.c_01.BackColor = System.Drawing.Color.Transparent
        Me.c_01.Location = New System.Drawing.Point(36, 176)
        Me.c_01.Name = "c_01"
        Me.c_01.Size = New System.Drawing.Size(40, 40)
        Me.c_01.TabIndex = 584
        Me.c_01.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_01, "House One")
        '
        'c_02
        '
        Me.c_02.BackColor = System.Drawing.Color.Transparent
        Me.c_02.Location = New System.Drawing.Point(107, 176)
        Me.c_02.Name = "c_02"
        Me.c_02.Size = New System.Drawing.Size(40, 40)
        Me.c_02.TabIndex = 583
        Me.c_02.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_02, "House Two")
        '
        'c_03
        '
        Me.c_03.BackColor = System.Drawing.Color.Transparent
        Me.c_03.Location = New System.Drawing.Point(180, 176)
        Me.c_03.Name = "c_03"
        Me.c_03.Size = New System.Drawing.Size(40, 40)
        Me.c_03.TabIndex = 582
        Me.c_03.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_03, "House Three")
        '
        'c_04
        '
        Me.c_04.BackColor = System.Drawing.Color.Transparent
        Me.c_04.Location = New System.Drawing.Point(251, 176)
        Me.c_04.Name = "c_04"
        Me.c_04.Size = New System.Drawing.Size(40, 40)
        Me.c_04.TabIndex = 581
        Me.c_04.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_04, "House Four")
        '
        'c_05
        '
        Me.c_05.BackColor = System.Drawing.Color.Transparent
        Me.c_05.Location = New System.Drawing.Point(324, 176)
        Me.c_05.Name = "c_05"
        Me.c_05.Size = New System.Drawing.Size(40, 40)
        Me.c_05.TabIndex = 580
        Me.c_05.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_05, "House Five")
        '
        'c_07
        '
        Me.c_07.BackColor = System.Drawing.Color.Transparent
        Me.c_07.Location = New System.Drawing.Point(466, 176)
        Me.c_07.Name = "c_07"
        Me.c_07.Size = New System.Drawing.Size(40, 40)
        Me.c_07.TabIndex = 579
        Me.c_07.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_07, "House Seven")
        '
        'c_06
        '
        Me.c_06.BackColor = System.Drawing.Color.Transparent
        Me.c_06.Location = New System.Drawing.Point(394, 176)
        Me.c_06.Name = "c_06"
        Me.c_06.Size = New System.Drawing.Size(40, 40)
        Me.c_06.TabIndex = 578
        Me.c_06.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_06, "House Six")
        '
        'c_08
        '
        Me.c_08.BackColor = System.Drawing.Color.Transparent
        Me.c_08.Location = New System.Drawing.Point(541, 176)
        Me.c_08.Name = "c_08"
        Me.c_08.Size = New System.Drawing.Size(40, 40)
        Me.c_08.TabIndex = 587
        Me.c_08.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_08, "House Eight")
        '
        'c_10
        '
        Me.c_10.BackColor = System.Drawing.Color.Transparent
        Me.c_10.Location = New System.Drawing.Point(683, 176)
        Me.c_10.Name = "c_10"
        Me.c_10.Size = New System.Drawing.Size(40, 40)
        Me.c_10.TabIndex = 586
        Me.c_10.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_10, "House Ten")
        '
        'c_09
        '
        Me.c_09.BackColor = System.Drawing.Color.Transparent
        Me.c_09.Location = New System.Drawing.Point(611, 176)
        Me.c_09.Name = "c_09"
        Me.c_09.Size = New System.Drawing.Size(40, 40)
        Me.c_09.TabIndex = 585
        Me.c_09.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_09, "House Nine")
        '
        'c_28
        '
        Me.c_28.BackColor = System.Drawing.Color.Transparent
        Me.c_28.Location = New System.Drawing.Point(541, 320)
        Me.c_28.Name = "c_28"
        Me.c_28.Size = New System.Drawing.Size(40, 40)
        Me.c_28.TabIndex = 597
        Me.c_28.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_28, "House of Three Truths")
        '
        'c_30
        '
        Me.c_30.BackColor = System.Drawing.Color.Transparent
        Me.c_30.Location = New System.Drawing.Point(683, 320)
        Me.c_30.Name = "c_30"
        Me.c_30.Size = New System.Drawing.Size(40, 40)
        Me.c_30.TabIndex = 596
        Me.c_30.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_30, "House of Ra-Horakhty")
        '
        'c_29
        '
        Me.c_29.BackColor = System.Drawing.Color.Transparent
        Me.c_29.Location = New System.Drawing.Point(611, 320)
        Me.c_29.Name = "c_29"
        Me.c_29.Size = New System.Drawing.Size(40, 40)
        Me.c_29.TabIndex = 595
        Me.c_29.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_29, "House of Atum")
        '
        'c_21
        '
        Me.c_21.BackColor = System.Drawing.Color.Transparent
        Me.c_21.Location = New System.Drawing.Point(36, 320)
        Me.c_21.Name = "c_21"
        Me.c_21.Size = New System.Drawing.Size(40, 40)
        Me.c_21.TabIndex = 594
        Me.c_21.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_21, "House Twenty-one")
        '
        'c_22
        '
        Me.c_22.BackColor = System.Drawing.Color.Transparent
        Me.c_22.Location = New System.Drawing.Point(107, 320)
        Me.c_22.Name = "c_22"
        Me.c_22.Size = New System.Drawing.Size(40, 40)
        Me.c_22.TabIndex = 593
        Me.c_22.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_22, "House Twenty-two")
        '
        'c_23
        '
        Me.c_23.BackColor = System.Drawing.Color.Transparent
        Me.c_23.Location = New System.Drawing.Point(180, 320)
        Me.c_23.Name = "c_23"
        Me.c_23.Size = New System.Drawing.Size(40, 40)
        Me.c_23.TabIndex = 592
        Me.c_23.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_23, "House Twenty-three")
        '
        'c_24
        '
        Me.c_24.BackColor = System.Drawing.Color.Transparent
        Me.c_24.Location = New System.Drawing.Point(251, 320)
        Me.c_24.Name = "c_24"
        Me.c_24.Size = New System.Drawing.Size(40, 40)
        Me.c_24.TabIndex = 591
        Me.c_24.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_24, "House Twenty-four")
        '
        'c_25
        '
        Me.c_25.BackColor = System.Drawing.Color.Transparent
        Me.c_25.Location = New System.Drawing.Point(324, 320)
        Me.c_25.Name = "c_25"
        Me.c_25.Size = New System.Drawing.Size(40, 40)
        Me.c_25.TabIndex = 590
        Me.c_25.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_25, "House Twenty-five")
        '
        'c_27
        '
        Me.c_27.BackColor = System.Drawing.Color.Transparent
        Me.c_27.Location = New System.Drawing.Point(466, 320)
        Me.c_27.Name = "c_27"
        Me.c_27.Size = New System.Drawing.Size(40, 40)
        Me.c_27.TabIndex = 589
        Me.c_27.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_27, "House of Water")
        '
        'c_26
        '
        Me.c_26.BackColor = System.Drawing.Color.Transparent
        Me.c_26.Location = New System.Drawing.Point(394, 320)
        Me.c_26.Name = "c_26"
        Me.c_26.Size = New System.Drawing.Size(40, 40)
        Me.c_26.TabIndex = 588
        Me.c_26.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_26, "House of Happiness")
        '
        'c_13
        '
        Me.c_13.BackColor = System.Drawing.Color.Transparent
        Me.c_13.Location = New System.Drawing.Point(541, 248)
        Me.c_13.Name = "c_13"
        Me.c_13.Size = New System.Drawing.Size(40, 40)
        Me.c_13.TabIndex = 607
        Me.c_13.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_13, "House Thirteen")
        '
        'c_11
        '
        Me.c_11.BackColor = System.Drawing.Color.Transparent
        Me.c_11.Location = New System.Drawing.Point(683, 248)
        Me.c_11.Name = "c_11"
        Me.c_11.Size = New System.Drawing.Size(40, 40)
        Me.c_11.TabIndex = 606
        Me.c_11.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_11, "House Eleven")
        '
        'c_12
        '
        Me.c_12.BackColor = System.Drawing.Color.Transparent
        Me.c_12.Location = New System.Drawing.Point(611, 248)
        Me.c_12.Name = "c_12"
        Me.c_12.Size = New System.Drawing.Size(40, 40)
        Me.c_12.TabIndex = 605
        Me.c_12.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_12, "House Twelve")
        '
        'c_20
        '
        Me.c_20.BackColor = System.Drawing.Color.Transparent
        Me.c_20.Location = New System.Drawing.Point(36, 248)
        Me.c_20.Name = "c_20"
        Me.c_20.Size = New System.Drawing.Size(40, 40)
        Me.c_20.TabIndex = 604
        Me.c_20.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_20, "House Twenty")
        '
        'c_19
        '
        Me.c_19.BackColor = System.Drawing.Color.Transparent
        Me.c_19.Location = New System.Drawing.Point(107, 248)
        Me.c_19.Name = "c_19"
        Me.c_19.Size = New System.Drawing.Size(40, 40)
        Me.c_19.TabIndex = 603
        Me.c_19.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_19, "House Nineteen")
        '
        'c_18
        '
        Me.c_18.BackColor = System.Drawing.Color.Transparent
        Me.c_18.Location = New System.Drawing.Point(180, 248)
        Me.c_18.Name = "c_18"
        Me.c_18.Size = New System.Drawing.Size(40, 40)
        Me.c_18.TabIndex = 602
        Me.c_18.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_18, "House Eighteen")
        '
        'c_17
        '
        Me.c_17.BackColor = System.Drawing.Color.Transparent
        Me.c_17.Location = New System.Drawing.Point(251, 248)
        Me.c_17.Name = "c_17"
        Me.c_17.Size = New System.Drawing.Size(40, 40)
        Me.c_17.TabIndex = 601
        Me.c_17.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_17, "House Seventeen")
        '
        'c_16
        '
        Me.c_16.BackColor = System.Drawing.Color.Transparent
        Me.c_16.Location = New System.Drawing.Point(324, 248)
        Me.c_16.Name = "c_16"
        Me.c_16.Size = New System.Drawing.Size(40, 40)
        Me.c_16.TabIndex = 600
        Me.c_16.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_16, "House Sixteen")
        '
        'c_14
        '
        Me.c_14.BackColor = System.Drawing.Color.Transparent
        Me.c_14.Location = New System.Drawing.Point(466, 248)
        Me.c_14.Name = "c_14"
        Me.c_14.Size = New System.Drawing.Size(40, 40)
        Me.c_14.TabIndex = 599
        Me.c_14.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_14, "House Fourteen")
        '
        'c_15
        '
        Me.c_15.BackColor = System.Drawing.Color.Transparent
        Me.c_15.Location = New System.Drawing.Point(394, 248)
        Me.c_15.Name = "c_15"
        Me.c_15.Size = New System.Drawing.Size(40, 40)
        Me.c_15.TabIndex = 598
        Me.c_15.TabStop = False
        Me.ToolTip.SetToolTip(Me.c_15, "House of Life")
        '
        'btn_spinner
        '
        Me.btn_spinner.BackColor = System.Drawing.Color.Transparent
        Me.btn_spinner.Enabled = False
        Me.btn_spinner.Image = CType(resources.GetObject("btn_spinner.Image"), System.Drawing.Image)
        Me.btn_spinner.Location = New System.Drawing.Point(805, 447)
        Me.btn_spinner.Name = "btn_spinner"
        Me.btn_spinner.Size = New System.Drawing.Size(158, 26)
        Me.btn_spinner.TabIndex = 608
        Me.btn_spinner.TabStop = False
        '
        'spinner
        '
        Me.spinner.BackColor = System.Drawing.Color.Transparent
        Me.spinner.Image = CType(resources.GetObject("spinner.Image"), System.Drawing.Image)
        Me.spinner.Location = New System.Drawing.Point(831, 326)
        Me.spinner.Name = "spinner"
        Me.spinner.Size = New System.Drawing.Size(100, 95)
        Me.spinner.TabIndex = 609
        Me.spinner.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(871, 423)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox31.TabIndex = 610
        Me.PictureBox31.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(934, 346)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 612
        Me.Label1.Text = "Current player:"
        '
        'pctCurrPlayer
        '
        Me.pctCurrPlayer.BackColor = System.Drawing.Color.Transparent
        Me.pctCurrPlayer.Image = CType(resources.GetObject("pctCurrPlayer.Image"), System.Drawing.Image)
        Me.pctCurrPlayer.Location = New System.Drawing.Point(946, 371)
        Me.pctCurrPlayer.Name = "pctCurrPlayer"
        Me.pctCurrPlayer.Size = New System.Drawing.Size(50, 50)
        Me.pctCurrPlayer.TabIndex = 611
        Me.pctCurrPlayer.TabStop = False
        Me.pctCurrPlayer.Tag = ".."
        '
        'lst_log
        '
        Me.lst_log.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.lst_log.FormattingEnabled = True
        Me.lst_log.HorizontalScrollbar = True
        Me.lst_log.Location = New System.Drawing.Point(756, 66)
        Me.lst_log.Name = "lst_log"
        Me.lst_log.Size = New System.Drawing.Size(253, 147)
        Me.lst_log.TabIndex = 614
        '
        'txt_info
        '
        Me.txt_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.txt_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_info.Location = New System.Drawing.Point(756, 217)
        Me.txt_info.Multiline = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.ReadOnly = True
        Me.txt_info.Size = New System.Drawing.Size(253, 71)
        Me.txt_info.TabIndex = 613
        Me.txt_info.Text = "Game Idle"
        '
        'btn_newgame
        '
        Me.btn_newgame.Image = CType(resources.GetObject("btn_newgame.Image"), System.Drawing.Image)
        Me.btn_newgame.Location = New System.Drawing.Point(826, 34)
        Me.btn_newgame.Name = "btn_newgame"
        Me.btn_newgame.Size = New System.Drawing.Size(107, 26)
        Me.btn_newgame.TabIndex = 615
        Me.btn_newgame.TabStop = False
        '
        'pb_temp
        '
        Me.pb_temp.BackColor = System.Drawing.Color.Transparent
        Me.pb_temp.Location = New System.Drawing.Point(36, 389)
        Me.pb_temp.Name = "pb_temp"
        Me.pb_temp.Size = New System.Drawing.Size(40, 40)
        Me.pb_temp.TabIndex = 616
        Me.pb_temp.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(275, 379)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 108)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 802
        Me.PictureBox1.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox1, "Ra-Horakthy")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(760, 315)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 107)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 803
        Me.PictureBox2.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox2, "Horus")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(378, 30)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 108)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 804
        Me.PictureBox3.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox3, "Atum")
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(28, 30)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(60, 107)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 805
        Me.PictureBox4.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox4, "Isis")
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'focus_kader
        '
        Me.focus_kader.BackColor = System.Drawing.Color.Transparent
        Me.focus_kader.Image = CType(resources.GetObject("focus_kader.Image"), System.Drawing.Image)
        Me.focus_kader.Location = New System.Drawing.Point(82, 389)
        Me.focus_kader.Name = "focus_kader"
        Me.focus_kader.Size = New System.Drawing.Size(40, 40)
        Me.focus_kader.TabIndex = 617
        Me.focus_kader.TabStop = False
        Me.focus_kader.Visible = False
        '
        'lamp
        '
        Me.lamp.BackColor = System.Drawing.Color.Transparent
        Me.lamp.Image = CType(resources.GetObject("lamp.Image"), System.Drawing.Image)
        Me.lamp.Location = New System.Drawing.Point(236, 452)
        Me.lamp.Name = "lamp"
        Me.lamp.Size = New System.Drawing.Size(22, 32)
        Me.lamp.TabIndex = 798
        Me.lamp.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Lucida Calligraphy", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(25, 467)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 15)
        Me.Label2.TabIndex = 799
        Me.Label2.Text = "Last five squares are safe, rule is"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Lucida Calligraphy", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(358, 467)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(350, 15)
        Me.Label3.TabIndex = 801
        Me.Label3.Text = "Move backwards when no forward move is possible, rule is"
        '
        'lamp_backwards
        '
        Me.lamp_backwards.BackColor = System.Drawing.Color.Transparent
        Me.lamp_backwards.Image = CType(resources.GetObject("lamp_backwards.Image"), System.Drawing.Image)
        Me.lamp_backwards.Location = New System.Drawing.Point(716, 452)
        Me.lamp_backwards.Name = "lamp_backwards"
        Me.lamp_backwards.Size = New System.Drawing.Size(22, 32)
        Me.lamp_backwards.TabIndex = 800
        Me.lamp_backwards.TabStop = False
        '
        'moves
        '
        Me.moves.BackColor = System.Drawing.Color.Transparent
        Me.moves.Enabled = False
        Me.moves.Image = CType(resources.GetObject("moves.Image"), System.Drawing.Image)
        Me.moves.Location = New System.Drawing.Point(135, 66)
        Me.moves.Name = "moves"
        Me.moves.Size = New System.Drawing.Size(200, 26)
        Me.moves.TabIndex = 806
        Me.moves.TabStop = False
        '
        'focus_rood
        '
        Me.focus_rood.BackColor = System.Drawing.Color.Transparent
        Me.focus_rood.Image = CType(resources.GetObject("focus_rood.Image"), System.Drawing.Image)
        Me.focus_rood.Location = New System.Drawing.Point(135, 389)
        Me.focus_rood.Name = "focus_rood"
        Me.focus_rood.Size = New System.Drawing.Size(40, 40)
        Me.focus_rood.TabIndex = 807
        Me.focus_rood.TabStop = False
        Me.focus_rood.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(488, 72)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(211, 69)
        Me.PictureBox5.TabIndex = 809
        Me.PictureBox5.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Lucida Calligraphy", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(494, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 15)
        Me.Label4.TabIndex = 810
        Me.Label4.Text = "Village of Spools"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(488, 384)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(211, 69)
        Me.PictureBox6.TabIndex = 811
        Me.PictureBox6.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Lucida Calligraphy", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(16, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(494, 389)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 15)
        Me.Label5.TabIndex = 812
        Me.Label5.Text = "Village of Cones"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1031, 512)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.focus_rood)
        Me.Controls.Add(Me.moves)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lamp_backwards)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lamp)
        Me.Controls.Add(Me.focus_kader)
        Me.Controls.Add(Me.pb_temp)
        Me.Controls.Add(Me.btn_newgame)
        Me.Controls.Add(Me.lst_log)
        Me.Controls.Add(Me.txt_info)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pctCurrPlayer)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.spinner)
        Me.Controls.Add(Me.btn_spinner)
        Me.Controls.Add(Me.c_13)
        Me.Controls.Add(Me.c_11)
        Me.Controls.Add(Me.c_12)
        Me.Controls.Add(Me.c_20)
        Me.Controls.Add(Me.c_19)
        Me.Controls.Add(Me.c_18)
        Me.Controls.Add(Me.c_17)
        Me.Controls.Add(Me.c_16)
        Me.Controls.Add(Me.c_14)
        Me.Controls.Add(Me.c_15)
        Me.Controls.Add(Me.c_28)
        Me.Controls.Add(Me.c_30)
        Me.Controls.Add(Me.c_29)
        Me.Controls.Add(Me.c_21)
        Me.Controls.Add(Me.c_22)
        Me.Controls.Add(Me.c_23)
        Me.Controls.Add(Me.c_24)
        Me.Controls.Add(Me.c_25)
        Me.Controls.Add(Me.c_27)
        Me.Controls.Add(Me.c_26)
        Me.Controls.Add(Me.c_08)
        Me.Controls.Add(Me.c_10)
        Me.Controls.Add(Me.c_09)
        Me.Controls.Add(Me.c_01)
        Me.Controls.Add(Me.c_02)
        Me.Controls.Add(Me.c_03)
        Me.Controls.Add(Me.c_04)
        Me.Controls.Add(Me.c_05)
        Me.Controls.Add(Me.c_07)
        Me.Controls.Add(Me.c_06)
        Me.Controls.Add(Me.z01)
        Me.Controls.Add(Me.z02)
        Me.Controls.Add(Me.z03)
        Me.Controls.Add(Me.z04)
        Me.Controls.Add(Me.z05)
        Me.Controls.Add(Me.swapfield)
        Me.Controls.Add(Me.x01)
        Me.Controls.Add(Me.x02)
        Me.Controls.Add(Me.x03)
        Me.Controls.Add(Me.x04)
        Me.Controls.Add(Me.x05)
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Senet"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.lbl_status.ResumeLayout(False)
        Me.lbl_status.PerformLayout()
        CType(Me.x01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.swapfield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.z01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.z02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.z03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.z04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.z05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_spinner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCurrPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_newgame, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_temp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.focus_kader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lamp_backwards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moves, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.focus_rood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
