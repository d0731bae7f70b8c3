Public Class frmBerichtSoftware


    Private Sub frmBerichtSoftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.SoftwareTableAdapter.Fill(Me.dsSoftware.Software)

        LöscheNichtAusgewählte(dsSoftware.Software, frmMain.pcReportListe)

        Me.ReportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Deletes the rows whose ComputerName is not in pcListe (frmMain.pcReportListe). The rows must
    ''' be unchanged, as Fill leaves them.
    ''' </summary>
    Public Shared Sub LöscheNichtAusgewählte(tabelle As DataTable, pcListe As ArrayList)
        'Löscht alle Einträge die nicht ausgewählt sind
        For Each Dr As DataRow In tabelle.Rows
            If Not pcListe.Contains(Dr("ComputerName")) Then
                ' Rows loaded by Fill are unchanged, so Delete only marks them and this loop keeps
                ' running.
                Dr.Delete()
            End If
        Next
    End Sub
End Class
