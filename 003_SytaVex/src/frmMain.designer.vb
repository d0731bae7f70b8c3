Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.BGWorkerMACAddress = New System.ComponentModel.BackgroundWorker()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.dataG1 = New System.Windows.Forms.DataGridView()
        Me.Computer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.contMenDataGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMenüDatGrid_ItemShutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMenüDatGrid_ItemStarten = New System.Windows.Forms.ToolStripMenuItem()
        Me.contMenüDatGrid_ItemNeuStarten = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSucheName = New System.Windows.Forms.TextBox()
        Me.lblComputerSucheText = New System.Windows.Forms.Label()
        Me.CmdSuche = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainerLinksRechts = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstRäume = New System.Windows.Forms.ListBox()
        Me.contMenRaeum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contMenRäume_ItemRäumeVerwalten = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblRaumSucheText = New System.Windows.Forms.Label()
        Me.llAlleAnzeigen = New System.Windows.Forms.LinkLabel()
        Me.llErweiterteSuche = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanelRechts = New System.Windows.Forms.TableLayoutPanel()
        Me.rTxtComputerName = New SytaVex.RichTextBoxLinks.RichTextBoxNew()
        Me.SplitContainerFürNotizUndInfo = New System.Windows.Forms.SplitContainer()
        Me.rtxBoxNotiz = New SytaVex.RichTextBoxLinks.RichTextBoxNew()
        Me.rTxtBoxInfoComputer = New SytaVex.RichTextBoxLinks.RichTextBoxNew()
        Me.tmrFürPingStatusErmitteln = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFürBackgroundworkerMACAdresse = New System.Windows.Forms.Timer(Me.components)
        Me.BGWorkerIPAdresse = New System.ComponentModel.BackgroundWorker()
        Me.BgWorkerReport = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bgWorkerHardwareFuerAusgewaehlt = New System.ComponentModel.BackgroundWorker()
        Me.tmrFürAnzeigeDesComputerstatus = New System.Windows.Forms.Timer(Me.components)
        Me.DataSetComputer = New SytaVex.DataSetComputer()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ElemHostMenue = New System.Windows.Forms.Integration.ElementHost()
        Me.CtlMenue1 = New SytaVex.ctlMenue()
        Me.tmrFuerNeuelichesIPAdressenErmitteln = New System.Windows.Forms.Timer(Me.components)
        Me.bgWorkerFürNotizAnzeigen = New System.ComponentModel.BackgroundWorker()
        CType(Me.dataG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contMenDataGrid.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainerLinksRechts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerLinksRechts.Panel1.SuspendLayout()
        Me.SplitContainerLinksRechts.Panel2.SuspendLayout()
        Me.SplitContainerLinksRechts.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.contMenRaeum.SuspendLayout()
        Me.TableLayoutPanelRechts.SuspendLayout()
        CType(Me.SplitContainerFürNotizUndInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerFürNotizUndInfo.Panel1.SuspendLayout()
        Me.SplitContainerFürNotizUndInfo.Panel2.SuspendLayout()
        Me.SplitContainerFürNotizUndInfo.SuspendLayout()
        CType(Me.DataSetComputer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BGWorkerMACAddress
        '
        Me.BGWorkerMACAddress.WorkerSupportsCancellation = True
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(146, 4)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(225, 28)
        Me.lbl1.TabIndex = 33
        Me.lbl1.Text = "Gefundene Computer"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dataG1
        '
        Me.dataG1.AllowUserToAddRows = False
        Me.dataG1.AllowUserToDeleteRows = False
        Me.dataG1.AllowUserToOrderColumns = True
        Me.dataG1.AllowUserToResizeRows = False
        Me.dataG1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataG1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataG1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Computer, Me.Status, Me.StatusIcon})
        Me.dataG1.ContextMenuStrip = Me.contMenDataGrid
        Me.dataG1.Location = New System.Drawing.Point(143, 32)
        Me.dataG1.Margin = New System.Windows.Forms.Padding(0)
        Me.dataG1.MinimumSize = New System.Drawing.Size(150, 0)
        Me.dataG1.Name = "dataG1"
        Me.dataG1.ReadOnly = True
        Me.dataG1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataG1.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dataG1.RowHeadersVisible = False
        Me.dataG1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dataG1.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.TableLayoutPanel1.SetRowSpan(Me.dataG1, 8)
        Me.dataG1.RowTemplate.Height = 26
        Me.dataG1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dataG1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataG1.ShowEditingIcon = False
        Me.dataG1.ShowRowErrors = False
        Me.dataG1.Size = New System.Drawing.Size(231, 554)
        Me.dataG1.TabIndex = 31
        '
        'Computer
        '
        Me.Computer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Computer.FillWeight = 120.0!
        Me.Computer.HeaderText = "Computer"
        Me.Computer.MinimumWidth = 50
        Me.Computer.Name = "Computer"
        Me.Computer.ReadOnly = True
        Me.Computer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Computer.Width = 86
        '
        'Status
        '
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Status.FillWeight = 30.0!
        Me.Status.HeaderText = "Status"
        Me.Status.MinimumWidth = 30
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'StatusIcon
        '
        Me.StatusIcon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusIcon.FillWeight = 30.0!
        Me.StatusIcon.HeaderText = "S"
        Me.StatusIcon.MinimumWidth = 30
        Me.StatusIcon.Name = "StatusIcon"
        Me.StatusIcon.ReadOnly = True
        Me.StatusIcon.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StatusIcon.Width = 30
        '
        'contMenDataGrid
        '
        Me.contMenDataGrid.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contMenDataGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMenüDatGrid_ItemShutdown, Me.contMenüDatGrid_ItemStarten, Me.contMenüDatGrid_ItemNeuStarten})
        Me.contMenDataGrid.Name = "contMen"
        Me.contMenDataGrid.ShowImageMargin = False
        Me.contMenDataGrid.Size = New System.Drawing.Size(130, 70)
        '
        'contMenüDatGrid_ItemShutdown
        '
        Me.contMenüDatGrid_ItemShutdown.Name = "contMenüDatGrid_ItemShutdown"
        Me.contMenüDatGrid_ItemShutdown.Size = New System.Drawing.Size(129, 22)
        Me.contMenüDatGrid_ItemShutdown.Text = "Herunterfahren"
        '
        'contMenüDatGrid_ItemStarten
        '
        Me.contMenüDatGrid_ItemStarten.Name = "contMenüDatGrid_ItemStarten"
        Me.contMenüDatGrid_ItemStarten.Size = New System.Drawing.Size(129, 22)
        Me.contMenüDatGrid_ItemStarten.Text = "Starten"
        '
        'contMenüDatGrid_ItemNeuStarten
        '
        Me.contMenüDatGrid_ItemNeuStarten.Name = "contMenüDatGrid_ItemNeuStarten"
        Me.contMenüDatGrid_ItemNeuStarten.Size = New System.Drawing.Size(129, 22)
        Me.contMenüDatGrid_ItemNeuStarten.Text = "Neustarten"
        '
        'txtSucheName
        '
        Me.txtSucheName.AcceptsReturn = True
        Me.txtSucheName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSucheName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSucheName.Enabled = False
        Me.txtSucheName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSucheName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSucheName.Location = New System.Drawing.Point(3, 36)
        Me.txtSucheName.MaxLength = 0
        Me.txtSucheName.Name = "txtSucheName"
        Me.txtSucheName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSucheName.Size = New System.Drawing.Size(114, 25)
        Me.txtSucheName.TabIndex = 1
        '
        'lblComputerSucheText
        '
        Me.lblComputerSucheText.AutoSize = True
        Me.lblComputerSucheText.BackColor = System.Drawing.Color.Transparent
        Me.lblComputerSucheText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComputerSucheText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComputerSucheText.Location = New System.Drawing.Point(0, 0)
        Me.lblComputerSucheText.Margin = New System.Windows.Forms.Padding(0)
        Me.lblComputerSucheText.Name = "lblComputerSucheText"
        Me.lblComputerSucheText.Padding = New System.Windows.Forms.Padding(1, 3, 0, 0)
        Me.lblComputerSucheText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComputerSucheText.Size = New System.Drawing.Size(134, 33)
        Me.lblComputerSucheText.TabIndex = 28
        Me.lblComputerSucheText.Text = "Geben Sie einen Teil des Namens ein"
        '
        'CmdSuche
        '
        Me.CmdSuche.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CmdSuche.BackColor = System.Drawing.Color.Transparent
        Me.CmdSuche.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSuche.Enabled = False
        Me.CmdSuche.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSuche.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSuche.Location = New System.Drawing.Point(3, 67)
        Me.CmdSuche.Name = "CmdSuche"
        Me.CmdSuche.Size = New System.Drawing.Size(87, 27)
        Me.CmdSuche.TabIndex = 2
        Me.CmdSuche.Text = " &Suche"
        Me.CmdSuche.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.lblStatus2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 716)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(834, 25)
        Me.StatusStrip1.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = False
        Me.lblStatus.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(469, 23)
        Me.lblStatus.Spring = True
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus2
        '
        Me.lblStatus2.AutoSize = False
        Me.lblStatus2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.lblStatus2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblStatus2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(350, 23)
        Me.lblStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainerLinksRechts
        '
        Me.SplitContainerLinksRechts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerLinksRechts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLinksRechts.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerLinksRechts.Location = New System.Drawing.Point(2, 122)
        Me.SplitContainerLinksRechts.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainerLinksRechts.Name = "SplitContainerLinksRechts"
        '
        'SplitContainerLinksRechts.Panel1
        '
        Me.SplitContainerLinksRechts.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainerLinksRechts.Panel1MinSize = 210
        '
        'SplitContainerLinksRechts.Panel2
        '
        Me.SplitContainerLinksRechts.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitContainerLinksRechts.Panel2.Controls.Add(Me.TableLayoutPanelRechts)
        Me.SplitContainerLinksRechts.Panel2.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.SplitContainerLinksRechts.Panel2MinSize = 250
        Me.SplitContainerLinksRechts.Size = New System.Drawing.Size(830, 592)
        Me.SplitContainerLinksRechts.SplitterDistance = 380
        Me.SplitContainerLinksRechts.SplitterWidth = 3
        Me.SplitContainerLinksRechts.TabIndex = 37
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbl1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dataG1, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRaumSucheText, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.llAlleAnzeigen, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.llErweiterteSuche, 1, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 11
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(378, 590)
        Me.TableLayoutPanel1.TabIndex = 38
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Wheat
        Me.Panel3.Controls.Add(Me.lblComputerSucheText)
        Me.Panel3.Controls.Add(Me.txtSucheName)
        Me.Panel3.Controls.Add(Me.CmdSuche)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.Panel3.Location = New System.Drawing.Point(4, 32)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(135, 107)
        Me.Panel3.TabIndex = 42
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.lstRäume)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 189)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 317)
        Me.Panel1.TabIndex = 38
        '
        'lstRäume
        '
        Me.lstRäume.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstRäume.ContextMenuStrip = Me.contMenRaeum
        Me.lstRäume.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRäume.FormattingEnabled = True
        Me.lstRäume.ItemHeight = 17
        Me.lstRäume.Location = New System.Drawing.Point(3, 2)
        Me.lstRäume.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lstRäume.Name = "lstRäume"
        Me.lstRäume.Size = New System.Drawing.Size(114, 293)
        Me.lstRäume.Sorted = True
        Me.lstRäume.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.lstRäume, "Die Räume können Sie in den Einstellungen oder mit dem Kontextmenü bearbeiten")
        '
        'contMenRaeum
        '
        Me.contMenRaeum.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contMenRaeum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contMenRäume_ItemRäumeVerwalten})
        Me.contMenRaeum.Name = "contMenRaeum"
        Me.contMenRaeum.ShowImageMargin = False
        Me.contMenRaeum.Size = New System.Drawing.Size(150, 26)
        '
        'contMenRäume_ItemRäumeVerwalten
        '
        Me.contMenRäume_ItemRäumeVerwalten.Name = "contMenRäume_ItemRäumeVerwalten"
        Me.contMenRäume_ItemRäumeVerwalten.Size = New System.Drawing.Size(149, 22)
        Me.contMenRäume_ItemRäumeVerwalten.Text = "Räume verwalten ..."
        '
        'lblRaumSucheText
        '
        Me.lblRaumSucheText.AutoSize = True
        Me.lblRaumSucheText.BackColor = System.Drawing.Color.Wheat
        Me.lblRaumSucheText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRaumSucheText.Location = New System.Drawing.Point(4, 149)
        Me.lblRaumSucheText.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRaumSucheText.Name = "lblRaumSucheText"
        Me.lblRaumSucheText.Padding = New System.Windows.Forms.Padding(1, 2, 0, 0)
        Me.lblRaumSucheText.Size = New System.Drawing.Size(135, 40)
        Me.lblRaumSucheText.TabIndex = 35
        Me.lblRaumSucheText.Text = "Oder wählen Sie einen Raum aus"
        '
        'llAlleAnzeigen
        '
        Me.llAlleAnzeigen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llAlleAnzeigen.Enabled = False
        Me.llAlleAnzeigen.LinkColor = System.Drawing.Color.Black
        Me.llAlleAnzeigen.Location = New System.Drawing.Point(4, 554)
        Me.llAlleAnzeigen.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.llAlleAnzeigen.Name = "llAlleAnzeigen"
        Me.llAlleAnzeigen.Size = New System.Drawing.Size(132, 32)
        Me.llAlleAnzeigen.TabIndex = 4
        Me.llAlleAnzeigen.TabStop = True
        Me.llAlleAnzeigen.Text = "Alle an&zeigen"
        Me.llAlleAnzeigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.llAlleAnzeigen, "Zeigt alle gefundenen Computer an")
        '
        'llErweiterteSuche
        '
        Me.llErweiterteSuche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llErweiterteSuche.Enabled = False
        Me.llErweiterteSuche.LinkColor = System.Drawing.Color.Black
        Me.llErweiterteSuche.Location = New System.Drawing.Point(4, 522)
        Me.llErweiterteSuche.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.llErweiterteSuche.Name = "llErweiterteSuche"
        Me.llErweiterteSuche.Size = New System.Drawing.Size(132, 32)
        Me.llErweiterteSuche.TabIndex = 5
        Me.llErweiterteSuche.TabStop = True
        Me.llErweiterteSuche.Text = "&Erweiterte Suche"
        Me.ToolTip1.SetToolTip(Me.llErweiterteSuche, "Sucht nach Computeren mit bestimmten Notizen, ...")
        '
        'TableLayoutPanelRechts
        '
        Me.TableLayoutPanelRechts.AutoSize = True
        Me.TableLayoutPanelRechts.ColumnCount = 3
        Me.TableLayoutPanelRechts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanelRechts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelRechts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanelRechts.Controls.Add(Me.rTxtComputerName, 1, 1)
        Me.TableLayoutPanelRechts.Controls.Add(Me.SplitContainerFürNotizUndInfo, 1, 2)
        Me.TableLayoutPanelRechts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelRechts.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelRechts.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanelRechts.MinimumSize = New System.Drawing.Size(317, 390)
        Me.TableLayoutPanelRechts.Name = "TableLayoutPanelRechts"
        Me.TableLayoutPanelRechts.RowCount = 3
        Me.TableLayoutPanelRechts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanelRechts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanelRechts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelRechts.Size = New System.Drawing.Size(445, 590)
        Me.TableLayoutPanelRechts.TabIndex = 1
        '
        'rTxtComputerName
        '
        Me.rTxtComputerName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rTxtComputerName.AutoWordSelection = True
        Me.rTxtComputerName.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rTxtComputerName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rTxtComputerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.rTxtComputerName.Location = New System.Drawing.Point(6, 26)
        Me.rTxtComputerName.Margin = New System.Windows.Forms.Padding(2)
        Me.rTxtComputerName.Name = "rTxtComputerName"
        Me.rTxtComputerName.ReadOnly = True
        Me.rTxtComputerName.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rTxtComputerName.Size = New System.Drawing.Size(433, 28)
        Me.rTxtComputerName.TabIndex = 100
        Me.rTxtComputerName.Text = ""
        '
        'SplitContainerFürNotizUndInfo
        '
        Me.SplitContainerFürNotizUndInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerFürNotizUndInfo.Location = New System.Drawing.Point(6, 58)
        Me.SplitContainerFürNotizUndInfo.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainerFürNotizUndInfo.Name = "SplitContainerFürNotizUndInfo"
        Me.SplitContainerFürNotizUndInfo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerFürNotizUndInfo.Panel1
        '
        Me.SplitContainerFürNotizUndInfo.Panel1.Controls.Add(Me.rtxBoxNotiz)
        Me.SplitContainerFürNotizUndInfo.Panel1MinSize = 40
        '
        'SplitContainerFürNotizUndInfo.Panel2
        '
        Me.SplitContainerFürNotizUndInfo.Panel2.Controls.Add(Me.rTxtBoxInfoComputer)
        Me.SplitContainerFürNotizUndInfo.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.SplitContainerFürNotizUndInfo.Panel2MinSize = EM_FMTLINES
        Me.SplitContainerFürNotizUndInfo.Size = New System.Drawing.Size(433, 530)
        Me.SplitContainerFürNotizUndInfo.SplitterDistance = 190
        Me.SplitContainerFürNotizUndInfo.SplitterWidth = 3
        Me.SplitContainerFürNotizUndInfo.TabIndex = 1
        '
        'rtxBoxNotiz
        '
        Me.rtxBoxNotiz.AutoWordSelection = True
        Me.rtxBoxNotiz.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rtxBoxNotiz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxBoxNotiz.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtxBoxNotiz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtxBoxNotiz.Location = New System.Drawing.Point(0, 0)
        Me.rtxBoxNotiz.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.rtxBoxNotiz.MinimumSize = New System.Drawing.Size(150, 24)
        Me.rtxBoxNotiz.Name = "rtxBoxNotiz"
        Me.rtxBoxNotiz.ReadOnly = True
        Me.rtxBoxNotiz.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtxBoxNotiz.Size = New System.Drawing.Size(433, 190)
        Me.rtxBoxNotiz.TabIndex = 101
        Me.rtxBoxNotiz.Text = ""
        Me.rtxBoxNotiz.ZoomFactor = 1.2!
        '
        'rTxtBoxInfoComputer
        '
        Me.rTxtBoxInfoComputer.AutoWordSelection = True
        Me.rTxtBoxInfoComputer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.rTxtBoxInfoComputer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rTxtBoxInfoComputer.Cursor = System.Windows.Forms.Cursors.Default
        Me.rTxtBoxInfoComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rTxtBoxInfoComputer.Location = New System.Drawing.Point(0, 0)
        Me.rTxtBoxInfoComputer.Margin = New System.Windows.Forms.Padding(2)
        Me.rTxtBoxInfoComputer.Name = "rTxtBoxInfoComputer"
        Me.rTxtBoxInfoComputer.ReadOnly = True
        Me.rTxtBoxInfoComputer.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rTxtBoxInfoComputer.Size = New System.Drawing.Size(433, 333)
        Me.rTxtBoxInfoComputer.TabIndex = 100
        Me.rTxtBoxInfoComputer.Text = ""
        '
        'tmrFürPingStatusErmitteln
        '
        Me.tmrFürPingStatusErmitteln.Interval = 2000
        '
        'tmrFürAnzeigeDesComputerstatus
        '
        Me.tmrFürAnzeigeDesComputerstatus.Interval = 2000
        '
        'DataSetComputer
        '
        Me.DataSetComputer.DataSetName = "DataSetComputer"
        Me.DataSetComputer.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ElemHostMenue, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.StatusStrip1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainerLinksRechts, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(834, 741)
        Me.TableLayoutPanel2.TabIndex = 39
        '
        'ElemHostMenue
        '
        Me.ElemHostMenue.AutoSize = True
        Me.ElemHostMenue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ElemHostMenue.Location = New System.Drawing.Point(0, 0)
        Me.ElemHostMenue.Margin = New System.Windows.Forms.Padding(0)
        Me.ElemHostMenue.Name = "ElemHostMenue"
        Me.ElemHostMenue.Size = New System.Drawing.Size(834, 120)
        Me.ElemHostMenue.TabIndex = 38
        Me.ElemHostMenue.Text = "ElementHostMenue"
        Me.ElemHostMenue.Child = Me.CtlMenue1
        '
        'tmrFuerNeuelichesIPAdressenErmitteln
        '
        Me.tmrFuerNeuelichesIPAdressenErmitteln.Interval = 3600000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(834, 741)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(604, 500)
        Me.Name = "frmMain"
        Me.Text = "TJs Computermanager"
        CType(Me.dataG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contMenDataGrid.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainerLinksRechts.Panel1.ResumeLayout(False)
        Me.SplitContainerLinksRechts.Panel2.ResumeLayout(False)
        Me.SplitContainerLinksRechts.Panel2.PerformLayout()
        CType(Me.SplitContainerLinksRechts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerLinksRechts.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.contMenRaeum.ResumeLayout(False)
        Me.TableLayoutPanelRechts.ResumeLayout(False)
        Me.SplitContainerFürNotizUndInfo.Panel1.ResumeLayout(False)
        Me.SplitContainerFürNotizUndInfo.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerFürNotizUndInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerFürNotizUndInfo.ResumeLayout(False)
        CType(Me.DataSetComputer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
