Imports QUAMERELCommon.MKlassen
Imports Xunit

''' <summary>
''' The main window's own rules that run without the window: frmMain hosts the WPF ribbon and
''' cannot be created under Mono.
''' </summary>
Public Class MainTests

    Private Shared Function Zeile(name As String) As DataGridViewRow
        Dim r As New DataGridViewRow
        r.Cells.Add(New DataGridViewTextBoxCell With {.Value = name})
        Return r
    End Function

    <Theory>
    <InlineData(SortOrder.Ascending, -1)>
    <InlineData(SortOrder.Descending, 1)>
    Public Sub RowComparerSortiertNachDerZahlAmEnde(richtung As SortOrder, erwartet As Integer)
        Dim vergleich As New SytaVex.MeinRowComparer(richtung)
        Assert.Equal(erwartet, Math.Sign(vergleich.Compare(Zeile("WS5"), Zeile("WS10"))))
    End Sub

    ''' <summary>
    ''' The grid table of FügeComputerZuDatagrid (cComputer objects in the column "Computer")
    ''' filtered with the expressions that ZeigeComputerInListeAn builds for the search text and
    ''' for a room's list of names.
    ''' </summary>
    <Theory>
    <InlineData("Convert(Computer,'System.String') LIKE '%O''N%'", "O'NEIL")>
    <InlineData("Convert(Computer,'System.String') IN ('', 'LAB5', 'WS1')", "WS1,LAB5")>
    Public Sub SuchfilterWaehltComputerAus(filter As String, erwartet As String)
        Dim tabelle As New DataTable("MeineComputer")
        tabelle.Columns.Add("Computer", GetType(cComputer))
        For Each name In {"WS1", "WS10", "LAB5", "O'NEIL"}
            tabelle.Rows.Add(New cComputer With {.Name = name})
        Next
        tabelle.DefaultView.RowFilter = filter
        Dim gefunden = tabelle.DefaultView.Cast(Of DataRowView).Select(Function(r) r("Computer").ToString)
        Assert.Equal(erwartet, String.Join(",", gefunden))
    End Sub

End Class
