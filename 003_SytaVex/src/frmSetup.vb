Imports QUAMERELCommon
Imports QUAMERELCommon.mCommon

''' <summary>
''' First-start dialog for the domain. frmMain shows it while IsetupMussgezeigtWerden is set and
''' ends the program if it is still set afterwards.
''' </summary>
Public Class frmSetup

    ''' <summary>
    ''' Only a domain that findeAlleComputerInDomäne accepts is stored; otherwise that function has
    ''' already shown its message and the dialog stays open.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If meinManagement.findeAlleComputerInDomäne(txtDomäne.Text, True) <> 1 Then Exit Sub

        SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "Domaene", txtDomäne.Text)
        gdomäne = New MKlassen.cDomaene(txtDomäne.Text)
        IdnsSuffix = gdomäne.PuntkSchreibweise
        IsetupMussgezeigtWerden = False
        My.Application.LeseDNSundDatenbank()
        ' frmMain has filled its grid before this dialog, still without computers.
        frmMain.FügeComputerZuDatagrid()

        QUAMERELDatenbank.mDatenbank.SchreibeBerechtigungenFürDatenbank()
        frmMeldungErststart.ShowDialog()
        Me.Close()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub
End Class
