' Stand-in for the report viewer (Microsoft.Reporting.WinForms: ReportViewer, LocalReport,
' ReportDataSource), which is not available here. It lays out no report: it shows the report
' definition's title and each data source's rows in a grid. Only the members the report forms use.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Xml.Linq

''' <summary>
''' Control that shows a local report: the title of its definition and one grid per data source.
''' </summary>
Public Class ReportViewer
    Inherits UserControl

    Public ReadOnly Property LocalReport As New LocalReport

    ''' <summary>
    ''' Builds the view anew from the report definition and the current rows of the data sources.
    ''' </summary>
    Public Sub RefreshReport()
        Controls.Clear()
        For Each Quelle As ReportDataSource In LocalReport.DataSources
            Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = Quelle.Value, .ReadOnly = True, .AllowUserToAddRows = False, .Name = Quelle.Name})
        Next
        Controls.Add(New Label With {.Dock = DockStyle.Top, .Text = LocalReport.Titel, .Font = New Font(Font.FontFamily, 14)})
    End Sub
End Class

''' <summary>
''' Report definition and data sources of a ReportViewer.
''' </summary>
Public Class LocalReport
    Private vDefinition As XDocument
    Private vEmbeddedResource As String

    Public ReadOnly Property DataSources As New List(Of ReportDataSource)

    ''' <summary>
    ''' Manifest name of the report definition, read from the assembly that sets it.
    ''' </summary>
    Public Property ReportEmbeddedResource As String
        Get
            Return vEmbeddedResource
        End Get
        <MethodImpl(MethodImplOptions.NoInlining)>
        Set(value As String)
            vEmbeddedResource = value
            Using s = Assembly.GetCallingAssembly().GetManifestResourceStream(value)
                LoadReportDefinition(s)
            End Using
        End Set
    End Property

    Public Sub LoadReportDefinition(report As IO.Stream)
        vDefinition = XDocument.Load(report)
    End Sub

    ''' <summary>
    ''' Text of the definition's first text run, or "" when no definition is loaded.
    ''' </summary>
    Friend ReadOnly Property Titel As String
        Get
            If vDefinition Is Nothing Then Return ""
            Return vDefinition.Descendants().First(Function(x) x.Name.LocalName = "Value").Value
        End Get
    End Property
End Class

''' <summary>
''' Named data source of a report; Value is the list (e.g. a BindingSource) whose rows are shown.
''' </summary>
Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
End Class
