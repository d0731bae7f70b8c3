Imports System.DirectoryServices.AccountManagement
Imports QUAMERELCommon.MKlassen

Public Class frmBenutzerNamePasswort

    ''' <summary>
    ''' The entered account after OK. After a cancel (or closing the window) BenutzerName is "",
    ''' which callers test for.
    ''' </summary>
    Public Property Credentials As New CCredentials With {.BenutzerName = ""}

    Private Sub frmBenutzerNamePasswort_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult = DialogResult.OK Then
            Credentials = New CCredentials With {.BenutzerName = txtBenutzername.Text, .Domäne = txtDomäne.Text, .Kennwort = txtKennwort.Text}
        Else
            Credentials = New CCredentials With {.BenutzerName = ""}
        End If
    End Sub

    ''' <summary>
    ''' True when a domain controller of meineCredentials.Domäne (the computer's own domain when
    ''' empty) accepts user name and password. An empty user name is False, because the anonymous
    ''' bind it would cause succeeds; no reachable domain is False as well.
    ''' </summary>
    Public Function IsNTPasswordValid(meineCredentials As CCredentials) As Boolean
        If meineCredentials.BenutzerName = "" Then Return False
        Try
            Using Kontext As New PrincipalContext(ContextType.Domain, If(meineCredentials.Domäne = "", Nothing, meineCredentials.Domäne))
                Return Kontext.ValidateCredentials(meineCredentials.BenutzerName, meineCredentials.Kennwort)
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
