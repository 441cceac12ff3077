<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Savegame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Savegame))
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.lbl_description = New System.Windows.Forms.Label()
        Me.lbl_game_id = New System.Windows.Forms.Label()
        Me.txt_game_id = New System.Windows.Forms.TextBox()
        Me.txt_description = New System.Windows.Forms.TextBox()
        Me.lbl_status = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.lbl_status.SuspendLayout()
        Me.SuspendLayout
        '
        'btn_exit
        '
        Me.btn_exit.Image = CType(resources.GetObject("btn_exit.Image"),System.Drawing.Image)
        Me.btn_exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_exit.Location = New System.Drawing.Point(441, 62)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(88, 27)
        Me.btn_exit.TabIndex = 104
        Me.btn_exit.Tag = ""
        Me.btn_exit.Text = "Exit"
        Me.btn_exit.UseVisualStyleBackColor = true
        '
        'btn_cancel
        '
        Me.btn_cancel.Image = CType(resources.GetObject("btn_cancel.Image"),System.Drawing.Image)
        Me.btn_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_cancel.Location = New System.Drawing.Point(441, 96)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(88, 27)
        Me.btn_cancel.TabIndex = 103
        Me.btn_cancel.Tag = ""
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = true
        '
        'lbl_description
        '
        Me.lbl_description.AutoSize = true
        Me.lbl_description.Location = New System.Drawing.Point(110, 15)
        Me.lbl_description.Name = "lbl_description"
        Me.lbl_description.Size = New System.Drawing.Size(227, 13)
        Me.lbl_description.TabIndex = 102
        Me.lbl_description.Text = "Please supply a description for this save game:"
        '
        'lbl_game_id
        '
        Me.lbl_game_id.AutoSize = true
        Me.lbl_game_id.Location = New System.Drawing.Point(33, 15)
        Me.lbl_game_id.Name = "lbl_game_id"
        Me.lbl_game_id.Size = New System.Drawing.Size(52, 13)
        Me.lbl_game_id.TabIndex = 101
        Me.lbl_game_id.Text = "Game ID:"
        '
        'txt_game_id
        '
        Me.txt_game_id.Location = New System.Drawing.Point(26, 31)
        Me.txt_game_id.Name = "txt_game_id"
        Me.txt_game_id.ReadOnly = true
        Me.txt_game_id.Size = New System.Drawing.Size(73, 20)
        Me.txt_game_id.TabIndex = 100
        Me.txt_game_id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_description
        '
        Me.txt_description.Location = New System.Drawing.Point(105, 31)
        Me.txt_description.MaxLength = 100
        Me.txt_description.Name = "txt_description"
        Me.txt_description.Size = New System.Drawing.Size(283, 20)
        Me.txt_description.TabIndex = 99
        '
        'lbl_status
        '
        Me.lbl_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status})
        Me.lbl_status.Location = New System.Drawing.Point(0, 170)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(558, 22)
        Me.lbl_status.TabIndex = 98
        Me.lbl_status.Text = "StatusStrip1"
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'btn_save
        '
        Me.btn_save.Image = CType(resources.GetObject("btn_save.Image"),System.Drawing.Image)
        Me.btn_save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save.Location = New System.Drawing.Point(441, 29)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(88, 27)
        Me.btn_save.TabIndex = 97
        Me.btn_save.Text = "Save Game"
        Me.btn_save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_save.UseVisualStyleBackColor = true
        '
        'Savegame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 192)
        Me.ControlBox = false
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.lbl_description)
        Me.Controls.Add(Me.lbl_game_id)
        Me.Controls.Add(Me.txt_game_id)
        Me.Controls.Add(Me.txt_description)
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.btn_save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Savegame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save current Game"
        Me.lbl_status.ResumeLayout(false)
        Me.lbl_status.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents btn_exit As Button
    Friend WithEvents btn_cancel As Button
    Friend WithEvents lbl_description As Label
    Friend WithEvents lbl_game_id As Label
    Friend WithEvents txt_game_id As TextBox
    Friend WithEvents txt_description As TextBox
    Friend WithEvents lbl_status As StatusStrip
    Friend WithEvents status As ToolStripStatusLabel
    Friend WithEvents btn_save As Button
End Class
