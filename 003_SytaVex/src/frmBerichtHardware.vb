Public Class frmBerichtHardware

    ''' <summary>
    ''' Reads the hardware of all computers from the database, keeps the computers in
    ''' frmMain.pcReportListe and shows them with the report definition rptMeineHardware.
    ''' </summary>
    Private Sub frmBerichtHardware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtHardware As New DataTable

        QUAMERELDatenbank.mDatenbank.FrageInDatenbankNachHardware(dtHardware, New DataTable, New DataTable)
        frmBerichtSoftware.LöscheNichtAusgewählte(dtHardware, frmMain.pcReportListe)

        Me.HardwareBindingSource.DataSource = dtHardware
        Me.rptVwHardware.LocalReport.LoadReportDefinition(New IO.MemoryStream(My.Resources.rptMeineHardware))
        Me.rptVwHardware.RefreshReport()
    End Sub
End Class
