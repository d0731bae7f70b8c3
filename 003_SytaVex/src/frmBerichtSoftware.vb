Public Class frmBerichtSoftware


    Private Sub frmBerichtSoftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.SoftwareTableAdapter.Fill(Me.dsSoftware.Software)

        'Löscht alle Einträge die nicht ausgewählt sind
        For Each Dr As DataRow In dsSoftware.Software.Rows
            If Not frmMain.pcReportListe.Contains(Dr("ComputerName")) Then
                ' Rows loaded by Fill are unchanged, so Delete only marks them and this loop keeps
                ' running.
                Dr.Delete()
            End If
        Next

        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
