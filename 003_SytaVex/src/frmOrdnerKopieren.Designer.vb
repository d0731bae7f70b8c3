<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOrdnerKopieren
    Inherits System.Windows.Forms.Form

    'Microsoft Windows Form-Designer benötigt diese Prozedur.
    'Dieser kann modifiziert werden, indem er mithilfe des Windows Form-Designers bearbeitet
    'werden. Nehmen Sie hierbei keine Anpassungen vor, die Sie mithilfe des Code-Editors erstellen.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FolderBrowserDlgQuelle As FolderBrowserDialog
    Friend WithEvents tvQuelle As TreeView
    Friend WithEvents lblQuelle As Label
    Friend WithEvents lblZiel As Label
    Friend WithEvents lstComputer As ListBox
    Friend WithEvents tvZiel As TreeView
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents FolderBrowserDlgZiel As FolderBrowserDialog
    Friend WithEvents cmdOK As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Label3 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialogQuelle As OpenFileDialog
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents llQuellordner As LinkLabel
    Friend WithEvents llZielOrdner As LinkLabel
    Friend WithEvents llhinzu As LinkLabel
    Friend WithEvents llEntfernen As LinkLabel
    Friend WithEvents chkÜberschreiben As CheckBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents chkVersteckt As CheckBox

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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdnerKopieren))
        Me.lblQuelle = New System.Windows.Forms.Label()
        Me.tvQuelle = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblZiel = New System.Windows.Forms.Label()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.tvZiel = New System.Windows.Forms.TreeView()
        Me.FolderBrowserDlgQuelle = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDlgZiel = New System.Windows.Forms.FolderBrowserDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialogQuelle = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.llQuellordner = New System.Windows.Forms.LinkLabel()
        Me.llhinzu = New System.Windows.Forms.LinkLabel()
        Me.llEntfernen = New System.Windows.Forms.LinkLabel()
        Me.llZielOrdner = New System.Windows.Forms.LinkLabel()
        Me.chkÜberschreiben = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkVersteckt = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblQuelle
        '
        Me.lblQuelle.AutoSize = True
        Me.lblQuelle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuelle.Location = New System.Drawing.Point(8, 6)
        Me.lblQuelle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQuelle.Name = "lblQuelle"
        Me.lblQuelle.Size = New System.Drawing.Size(88, 17)
        Me.lblQuelle.TabIndex = 2
        Me.lblQuelle.Text = "Quell Ordner"
        Me.lblQuelle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tvQuelle
        '
        Me.tvQuelle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvQuelle.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.tvQuelle.ImageIndex = 0
        Me.tvQuelle.ImageList = Me.ImageList1
        Me.tvQuelle.Location = New System.Drawing.Point(10, 47)
        Me.tvQuelle.Margin = New System.Windows.Forms.Padding(4)
        Me.tvQuelle.Name = "tvQuelle"
        Me.tvQuelle.SelectedImageIndex = 0
        Me.tvQuelle.Size = New System.Drawing.Size(281, 203)
        Me.tvQuelle.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder.ico")
        Me.ImageList1.Images.SetKeyName(1, "computer.gif")
        Me.ImageList1.Images.SetKeyName(2, "report.png")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(314, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ziel Computer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstComputer
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.lstComputer, 2)
        Me.lstComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstComputer.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 17
        Me.lstComputer.Location = New System.Drawing.Point(316, 47)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(4)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstComputer.Size = New System.Drawing.Size(281, 203)
        Me.lstComputer.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(137, 2)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(150, 27)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "Kopieren &Starten"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblZiel
        '
        Me.lblZiel.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblZiel, 2)
        Me.lblZiel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZiel.Location = New System.Drawing.Point(620, 6)
        Me.lblZiel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZiel.Name = "lblZiel"
        Me.lblZiel.Size = New System.Drawing.Size(78, 17)
        Me.lblZiel.TabIndex = 0
        Me.lblZiel.Text = "Ziel Ordner"
        Me.lblZiel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.Location = New System.Drawing.Point(29, 2)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2, 2, 10, 2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(96, 27)
        Me.cmdAbbrechen.TabIndex = 4
        Me.cmdAbbrechen.Text = "&Schließen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'tvZiel
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.tvZiel, 2)
        Me.tvZiel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvZiel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.tvZiel.ImageIndex = 0
        Me.tvZiel.ImageList = Me.ImageList1
        Me.tvZiel.Location = New System.Drawing.Point(622, 47)
        Me.tvZiel.Margin = New System.Windows.Forms.Padding(4)
        Me.tvZiel.Name = "tvZiel"
        Me.tvZiel.SelectedImageIndex = 0
        Me.tvZiel.Size = New System.Drawing.Size(281, 203)
        Me.tvZiel.TabIndex = 3
        '
        'FolderBrowserDlgQuelle
        '
        Me.FolderBrowserDlgQuelle.ShowNewFolderButton = False
        '
        'OpenFileDialogQuelle
        '
        Me.OpenFileDialogQuelle.Multiselect = True
        Me.OpenFileDialogQuelle.Title = "Datei(en) auswählen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.16162!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.17172!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.16162!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.17172!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblQuelle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tvQuelle, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lstComputer, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tvZiel, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblZiel, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.llQuellordner, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.llhinzu, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.llEntfernen, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.llZielOrdner, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkÜberschreiben, 6, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 6, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.chkVersteckt, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(915, 373)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'llQuellordner
        '
        Me.llQuellordner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llQuellordner.Location = New System.Drawing.Point(9, 254)
        Me.llQuellordner.Name = "llQuellordner"
        Me.llQuellordner.Size = New System.Drawing.Size(283, 40)
        Me.llQuellordner.TabIndex = 8
        Me.llQuellordner.TabStop = True
        Me.llQuellordner.Text = "Quellordner auswählen"
        '
        'llhinzu
        '
        Me.llhinzu.AutoEllipsis = True
        Me.llhinzu.BackColor = System.Drawing.Color.Transparent
        Me.llhinzu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llhinzu.Location = New System.Drawing.Point(315, 254)
        Me.llhinzu.Name = "llhinzu"
        Me.llhinzu.Size = New System.Drawing.Size(134, 40)
        Me.llhinzu.TabIndex = 10
        Me.llhinzu.TabStop = True
        Me.llhinzu.Text = "Computer hinzufügen"
        '
        'llEntfernen
        '
        Me.llEntfernen.AutoEllipsis = True
        Me.llEntfernen.BackColor = System.Drawing.Color.Transparent
        Me.llEntfernen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llEntfernen.Location = New System.Drawing.Point(455, 254)
        Me.llEntfernen.Name = "llEntfernen"
        Me.llEntfernen.Size = New System.Drawing.Size(143, 40)
        Me.llEntfernen.TabIndex = 11
        Me.llEntfernen.TabStop = True
        Me.llEntfernen.Text = "Computer entfernen"
        '
        'llZielOrdner
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.llZielOrdner, 2)
        Me.llZielOrdner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llZielOrdner.Location = New System.Drawing.Point(621, 254)
        Me.llZielOrdner.Name = "llZielOrdner"
        Me.llZielOrdner.Size = New System.Drawing.Size(283, 40)
        Me.llZielOrdner.TabIndex = 9
        Me.llZielOrdner.TabStop = True
        Me.llZielOrdner.Text = "Zielorder auswählen"
        '
        'chkÜberschreiben
        '
        Me.chkÜberschreiben.AutoSize = True
        Me.chkÜberschreiben.Checked = True
        Me.chkÜberschreiben.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkÜberschreiben, 2)
        Me.chkÜberschreiben.Location = New System.Drawing.Point(621, 297)
        Me.chkÜberschreiben.Name = "chkÜberschreiben"
        Me.chkÜberschreiben.Size = New System.Drawing.Size(211, 19)
        Me.chkÜberschreiben.TabIndex = 12
        Me.chkÜberschreiben.Text = "Vorhandene Dateien überschreiben"
        Me.chkÜberschreiben.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1, 1)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdOK)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(618, 332)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(289, 35)
        Me.FlowLayoutPanel2.TabIndex = 14
        '
        'chkVersteckt
        '
        Me.chkVersteckt.AutoEllipsis = True
        Me.chkVersteckt.Checked = True
        Me.chkVersteckt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkVersteckt, 3)
        Me.chkVersteckt.Location = New System.Drawing.Point(9, 297)
        Me.chkVersteckt.Name = "chkVersteckt"
        Me.chkVersteckt.Size = New System.Drawing.Size(418, 19)
        Me.chkVersteckt.TabIndex = 15
        Me.chkVersteckt.Text = "Versteckte und System Dateien anzeigen"
        Me.chkVersteckt.UseVisualStyleBackColor = True
        '
        'frmOrdnerKopieren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(915, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmOrdnerKopieren"
        Me.Text = "Ordner Kopieren"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
