'''<summary>
'''Typed DataSet for HardwareDataSetTableAdapters.ProcessorsTableAdapter: the table Processors of
'''the database.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Partial Public Class HardwareDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "HardwareDataSet"
        Me.Tables.Add(New ProcessorsDataTable())
    End Sub

    '''<summary>
    '''The processors of the computers; ComputerID is the id of the computer's Hardware row.
    '''</summary>
    Public Class ProcessorsDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Processors")
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("ComputerID", GetType(Integer))
            Me.Columns.Add("ProcessorName", GetType(String))
            Me.Columns.Add("ProcessorCore", GetType(Short))
            Me.Columns.Add("ProcessorSpeed", GetType(String))
            Me.Columns.Add("AddressWidth", GetType(String))
        End Sub
    End Class
End Class
