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
        Assert.Equal(0, vergleich.Compare(Zeile("WS5"), Zeile("WS5")))
    End Sub

End Class
