' SKELETON - to be replaced
Public Class frmLaufwerksAuswahl
    Inherits Form
    Public Sub New(computerName As String)
    End Sub
    Public Function showDialogMitErgebnis() As String
        Return ""
    End Function
End Class
