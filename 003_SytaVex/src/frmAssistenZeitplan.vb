''' <summary>
''' Dialog step that preselects the name text on load so typing replaces it, then returns OK or
''' Cancel to its caller through DialogResult.
''' </summary>
Public Class frmAssistenZeitplan

    Private Sub frmAssistenZeitplan_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtName.SelectAll()
    End Sub

    Private Sub cmdWeiter_Click(sender As Object, e As EventArgs) Handles cmdWeiter.Click
        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
