' Displays a message dialog with title bar text, a heading, body text and an info or warning
' picture, optionally widened and set in a fixed-width font. The body text can be copied to the
' clipboard, and links clicked in it are opened in Notepad.
Imports QUAMERELCommon.mCommon

Public Class frmMeldungAnzeigen

    Public Sub New(Leistentext As String, Ueberschriftentext As String, Meldungstext As String, bild As eWarnbild, Optional UeberbreiteInProzent As Integer = 100, Optional SchriftMitGleicherBreite As Boolean = False)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If UeberbreiteInProzent <> 100 Then
            ' Scales the designer width by the percentage, so 150 turns 400 pixels into 600.
            Me.Width = CInt(Me.Width * UeberbreiteInProzent / 100)
        End If
        Me.Text = Leistentext
        lblUeberschrift.Text = Ueberschriftentext
        If SchriftMitGleicherBreite Then
            rtBx1Meldung.Font = New Drawing.Font(FontFamily.GenericMonospace, rtBx1Meldung.Font.Size)
        End If
        rtBx1Meldung.Text = Meldungstext
        If bild = eWarnbild.Info Then
            pctBxBildinfo.Image = My.Resources.BildInfo
        ElseIf bild = eWarnbild.Warnung Then
            pctBxBildinfo.Image = My.Resources.BildFehler
        End If
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        cmdOK.Focus()
    End Sub

    Public Enum eWarnbild
        Info
        Warnung
    End Enum

    Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)


        llZwischenablage.LinkColor = LinkFarbe

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles llZwischenablage.Click
        Clipboard.SetText(rtBx1Meldung.Text)
    End Sub

    Private Sub rtBx1Meldung_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtBx1Meldung.LinkClicked
        Dim link As String = e.LinkText.Replace("%20", " ")
        link = link.Replace("file://", "")
        Try
            AufrufProgrammInSystemVerzeichnis("notepad", link, eProgrommAufruf.System32)
        Catch ex As Exception
        End Try
    End Sub


End Class
