' Dialog for building a list of computer names: the add link offers every known computer not yet
' listed in a selection dialog, and the delete link removes the selected entries. After each
' change the Weiter button is enabled only while the list holds at least one name. Load and
' selection changes keep the delete link enabled only while something is selected.
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports QUAMERELCommon.MKlassen

Public Class frmAssistenZeitplan1

    Private Sub frmAssistenZeitplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both checks run at load so an empty list starts with Weiter and the delete link
        ' disabled.
        konsistenzprüfung()
        ÜberprüfungLöschbar()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
    End Sub

    Private Sub SetzeFormFarben(Akzentfarbe As Color, Linkfarbe As Color)
        llHinzu.LinkColor = Linkfarbe
        llLöchsen.LinkColor = Linkfarbe
    End Sub

    ''' <summary>
    ''' Zeigt eine Liste von Computern zur Auswahl an
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdHinzu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llHinzu.LinkClicked
        Dim ComputerListe As ArrayList = New ArrayList
        Dim Ergebniss As ArrayList
        Dim fComp As frmComputerAuswahl

        For Each comp As cComputer In ImeineComputer
            ComputerListe.Add(comp.Name)
        Next

        'Ausgesuchte Computer entfernen
        For Each Greddinger As String In lstComputer.Items
            ComputerListe.Remove(Greddinger)
        Next


        fComp = New frmComputerAuswahl(ComputerListe, True, "Computer auswählen")
        Ergebniss = fComp.showDialogMitErgebnis
        ' A Nothing result adds nothing, but the button state is still rechecked below.
        If Not Ergebniss Is Nothing Then
            For Each Element As String In Ergebniss
                lstComputer.Items.Add(Element)
            Next
        End If
        konsistenzprüfung()
    End Sub


    Public Sub konsistenzprüfung()
        If lstComputer.Items.Count > 0 Then
            cmdWeiter.Enabled = True
        Else
            cmdWeiter.Enabled = False
        End If
    End Sub

    Private Sub cmdLöchsen_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llLöchsen.LinkClicked
        Dim Zeiger As Integer

        ' The index advances only when nothing was removed, because RemoveAt shifts later items
        ' down. With items 0 and 1 both selected, item 1 moves to index 0 and is checked again.
        While Zeiger < lstComputer.Items.Count
            If lstComputer.GetSelected(Zeiger) = True Then
                lstComputer.Items.RemoveAt(Zeiger)
            Else
                Zeiger = Zeiger + 1
            End If
        End While
        konsistenzprüfung()
    End Sub

    Private Sub cmdWeiter_Click(sender As Object, e As EventArgs) Handles cmdWeiter.Click
        ' Hide keeps the form object and its list available after the dialog ends.
        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub lstComputer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstComputer.SelectedIndexChanged
        ÜberprüfungLöschbar()

    End Sub

    Public Sub ÜberprüfungLöschbar()
        If lstComputer.SelectedItems.Count > 0 Then
            llLöchsen.Enabled = True
        Else
            llLöchsen.Enabled = False
        End If
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        DialogResult = DialogResult.Cancel
        Me.Hide()

    End Sub

    Private Sub lstComputer_KeyDown(sender As Object, e As KeyEventArgs) Handles lstComputer.KeyDown
        ' Ctrl+A selects each item in turn.
        If e.Control Then
            If e.KeyCode = Keys.A Then
                Dim Zähler As Integer
                For Zähler = 0 To lstComputer.Items.Count - 1
                    lstComputer.SetSelected(Zähler, True)
                Next
            End If
        End If
    End Sub
End Class
