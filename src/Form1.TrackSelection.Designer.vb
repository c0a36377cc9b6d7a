Imports System.Threading.Thread
Imports System.Media

Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DGVTracks As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ButGetFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButSelAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButSelNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButDelSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MenuSaveCurrentTrackList As ToolStripMenuItem
    Friend WithEvents MenuLoadTrackList As ToolStripMenuItem
    Friend WithEvents SaveTracksDialog As SaveFileDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadRandom As RadioButton
    Friend WithEvents RadSequential As RadioButton
    Friend WithEvents BoxLeadEnd As GroupBox
    Friend WithEvents NUDLeadSecs As NumericUpDown
    Friend WithEvents LabEndSecs As Label
    Friend WithEvents NUDEndSecs As NumericUpDown
    Friend WithEvents CBEndCut As CheckBox
    Friend WithEvents LabLeadSecs As Label
    Friend WithEvents CBLeadCut As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents LabTrackLen As Label
    Friend WithEvents NUDTrackLen As NumericUpDown
    Friend WithEvents CBLimitTrack As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CBPlaylistDuration As CheckBox
    Friend WithEvents LabPlaylistLimit As Label
    Friend WithEvents NUDPlaylistLimit As NumericUpDown
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuRestoreLastTracklist As ToolStripMenuItem
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents LBStatics As ListBox
    Friend WithEvents TXTStatics As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TXTSelTotals As TextBox
    Friend WithEvents BOXPlaylist As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ButGenPlaylist As Button
    Friend WithEvents GBPlaylist As GroupBox
End Class
