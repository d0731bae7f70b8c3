<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProfilVerkleinernvb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfilVerkleinernvb))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblProfilgröße = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.lblComputer = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.llGroeßeErmitteln = New System.Windows.Forms.LinkLabel()
        Me.llProfilVerkleinern = New System.Windows.Forms.LinkLabel()
        Me.gpMethode = New System.Windows.Forms.GroupBox()
        Me.radRadikal = New System.Windows.Forms.RadioButton()
        Me.radNormal = New System.Windows.Forms.RadioButton()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.bgwOrdnerGr = New System.ComponentModel.BackgroundWorker()
        Me.TimerPunkte = New System.Windows.Forms.Timer(Me.components)
        Me.bgWorkerVerkleirn = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.gpMethode.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblProfilgröße, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblComputer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.gpMethode, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(655, 377)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblProfilgröße
        '
        Me.lblProfilgröße.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblProfilgröße, 2)
        Me.lblProfilgröße.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfilgröße.Location = New System.Drawing.Point(7, 158)
        Me.lblProfilgröße.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblProfilgröße.Name = "lblProfilgröße"
        Me.lblProfilgröße.Size = New System.Drawing.Size(14, 15)
        Me.lblProfilgröße.TabIndex = 5
        Me.lblProfilgröße.Text = "0"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdSchließen)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(262, 340)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(387, 33)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'cmdSchließen
        '
        Me.cmdSchließen.AutoEllipsis = True
        Me.cmdSchließen.Location = New System.Drawing.Point(290, 3)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(94, 27)
        Me.cmdSchließen.TabIndex = 0
        Me.cmdSchließen.Text = "&Schließen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'lblComputer
        '
        Me.lblComputer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComputer.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblComputer, 2)
        Me.lblComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputer.Location = New System.Drawing.Point(7, 14)
        Me.lblComputer.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(639, 17)
        Me.lblComputer.TabIndex = 3
        Me.lblComputer.Text = "PCName"
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.llGroeßeErmitteln)
        Me.FlowLayoutPanel2.Controls.Add(Me.llProfilVerkleinern)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(265, 193)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(381, 144)
        Me.FlowLayoutPanel2.TabIndex = 5
        '
        'llGroeßeErmitteln
        '
        Me.llGroeßeErmitteln.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llGroeßeErmitteln.AutoEllipsis = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.llGroeßeErmitteln, True)
        Me.llGroeßeErmitteln.Location = New System.Drawing.Point(3, 0)
        Me.llGroeßeErmitteln.Margin = New System.Windows.Forms.Padding(3, 0, 3, 5)
        Me.llGroeßeErmitteln.Name = "llGroeßeErmitteln"
        Me.llGroeßeErmitteln.Size = New System.Drawing.Size(375, 27)
        Me.llGroeßeErmitteln.TabIndex = 4
        Me.llGroeßeErmitteln.TabStop = True
        Me.llGroeßeErmitteln.Text = "Default Profil Größe ermitteln "
        '
        'llProfilVerkleinern
        '
        Me.llProfilVerkleinern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llProfilVerkleinern.AutoEllipsis = True
        Me.llProfilVerkleinern.Location = New System.Drawing.Point(3, 35)
        Me.llProfilVerkleinern.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.llProfilVerkleinern.Name = "llProfilVerkleinern"
        Me.llProfilVerkleinern.Size = New System.Drawing.Size(375, 30)
        Me.llProfilVerkleinern.TabIndex = 6
        Me.llProfilVerkleinern.TabStop = True
        Me.llProfilVerkleinern.Text = "Default Profil verkleinern starten"
        '
        'gpMethode
        '
        Me.gpMethode.Controls.Add(Me.radRadikal)
        Me.gpMethode.Controls.Add(Me.radNormal)
        Me.gpMethode.Location = New System.Drawing.Point(7, 193)
        Me.gpMethode.Name = "gpMethode"
        Me.gpMethode.Size = New System.Drawing.Size(252, 117)
        Me.gpMethode.TabIndex = 1
        Me.gpMethode.TabStop = False
        Me.gpMethode.Text = "Methode"
        '
        'radRadikal
        '
        Me.radRadikal.AutoSize = True
        Me.radRadikal.Location = New System.Drawing.Point(6, 70)
        Me.radRadikal.Name = "radRadikal"
        Me.radRadikal.Size = New System.Drawing.Size(63, 19)
        Me.radRadikal.TabIndex = 0
        Me.radRadikal.Text = "Radikal"
        Me.radRadikal.UseVisualStyleBackColor = True
        '
        'radNormal
        '
        Me.radNormal.AutoSize = True
        Me.radNormal.Checked = True
        Me.radNormal.Location = New System.Drawing.Point(6, 36)
        Me.radNormal.Name = "radNormal"
        Me.radNormal.Size = New System.Drawing.Size(65, 19)
        Me.radNormal.TabIndex = 0
        Me.radNormal.TabStop = True
        Me.radNormal.Text = "Normal"
        Me.radNormal.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoEllipsis = True
        Me.lblInfo.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblInfo, 2)
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Location = New System.Drawing.Point(7, 44)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(639, 106)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = resources.GetString("lblInfo.Text")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 380)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(655, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'TimerPunkte
        '
        Me.TimerPunkte.Interval = 800
        '
        'frmProfilVerkleinernvb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 402)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProfilVerkleinernvb"
        Me.Text = "Default Profil verkleinern"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.gpMethode.ResumeLayout(False)
        Me.gpMethode.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StatusLabel1 As ToolStripStatusLabel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdSchließen As Button
    Friend WithEvents gpMethode As GroupBox
    Friend WithEvents radRadikal As RadioButton
    Friend WithEvents radNormal As RadioButton
    Friend WithEvents lblComputer As Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents lblProfilgröße As Label
    Friend WithEvents llGroeßeErmitteln As LinkLabel
    Friend WithEvents bgwOrdnerGr As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerPunkte As Timer
    Friend WithEvents llProfilVerkleinern As LinkLabel
    Friend WithEvents bgWorkerVerkleirn As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblInfo As Label
End Class
