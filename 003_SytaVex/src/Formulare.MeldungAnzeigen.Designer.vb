<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMeldungAnzeigen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeldungAnzeigen))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rtBx1Meldung = New System.Windows.Forms.RichTextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblUeberschrift = New System.Windows.Forms.Label()
        Me.pctBxBildinfo = New System.Windows.Forms.PictureBox()
        Me.llZwischenablage = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pctBxBildinfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rtBx1Meldung, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdOK, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUeberschrift, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pctBxBildinfo, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.llZwischenablage, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(394, 239)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'rtBx1Meldung
        '
        Me.rtBx1Meldung.BackColor = System.Drawing.SystemColors.Control
        Me.rtBx1Meldung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.rtBx1Meldung, 2)
        Me.rtBx1Meldung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtBx1Meldung.Location = New System.Drawing.Point(12, 44)
        Me.rtBx1Meldung.Margin = New System.Windows.Forms.Padding(8)
        Me.rtBx1Meldung.Name = "rtBx1Meldung"
        Me.rtBx1Meldung.ReadOnly = True
        Me.rtBx1Meldung.Size = New System.Drawing.Size(331, 151)
        Me.rtBx1Meldung.TabIndex = 0
        Me.rtBx1Meldung.Text = ""
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmdOK, 2)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(331, 206)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(56, 27)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblUeberschrift
        '
        Me.lblUeberschrift.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUeberschrift.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblUeberschrift, 3)
        Me.lblUeberschrift.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberschrift.Location = New System.Drawing.Point(6, 11)
        Me.lblUeberschrift.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUeberschrift.Name = "lblUeberschrift"
        Me.lblUeberschrift.Size = New System.Drawing.Size(381, 17)
        Me.lblUeberschrift.TabIndex = 3
        Me.lblUeberschrift.Text = "Label1"
        Me.lblUeberschrift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pctBxBildinfo
        '
        Me.pctBxBildinfo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.pctBxBildinfo.Image = My.Resources.Resources.BildFehler
        Me.pctBxBildinfo.Location = New System.Drawing.Point(353, 103)
        Me.pctBxBildinfo.Margin = New System.Windows.Forms.Padding(2, 4, 6, 4)
        Me.pctBxBildinfo.Name = "pctBxBildinfo"
        Me.pctBxBildinfo.Size = New System.Drawing.Size(30, 32)
        Me.pctBxBildinfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctBxBildinfo.TabIndex = 4
        Me.pctBxBildinfo.TabStop = False
        '
        'llZwischenablage
        '
        Me.llZwischenablage.AutoEllipsis = True
        Me.llZwischenablage.AutoSize = True
        Me.llZwischenablage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llZwischenablage.Location = New System.Drawing.Point(7, 203)
        Me.llZwischenablage.Name = "llZwischenablage"
        Me.llZwischenablage.Size = New System.Drawing.Size(237, 32)
        Me.llZwischenablage.TabIndex = 1
        Me.llZwischenablage.TabStop = True
        Me.llZwischenablage.Text = "in die Zwischenablage Kopieren"
        '
        'frmMeldungAnzeigen
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(394, 239)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmMeldungAnzeigen"
        Me.Text = "frmMeldungAnzeigen"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.pctBxBildinfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rtBx1Meldung As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblUeberschrift As Label
    Friend WithEvents pctBxBildinfo As PictureBox
    Friend WithEvents llZwischenablage As LinkLabel
End Class
