' SKELETON - to be replaced
Public Class frmBenutzerNamePasswort
    Inherits Form
    Friend lblInfoText As New Label, txtBenutzername As New TextBox, txtDomäne As New TextBox, cmdAbbrechen As New Button
    Public Property Credentials As New QUAMERELCommon.MKlassen.CCredentials
    Public Function IsNTPasswordValid(c As QUAMERELCommon.MKlassen.CCredentials) As Boolean
        Return False
    End Function
End Class
