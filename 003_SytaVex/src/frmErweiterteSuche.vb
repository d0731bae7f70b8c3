''' <summary>
''' Closes the search dialog with an OK result when the search button is clicked or Enter is pressed
''' in the search box.
''' </summary>
Public Class frmErweiterteSuche

    Private Sub cmdSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuchen.Click
        SuchenKlick()

    End Sub

    Private Sub SuchenKlick()

        ' The result is set before closing so ShowDialog returns OK to the caller.
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub txtSuche_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuche.KeyPress
        If e.KeyChar = ChrW(13) Then
            SuchenKlick()
        End If
    End Sub

End Class
