' SKELETON - to be replaced
Public Class frmAngebmeldeterBenutzer
    Inherits Form
    Public Property computer As List(Of QUAMERELCommon.MKlassen.cComputer)
End Class
