'''<summary>
'''Typed DataSet of the version report: the table Betriebssystem of the database.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "DataSet1"
        Me.Tables.Add(New BetriebssystemDataTable())
    End Sub

    Public ReadOnly Property Betriebssystem() As BetriebssystemDataTable
        Get
            Return CType(Me.Tables("Betriebssystem"), BetriebssystemDataTable)
        End Get
    End Property

    '''<summary>
    '''The operating system of the computers, one row per computer.
    '''</summary>
    Public Class BetriebssystemDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Betriebssystem")
            Me.Columns.Add("Computername", GetType(String))
            Me.Columns.Add("Klartextname", GetType(String))
            Me.Columns.Add("Version", GetType(String))
            Me.Columns.Add("ServicePackMajor", GetType(String))
            Me.Columns.Add("ServicePackMinor", GetType(String))
            Me.Columns.Add("OsArchitectutre", GetType(String))
            Me.Columns.Add("InstallDate", GetType(Date))
            Me.Columns.Add("Datum", GetType(Date))
        End Sub
    End Class
End Class

Namespace DataSet1TableAdapters

    '''<summary>
    '''Reads the table Betriebssystem of the database over gConnectionString. Its text columns are
    '''char columns that come back padded with blanks; they are trimmed, so that the names match
    '''the entries of frmMain.pcReportListe.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class BetriebssystemTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Overridable Function Fill(ByVal dataTable As DataSet1.BetriebssystemDataTable) As Integer
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Using adapter As New Global.System.Data.SqlClient.SqlDataAdapter("SELECT RTRIM(Computername) AS Computername, RTRIM(KlartextName) AS Klartextname, RTRIM(Version) AS Version, RTRIM(ServicePackMajor) AS ServicePackMajor, RTRIM(ServicePackMinor) AS ServicePackMinor, RTRIM(OsArchitectutre) AS OsArchitectutre, InstallDate, Datum FROM Betriebssystem", Global.QUAMERELDatenbank.mGlobaleVariablen.gConnectionString)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class
End Namespace
