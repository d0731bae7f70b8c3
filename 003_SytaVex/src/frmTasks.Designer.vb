<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTasks
  Inherits System.Windows.Forms.Form

  'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTasks))
    Me.dgV1 = New System.Windows.Forms.DataGridView()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.cmdClose = New System.Windows.Forms.Button()
    Me.llBeenden = New System.Windows.Forms.LinkLabel()
    Me.llAktualisieren = New System.Windows.Forms.LinkLabel()
    Me.tmrChekProcessEnde = New System.Windows.Forms.Timer(Me.components)
    CType(Me.dgV1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'dgV1
    '
    Me.dgV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.TableLayoutPanel1.SetColumnSpan(Me.dgV1, 2)
    Me.dgV1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.dgV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.dgV1.Location = New System.Drawing.Point(7, 7)
    Me.dgV1.Name = "dgV1"
    Me.dgV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgV1.ShowCellErrors = False
    Me.dgV1.ShowEditingIcon = False
    Me.dgV1.Size = New System.Drawing.Size(694, 212)
    Me.dgV1.TabIndex = 0
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.ColumnCount = 4
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.dgV1, 1, 1)
    Me.TableLayoutPanel1.Controls.Add(Me.llBeenden, 1, 3)
    Me.TableLayoutPanel1.Controls.Add(Me.llAktualisieren, 1, 4)
    Me.TableLayoutPanel1.Controls.Add(Me.cmdClose, 2, 3)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 6
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(708, 286)
    Me.TableLayoutPanel1.TabIndex = 1
    '
    'cmdClose
    '
    Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdClose.Location = New System.Drawing.Point(601, 252)
    Me.cmdClose.Name = "cmdClose"
    Me.TableLayoutPanel1.SetRowSpan(Me.cmdClose, 2)
    Me.cmdClose.Size = New System.Drawing.Size(100, 27)
    Me.cmdClose.TabIndex = 1
    Me.cmdClose.Text = "&Schließen"
    Me.cmdClose.UseVisualStyleBackColor = True
    '
    'llBeenden
    '
    Me.llBeenden.AutoEllipsis = True
    Me.llBeenden.AutoSize = True
    Me.llBeenden.Dock = System.Windows.Forms.DockStyle.Fill
    Me.llBeenden.Location = New System.Drawing.Point(7, 242)
    Me.llBeenden.Name = "llBeenden"
    Me.llBeenden.Size = New System.Drawing.Size(344, 20)
    Me.llBeenden.TabIndex = 2
    Me.llBeenden.TabStop = True
    Me.llBeenden.Text = "Ausgewählten Task beenden"
    '
    'llAktualisieren
    '
    Me.llAktualisieren.AutoSize = True
    Me.llAktualisieren.Dock = System.Windows.Forms.DockStyle.Fill
    Me.llAktualisieren.Location = New System.Drawing.Point(7, 262)
    Me.llAktualisieren.Name = "llAktualisieren"
    Me.llAktualisieren.Size = New System.Drawing.Size(344, 20)
    Me.llAktualisieren.TabIndex = 3
    Me.llAktualisieren.TabStop = True
    Me.llAktualisieren.Text = "Liste aktualisieren"
    '
    'tmrChekProcessEnde
    '
    Me.tmrChekProcessEnde.Interval = 200
    '
    'frmTasks
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.ClientSize = New System.Drawing.Size(708, 286)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmTasks"
    Me.Text = "Remote Taskmanager"
    CType(Me.dgV1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents dgV1 As System.Windows.Forms.DataGridView
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents cmdClose As System.Windows.Forms.Button
  Friend WithEvents llBeenden As System.Windows.Forms.LinkLabel
  Friend WithEvents llAktualisieren As System.Windows.Forms.LinkLabel
  Friend WithEvents tmrChekProcessEnde As System.Windows.Forms.Timer
End Class
