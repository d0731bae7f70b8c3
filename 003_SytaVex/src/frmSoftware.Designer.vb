<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSoftware
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoftware))
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.bgWorkerSoftwareAuflisten = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lstAndereComputer = New System.Windows.Forms.ListBox()
        Me.conMen1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ComuterHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputerEntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPlus = New System.Windows.Forms.Button()
        Me.cmdMinus = New System.Windows.Forms.Button()
        Me.bgWorkerDeinstallieren = New System.ComponentModel.BackgroundWorker()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sfDlG = New System.Windows.Forms.SaveFileDialog()
        Me.llErgebnisSpeichern = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dataG1 = New System.Windows.Forms.DataGridView()
        Me.lblStrich = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.llAufAllenDeinstallieren = New System.Windows.Forms.LinkLabel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblErmittlungsmethode = New System.Windows.Forms.Label()
        Me.tmrPunkte = New System.Windows.Forms.Timer(Me.components)
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.StatusStrip1.SuspendLayout()
        Me.conMen1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dataG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmdSchließen, 2)
        Me.cmdSchließen.Location = New System.Drawing.Point(707, 406)
        Me.cmdSchließen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(94, 27)
        Me.cmdSchließen.TabIndex = 3
        Me.cmdSchließen.Text = "&Schließen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'bgWorkerSoftwareAuflisten
        '
        Me.bgWorkerSoftwareAuflisten.WorkerSupportsCancellation = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(807, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusLabel1
        '
        Me.statusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.statusLabel1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusLabel1.Name = "statusLabel1"
        Me.statusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'lstAndereComputer
        '
        Me.lstAndereComputer.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lstAndereComputer.ContextMenuStrip = Me.conMen1
        Me.lstAndereComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lstAndereComputer.FormattingEnabled = True
        Me.lstAndereComputer.ItemHeight = 17
        Me.lstAndereComputer.Location = New System.Drawing.Point(4, 100)
        Me.lstAndereComputer.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.lstAndereComputer.Name = "lstAndereComputer"
        Me.lstAndereComputer.Size = New System.Drawing.Size(182, 191)
        Me.lstAndereComputer.TabIndex = 9
        '
        'conMen1
        '
        Me.conMen1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conMen1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComuterHinzufügenToolStripMenuItem, Me.ComputerEntfernenToolStripMenuItem})
        Me.conMen1.Name = "conMen1"
        Me.conMen1.Size = New System.Drawing.Size(182, 48)
        '
        'ComuterHinzufügenToolStripMenuItem
        '
        Me.ComuterHinzufügenToolStripMenuItem.Name = "ComuterHinzufügenToolStripMenuItem"
        Me.ComuterHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ComuterHinzufügenToolStripMenuItem.Text = "Comuter hinzufügen"
        '
        'ComputerEntfernenToolStripMenuItem
        '
        Me.ComputerEntfernenToolStripMenuItem.Name = "ComputerEntfernenToolStripMenuItem"
        Me.ComputerEntfernenToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ComputerEntfernenToolStripMenuItem.Text = "Computer entfernen"
        '
        'cmdPlus
        '
        Me.cmdPlus.Location = New System.Drawing.Point(2, 2)
        Me.cmdPlus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(35, 30)
        Me.cmdPlus.TabIndex = 10
        Me.cmdPlus.Text = "+"
        Me.cmdPlus.UseVisualStyleBackColor = True
        '
        'cmdMinus
        '
        Me.cmdMinus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMinus.Location = New System.Drawing.Point(139, 2)
        Me.cmdMinus.Margin = New System.Windows.Forms.Padding(100, 2, 2, 2)
        Me.cmdMinus.Name = "cmdMinus"
        Me.cmdMinus.Size = New System.Drawing.Size(35, 30)
        Me.cmdMinus.TabIndex = 11
        Me.cmdMinus.Text = "-"
        Me.cmdMinus.UseVisualStyleBackColor = True
        '
        'bgWorkerDeinstallieren
        '
        '
        'txtFilter
        '
        Me.txtFilter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtFilter.Location = New System.Drawing.Point(66, 374)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.txtFilter.Name = "txtFilter"
        Me.TableLayoutPanel1.SetRowSpan(Me.txtFilter, 2)
        Me.txtFilter.Size = New System.Drawing.Size(126, 25)
        Me.txtFilter.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 376)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label1.Name = "Label1"
        Me.TableLayoutPanel1.SetRowSpan(Me.Label1, 2)
        Me.Label1.Size = New System.Drawing.Size(33, 15)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Filter"
        '
        'sfDlG
        '
        Me.sfDlG.FileName = "Software"
        Me.sfDlG.Filter = "CSV - Datei (*.CSV)|*.csv"
        '
        'llErgebnisSpeichern
        '
        Me.llErgebnisSpeichern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llErgebnisSpeichern.Location = New System.Drawing.Point(465, 374)
        Me.llErgebnisSpeichern.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.llErgebnisSpeichern.Name = "llErgebnisSpeichern"
        Me.TableLayoutPanel1.SetRowSpan(Me.llErgebnisSpeichern, 2)
        Me.llErgebnisSpeichern.Size = New System.Drawing.Size(131, 29)
        Me.llErgebnisSpeichern.TabIndex = 16
        Me.llErgebnisSpeichern.TabStop = True
        Me.llErgebnisSpeichern.Text = "Ergebnis Speichern"
        Me.llErgebnisSpeichern.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dataG1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFilter, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.llErgebnisSpeichern, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStrich, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSchließen, 7, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblErmittlungsmethode, 1, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(807, 439)
        Me.TableLayoutPanel1.TabIndex = 17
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
        Me.dataG1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dataG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dataG1, 3)
        Me.dataG1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dataG1.Location = New System.Drawing.Point(6, 6)
        Me.dataG1.Margin = New System.Windows.Forms.Padding(2)
        Me.dataG1.Name = "dataG1"
        Me.dataG1.ReadOnly = True
        Me.dataG1.RowHeadersVisible = False
        Me.TableLayoutPanel1.SetRowSpan(Me.dataG1, 3)
        Me.dataG1.RowTemplate.Height = 24
        Me.dataG1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataG1.ShowCellErrors = False
        Me.dataG1.ShowCellToolTips = False
        Me.dataG1.ShowEditingIcon = False
        Me.dataG1.ShowRowErrors = False
        Me.dataG1.Size = New System.Drawing.Size(590, 363)
        Me.dataG1.TabIndex = 5
        '
        'lblStrich
        '
        Me.lblStrich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStrich.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblStrich.Location = New System.Drawing.Point(603, 4)
        Me.lblStrich.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStrich.Name = "lblStrich"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblStrich, 4)
        Me.lblStrich.Size = New System.Drawing.Size(3, 383)
        Me.lblStrich.TabIndex = 18
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Wheat
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.llAufAllenDeinstallieren)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstAndereComputer)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(613, 4)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(190, 367)
        Me.FlowLayoutPanel1.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label3, True)
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 0, 0, 20)
        Me.Label3.Size = New System.Drawing.Size(140, 50)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Aktion für ausgewählte Software"
        '
        'llAufAllenDeinstallieren
        '
        Me.llAufAllenDeinstallieren.AutoEllipsis = True
        Me.llAufAllenDeinstallieren.AutoSize = True
        Me.llAufAllenDeinstallieren.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.SetFlowBreak(Me.llAufAllenDeinstallieren, True)
        Me.llAufAllenDeinstallieren.Location = New System.Drawing.Point(3, 50)
        Me.llAufAllenDeinstallieren.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.llAufAllenDeinstallieren.Name = "llAufAllenDeinstallieren"
        Me.llAufAllenDeinstallieren.Size = New System.Drawing.Size(173, 45)
        Me.llAufAllenDeinstallieren.TabIndex = 20
        Me.llAufAllenDeinstallieren.TabStop = True
        Me.llAufAllenDeinstallieren.Text = "ausgewählte Software auf allen Computern in der Liste deinstallieren"
        Me.llAufAllenDeinstallieren.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Wheat
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel4, 2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(613, 371)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(190, 16)
        Me.Panel4.TabIndex = 25
        '
        'lblErmittlungsmethode
        '
        Me.lblErmittlungsmethode.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblErmittlungsmethode, 2)
        Me.lblErmittlungsmethode.Location = New System.Drawing.Point(7, 403)
        Me.lblErmittlungsmethode.Name = "lblErmittlungsmethode"
        Me.lblErmittlungsmethode.Size = New System.Drawing.Size(0, 15)
        Me.lblErmittlungsmethode.TabIndex = 26
        '
        'tmrPunkte
        '
        Me.tmrPunkte.Interval = 800
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdPlus)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdMinus)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 296)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(183, 38)
        Me.FlowLayoutPanel2.TabIndex = 21
        '
        'frmSoftware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(807, 461)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = "frmSoftware"
        Me.Text = "Software auf "
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.conMen1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dataG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdSchließen As Button
    Friend WithEvents bgWorkerSoftwareAuflisten As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents statusLabel1 As ToolStripStatusLabel
    Friend WithEvents lstAndereComputer As ListBox
    Friend WithEvents cmdPlus As Button
    Friend WithEvents cmdMinus As Button
    Friend WithEvents bgWorkerDeinstallieren As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtFilter As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents sfDlG As SaveFileDialog
    Friend WithEvents llErgebnisSpeichern As LinkLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents tmrPunkte As Timer
    Friend WithEvents Panel4 As Panel
    Friend WithEvents conMen1 As ContextMenuStrip
    Friend WithEvents ComuterHinzufügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComputerEntfernenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents dataG1 As DataGridView
    Friend WithEvents lblStrich As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents llAufAllenDeinstallieren As LinkLabel
    Friend WithEvents lblErmittlungsmethode As Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
End Class
