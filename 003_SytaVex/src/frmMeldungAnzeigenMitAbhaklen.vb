''' <summary>
''' The message of frmMeldungAnzeigen with a "do not show again" tick box. ShowDialog gives Yes
''' for OK with the box ticked, OK for OK without it and Cancel for Abbrechen or closing.
''' </summary>
Public Class frmMeldungAnzeigenMitAbhaklen
    Inherits frmMeldungAnzeigen

    ''' <summary>
    ''' AbbrechenAnzeigen shows the Abbrechen button for a message the user may refuse;
    ''' ZwischenablageAnzeigen keeps the link that copies the message, e.g. a list of computers.
    ''' </summary>
    Public Sub New(Leistentext As String, Ueberschriftentext As String, Meldungstext As String, bild As eWarnbild, AbbrechenAnzeigen As Boolean, ZwischenablageAnzeigen As Boolean)
        MyBase.New(Leistentext, Ueberschriftentext, Meldungstext, bild)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        cmdAbbrechen.Visible = AbbrechenAnzeigen
        llZwischenablage.Visible = ZwischenablageAnzeigen
    End Sub

    Private Sub chkNichtMehrAnzeigen_CheckedChanged(sender As Object, e As EventArgs) Handles chkNichtMehrAnzeigen.CheckedChanged
        ' The button hands its result to the dialog before the base class closes it.
        cmdOK.DialogResult = If(chkNichtMehrAnzeigen.Checked, DialogResult.Yes, DialogResult.OK)
    End Sub

End Class
