Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbRudderStockBearing As System.Windows.Forms.RadioButton
    Friend WithEvents rtbResults As System.Windows.Forms.RichTextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dgvTemperatureChart As DataGridView
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmGeneralInformation As ToolStripMenuItem
    Friend WithEvents tsmInputData As ToolStripMenuItem
    Friend WithEvents tsmResults As ToolStripMenuItem
    Friend WithEvents tsmTemperatureChart As ToolStripMenuItem
    Friend WithEvents CustomizeTemperatureChartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReferenceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents STAXLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DovetailStaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TemperatureDefaultToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchForHelpOnToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents tsmDataFile As ToolStripMenuItem
    Friend WithEvents ofdDataFile As OpenFileDialog
    Friend WithEvents grpPumpClearance As GroupBox
    Friend WithEvents txtAllowanceForStackUpTolerance As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit08 As System.Windows.Forms.Label
    Friend WithEvents rbPumpUserDefindedClearance As System.Windows.Forms.RadioButton
    Friend WithEvents rbPumpElreriaMiniumClearance As System.Windows.Forms.RadioButton
    Friend WithEvents tsiASizePaper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiA4SizePaper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
End Class
