' SKELETON - to be replaced
Public Class frmBerichtHardware
    Inherits Form
End Class
