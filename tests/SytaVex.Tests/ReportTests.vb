Imports SytaVex
Imports Xunit

Public Class ReportTests
    <Fact>
    Public Sub VersionsberichtSchreibtVersionstextUndLaesstNichtGelisteteWeg()
        Dim t As New DataSet1.BetriebssystemDataTable
        ' Each row is computer name, OS name and build. The first two computers are listed, so
        ' PC3's row must be deleted.
        t.Rows.Add("PC1", "Windows 10 Pro", "10.0.19045")
        t.Rows.Add("PC2", "Windows 11 Pro", "10.0.99999")
        t.Rows.Add("PC3", "Windows 10 Pro", "10.0.19045")
        t.AcceptChanges() ' as Fill leaves the rows

        frmBerichtVersion.SchreibeVersionen(t, New ArrayList From {"PC1", "PC2"})

        ' A recognised build appends its version to the OS name, while PC2's unrecognised build
        ' leaves the name unchanged.
        Assert.Equal("Windows 10 Pro 22H2", t.Rows(0)("Version"))
        Assert.Equal("Windows 11 Pro", t.Rows(1)("Version"))
        Assert.Equal(DataRowState.Deleted, t.Rows(2).RowState)
    End Sub

    <Fact>
    Public Sub SoftwareberichtBehaeltNurGelisteteComputer()
        Dim ds As New dsSoftware
        ds.Software.Rows.Add("PC1", "Editor", "1.0", #1/2/2024#, "Hersteller")
        ds.Software.Rows.Add("PC2", "Editor", "1.0", #1/2/2024#, "Hersteller")
        ds.AcceptChanges()

        frmBerichtSoftware.LöscheNichtAusgewählte(ds.Software, New ArrayList From {"PC1"})

        ' DefaultView shows only current rows by default, so the deleted PC2 row is not counted.
        Assert.Equal(1, ds.Software.DefaultView.Count)
        Assert.Equal("PC1", ds.Software.DefaultView(0)("ComputerName"))
    End Sub
End Class
