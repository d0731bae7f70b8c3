' SKELETON - to be replaced
Public Class frmEinstellungen
    Inherits Form
End Class
