<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMeldungAnzeigenMitAbhaklen
    Inherits frmMeldungAnzeigen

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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.chkNichtMehrAnzeigen = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkNichtMehrAnzeigen)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 239)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(394, 36)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAbbrechen.Location = New System.Drawing.Point(291, 2)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(97, 27)
        Me.cmdAbbrechen.TabIndex = 1
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'chkNichtMehrAnzeigen
        '
        Me.chkNichtMehrAnzeigen.AutoSize = True
        Me.chkNichtMehrAnzeigen.Location = New System.Drawing.Point(73, 6)
        Me.chkNichtMehrAnzeigen.Margin = New System.Windows.Forms.Padding(3, 6, 12, 3)
        Me.chkNichtMehrAnzeigen.Name = "chkNichtMehrAnzeigen"
        Me.chkNichtMehrAnzeigen.Size = New System.Drawing.Size(203, 19)
        Me.chkNichtMehrAnzeigen.TabIndex = 0
        Me.chkNichtMehrAnzeigen.Text = "Diese Meldung nicht mehr anzeigen"
        Me.chkNichtMehrAnzeigen.UseVisualStyleBackColor = True
        '
        'frmMeldungAnzeigenMitAbhaklen
        '
        Me.CancelButton = Me.cmdAbbrechen
        Me.ClientSize = New System.Drawing.Size(394, 275)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "frmMeldungAnzeigenMitAbhaklen"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents chkNichtMehrAnzeigen As CheckBox
End Class
