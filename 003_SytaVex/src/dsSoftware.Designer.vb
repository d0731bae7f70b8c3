'''<summary>
'''Typed DataSet of the software report: the table Software of the database.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Partial Public Class dsSoftware
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "dsSoftware"
        Me.Tables.Add(New SoftwareDataTable())
    End Sub

    Public ReadOnly Property Software() As SoftwareDataTable
        Get
            Return CType(Me.Tables("Software"), SoftwareDataTable)
        End Get
    End Property

    '''<summary>
    '''The installed software of the computers, one row per program.
    '''</summary>
    Public Class SoftwareDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Software")
            Me.Columns.Add("ComputerName", GetType(String))
            Me.Columns.Add("Anzeigename", GetType(String))
            Me.Columns.Add("Version", GetType(String))
            Me.Columns.Add("InstDatum", GetType(Date))
            Me.Columns.Add("Quelle", GetType(String))
        End Sub
    End Class
End Class

Namespace dsSoftwareTableAdapters

    '''<summary>
    '''Reads the table Software of the database over gConnectionString.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class SoftwareTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Overridable Function Fill(ByVal dataTable As dsSoftware.SoftwareDataTable) As Integer
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Using adapter As New Global.System.Data.SqlClient.SqlDataAdapter("SELECT ComputerName, Anzeigename, Version, InstDatum, Quelle FROM Software", Global.QUAMERELDatenbank.mGlobaleVariablen.gConnectionString)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class
End Namespace
