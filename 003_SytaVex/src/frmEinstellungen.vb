Imports QUAMERELCommon.mCommon

''' <summary>
''' Lists the settings of MEinstellungen.EinstellungsNamen with their current values. OK stores the
''' changed ones under HKLM gRegistryPfad\Settings and reads them into the globals at once.
''' </summary>
Public Class frmEinstellungen

    Private Sub frmEinstellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each einstellung In EinstellungsNamen
            dgvEinstellungen.Rows.Add(einstellung, EinstellungsWert(einstellung))
        Next
    End Sub

    ''' <summary>
    ''' A value that does not fit its setting is stored too; the reading logs it and keeps the
    ''' global as it was.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        For Each zeile As DataGridViewRow In dgvEinstellungen.Rows
            Dim einstellung As String = zeile.Cells(0).Value
            Dim wert As String = zeile.Cells(1).Value & ""
            If wert <> EinstellungsWert(einstellung) Then SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", einstellung, wert)
        Next
        LeseEinstellungen()
        Me.Close()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub
End Class
