<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLaufwerksAuswahl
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblComputer = New System.Windows.Forms.Label()
        Me.lvLaufwerke = New System.Windows.Forms.ListView()
        Me.colLaufwerk = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colGroesse = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFrei = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblComputer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lvLaufwerke, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdAbbrechen, 3, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(384, 231)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblComputer
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblComputer, 3)
        Me.lblComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputer.Location = New System.Drawing.Point(7, 4)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(370, 24)
        Me.lblComputer.TabIndex = 0
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvLaufwerke
        '
        Me.lvLaufwerke.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLaufwerk, Me.colName, Me.colGroesse, Me.colFrei})
        Me.TableLayoutPanel1.SetColumnSpan(Me.lvLaufwerke, 3)
        Me.lvLaufwerke.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLaufwerke.FullRowSelect = True
        Me.lvLaufwerke.HideSelection = False
        Me.lvLaufwerke.Location = New System.Drawing.Point(7, 31)
        Me.lvLaufwerke.MultiSelect = False
        Me.lvLaufwerke.Name = "lvLaufwerke"
        Me.lvLaufwerke.Size = New System.Drawing.Size(370, 159)
        Me.lvLaufwerke.TabIndex = 1
        Me.lvLaufwerke.UseCompatibleStateImageBehavior = False
        Me.lvLaufwerke.View = System.Windows.Forms.View.Details
        '
        'colLaufwerk
        '
        Me.colLaufwerk.Text = "Laufwerk"
        Me.colLaufwerk.Width = 70
        '
        'colName
        '
        Me.colName.Text = "Bezeichnung"
        Me.colName.Width = 130
        '
        'colGroesse
        '
        Me.colGroesse.Text = "Größe (GB)"
        Me.colGroesse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colGroesse.Width = 80
        '
        'colFrei
        '
        Me.colFrei.Text = "Frei (GB)"
        Me.colFrei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colFrei.Width = 80
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(197, 196)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(87, 28)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(290, 196)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(87, 28)
        Me.cmdAbbrechen.TabIndex = 3
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'frmLaufwerksAuswahl
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(384, 231)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLaufwerksAuswahl"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Laufwerk auswählen"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblComputer As Label
    Friend WithEvents lvLaufwerke As ListView
    Friend WithEvents colLaufwerk As ColumnHeader
    Friend WithEvents colName As ColumnHeader
    Friend WithEvents colGroesse As ColumnHeader
    Friend WithEvents colFrei As ColumnHeader
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdAbbrechen As Button
End Class
