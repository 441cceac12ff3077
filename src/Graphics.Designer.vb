<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Graphics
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Graphics))
        Me.spinner_enabled = New System.Windows.Forms.PictureBox()
        Me.spinner_gotfocus = New System.Windows.Forms.PictureBox()
        Me.spinner_disabled = New System.Windows.Forms.PictureBox()
        Me.pb_grey_50 = New System.Windows.Forms.PictureBox()
        Me.pb_spool_50 = New System.Windows.Forms.PictureBox()
        Me.pb_cone_50 = New System.Windows.Forms.PictureBox()
        Me.pb_new_game_enabled = New System.Windows.Forms.PictureBox()
        Me.pb_new_game_gotfocus = New System.Windows.Forms.PictureBox()
        Me.spinner_gif = New System.Windows.Forms.PictureBox()
        Me.spinner2 = New System.Windows.Forms.PictureBox()
        Me.spinner3 = New System.Windows.Forms.PictureBox()
        Me.spinner5 = New System.Windows.Forms.PictureBox()
        Me.spinner4 = New System.Windows.Forms.PictureBox()
        Me.spinner1 = New System.Windows.Forms.PictureBox()
        Me.pb_lampaan = New System.Windows.Forms.PictureBox()
        Me.pb_lampuit = New System.Windows.Forms.PictureBox()
        Me.pb_spool = New System.Windows.Forms.PictureBox()
        Me.pb_cone = New System.Windows.Forms.PictureBox()
        Me.moves_enabled = New System.Windows.Forms.PictureBox()
        Me.moves_gotfocus = New System.Windows.Forms.PictureBox()
        Me.moves_disabled = New System.Windows.Forms.PictureBox()
        Me.pb_spool_happy = New System.Windows.Forms.PictureBox()
        Me.pb_cone_happy = New System.Windows.Forms.PictureBox()
        CType(Me.spinner_enabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner_gotfocus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner_disabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_grey_50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_spool_50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_cone_50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_new_game_enabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_new_game_gotfocus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner_gif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinner1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_lampaan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_lampuit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_spool, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_cone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moves_enabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moves_gotfocus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moves_disabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_spool_happy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_cone_happy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spinner_enabled
        '
        Me.spinner_enabled.Image = CType(resources.GetObject("spinner_enabled.Image"), System.Drawing.Image)
        Me.spinner_enabled.Location = New System.Drawing.Point(24, 79)
        Me.spinner_enabled.Name = "spinner_enabled"
        Me.spinner_enabled.Size = New System.Drawing.Size(158, 26)
        Me.spinner_enabled.TabIndex = 174
        Me.spinner_enabled.TabStop = False
        '
        'spinner_gotfocus
        '
        Me.spinner_gotfocus.Image = CType(resources.GetObject("spinner_gotfocus.Image"), System.Drawing.Image)
        Me.spinner_gotfocus.Location = New System.Drawing.Point(24, 122)
        Me.spinner_gotfocus.Name = "spinner_gotfocus"
        Me.spinner_gotfocus.Size = New System.Drawing.Size(158, 26)
        Me.spinner_gotfocus.TabIndex = 173
        Me.spinner_gotfocus.TabStop = False
        '
        'spinner_disabled
        '
        Me.spinner_disabled.Image = CType(resources.GetObject("spinner_disabled.Image"), System.Drawing.Image)
        Me.spinner_disabled.Location = New System.Drawing.Point(24, 38)
        Me.spinner_disabled.Name = "spinner_disabled"
        Me.spinner_disabled.Size = New System.Drawing.Size(158, 26)
        Me.spinner_disabled.TabIndex = 172
        Me.spinner_disabled.TabStop = False
        '
        'pb_grey_50
        '
        Me.pb_grey_50.BackColor = System.Drawing.Color.Transparent
        Me.pb_grey_50.Image = CType(resources.GetObject("pb_grey_50.Image"), System.Drawing.Image)
        Me.pb_grey_50.Location = New System.Drawing.Point(288, 38)
        Me.pb_grey_50.Name = "pb_grey_50"
        Me.pb_grey_50.Size = New System.Drawing.Size(50, 50)
        Me.pb_grey_50.TabIndex = 612
        Me.pb_grey_50.TabStop = False
        Me.pb_grey_50.Tag = ""
        '
        'pb_spool_50
        '
        Me.pb_spool_50.BackColor = System.Drawing.Color.Transparent
        Me.pb_spool_50.Image = CType(resources.GetObject("pb_spool_50.Image"), System.Drawing.Image)
        Me.pb_spool_50.Location = New System.Drawing.Point(400, 38)
        Me.pb_spool_50.Name = "pb_spool_50"
        Me.pb_spool_50.Size = New System.Drawing.Size(50, 50)
        Me.pb_spool_50.TabIndex = 613
        Me.pb_spool_50.TabStop = False
        Me.pb_spool_50.Tag = ""
        '
        'pb_cone_50
        '
        Me.pb_cone_50.BackColor = System.Drawing.Color.Transparent
        Me.pb_cone_50.Image = CType(resources.GetObject("pb_cone_50.Image"), System.Drawing.Image)
        Me.pb_cone_50.Location = New System.Drawing.Point(344, 38)
        Me.pb_cone_50.Name = "pb_cone_50"
        Me.pb_cone_50.Size = New System.Drawing.Size(50, 50)
        Me.pb_cone_50.TabIndex = 614
        Me.pb_cone_50.TabStop = False
        Me.pb_cone_50.Tag = ""
        '
        'pb_new_game_enabled
        '
        Me.pb_new_game_enabled.Image = CType(resources.GetObject("pb_new_game_enabled.Image"), System.Drawing.Image)
        Me.pb_new_game_enabled.Location = New System.Drawing.Point(288, 109)
        Me.pb_new_game_enabled.Name = "pb_new_game_enabled"
        Me.pb_new_game_enabled.Size = New System.Drawing.Size(107, 26)
        Me.pb_new_game_enabled.TabIndex = 616
        Me.pb_new_game_enabled.TabStop = False
        '
        'pb_new_game_gotfocus
        '
        Me.pb_new_game_gotfocus.Image = CType(resources.GetObject("pb_new_game_gotfocus.Image"), System.Drawing.Image)
        Me.pb_new_game_gotfocus.Location = New System.Drawing.Point(287, 141)
        Me.pb_new_game_gotfocus.Name = "pb_new_game_gotfocus"
        Me.pb_new_game_gotfocus.Size = New System.Drawing.Size(107, 26)
        Me.pb_new_game_gotfocus.TabIndex = 617
        Me.pb_new_game_gotfocus.TabStop = False
        '
        'spinner_gif
        '
        Me.spinner_gif.Image = CType(resources.GetObject("spinner_gif.Image"), System.Drawing.Image)
        Me.spinner_gif.Location = New System.Drawing.Point(269, 300)
        Me.spinner_gif.Name = "spinner_gif"
        Me.spinner_gif.Size = New System.Drawing.Size(100, 95)
        Me.spinner_gif.TabIndex = 623
        Me.spinner_gif.TabStop = False
        '
        'spinner2
        '
        Me.spinner2.Image = CType(resources.GetObject("spinner2.Image"), System.Drawing.Image)
        Me.spinner2.Location = New System.Drawing.Point(153, 191)
        Me.spinner2.Name = "spinner2"
        Me.spinner2.Size = New System.Drawing.Size(100, 95)
        Me.spinner2.TabIndex = 622
        Me.spinner2.TabStop = False
        '
        'spinner3
        '
        Me.spinner3.Image = CType(resources.GetObject("spinner3.Image"), System.Drawing.Image)
        Me.spinner3.Location = New System.Drawing.Point(269, 191)
        Me.spinner3.Name = "spinner3"
        Me.spinner3.Size = New System.Drawing.Size(100, 95)
        Me.spinner3.TabIndex = 621
        Me.spinner3.TabStop = False
        '
        'spinner5
        '
        Me.spinner5.Image = CType(resources.GetObject("spinner5.Image"), System.Drawing.Image)
        Me.spinner5.Location = New System.Drawing.Point(153, 300)
        Me.spinner5.Name = "spinner5"
        Me.spinner5.Size = New System.Drawing.Size(100, 95)
        Me.spinner5.TabIndex = 620
        Me.spinner5.TabStop = False
        '
        'spinner4
        '
        Me.spinner4.Image = CType(resources.GetObject("spinner4.Image"), System.Drawing.Image)
        Me.spinner4.Location = New System.Drawing.Point(34, 300)
        Me.spinner4.Name = "spinner4"
        Me.spinner4.Size = New System.Drawing.Size(100, 95)
        Me.spinner4.TabIndex = 619
        Me.spinner4.TabStop = False
        '
        'spinner1
        '
        Me.spinner1.Image = CType(resources.GetObject("spinner1.Image"), System.Drawing.Image)
        Me.spinner1.Location = New System.Drawing.Point(34, 191)
        Me.spinner1.Name = "spinner1"
        Me.spinner1.Size = New System.Drawing.Size(100, 95)
        Me.spinner1.TabIndex = 618
        Me.spinner1.TabStop = False
        '
        'pb_lampaan
        '
        Me.pb_lampaan.Image = CType(resources.GetObject("pb_lampaan.Image"), System.Drawing.Image)
        Me.pb_lampaan.Location = New System.Drawing.Point(514, 38)
        Me.pb_lampaan.Name = "pb_lampaan"
        Me.pb_lampaan.Size = New System.Drawing.Size(22, 32)
        Me.pb_lampaan.TabIndex = 799
        Me.pb_lampaan.TabStop = False
        '
        'pb_lampuit
        '
        Me.pb_lampuit.Image = CType(resources.GetObject("pb_lampuit.Image"), System.Drawing.Image)
        Me.pb_lampuit.Location = New System.Drawing.Point(477, 38)
        Me.pb_lampuit.Name = "pb_lampuit"
        Me.pb_lampuit.Size = New System.Drawing.Size(22, 32)
        Me.pb_lampuit.TabIndex = 798
        Me.pb_lampuit.TabStop = False
        '
        'pb_spool
        '
        Me.pb_spool.BackColor = System.Drawing.Color.Transparent
        Me.pb_spool.Image = CType(resources.GetObject("pb_spool.Image"), System.Drawing.Image)
        Me.pb_spool.Location = New System.Drawing.Point(623, 38)
        Me.pb_spool.Name = "pb_spool"
        Me.pb_spool.Size = New System.Drawing.Size(40, 40)
        Me.pb_spool.TabIndex = 801
        Me.pb_spool.TabStop = False
        '
        'pb_cone
        '
        Me.pb_cone.BackColor = System.Drawing.Color.Transparent
        Me.pb_cone.Image = CType(resources.GetObject("pb_cone.Image"), System.Drawing.Image)
        Me.pb_cone.Location = New System.Drawing.Point(563, 38)
        Me.pb_cone.Name = "pb_cone"
        Me.pb_cone.Size = New System.Drawing.Size(40, 40)
        Me.pb_cone.TabIndex = 800
        Me.pb_cone.TabStop = False
        '
        'moves_enabled
        '
        Me.moves_enabled.BackColor = System.Drawing.Color.Transparent
        Me.moves_enabled.Image = CType(resources.GetObject("moves_enabled.Image"), System.Drawing.Image)
        Me.moves_enabled.Location = New System.Drawing.Point(454, 129)
        Me.moves_enabled.Name = "moves_enabled"
        Me.moves_enabled.Size = New System.Drawing.Size(200, 26)
        Me.moves_enabled.TabIndex = 804
        Me.moves_enabled.TabStop = False
        '
        'moves_gotfocus
        '
        Me.moves_gotfocus.BackColor = System.Drawing.Color.Transparent
        Me.moves_gotfocus.Image = CType(resources.GetObject("moves_gotfocus.Image"), System.Drawing.Image)
        Me.moves_gotfocus.Location = New System.Drawing.Point(454, 161)
        Me.moves_gotfocus.Name = "moves_gotfocus"
        Me.moves_gotfocus.Size = New System.Drawing.Size(200, 26)
        Me.moves_gotfocus.TabIndex = 803
        Me.moves_gotfocus.TabStop = False
        '
        'moves_disabled
        '
        Me.moves_disabled.BackColor = System.Drawing.Color.Transparent
        Me.moves_disabled.Image = CType(resources.GetObject("moves_disabled.Image"), System.Drawing.Image)
        Me.moves_disabled.Location = New System.Drawing.Point(454, 97)
        Me.moves_disabled.Name = "moves_disabled"
        Me.moves_disabled.Size = New System.Drawing.Size(200, 26)
        Me.moves_disabled.TabIndex = 802
        Me.moves_disabled.TabStop = False
        '
        'pb_spool_happy
        '
        Me.pb_spool_happy.BackColor = System.Drawing.Color.Transparent
        Me.pb_spool_happy.Image = CType(resources.GetObject("pb_spool_happy.Image"), System.Drawing.Image)
        Me.pb_spool_happy.Location = New System.Drawing.Point(514, 204)
        Me.pb_spool_happy.Name = "pb_spool_happy"
        Me.pb_spool_happy.Size = New System.Drawing.Size(40, 40)
        Me.pb_spool_happy.TabIndex = 806
        Me.pb_spool_happy.TabStop = False
        '
        'pb_cone_happy
        '
        Me.pb_cone_happy.BackColor = System.Drawing.Color.Transparent
        Me.pb_cone_happy.Image = CType(resources.GetObject("pb_cone_happy.Image"), System.Drawing.Image)
        Me.pb_cone_happy.Location = New System.Drawing.Point(454, 204)
        Me.pb_cone_happy.Name = "pb_cone_happy"
        Me.pb_cone_happy.Size = New System.Drawing.Size(40, 40)
        Me.pb_cone_happy.TabIndex = 805
        Me.pb_cone_happy.TabStop = False
        '
        'Graphics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 462)
        Me.Controls.Add(Me.pb_spool_happy)
        Me.Controls.Add(Me.pb_cone_happy)
        Me.Controls.Add(Me.moves_enabled)
        Me.Controls.Add(Me.moves_gotfocus)
        Me.Controls.Add(Me.moves_disabled)
        Me.Controls.Add(Me.pb_spool)
        Me.Controls.Add(Me.pb_cone)
        Me.Controls.Add(Me.pb_lampaan)
        Me.Controls.Add(Me.pb_lampuit)
        Me.Controls.Add(Me.spinner_gif)
        Me.Controls.Add(Me.spinner2)
        Me.Controls.Add(Me.spinner3)
        Me.Controls.Add(Me.spinner5)
        Me.Controls.Add(Me.spinner4)
        Me.Controls.Add(Me.spinner1)
        Me.Controls.Add(Me.pb_new_game_gotfocus)
        Me.Controls.Add(Me.pb_new_game_enabled)
        Me.Controls.Add(Me.pb_cone_50)
        Me.Controls.Add(Me.pb_spool_50)
        Me.Controls.Add(Me.pb_grey_50)
        Me.Controls.Add(Me.spinner_enabled)
        Me.Controls.Add(Me.spinner_gotfocus)
        Me.Controls.Add(Me.spinner_disabled)
        Me.Name = "Graphics"
        Me.Text = "Graphics"
        CType(Me.spinner_enabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner_gotfocus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner_disabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_grey_50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_spool_50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_cone_50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_new_game_enabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_new_game_gotfocus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner_gif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinner1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_lampaan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_lampuit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_spool, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_cone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moves_enabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moves_gotfocus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moves_disabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_spool_happy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_cone_happy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spinner_enabled As PictureBox
    Friend WithEvents spinner_gotfocus As PictureBox
    Friend WithEvents spinner_disabled As PictureBox
    Friend WithEvents pb_grey_50 As PictureBox
    Friend WithEvents pb_spool_50 As PictureBox
    Friend WithEvents pb_cone_50 As PictureBox
    Friend WithEvents pb_new_game_enabled As PictureBox
    Friend WithEvents pb_new_game_gotfocus As PictureBox
    Friend WithEvents spinner_gif As PictureBox
    Friend WithEvents spinner2 As PictureBox
    Friend WithEvents spinner3 As PictureBox
    Friend WithEvents spinner5 As PictureBox
    Friend WithEvents spinner4 As PictureBox
    Friend WithEvents spinner1 As PictureBox
    Friend WithEvents pb_lampaan As PictureBox
    Friend WithEvents pb_lampuit As PictureBox
    Friend WithEvents pb_spool As PictureBox
    Friend WithEvents pb_cone As PictureBox
    Friend WithEvents moves_enabled As PictureBox
    Friend WithEvents moves_gotfocus As PictureBox
    Friend WithEvents moves_disabled As PictureBox
    Friend WithEvents pb_spool_happy As PictureBox
    Friend WithEvents pb_cone_happy As PictureBox
End Class
