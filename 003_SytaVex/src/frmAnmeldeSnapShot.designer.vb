<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnmeldeSnapShot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnmeldeSnapShot))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgV1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rad2Wochen = New System.Windows.Forms.RadioButton()
        Me.optAlle = New System.Windows.Forms.RadioButton()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.llStatus = New System.Windows.Forms.LinkLabel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.llUeberwachtePC = New System.Windows.Forms.LinkLabel()
        Me.lblPC = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgV1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSchließen, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 389)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dgV1
        '
        Me.dgV1.AllowUserToAddRows = False
        Me.dgV1.AllowUserToDeleteRows = False
        Me.dgV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgV1, 2)
        Me.dgV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgV1.Location = New System.Drawing.Point(7, 7)
        Me.dgV1.Name = "dgV1"
        Me.dgV1.ReadOnly = True
        Me.dgV1.RowHeadersVisible = False
        Me.dgV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgV1.ShowEditingIcon = False
        Me.dgV1.Size = New System.Drawing.Size(664, 175)
        Me.dgV1.TabIndex = 1
        Me.dgV1.VirtualMode = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rad2Wochen)
        Me.GroupBox1.Controls.Add(Me.optAlle)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 308)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(228, 74)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anzeige"
        '
        'rad2Wochen
        '
        Me.rad2Wochen.AutoSize = True
        Me.rad2Wochen.Checked = True
        Me.rad2Wochen.Location = New System.Drawing.Point(6, 41)
        Me.rad2Wochen.Name = "rad2Wochen"
        Me.rad2Wochen.Size = New System.Drawing.Size(116, 19)
        Me.rad2Wochen.TabIndex = 1
        Me.rad2Wochen.TabStop = True
        Me.rad2Wochen.Text = "letzten 2 Wochen"
        Me.rad2Wochen.UseVisualStyleBackColor = True
        '
        'optAlle
        '
        Me.optAlle.AutoSize = True
        Me.optAlle.Location = New System.Drawing.Point(6, 19)
        Me.optAlle.Name = "optAlle"
        Me.optAlle.Size = New System.Drawing.Size(45, 19)
        Me.optAlle.TabIndex = 0
        Me.optAlle.Text = "Alle"
        Me.optAlle.UseVisualStyleBackColor = True
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchließen.Location = New System.Drawing.Point(596, 355)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(75, 27)
        Me.cmdSchließen.TabIndex = 0
        Me.cmdSchließen.Text = "&Schließen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblStatus)
        Me.FlowLayoutPanel1.Controls.Add(Me.llStatus)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 188)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(664, 34)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(3, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.lblStatus.Size = New System.Drawing.Size(10, 15)
        Me.lblStatus.TabIndex = 4
        '
        'llStatus
        '
        Me.llStatus.AutoSize = True
        Me.llStatus.Location = New System.Drawing.Point(19, 0)
        Me.llStatus.Name = "llStatus"
        Me.llStatus.Size = New System.Drawing.Size(0, 15)
        Me.llStatus.TabIndex = 3
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.llUeberwachtePC)
        Me.FlowLayoutPanel3.Controls.Add(Me.lblPC)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(7, 228)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(664, 74)
        Me.FlowLayoutPanel3.TabIndex = 6
        '
        'llUeberwachtePC
        '
        Me.llUeberwachtePC.AutoSize = True
        Me.llUeberwachtePC.Location = New System.Drawing.Point(3, 0)
        Me.llUeberwachtePC.Name = "llUeberwachtePC"
        Me.llUeberwachtePC.Size = New System.Drawing.Size(130, 15)
        Me.llUeberwachtePC.TabIndex = 0
        Me.llUeberwachtePC.TabStop = True
        Me.llUeberwachtePC.Text = "Überwachte Computer:"
        '
        'lblPC
        '
        Me.lblPC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPC.AutoEllipsis = True
        Me.lblPC.Location = New System.Drawing.Point(139, 0)
        Me.lblPC.Name = "lblPC"
        Me.lblPC.Size = New System.Drawing.Size(489, 64)
        Me.lblPC.TabIndex = 1
        '
        'frmAnmeldeSnapShot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(678, 389)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAnmeldeSnapShot"
        Me.Text = "Anmelde SnapShots"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents cmdSchließen As Button
    Friend WithEvents dgV1 As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rad2Wochen As RadioButton
    Friend WithEvents optAlle As RadioButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents llStatus As LinkLabel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents lblStatus As Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents llUeberwachtePC As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPC As System.Windows.Forms.Label
End Class
