<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovesFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovesFrm))
        Me.lv = New System.Windows.Forms.ListView()
        Me.Number = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Currently = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MoveTo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Profit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn_move = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Number, Me.Currently, Me.MoveTo, Me.Profit})
        Me.lv.FullRowSelect = True
        Me.lv.Location = New System.Drawing.Point(12, 38)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(397, 210)
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'Number
        '
        Me.Number.Text = "Nr"
        Me.Number.Width = 30
        '
        'Currently
        '
        Me.Currently.Text = "Currently@"
        Me.Currently.Width = 142
        '
        'MoveTo
        '
        Me.MoveTo.Text = "Move to"
        Me.MoveTo.Width = 142
        '
        'Profit
        '
        Me.Profit.Text = "Profit"
        Me.Profit.Width = 75
        '
        'btn_move
        '
        Me.btn_move.Enabled = False
        Me.btn_move.Location = New System.Drawing.Point(415, 127)
        Me.btn_move.Name = "btn_move"
        Me.btn_move.Size = New System.Drawing.Size(129, 33)
        Me.btn_move.TabIndex = 338
        Me.btn_move.Text = "&Perform Selected Move"
        Me.btn_move.UseVisualStyleBackColor = True
        '
        'btn_exit
        '
        Me.btn_exit.Image = CType(resources.GetObject("btn_exit.Image"), System.Drawing.Image)
        Me.btn_exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_exit.Location = New System.Drawing.Point(456, 221)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(88, 27)
        Me.btn_exit.TabIndex = 339
        Me.btn_exit.Tag = ""
        Me.btn_exit.Text = "Exit"
        Me.btn_exit.UseVisualStyleBackColor = True
        '
        'MovesFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_exit)
        Me.Controls.Add(Me.btn_move)
        Me.Controls.Add(Me.lv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MovesFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Possible moves "
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents Currently As System.Windows.Forms.ColumnHeader
    Friend WithEvents MoveTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Profit As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_move As System.Windows.Forms.Button
    Friend WithEvents Number As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_exit As System.Windows.Forms.Button
End Class
