' SKELETON - to be replaced
Public Class frminfo
    Inherits Form
End Class
