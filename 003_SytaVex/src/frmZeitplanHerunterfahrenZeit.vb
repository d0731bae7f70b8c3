' Dialog for a shutdown delay in seconds: loading copies the shared global into the scroll bar,
' scrolling updates the label, and OK writes the value back to the global and the registry.
Imports QUAMERELCommon

Public Class frmZeitplanHerunterfahrenZeit

    Private Sub scrBarShutdown_Scroll(sender As Object, e As EventArgs) Handles scrBarShutdown.Scroll
        lblShutdownWert.Text = scrBarShutdown.Value & " s"
    End Sub

    Private Sub frmZeitplanHerunterfahrenZeit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        scrBarShutdown.Value = gZeitKonstanteFuerShutdownZeitplan
        ' Setting Value in code does not raise Scroll, so the label is filled here.
        lblShutdownWert.Text = scrBarShutdown.Value & " s"
    End Sub

    Private Sub cmOK_Click(sender As Object, e As EventArgs) Handles cmOK.Click
        gZeitKonstanteFuerShutdownZeitplan = scrBarShutdown.Value
        ' The registry keeps the value as text.
        SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "ZeitKonstanteFuerShutdownZeitplan", CStr(gZeitKonstanteFuerShutdownZeitplan))
        ' Closing any other way leaves the global and registry unchanged.
        Close()
    End Sub
End Class
