Imports QUAMERELCommon.mCommon

Public Class frmLogZeitplan

    ''' <summary>
    ''' Lists zeitplanLog.txt, which TJsStartManager appends to after each scheduled run. Each line
    ''' is "time;action;computer,computer", shown as one row per line in file order.
    ''' </summary>
    Private Sub frmLogZeitplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Datei As String = LogfilePfad & "\zeitplanLog.txt"
        Dim Inhalt As String = ""

        lblDatei.Text = Datei
        Select Case LeseTextFile(Datei, Inhalt)
            Case eLeseTextFileErgebnis.DateiNichtGefunden
                lblDatei.Text &= " - noch kein Zeitplan ausgeführt"
            Case eLeseTextFileErgebnis.AllgemeinerFehler
                lblDatei.Text &= " - konnte nicht gelesen werden"
        End Select

        For Each Zeile As String In Inhalt.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' The computer list keeps its commas; only the first two semicolons split.
            lvLog.Items.Add(New ListViewItem(Split(Zeile, ";", 3)))
        Next
        If lvLog.Items.Count > 0 Then lvLog.EnsureVisible(lvLog.Items.Count - 1)
    End Sub

End Class
