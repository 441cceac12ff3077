<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SaveCurrentGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoadPreviousGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemoveSavedGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ExitGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GameRulesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutAgonTheQueensGuardsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutProfessorIrvingFinkelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProfessorFinkelsAgonGameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_status As StatusStrip
    Friend WithEvents status As ToolStripStatusLabel
    Friend WithEvents x01 As PictureBox
    Friend WithEvents x02 As PictureBox
    Friend WithEvents x03 As PictureBox
    Friend WithEvents x04 As PictureBox
    Friend WithEvents x05 As PictureBox
    Friend WithEvents swapfield As PictureBox
    Friend WithEvents z01 As PictureBox
    Friend WithEvents z02 As PictureBox
    Friend WithEvents z03 As PictureBox
    Friend WithEvents z04 As PictureBox
    Friend WithEvents z05 As PictureBox
    Friend WithEvents c_01 As PictureBox
    Friend WithEvents c_02 As PictureBox
    Friend WithEvents c_03 As PictureBox
    Friend WithEvents c_04 As PictureBox
    Friend WithEvents c_05 As PictureBox
    Friend WithEvents c_07 As PictureBox
    Friend WithEvents c_06 As PictureBox
    Friend WithEvents c_08 As PictureBox
    Friend WithEvents c_10 As PictureBox
    Friend WithEvents c_09 As PictureBox
    Friend WithEvents c_28 As PictureBox
    Friend WithEvents c_30 As PictureBox
    Friend WithEvents c_29 As PictureBox
    Friend WithEvents c_21 As PictureBox
    Friend WithEvents c_22 As PictureBox
    Friend WithEvents c_23 As PictureBox
    Friend WithEvents c_24 As PictureBox
    Friend WithEvents c_25 As PictureBox
    Friend WithEvents c_27 As PictureBox
    Friend WithEvents c_26 As PictureBox
    Friend WithEvents c_13 As PictureBox
    Friend WithEvents c_11 As PictureBox
    Friend WithEvents c_12 As PictureBox
    Friend WithEvents c_20 As PictureBox
    Friend WithEvents c_19 As PictureBox
    Friend WithEvents c_18 As PictureBox
    Friend WithEvents c_17 As PictureBox
    Friend WithEvents c_16 As PictureBox
    Friend WithEvents c_14 As PictureBox
    Friend WithEvents c_15 As PictureBox
    Friend WithEvents btn_spinner As PictureBox
    Friend WithEvents spinner As PictureBox
    Friend WithEvents PictureBox31 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pctCurrPlayer As PictureBox
    Friend WithEvents lst_log As ListBox
    Friend WithEvents txt_info As TextBox
    Friend WithEvents btn_newgame As PictureBox
    Friend WithEvents pb_temp As PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StopGame As ToolStripMenuItem
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents focus_kader As PictureBox
    Friend WithEvents lamp As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SettingsMenu As ToolStripMenuItem
    Friend WithEvents Label3 As Label
    Friend WithEvents lamp_backwards As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents moves As PictureBox
    Friend WithEvents focus_rood As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents Label5 As Label
End Class
