Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoftwareInstallieren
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSoftwareInstallieren))
        Me.ofDLG1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblgewaehlteSoftware = New System.Windows.Forms.Label()
        Me.cmdInstallieren = New System.Windows.Forms.Button()
        Me.txtSchalter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.cmdPlus = New System.Windows.Forms.Button()
        Me.cmdMinus = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Statuslabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lllOrdner = New System.Windows.Forms.LinkLabel()
        Me.fldrBrowsDLG = New System.Windows.Forms.FolderBrowserDialog()
        Me.bgWorkerInstall = New System.ComponentModel.BackgroundWorker()
        Me.llAuswählen = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ofDLG1
        '
        Me.ofDLG1.Filter = "Installationsfile (*.msu), (*.msi),(*.exe),(*.bat),(*.cab)|*.msu;*.msi;*.exe;*.bat" &
    ";*.cab"
        '
        'lblgewaehlteSoftware
        '
        Me.lblgewaehlteSoftware.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblgewaehlteSoftware.AutoEllipsis = True
        Me.lblgewaehlteSoftware.Location = New System.Drawing.Point(123, 0)
        Me.lblgewaehlteSoftware.Margin = New System.Windows.Forms.Padding(5, 0, 2, 0)
        Me.lblgewaehlteSoftware.Name = "lblgewaehlteSoftware"
        Me.lblgewaehlteSoftware.Size = New System.Drawing.Size(414, 18)
        Me.lblgewaehlteSoftware.TabIndex = 1
        '
        'cmdInstallieren
        '
        Me.cmdInstallieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInstallieren.Location = New System.Drawing.Point(453, 2)
        Me.cmdInstallieren.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdInstallieren.Name = "cmdInstallieren"
        Me.cmdInstallieren.Size = New System.Drawing.Size(90, 27)
        Me.cmdInstallieren.TabIndex = 6
        Me.cmdInstallieren.Text = "&Installieren"
        Me.cmdInstallieren.UseVisualStyleBackColor = True
        '
        'txtSchalter
        '
        Me.txtSchalter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtSchalter.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtSchalter.Location = New System.Drawing.Point(55, 0)
        Me.txtSchalter.Margin = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.txtSchalter.Name = "txtSchalter"
        Me.txtSchalter.Size = New System.Drawing.Size(573, 25)
        Me.txtSchalter.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Schalter"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.Location = New System.Drawing.Point(555, 2)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(73, 27)
        Me.cmdAbbrechen.TabIndex = 7
        Me.cmdAbbrechen.Text = "&Schließen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'lstComputer
        '
        Me.lstComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstComputer.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 17
        Me.lstComputer.Location = New System.Drawing.Point(6, 128)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(2)
        Me.lstComputer.Name = "lstComputer"
        Me.TableLayoutPanel1.SetRowSpan(Me.lstComputer, 2)
        Me.lstComputer.Size = New System.Drawing.Size(296, 117)
        Me.lstComputer.TabIndex = 4
        '
        'cmdPlus
        '
        Me.cmdPlus.Location = New System.Drawing.Point(306, 128)
        Me.cmdPlus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(35, 24)
        Me.cmdPlus.TabIndex = 4
        Me.cmdPlus.Text = "+"
        Me.cmdPlus.UseVisualStyleBackColor = True
        '
        'cmdMinus
        '
        Me.cmdMinus.Location = New System.Drawing.Point(306, 168)
        Me.cmdMinus.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMinus.Name = "cmdMinus"
        Me.cmdMinus.Size = New System.Drawing.Size(35, 24)
        Me.cmdMinus.TabIndex = 5
        Me.cmdMinus.Text = "-"
        Me.cmdMinus.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Statuslabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 303)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(638, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Statuslabel1
        '
        Me.Statuslabel1.Name = "Statuslabel1"
        Me.Statuslabel1.Size = New System.Drawing.Size(0, 17)
        '
        'lllOrdner
        '
        Me.lllOrdner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lllOrdner.AutoEllipsis = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lllOrdner, 2)
        Me.lllOrdner.Location = New System.Drawing.Point(6, 66)
        Me.lllOrdner.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lllOrdner.Name = "lllOrdner"
        Me.lllOrdner.Size = New System.Drawing.Size(626, 55)
        Me.lllOrdner.TabIndex = 3
        Me.lllOrdner.TabStop = True
        Me.lllOrdner.Text = "Optional: Ordner für zusätzlich für die Installation benötigte Dateien auswählen"
        '
        'fldrBrowsDLG
        '
        Me.fldrBrowsDLG.Description = "Wäheln Sie einen Odner aus, in dem sich die benötigten Dateien befinden."
        Me.fldrBrowsDLG.ShowNewFolderButton = False
        '
        'bgWorkerInstall
        '
        '
        'llAuswählen
        '
        Me.llAuswählen.AutoEllipsis = True
        Me.llAuswählen.AutoSize = True
        Me.llAuswählen.Location = New System.Drawing.Point(3, 0)
        Me.llAuswählen.Name = "llAuswählen"
        Me.llAuswählen.Size = New System.Drawing.Size(112, 15)
        Me.llAuswählen.TabIndex = 14
        Me.llAuswählen.TabStop = True
        Me.llAuswählen.Text = "Software &auswählen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lllOrdner, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lstComputer, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdPlus, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdMinus, 2, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(638, 303)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.llAuswählen)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblgewaehlteSoftware)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 6)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(630, 30)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtSchalter)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 36)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(630, 30)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel3.Controls.Add(Me.cmdInstallieren)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(4, 267)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(630, 30)
        Me.FlowLayoutPanel3.TabIndex = 5
        '
        'frmSoftwareInstallieren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(638, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(350, 341)
        Me.Name = "frmSoftwareInstallieren"
        Me.Text = "Software Installieren"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ofDLG1 As OpenFileDialog
    Friend WithEvents lblgewaehlteSoftware As Label
    Friend WithEvents cmdInstallieren As Button
    Friend WithEvents txtSchalter As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents lstComputer As ListBox
    Friend WithEvents cmdPlus As Button
    Friend WithEvents cmdMinus As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Statuslabel1 As ToolStripStatusLabel
    Friend WithEvents lllOrdner As LinkLabel
    Friend WithEvents fldrBrowsDLG As FolderBrowserDialog
    Friend WithEvents bgWorkerInstall As BackgroundWorker
    Friend WithEvents llAuswählen As LinkLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
End Class
