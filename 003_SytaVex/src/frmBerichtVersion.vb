Imports QUAMERELCommon.MKlassen

Public Class frmBerichtVersion
    Private Sub frmBerichtVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim versionen As New cWindows10und11Version
        Me.BetriebssystemTableAdapter.Fill(Me.dsBSVersionen.Betriebssystem)
        For Each eBS As DataRow In Me.dsBSVersionen.Betriebssystem.Rows
            If frmMain.pcReportListe.Contains(eBS("Computername")) Then
                Dim VersionNR As String = versionen.KlartextVersion(eBS("Version"))
                ' An empty readable version leaves just Klartextname.
                If Not VersionNR = "" Then
                    eBS("Version") = eBS("Klartextname") & " " & VersionNR
                Else
                    eBS("Version") = eBS("Klartextname")
                End If

            Else
                ' Rows just filled are unchanged, so Delete only marks them, leaving the loop
                ' intact and hiding them from the report.
                eBS.Delete()
            End If
        Next
        Me.rptVwVersionen.RefreshReport()

    End Sub
End Class
