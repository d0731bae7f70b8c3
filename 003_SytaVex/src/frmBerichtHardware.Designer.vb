<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBerichtHardware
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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.HardwareBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.rptVwHardware = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.HardwareBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rptVwHardware
        '
        Me.rptVwHardware.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "dsHardware"
        ReportDataSource1.Value = Me.HardwareBindingSource
        Me.rptVwHardware.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rptVwHardware.Location = New System.Drawing.Point(0, 0)
        Me.rptVwHardware.Name = "rptVwHardware"
        Me.rptVwHardware.Size = New System.Drawing.Size(847, 261)
        Me.rptVwHardware.TabIndex = 0
        '
        'frmBerichtHardware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(847, 261)
        Me.Controls.Add(Me.rptVwHardware)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmBerichtHardware"
        Me.Text = "Hardware Bericht"
        CType(Me.HardwareBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HardwareBindingSource As BindingSource
    Private WithEvents rptVwHardware As Microsoft.Reporting.WinForms.ReportViewer
End Class
