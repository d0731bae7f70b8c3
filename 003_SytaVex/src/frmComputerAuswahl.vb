' SKELETON - to be replaced
Public Class frmComputerAuswahl
    Inherits Form
    Public Sub New(liste As ArrayList, mehrfachAuswahl As Boolean, titel As String)
    End Sub
    Public Function showDialogMitErgebnis() As ArrayList
        Return Nothing
    End Function
End Class
