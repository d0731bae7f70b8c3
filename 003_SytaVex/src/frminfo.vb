''' <summary>
''' About box: program version, licence state and the versions of the two libraries.
''' </summary>
Public Class frminfo

    Private Sub frminfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lizenzName As String = meinManagement.chkLizenz(gLizenzKey)
        lblProgramm.Text = My.Application.Info.ProductName & " Version " & My.Application.Info.Version.ToString
        lblLizenz.Text = If(lizenzName = "", "Testversion", "Lizenziert für: " & lizenzName)
        lblBibliotheken.Text = QUAMERELCommon.mCommon.DLLVersion & vbCrLf & QUAMERELDatenbank.mDatenbank.DLLVersion
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
