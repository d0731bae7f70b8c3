Imports QUAMERELCommon.MKlassen
Imports Xunit

Public Class CommonTests
    <Fact>
    Public Sub ComputerSortiertNatuerlich()
        Dim liste As New List(Of cComputer) From {New cComputer With {.Name = "PC10"}, New cComputer With {.Name = "PC2"}}
        liste.Sort()
        Assert.Equal("PC2", liste(0).Name)
    End Sub
End Class
