Imports QUAMERELCommon
Imports QUAMERELDatenbank.mDatenbank

''' <summary>
''' Lists the computers that the database holds and removes the chosen ones from all its tables.
''' </summary>
Public Class frmComputerVerwaltung

    Private Sub frmComputerVerwaltung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim computer As New DataTable
        ' The first column must hold the computer name, because cmdLöschen_Click reads it from
        ' Cells(0).
        FrageInDatenbankNachMAC(computer, True)
        dgvComputer.DataSource = computer
    End Sub

    Private Sub cmdLöschen_Click(sender As Object, e As EventArgs) Handles cmdLöschen.Click
        If dgvComputer.SelectedRows.Count = 0 Then Exit Sub
        ' Asks once for all selected rows; any answer but Yes leaves the database untouched.
        If MsgBox(dgvComputer.SelectedRows.Count & " Computer aus der Datenbank löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, MKlassen.gtxtÜberschriftMsgBox) <> MsgBoxResult.Yes Then Exit Sub
        For Each zeile As DataGridViewRow In dgvComputer.SelectedRows
            ' Each computer is removed from the database first. Its DataRowView is then deleted,
            ' so the row also leaves the grid; Trim drops surrounding spaces from the name.
            LöscheComputerAusAllenDatenBanken(zeile.Cells(0).Value.ToString.Trim)
            CType(zeile.DataBoundItem, DataRowView).Delete()
        Next
    End Sub

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Me.Close()
    End Sub
End Class
