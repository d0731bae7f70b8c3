' SKELETON - to be replaced
Public Class frmMeldungAnzeigenMitAbhaklen
    Inherits Form
    Public Enum eWarnbild
        Info
        Warnung
    End Enum
    Public Sub New(a As String, b As String, c As String, bild As eWarnbild, x As Boolean, y As Boolean)
    End Sub
End Class
