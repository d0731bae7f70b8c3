<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBerichtVersion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBerichtVersion))
        Me.BetriebssystemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsBSVersionen = New SytaVex.DataSet1()
        Me.rptVwVersionen = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.BetriebssystemTableAdapter = New SytaVex.DataSet1TableAdapters.BetriebssystemTableAdapter()
        CType(Me.BetriebssystemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsBSVersionen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BetriebssystemBindingSource
        '
        Me.BetriebssystemBindingSource.DataMember = "Betriebssystem"
        Me.BetriebssystemBindingSource.DataSource = Me.dsBSVersionen
        '
        'dsBSVersionen
        '
        Me.dsBSVersionen.DataSetName = "DataSet1"
        Me.dsBSVersionen.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'rptVwVersionen
        '
        Me.rptVwVersionen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptVwVersionen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ReportDataSource1.Name = "dsBetriebsys"
        ReportDataSource1.Value = Me.BetriebssystemBindingSource
        Me.rptVwVersionen.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rptVwVersionen.LocalReport.ReportEmbeddedResource = "SytaVex.Report-Versionen.rdlc"
        Me.rptVwVersionen.Location = New System.Drawing.Point(0, 0)
        Me.rptVwVersionen.Name = "rptVwVersionen"
        Me.rptVwVersionen.Size = New System.Drawing.Size(750, 261)
        Me.rptVwVersionen.TabIndex = 0
        '
        'BetriebssystemTableAdapter
        '
        Me.BetriebssystemTableAdapter.ClearBeforeFill = True
        '
        'frmBerichtVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(750, 261)
        Me.Controls.Add(Me.rptVwVersionen)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBerichtVersion"
        Me.Text = "Windows 10 Versionen"
        CType(Me.BetriebssystemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsBSVersionen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BetriebssystemBindingSource As BindingSource
    Friend WithEvents dsBSVersionen As DataSet1
    Friend WithEvents BetriebssystemTableAdapter As DataSet1TableAdapters.BetriebssystemTableAdapter
    Private WithEvents rptVwVersionen As Microsoft.Reporting.WinForms.ReportViewer
End Class
