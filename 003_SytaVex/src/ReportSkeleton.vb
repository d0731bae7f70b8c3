' SKELETON - to be replaced by the reports work
Public Class frmBerichtSoftware
    Inherits Form
End Class
Public Class frmBerichtVersion
    Inherits Form
End Class
