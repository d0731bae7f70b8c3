<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRemoteLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemoteLog))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.gBoxArt = New System.Windows.Forms.GroupBox()
        Me.chkInformationen = New System.Windows.Forms.CheckBox()
        Me.chkWarnung = New System.Windows.Forms.CheckBox()
        Me.chkFehler = New System.Windows.Forms.CheckBox()
        Me.llAnzeigen = New System.Windows.Forms.LinkLabel()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgWorkerSchritt2 = New System.ComponentModel.BackgroundWorker()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gBoxArt.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.DataGridView1, 3)
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(8, 108)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(815, 256)
        Me.DataGridView1.TabIndex = 0
        '
        'statusStrip1
        '
        Me.statusStrip1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslbl})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 417)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(831, 22)
        Me.statusStrip1.TabIndex = 1
        Me.statusStrip1.Text = "StatusStrip1"
        '
        'tslbl
        '
        Me.tslbl.Name = "tslbl"
        Me.tslbl.Size = New System.Drawing.Size(0, 17)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSchließen, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.gBoxArt, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.llAnzeigen, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(831, 417)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchließen.Location = New System.Drawing.Point(726, 375)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(97, 27)
        Me.cmdSchließen.TabIndex = 3
        Me.cmdSchließen.Text = "&Schließen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'gBoxArt
        '
        Me.gBoxArt.Controls.Add(Me.chkInformationen)
        Me.gBoxArt.Controls.Add(Me.chkWarnung)
        Me.gBoxArt.Controls.Add(Me.chkFehler)
        Me.gBoxArt.Location = New System.Drawing.Point(8, 8)
        Me.gBoxArt.Name = "gBoxArt"
        Me.gBoxArt.Size = New System.Drawing.Size(144, 94)
        Me.gBoxArt.TabIndex = 2
        Me.gBoxArt.TabStop = False
        Me.gBoxArt.Text = "Ereignis Art"
        '
        'chkInformationen
        '
        Me.chkInformationen.AutoSize = True
        Me.chkInformationen.Location = New System.Drawing.Point(6, 63)
        Me.chkInformationen.Name = "chkInformationen"
        Me.chkInformationen.Size = New System.Drawing.Size(102, 19)
        Me.chkInformationen.TabIndex = 2
        Me.chkInformationen.Text = "Informationen"
        Me.chkInformationen.UseVisualStyleBackColor = True
        '
        'chkWarnung
        '
        Me.chkWarnung.AutoSize = True
        Me.chkWarnung.Location = New System.Drawing.Point(6, 46)
        Me.chkWarnung.Name = "chkWarnung"
        Me.chkWarnung.Size = New System.Drawing.Size(75, 19)
        Me.chkWarnung.TabIndex = 1
        Me.chkWarnung.Text = "Warnung"
        Me.chkWarnung.UseVisualStyleBackColor = True
        '
        'chkFehler
        '
        Me.chkFehler.AutoSize = True
        Me.chkFehler.Checked = True
        Me.chkFehler.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFehler.Location = New System.Drawing.Point(6, 29)
        Me.chkFehler.Name = "chkFehler"
        Me.chkFehler.Size = New System.Drawing.Size(58, 19)
        Me.chkFehler.TabIndex = 0
        Me.chkFehler.Text = "Fehler"
        Me.chkFehler.UseVisualStyleBackColor = True
        '
        'llAnzeigen
        '
        Me.llAnzeigen.AutoEllipsis = True
        Me.llAnzeigen.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.llAnzeigen, 2)
        Me.llAnzeigen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llAnzeigen.Location = New System.Drawing.Point(8, 372)
        Me.llAnzeigen.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.llAnzeigen.Name = "llAnzeigen"
        Me.llAnzeigen.Size = New System.Drawing.Size(304, 30)
        Me.llAnzeigen.TabIndex = 4
        Me.llAnzeigen.TabStop = True
        Me.llAnzeigen.Text = "Ausgewähltes Ereignis anzeigen"
        '
        'Timer1
        '
        Me.Timer1.Interval = 800
        '
        'frmRemoteLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(831, 439)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.statusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRemoteLog"
        Me.Text = "Fehler"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gBoxArt.ResumeLayout(False)
        Me.gBoxArt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

	Friend WithEvents DataGridView1 As Windows.Forms.DataGridView
	Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
	Friend WithEvents gBoxArt As Windows.Forms.GroupBox
	Friend WithEvents chkInformationen As Windows.Forms.CheckBox
	Friend WithEvents chkWarnung As Windows.Forms.CheckBox
	Friend WithEvents chkFehler As Windows.Forms.CheckBox
	Friend WithEvents statusStrip1 As Windows.Forms.StatusStrip
	Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
	Friend WithEvents Timer1 As Windows.Forms.Timer
	Friend WithEvents tslbl As Windows.Forms.ToolStripStatusLabel
	Friend WithEvents cmdSchließen As Windows.Forms.Button
	Friend WithEvents bgWorkerSchritt2 As System.ComponentModel.BackgroundWorker
	Friend WithEvents llAnzeigen As Windows.Forms.LinkLabel
End Class
