Imports QUAMERELCommon.MKlassen

Public Class frmBerichtVersion
    Private Sub frmBerichtVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BetriebssystemTableAdapter.Fill(Me.dsBSVersionen.Betriebssystem)
        SchreibeVersionen(Me.dsBSVersionen.Betriebssystem, frmMain.pcReportListe)
        Me.rptVwVersionen.RefreshReport()

    End Sub

    ''' <summary>
    ''' Writes Klartextname and the readable release of the build into Version for the computers in
    ''' pcListe (frmMain.pcReportListe) and deletes the rows of all other computers. The rows must be
    ''' unchanged, as Fill leaves them.
    ''' </summary>
    Public Shared Sub SchreibeVersionen(tabelle As DataTable, pcListe As ArrayList)
        Dim versionen As New cWindows10und11Version
        For Each eBS As DataRow In tabelle.Rows
            If pcListe.Contains(eBS("Computername")) Then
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
    End Sub
End Class
