<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRaumManagement
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRaumManagement))
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.conMen1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbXRaeume = New System.Windows.Forms.ComboBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNeu = New System.Windows.Forms.Button()
        Me.cmdNeuerComputer = New System.Windows.Forms.Button()
        Me.cmdComputerLöschen = New System.Windows.Forms.Button()
        Me.cmdRaumLöschen = New System.Windows.Forms.Button()
        Me.gpRaum = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.conMen1.SuspendLayout()
        Me.gpRaum.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstComputer
        '
        Me.lstComputer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstComputer.ContextMenuStrip = Me.conMen1
        Me.lstComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 17
        Me.lstComputer.Location = New System.Drawing.Point(5, 20)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(2)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstComputer.Size = New System.Drawing.Size(323, 123)
        Me.lstComputer.Sorted = True
        Me.lstComputer.TabIndex = 0
        '
        'conMen1
        '
        Me.conMen1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HinzufügenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.conMen1.Name = "conMen1"
        Me.conMen1.Size = New System.Drawing.Size(137, 48)
        '
        'HinzufügenToolStripMenuItem
        '
        Me.HinzufügenToolStripMenuItem.Name = "HinzufügenToolStripMenuItem"
        Me.HinzufügenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.HinzufügenToolStripMenuItem.Text = "Hin&zufügen"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.LöschenToolStripMenuItem.Text = "&Löschen"
        '
        'cmbXRaeume
        '
        Me.cmbXRaeume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel1.SetFlowBreak(Me.cmbXRaeume, True)
        Me.cmbXRaeume.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbXRaeume.FormattingEnabled = True
        Me.cmbXRaeume.Location = New System.Drawing.Point(5, 20)
        Me.cmbXRaeume.Margin = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.cmbXRaeume.MaxDropDownItems = 40
        Me.cmbXRaeume.Name = "cmbXRaeume"
        Me.cmbXRaeume.Size = New System.Drawing.Size(164, 25)
        Me.cmbXRaeume.Sorted = True
        Me.cmbXRaeume.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.AutoSize = True
        Me.cmdOK.Location = New System.Drawing.Point(254, 9)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(12, 6, 2, 2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(89, 27)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.AutoSize = True
        Me.cmdAbbrechen.Location = New System.Drawing.Point(151, 9)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(12, 6, 2, 2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(89, 27)
        Me.cmdAbbrechen.TabIndex = 1
        Me.cmdAbbrechen.Text = "Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label1, True)
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Raum"
        '
        'cmdNeu
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.cmdNeu, True)
        Me.cmdNeu.Location = New System.Drawing.Point(5, 49)
        Me.cmdNeu.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(101, 27)
        Me.cmdNeu.TabIndex = 1
        Me.cmdNeu.Text = "neuer Raum"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'cmdNeuerComputer
        '
        Me.cmdNeuerComputer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNeuerComputer.AutoSize = True
        Me.cmdNeuerComputer.Location = New System.Drawing.Point(241, 185)
        Me.cmdNeuerComputer.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdNeuerComputer.Name = "cmdNeuerComputer"
        Me.cmdNeuerComputer.Size = New System.Drawing.Size(89, 27)
        Me.cmdNeuerComputer.TabIndex = 1
        Me.cmdNeuerComputer.Text = "Hinzufügen"
        Me.cmdNeuerComputer.UseVisualStyleBackColor = True
        '
        'cmdComputerLöschen
        '
        Me.cmdComputerLöschen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdComputerLöschen.AutoEllipsis = True
        Me.cmdComputerLöschen.AutoSize = True
        Me.cmdComputerLöschen.Enabled = False
        Me.cmdComputerLöschen.Location = New System.Drawing.Point(145, 185)
        Me.cmdComputerLöschen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdComputerLöschen.Name = "cmdComputerLöschen"
        Me.cmdComputerLöschen.Size = New System.Drawing.Size(89, 27)
        Me.cmdComputerLöschen.TabIndex = 2
        Me.cmdComputerLöschen.Text = "Löschen"
        Me.cmdComputerLöschen.UseVisualStyleBackColor = True
        '
        'cmdRaumLöschen
        '
        Me.cmdRaumLöschen.Location = New System.Drawing.Point(5, 80)
        Me.cmdRaumLöschen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRaumLöschen.Name = "cmdRaumLöschen"
        Me.cmdRaumLöschen.Size = New System.Drawing.Size(101, 27)
        Me.cmdRaumLöschen.TabIndex = 2
        Me.cmdRaumLöschen.Text = "Raum löschen"
        Me.cmdRaumLöschen.UseVisualStyleBackColor = True
        '
        'gpRaum
        '
        Me.gpRaum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpRaum.Controls.Add(Me.cmdComputerLöschen)
        Me.gpRaum.Controls.Add(Me.cmdNeuerComputer)
        Me.gpRaum.Controls.Add(Me.lstComputer)
        Me.gpRaum.Location = New System.Drawing.Point(227, 14)
        Me.gpRaum.Margin = New System.Windows.Forms.Padding(8)
        Me.gpRaum.Name = "gpRaum"
        Me.gpRaum.Padding = New System.Windows.Forms.Padding(2)
        Me.gpRaum.Size = New System.Drawing.Size(340, 230)
        Me.gpRaum.TabIndex = 7
        Me.gpRaum.TabStop = False
        Me.gpRaum.Text = "Computer"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gpRaum, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(582, 304)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbXRaeume)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdNeu)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdRaumLöschen)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 6)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(213, 246)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdOK)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(219, 252)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Padding = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(356, 46)
        Me.FlowLayoutPanel2.TabIndex = 9
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(6, 252)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(213, 46)
        Me.FlowLayoutPanel3.TabIndex = 10
        '
        'frmRaumManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(582, 304)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(343, 316)
        Me.Name = "frmRaumManagement"
        Me.Text = "Räume verwalten"
        Me.conMen1.ResumeLayout(False)
        Me.gpRaum.ResumeLayout(False)
        Me.gpRaum.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstComputer As ListBox
    Friend WithEvents cmbXRaeume As ComboBox
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdNeu As Button
    Friend WithEvents cmdNeuerComputer As Button
    Friend WithEvents cmdComputerLöschen As Button
    Friend WithEvents cmdRaumLöschen As Button
    Friend WithEvents gpRaum As GroupBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents conMen1 As ContextMenuStrip
    Friend WithEvents HinzufügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
End Class
