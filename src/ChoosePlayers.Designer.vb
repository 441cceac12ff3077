<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoosePlayers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChoosePlayers))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_opponent_type = New System.Windows.Forms.Label()
        Me.lbl_alias = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_purple = New System.Windows.Forms.ComboBox()
        Me.txt_alias_player2 = New System.Windows.Forms.TextBox()
        Me.txt_alias_player1 = New System.Windows.Forms.TextBox()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.cmb_red = New System.Windows.Forms.ComboBox()
        Me.up_home1 = New System.Windows.Forms.PictureBox()
        Me.down_home1 = New System.Windows.Forms.PictureBox()
        Me.chk_LastFiveSave = New System.Windows.Forms.CheckBox()
        Me.chk_MoveBackWards = New System.Windows.Forms.CheckBox()
        CType(Me.up_home1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.down_home1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(320, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Name or Alias of Player:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Player Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(35, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Player 1:"
        '
        'Lbl_opponent_type
        '
        Me.Lbl_opponent_type.AutoSize = True
        Me.Lbl_opponent_type.Location = New System.Drawing.Point(159, 40)
        Me.Lbl_opponent_type.Name = "Lbl_opponent_type"
        Me.Lbl_opponent_type.Size = New System.Drawing.Size(66, 13)
        Me.Lbl_opponent_type.TabIndex = 44
        Me.Lbl_opponent_type.Text = "Player Type:"
        '
        'lbl_alias
        '
        Me.lbl_alias.AutoSize = True
        Me.lbl_alias.Location = New System.Drawing.Point(320, 40)
        Me.lbl_alias.Name = "lbl_alias"
        Me.lbl_alias.Size = New System.Drawing.Size(119, 13)
        Me.lbl_alias.TabIndex = 43
        Me.lbl_alias.Text = "Name or Alias of Player:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Player 2:"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(38, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(390, 2)
        Me.Label2.TabIndex = 41
        '
        'cmb_purple
        '
        Me.cmb_purple.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_purple.FormattingEnabled = True
        Me.cmb_purple.Items.AddRange(New Object() {"Human Opponent", "Computer Opponent"})
        Me.cmb_purple.Location = New System.Drawing.Point(160, 149)
        Me.cmb_purple.Name = "cmb_purple"
        Me.cmb_purple.Size = New System.Drawing.Size(152, 21)
        Me.cmb_purple.TabIndex = 40
        '
        'txt_alias_player2
        '
        Me.txt_alias_player2.Location = New System.Drawing.Point(323, 150)
        Me.txt_alias_player2.MaxLength = 25
        Me.txt_alias_player2.Name = "txt_alias_player2"
        Me.txt_alias_player2.Size = New System.Drawing.Size(129, 20)
        Me.txt_alias_player2.TabIndex = 39
        Me.txt_alias_player2.Text = "Spools"
        '
        'txt_alias_player1
        '
        Me.txt_alias_player1.Location = New System.Drawing.Point(323, 58)
        Me.txt_alias_player1.MaxLength = 25
        Me.txt_alias_player1.Name = "txt_alias_player1"
        Me.txt_alias_player1.Size = New System.Drawing.Size(129, 20)
        Me.txt_alias_player1.TabIndex = 38
        Me.txt_alias_player1.Text = "Cones"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(37, 268)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_cancel.TabIndex = 37
        Me.btn_cancel.Text = "&Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(349, 268)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(82, 25)
        Me.btn_ok.TabIndex = 36
        Me.btn_ok.Text = "&Start game"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'cmb_red
        '
        Me.cmb_red.BackColor = System.Drawing.SystemColors.Window
        Me.cmb_red.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_red.ForeColor = System.Drawing.Color.Black
        Me.cmb_red.FormattingEnabled = True
        Me.cmb_red.Items.AddRange(New Object() {"Human Opponent", "Computer Opponent"})
        Me.cmb_red.Location = New System.Drawing.Point(162, 58)
        Me.cmb_red.Name = "cmb_red"
        Me.cmb_red.Size = New System.Drawing.Size(152, 21)
        Me.cmb_red.TabIndex = 51
        '
        'up_home1
        '
        Me.up_home1.BackColor = System.Drawing.Color.Transparent
        Me.up_home1.Image = CType(resources.GetObject("up_home1.Image"), System.Drawing.Image)
        Me.up_home1.Location = New System.Drawing.Point(100, 40)
        Me.up_home1.Name = "up_home1"
        Me.up_home1.Size = New System.Drawing.Size(40, 40)
        Me.up_home1.TabIndex = 571
        Me.up_home1.TabStop = False
        '
        'down_home1
        '
        Me.down_home1.BackColor = System.Drawing.Color.Transparent
        Me.down_home1.Image = CType(resources.GetObject("down_home1.Image"), System.Drawing.Image)
        Me.down_home1.Location = New System.Drawing.Point(100, 133)
        Me.down_home1.Name = "down_home1"
        Me.down_home1.Size = New System.Drawing.Size(40, 40)
        Me.down_home1.TabIndex = 572
        Me.down_home1.TabStop = False
        '
        'chk_LastFiveSave
        '
        Me.chk_LastFiveSave.AutoSize = True
        Me.chk_LastFiveSave.Location = New System.Drawing.Point(59, 212)
        Me.chk_LastFiveSave.Name = "chk_LastFiveSave"
        Me.chk_LastFiveSave.Size = New System.Drawing.Size(251, 17)
        Me.chk_LastFiveSave.TabIndex = 574
        Me.chk_LastFiveSave.Text = "Last five squares are safe ( no place swapping )"
        Me.chk_LastFiveSave.UseVisualStyleBackColor = True
        '
        'chk_MoveBackWards
        '
        Me.chk_MoveBackWards.AutoSize = True
        Me.chk_MoveBackWards.Location = New System.Drawing.Point(59, 235)
        Me.chk_MoveBackWards.Name = "chk_MoveBackWards"
        Me.chk_MoveBackWards.Size = New System.Drawing.Size(270, 17)
        Me.chk_MoveBackWards.TabIndex = 575
        Me.chk_MoveBackWards.Text = "Move backwards when no forward move is possible"
        Me.chk_MoveBackWards.UseVisualStyleBackColor = True
        '
        'ChoosePlayers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(487, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.chk_MoveBackWards)
        Me.Controls.Add(Me.chk_LastFiveSave)
        Me.Controls.Add(Me.down_home1)
        Me.Controls.Add(Me.up_home1)
        Me.Controls.Add(Me.cmb_red)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lbl_opponent_type)
        Me.Controls.Add(Me.lbl_alias)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_purple)
        Me.Controls.Add(Me.txt_alias_player2)
        Me.Controls.Add(Me.txt_alias_player1)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "ChoosePlayers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ChoosePlayers"
        CType(Me.up_home1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.down_home1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Lbl_opponent_type As Label
    Friend WithEvents lbl_alias As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_purple As ComboBox
    Friend WithEvents txt_alias_player2 As TextBox
    Friend WithEvents txt_alias_player1 As TextBox
    Friend WithEvents btn_cancel As Button
    Friend WithEvents btn_ok As Button
    Friend WithEvents cmb_red As ComboBox
    Friend WithEvents up_home1 As PictureBox
    Friend WithEvents down_home1 As PictureBox
    Friend WithEvents chk_LastFiveSave As CheckBox
    Friend WithEvents chk_MoveBackWards As CheckBox
End Class
