Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataSetComputer As DataSetComputer
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents dataG1 As System.Windows.Forms.DataGridView
    Public WithEvents txtSucheName As System.Windows.Forms.TextBox
    Public WithEvents lblComputerSucheText As System.Windows.Forms.Label
    Public WithEvents CmdSuche As System.Windows.Forms.Button
    Friend WithEvents tmrFürPingStatusErmitteln As System.Windows.Forms.Timer
    Public WithEvents BGWorkerMACAddress As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrFürBackgroundworkerMACAdresse As System.Windows.Forms.Timer
    Friend WithEvents BGWorkerIPAdresse As System.ComponentModel.BackgroundWorker
    Friend WithEvents SplitContainerLinksRechts As System.Windows.Forms.SplitContainer
    Friend WithEvents BgWorkerReport As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lstRäume As System.Windows.Forms.ListBox
    Friend WithEvents lblRaumSucheText As System.Windows.Forms.Label
    Friend WithEvents bgWorkerHardwareFuerAusgewaehlt As System.ComponentModel.BackgroundWorker
    Friend WithEvents contMenDataGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMenüDatGrid_ItemShutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMenüDatGrid_ItemStarten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contMenüDatGrid_ItemNeuStarten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Computer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents contMenRaeum As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contMenRäume_ItemRäumeVerwalten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanelRechts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rTxtComputerName As RichTextBoxLinks.RichTextBoxNew
    Friend WithEvents SplitContainerFürNotizUndInfo As System.Windows.Forms.SplitContainer
    Friend WithEvents rtxBoxNotiz As RichTextBoxLinks.RichTextBoxNew
    Friend WithEvents rTxtBoxInfoComputer As RichTextBoxLinks.RichTextBoxNew
    Friend WithEvents tmrFürAnzeigeDesComputerstatus As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ElemHostMenue As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tmrFuerNeuelichesIPAdressenErmitteln As System.Windows.Forms.Timer
    Friend WithEvents bgWorkerFürNotizAnzeigen As System.ComponentModel.BackgroundWorker
    Friend WithEvents llErweiterteSuche As LinkLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As FlowLayoutPanel
    Friend WithEvents llAlleAnzeigen As LinkLabel
End Class
