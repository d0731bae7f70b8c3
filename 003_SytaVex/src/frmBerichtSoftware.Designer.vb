<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBerichtSoftware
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
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBerichtSoftware))
        Me.SoftwareBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsSoftware = New SytaVex.dsSoftware()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SoftwareTableAdapter = New SytaVex.dsSoftwareTableAdapters.SoftwareTableAdapter()
        CType(Me.SoftwareBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SoftwareBindingSource
        '
        Me.SoftwareBindingSource.DataMember = "Software"
        Me.SoftwareBindingSource.DataSource = Me.dsSoftware
        '
        'dsSoftware
        '
        Me.dsSoftware.DataSetName = "dsSoftware"
        Me.dsSoftware.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DSSoftwareReport"
        ReportDataSource1.Value = Me.SoftwareBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "SytaVex.report-Software.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(847, 261)
        Me.ReportViewer1.TabIndex = 0
        '
        'SoftwareTableAdapter
        '
        Me.SoftwareTableAdapter.ClearBeforeFill = True
        '
        'frmBerichtSoftware
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(847, 261)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBerichtSoftware"
        Me.Text = "Software Bericht"
        CType(Me.SoftwareBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SoftwareBindingSource As BindingSource
    Friend WithEvents dsSoftware As dsSoftware
    Friend WithEvents SoftwareTableAdapter As dsSoftwareTableAdapters.SoftwareTableAdapter
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
