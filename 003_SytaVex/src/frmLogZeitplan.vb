' SKELETON - to be replaced
Public Class frmLogZeitplan
    Inherits Form
End Class
