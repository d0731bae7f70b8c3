' Wizard step that shows the schedule text from Zeitplan and ends the dialog with OK or Cancel.
Imports QUAMERELCommon.MKlassen

Public Class frmAssistenZeitplan3

    Public Zeitplan As CZeittask

    Private Sub frmAssistenZeitplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Zeitplan must be assigned before the form loads.
        Me.Label2.Text = Zeitplan.Display()
    End Sub

    Private Sub cmdWeiter_Click(sender As System.Object, e As System.EventArgs) Handles cmdWeiter.Click
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As System.Object, e As System.EventArgs) Handles cmdAbbrechen.Click
        ' On a modal form, setting DialogResult alone closes it.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
