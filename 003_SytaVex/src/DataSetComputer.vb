''' <summary>
''' The DataSet that frmMain's designer creates beside the computer grid. It holds no tables of
''' its own.
''' </summary>
Partial Public Class DataSetComputer
    Inherits DataSet
End Class
