<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdates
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdates))
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSchießen = New System.Windows.Forms.Button()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusLbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrPunkte = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.gpQuelle = New QUAMERELCommon.GroupBoxRand()
        Me.llAlleInstallkeinNeustart = New System.Windows.Forms.LinkLabel()
        Me.llAlleInstallQuelleClient = New System.Windows.Forms.LinkLabel()
        Me.llAlleUpdateNurSuchenQuelleClient = New System.Windows.Forms.LinkLabel()
        Me.gpWindowsUpdate = New QUAMERELCommon.GroupBoxRand()
        Me.llAlleTreiberUpdatekeinNeustart = New System.Windows.Forms.LinkLabel()
        Me.llAlleTreiberUpdate = New System.Windows.Forms.LinkLabel()
        Me.llAlleUpdateMicrosoftkeinNeustart = New System.Windows.Forms.LinkLabel()
        Me.llAlleUpdateMicrosoft = New System.Windows.Forms.LinkLabel()
        Me.llAnzeigenUpdates = New System.Windows.Forms.LinkLabel()
        Me.bgWorkerLokalerPcVorbereiten = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.gpQuelle.SuspendLayout()
        Me.gpWindowsUpdate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstComputer
        '
        Me.lstComputer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 17
        Me.lstComputer.Location = New System.Drawing.Point(5, 18)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.Size = New System.Drawing.Size(108, 361)
        Me.lstComputer.Sorted = True
        Me.lstComputer.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Computer"
        '
        'cmdSchießen
        '
        Me.cmdSchießen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchießen.Location = New System.Drawing.Point(456, 3)
        Me.cmdSchießen.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdSchießen.Name = "cmdSchießen"
        Me.cmdSchießen.Size = New System.Drawing.Size(87, 27)
        Me.cmdSchießen.TabIndex = 6
        Me.cmdSchießen.Text = "&Schließen"
        Me.cmdSchießen.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLbl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 462)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(704, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusLbl1
        '
        Me.statusLbl1.Name = "statusLbl1"
        Me.statusLbl1.Size = New System.Drawing.Size(0, 17)
        '
        'tmrPunkte
        '
        Me.tmrPunkte.Interval = 500
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.96296!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.03704!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(704, 462)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstComputer)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(124, 408)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdSchießen)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(137, 421)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(553, 34)
        Me.FlowLayoutPanel2.TabIndex = 6
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel3.Controls.Add(Me.gpQuelle)
        Me.FlowLayoutPanel3.Controls.Add(Me.gpWindowsUpdate)
        Me.FlowLayoutPanel3.Controls.Add(Me.llAnzeigenUpdates)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(137, 7)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(546, 408)
        Me.FlowLayoutPanel3.TabIndex = 7
        '
        'gpQuelle
        '
        Me.gpQuelle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpQuelle.BorderColor = System.Drawing.Color.Black
        Me.gpQuelle.Controls.Add(Me.llAlleInstallkeinNeustart)
        Me.gpQuelle.Controls.Add(Me.llAlleInstallQuelleClient)
        Me.gpQuelle.Controls.Add(Me.llAlleUpdateNurSuchenQuelleClient)
        Me.FlowLayoutPanel3.SetFlowBreak(Me.gpQuelle, True)
        Me.gpQuelle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpQuelle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gpQuelle.Location = New System.Drawing.Point(5, 3)
        Me.gpQuelle.Margin = New System.Windows.Forms.Padding(5, 3, 5, 10)
        Me.gpQuelle.Name = "gpQuelle"
        Me.gpQuelle.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.gpQuelle.Size = New System.Drawing.Size(540, 124)
        Me.gpQuelle.TabIndex = 4
        Me.gpQuelle.TabStop = False
        Me.gpQuelle.Text = "Updates in der am Client eingestellten Quelle suchen    "
        '
        'llAlleInstallkeinNeustart
        '
        Me.llAlleInstallkeinNeustart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAlleInstallkeinNeustart.AutoEllipsis = True
        Me.llAlleInstallkeinNeustart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleInstallkeinNeustart.Location = New System.Drawing.Point(8, 70)
        Me.llAlleInstallkeinNeustart.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleInstallkeinNeustart.Name = "llAlleInstallkeinNeustart"
        Me.llAlleInstallkeinNeustart.Size = New System.Drawing.Size(519, 25)
        Me.llAlleInstallkeinNeustart.TabIndex = 3
        Me.llAlleInstallkeinNeustart.TabStop = True
        Me.llAlleInstallkeinNeustart.Text = "Angezeigte Computer nach Updates suchen und intsallieren lassen"
        '
        'llAlleInstallQuelleClient
        '
        Me.llAlleInstallQuelleClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAlleInstallQuelleClient.AutoEllipsis = True
        Me.llAlleInstallQuelleClient.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleInstallQuelleClient.Location = New System.Drawing.Point(8, 45)
        Me.llAlleInstallQuelleClient.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleInstallQuelleClient.Name = "llAlleInstallQuelleClient"
        Me.llAlleInstallQuelleClient.Size = New System.Drawing.Size(519, 25)
        Me.llAlleInstallQuelleClient.TabIndex = 3
        Me.llAlleInstallQuelleClient.TabStop = True
        Me.llAlleInstallQuelleClient.Text = "Angezeigte Computer nach Updates suchen und intsallieren lassen  - Neustart bei B" &
    "edarf"
        '
        'llAlleUpdateNurSuchenQuelleClient
        '
        Me.llAlleUpdateNurSuchenQuelleClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAlleUpdateNurSuchenQuelleClient.AutoEllipsis = True
        Me.llAlleUpdateNurSuchenQuelleClient.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleUpdateNurSuchenQuelleClient.Location = New System.Drawing.Point(8, 19)
        Me.llAlleUpdateNurSuchenQuelleClient.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleUpdateNurSuchenQuelleClient.Name = "llAlleUpdateNurSuchenQuelleClient"
        Me.llAlleUpdateNurSuchenQuelleClient.Size = New System.Drawing.Size(519, 25)
        Me.llAlleUpdateNurSuchenQuelleClient.TabIndex = 1
        Me.llAlleUpdateNurSuchenQuelleClient.TabStop = True
        Me.llAlleUpdateNurSuchenQuelleClient.Text = "Angezeigte Computer nach Updates suchen lassen"
        '
        'gpWindowsUpdate
        '
        Me.gpWindowsUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpWindowsUpdate.AutoSize = True
        Me.gpWindowsUpdate.BorderColor = System.Drawing.Color.Black
        Me.gpWindowsUpdate.Controls.Add(Me.llAlleTreiberUpdatekeinNeustart)
        Me.gpWindowsUpdate.Controls.Add(Me.llAlleTreiberUpdate)
        Me.gpWindowsUpdate.Controls.Add(Me.llAlleUpdateMicrosoftkeinNeustart)
        Me.gpWindowsUpdate.Controls.Add(Me.llAlleUpdateMicrosoft)
        Me.gpWindowsUpdate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpWindowsUpdate.Location = New System.Drawing.Point(5, 140)
        Me.gpWindowsUpdate.Margin = New System.Windows.Forms.Padding(5, 3, 5, 10)
        Me.gpWindowsUpdate.Name = "gpWindowsUpdate"
        Me.gpWindowsUpdate.Size = New System.Drawing.Size(540, 178)
        Me.gpWindowsUpdate.TabIndex = 5
        Me.gpWindowsUpdate.TabStop = False
        Me.gpWindowsUpdate.Text = "Updates im Internet (Windows Update) suchen   "
        '
        'llAlleTreiberUpdatekeinNeustart
        '
        Me.llAlleTreiberUpdatekeinNeustart.AutoEllipsis = True
        Me.llAlleTreiberUpdatekeinNeustart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleTreiberUpdatekeinNeustart.Location = New System.Drawing.Point(6, 97)
        Me.llAlleTreiberUpdatekeinNeustart.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleTreiberUpdatekeinNeustart.Name = "llAlleTreiberUpdatekeinNeustart"
        Me.llAlleTreiberUpdatekeinNeustart.Size = New System.Drawing.Size(528, 25)
        Me.llAlleTreiberUpdatekeinNeustart.TabIndex = 3
        Me.llAlleTreiberUpdatekeinNeustart.TabStop = True
        Me.llAlleTreiberUpdatekeinNeustart.Text = "Angezeigte Computer nach Treiber suchen und intsallieren lassen"
        '
        'llAlleTreiberUpdate
        '
        Me.llAlleTreiberUpdate.AutoEllipsis = True
        Me.llAlleTreiberUpdate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleTreiberUpdate.Location = New System.Drawing.Point(6, 122)
        Me.llAlleTreiberUpdate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleTreiberUpdate.Name = "llAlleTreiberUpdate"
        Me.llAlleTreiberUpdate.Size = New System.Drawing.Size(528, 27)
        Me.llAlleTreiberUpdate.TabIndex = 3
        Me.llAlleTreiberUpdate.TabStop = True
        Me.llAlleTreiberUpdate.Text = "Angezeigten Computer nach Treiber suchen und intsallieren lassen - Neustart bei B" &
    "edarf"
        '
        'llAlleUpdateMicrosoftkeinNeustart
        '
        Me.llAlleUpdateMicrosoftkeinNeustart.AutoEllipsis = True
        Me.llAlleUpdateMicrosoftkeinNeustart.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleUpdateMicrosoftkeinNeustart.Location = New System.Drawing.Point(6, 19)
        Me.llAlleUpdateMicrosoftkeinNeustart.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleUpdateMicrosoftkeinNeustart.Name = "llAlleUpdateMicrosoftkeinNeustart"
        Me.llAlleUpdateMicrosoftkeinNeustart.Size = New System.Drawing.Size(528, 27)
        Me.llAlleUpdateMicrosoftkeinNeustart.TabIndex = 3
        Me.llAlleUpdateMicrosoftkeinNeustart.TabStop = True
        Me.llAlleUpdateMicrosoftkeinNeustart.Text = "Angezeigte Computer nach Updates suchen und intsallieren lassen"
        '
        'llAlleUpdateMicrosoft
        '
        Me.llAlleUpdateMicrosoft.AutoEllipsis = True
        Me.llAlleUpdateMicrosoft.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llAlleUpdateMicrosoft.Location = New System.Drawing.Point(6, 46)
        Me.llAlleUpdateMicrosoft.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAlleUpdateMicrosoft.Name = "llAlleUpdateMicrosoft"
        Me.llAlleUpdateMicrosoft.Size = New System.Drawing.Size(528, 27)
        Me.llAlleUpdateMicrosoft.TabIndex = 3
        Me.llAlleUpdateMicrosoft.TabStop = True
        Me.llAlleUpdateMicrosoft.Text = "Angezeigte Computer nach Updates suchen und intsallieren lassen - Neustart bei Be" &
    "darf"
        '
        'llAnzeigenUpdates
        '
        Me.llAnzeigenUpdates.AutoEllipsis = True
        Me.llAnzeigenUpdates.Location = New System.Drawing.Point(3, 338)
        Me.llAnzeigenUpdates.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.llAnzeigenUpdates.Name = "llAnzeigenUpdates"
        Me.llAnzeigenUpdates.Size = New System.Drawing.Size(528, 27)
        Me.llAnzeigenUpdates.TabIndex = 3
        Me.llAnzeigenUpdates.TabStop = True
        Me.llAnzeigenUpdates.Text = "letzte Updateaktivität auf ausgewähltem Computer anzeigen"
        '
        'bgWorkerLokalerPcVorbereiten
        '
        '
        'frmUpdates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(704, 484)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(720, 430)
        Me.Name = "frmUpdates"
        Me.Text = "Remote Update Verwaltung"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.gpQuelle.ResumeLayout(False)
        Me.gpWindowsUpdate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstComputer As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdSchießen As Button
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tmrPunkte As Timer
    Friend WithEvents statusLbl1 As ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents llAlleUpdateNurSuchenQuelleClient As LinkLabel
    Friend WithEvents llAlleInstallQuelleClient As LinkLabel
    Friend WithEvents llAlleTreiberUpdate As LinkLabel
    Friend WithEvents llAlleUpdateMicrosoft As LinkLabel
    Friend WithEvents llAnzeigenUpdates As LinkLabel
    Friend WithEvents llAlleInstallkeinNeustart As LinkLabel
    Friend WithEvents llAlleUpdateMicrosoftkeinNeustart As LinkLabel
    Friend WithEvents llAlleTreiberUpdatekeinNeustart As LinkLabel
    Friend WithEvents bgWorkerLokalerPcVorbereiten As System.ComponentModel.BackgroundWorker
    Friend WithEvents gpQuelle As QUAMERELCommon.GroupBoxRand
    Friend WithEvents gpWindowsUpdate As QUAMERELCommon.GroupBoxRand
End Class
