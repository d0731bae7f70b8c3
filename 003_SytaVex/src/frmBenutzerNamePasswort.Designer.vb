<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenutzerNamePasswort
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
        Me.lblInfoText = New System.Windows.Forms.Label()
        Me.lblBenutzername = New System.Windows.Forms.Label()
        Me.txtBenutzername = New System.Windows.Forms.TextBox()
        Me.lblKennwort = New System.Windows.Forms.Label()
        Me.txtKennwort = New System.Windows.Forms.TextBox()
        Me.lblDomäne = New System.Windows.Forms.Label()
        Me.txtDomäne = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfoText, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBenutzername, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBenutzername, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblKennwort, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtKennwort, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDomäne, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDomäne, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(374, 206)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblInfoText
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblInfoText, 2)
        Me.lblInfoText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfoText.Location = New System.Drawing.Point(7, 4)
        Me.lblInfoText.Name = "lblInfoText"
        Me.lblInfoText.Size = New System.Drawing.Size(360, 70)
        Me.lblInfoText.TabIndex = 0
        Me.lblInfoText.Text = "Bitte geben Sie Benutzername, Kennwort und Domäne des Kontos an."
        Me.lblInfoText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenutzername
        '
        Me.lblBenutzername.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBenutzername.AutoSize = True
        Me.lblBenutzername.Location = New System.Drawing.Point(7, 81)
        Me.lblBenutzername.Name = "lblBenutzername"
        Me.lblBenutzername.Size = New System.Drawing.Size(82, 15)
        Me.lblBenutzername.TabIndex = 1
        Me.lblBenutzername.Text = "Benutzername"
        '
        'txtBenutzername
        '
        Me.txtBenutzername.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBenutzername.Location = New System.Drawing.Point(117, 77)
        Me.txtBenutzername.Name = "txtBenutzername"
        Me.txtBenutzername.Size = New System.Drawing.Size(250, 23)
        Me.txtBenutzername.TabIndex = 2
        '
        'lblKennwort
        '
        Me.lblKennwort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblKennwort.AutoSize = True
        Me.lblKennwort.Location = New System.Drawing.Point(7, 111)
        Me.lblKennwort.Name = "lblKennwort"
        Me.lblKennwort.Size = New System.Drawing.Size(57, 15)
        Me.lblKennwort.TabIndex = 3
        Me.lblKennwort.Text = "Kennwort"
        '
        'txtKennwort
        '
        Me.txtKennwort.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKennwort.Location = New System.Drawing.Point(117, 107)
        Me.txtKennwort.Name = "txtKennwort"
        Me.txtKennwort.Size = New System.Drawing.Size(250, 23)
        Me.txtKennwort.TabIndex = 4
        Me.txtKennwort.UseSystemPasswordChar = True
        '
        'lblDomäne
        '
        Me.lblDomäne.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDomäne.AutoSize = True
        Me.lblDomäne.Location = New System.Drawing.Point(7, 141)
        Me.lblDomäne.Name = "lblDomäne"
        Me.lblDomäne.Size = New System.Drawing.Size(50, 15)
        Me.lblDomäne.TabIndex = 5
        Me.lblDomäne.Text = "Domäne"
        '
        'txtDomäne
        '
        Me.txtDomäne.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDomäne.Location = New System.Drawing.Point(117, 137)
        Me.txtDomäne.Name = "txtDomäne"
        Me.txtDomäne.Size = New System.Drawing.Size(250, 23)
        Me.txtDomäne.TabIndex = 6
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdOK)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 164)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(366, 38)
        Me.FlowLayoutPanel1.TabIndex = 7
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(276, 5)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(87, 28)
        Me.cmdAbbrechen.TabIndex = 1
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        Me.cmdAbbrechen.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(183, 5)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(87, 28)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmBenutzerNamePasswort
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(374, 206)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBenutzerNamePasswort"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Benutzername und Kennwort"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblInfoText As Label
    Friend WithEvents lblBenutzername As Label
    Friend WithEvents txtBenutzername As TextBox
    Friend WithEvents lblKennwort As Label
    Friend WithEvents txtKennwort As TextBox
    Friend WithEvents lblDomäne As Label
    Friend WithEvents txtDomäne As TextBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents cmdOK As Button
End Class
