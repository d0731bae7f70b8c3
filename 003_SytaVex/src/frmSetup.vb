' SKELETON - to be replaced
Public Class frmSetup
    Inherits Form
End Class
