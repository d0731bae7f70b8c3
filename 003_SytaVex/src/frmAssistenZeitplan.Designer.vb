<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssistenZeitplan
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
Me.Label1 = New System.Windows.Forms.Label()
Me.cmdWeiter = New System.Windows.Forms.Button()
Me.Art = New System.Windows.Forms.GroupBox()
Me.radAus = New System.Windows.Forms.RadioButton()
Me.radEin = New System.Windows.Forms.RadioButton()
Me.txtName = New System.Windows.Forms.TextBox()
Me.lblName = New System.Windows.Forms.Label()
Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
Me.cmdAbbrechen = New System.Windows.Forms.Button()
Me.radUpdates = New System.Windows.Forms.RadioButton()
Me.Art.SuspendLayout()
Me.TableLayoutPanel1.SuspendLayout()
Me.FlowLayoutPanel1.SuspendLayout()
Me.FlowLayoutPanel2.SuspendLayout()
Me.SuspendLayout()
'
'Label1
'
Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label1.AutoSize = True
Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.Location = New System.Drawing.Point(6, 4)
Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(402, 20)
Me.Label1.TabIndex = 1
Me.Label1.Text = "Aktion"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'cmdWeiter
'
Me.cmdWeiter.Location = New System.Drawing.Point(329, 2)
Me.cmdWeiter.Margin = New System.Windows.Forms.Padding(2)
Me.cmdWeiter.Name = "cmdWeiter"
Me.cmdWeiter.Size = New System.Drawing.Size(75, 27)
Me.cmdWeiter.TabIndex = 0
Me.cmdWeiter.Text = "&Weiter"
Me.cmdWeiter.UseVisualStyleBackColor = True
'
'Art
'
Me.Art.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Art.Controls.Add(Me.radUpdates)
Me.Art.Controls.Add(Me.radAus)
Me.Art.Controls.Add(Me.radEin)
Me.Art.Location = New System.Drawing.Point(40, 69)
Me.Art.Margin = New System.Windows.Forms.Padding(40, 40, 2, 2)
Me.Art.Name = "Art"
Me.Art.Padding = New System.Windows.Forms.Padding(2)
Me.Art.Size = New System.Drawing.Size(240, 128)
Me.Art.TabIndex = 3
Me.Art.TabStop = False
Me.Art.Text = "Art"
'
'radAus
'
Me.radAus.AutoSize = True
Me.radAus.Checked = True
Me.radAus.Location = New System.Drawing.Point(26, 31)
Me.radAus.Margin = New System.Windows.Forms.Padding(2)
Me.radAus.Name = "radAus"
Me.radAus.Size = New System.Drawing.Size(87, 19)
Me.radAus.TabIndex = 0
Me.radAus.TabStop = True
Me.radAus.Text = "ausschalten"
Me.radAus.UseVisualStyleBackColor = True
'
'radEin
'
Me.radEin.AutoSize = True
Me.radEin.Location = New System.Drawing.Point(26, 58)
Me.radEin.Margin = New System.Windows.Forms.Padding(2)
Me.radEin.Name = "radEin"
Me.radEin.Size = New System.Drawing.Size(85, 19)
Me.radEin.TabIndex = 1
Me.radEin.Text = "einschalten"
Me.radEin.UseVisualStyleBackColor = True
'
'txtName
'
Me.FlowLayoutPanel1.SetFlowBreak(Me.txtName, True)
Me.txtName.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me.txtName.Location = New System.Drawing.Point(53, 2)
Me.txtName.Margin = New System.Windows.Forms.Padding(2)
Me.txtName.Name = "txtName"
Me.txtName.Size = New System.Drawing.Size(194, 25)
Me.txtName.TabIndex = 0
Me.txtName.Text = "neue Aktion"
'
'lblName
'
Me.lblName.AutoSize = True
Me.lblName.Location = New System.Drawing.Point(10, 0)
Me.lblName.Margin = New System.Windows.Forms.Padding(10, 0, 2, 0)
Me.lblName.Name = "lblName"
Me.lblName.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
Me.lblName.Size = New System.Drawing.Size(39, 19)
Me.lblName.TabIndex = 5
Me.lblName.Text = "Name"
'
'TableLayoutPanel1
'
Me.TableLayoutPanel1.ColumnCount = 3
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 1)
Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 3)
Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
Me.TableLayoutPanel1.RowCount = 5
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
Me.TableLayoutPanel1.Size = New System.Drawing.Size(414, 391)
Me.TableLayoutPanel1.TabIndex = 6
'
'FlowLayoutPanel1
'
Me.FlowLayoutPanel1.Controls.Add(Me.lblName)
Me.FlowLayoutPanel1.Controls.Add(Me.txtName)
Me.FlowLayoutPanel1.Controls.Add(Me.Art)
Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 47)
Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
Me.FlowLayoutPanel1.Size = New System.Drawing.Size(400, 302)
Me.FlowLayoutPanel1.TabIndex = 2
'
'FlowLayoutPanel2
'
Me.FlowLayoutPanel2.Controls.Add(Me.cmdWeiter)
Me.FlowLayoutPanel2.Controls.Add(Me.cmdAbbrechen)
Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 352)
Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
Me.FlowLayoutPanel2.Size = New System.Drawing.Size(406, 35)
Me.FlowLayoutPanel2.TabIndex = 6
'
'cmdAbbrechen
'
Me.cmdAbbrechen.Location = New System.Drawing.Point(216, 2)
Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2, 2, 10, 2)
Me.cmdAbbrechen.Name = "cmdAbbrechen"
Me.cmdAbbrechen.Size = New System.Drawing.Size(101, 27)
Me.cmdAbbrechen.TabIndex = 1
Me.cmdAbbrechen.Text = "&Abbrechen"
Me.cmdAbbrechen.UseVisualStyleBackColor = True
'
'radUpdates
'
Me.radUpdates.AutoSize = True
Me.radUpdates.Location = New System.Drawing.Point(26, 89)
Me.radUpdates.Margin = New System.Windows.Forms.Padding(2)
Me.radUpdates.Name = "radUpdates"
Me.radUpdates.Size = New System.Drawing.Size(128, 19)
Me.radUpdates.TabIndex = 2
Me.radUpdates.Text = "Updates installieren"
Me.radUpdates.UseVisualStyleBackColor = True
'
'frmAssistenZeitplan
'
Me.AcceptButton = Me.cmdWeiter
Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
Me.BackColor = System.Drawing.SystemColors.ControlLight
Me.ClientSize = New System.Drawing.Size(414, 391)
Me.ControlBox = False
Me.Controls.Add(Me.TableLayoutPanel1)
Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmAssistenZeitplan"
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "Zeitplan Assistent Schritt 1 von 3"
Me.Art.ResumeLayout(False)
Me.Art.PerformLayout()
Me.TableLayoutPanel1.ResumeLayout(False)
Me.TableLayoutPanel1.PerformLayout()
Me.FlowLayoutPanel1.ResumeLayout(False)
Me.FlowLayoutPanel1.PerformLayout()
Me.FlowLayoutPanel2.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents cmdWeiter As Button
    Friend WithEvents Art As GroupBox
    Friend WithEvents radAus As RadioButton
    Friend WithEvents lblName As Label
    Public WithEvents radEin As RadioButton
    Public WithEvents txtName As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents cmdAbbrechen As Button
    Public WithEvents radUpdates As RadioButton
End Class
