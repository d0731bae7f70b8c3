' SKELETON - to be replaced
Public Class frmComputerVerwaltung
    Inherits Form
End Class
