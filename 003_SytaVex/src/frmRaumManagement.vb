' This form edits the shared global room list, where each room holds a list of computer names, and
' saves it to the current user's registry on OK. Load fills the combo with the room objects and
' selects the last one. Selecting a room then fills the listbox with that room's computers. Each
' add or delete changes the controls and the shared room objects together, so the combo, the
' listbox and the global list stay in step. On OK, rooms without computers are dropped before the
' room names and each room's computer list are written.
Option Strict On
Option Explicit On

Imports QUAMERELCommon
Public Class frmRaumManagement
    Private Sub frmRaumManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        SetzeFormFarben(MeineKlassenUNDGloableVariablen.gAkzentFarbe, MeineKlassenUNDGloableVariablen.gLinkFarbe)
        'Alle Räumr in die Combo eintragen
        cmbXRaeume.Items.Clear()
        ' The combo holds the cRaum objects themselves, not their names, so the handlers can
        ' DirectCast SelectedItem back and edit the global room directly.
        For Each ixRaum As MKlassen.cRaum In MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume
            cmbXRaeume.Items.Add(ixRaum)
        Next
        If cmbXRaeume.Items.Count > 0 Then
            ' Setting SelectedIndex raises SelectedIndexChanged, which fills the computer list.
            ' With no rooms, nothing is selected and the list controls keep their designer state.
            cmbXRaeume.SelectedIndex = cmbXRaeume.Items.Count - 1
        End If
        Me.ResumeLayout()
    End Sub
    Private Sub SetzeFormFarben(Akzentfarbe As Color, Linkfarbe As Color)
        FlowLayoutPanel1.BackColor = Akzentfarbe
        FlowLayoutPanel2.BackColor = Akzentfarbe
        FlowLayoutPanel3.BackColor = Akzentfarbe
    End Sub
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdNeu.Click
        Dim txtRaumName As String = InputBox("Raumname ?", MKlassen.gtxtÜberschriftMsgBox)
        ' InputBox also returns an empty string when cancelled, so cancelling adds no room.
        If Not txtRaumName = "" Then
            Dim ixRaum As New MKlassen.cRaum(txtRaumName)
            cmbXRaeume.Items.Add(ixRaum)
            'Raumliste aktualisieren
            MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume.Add(ixRaum)
            ' Selecting the new room raises SelectedIndexChanged, which shows its still empty
            ' computer list and enables adding computers.
            cmbXRaeume.SelectedItem = ixRaum
        End If
    End Sub

    Private Sub cmbXRaeume_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbXRaeume.SelectedIndexChanged
        If cmbXRaeume.SelectedIndex >= 0 Then 'Es ist ein Raum ausgewählt
            Dim ausgewählterRaum As MKlassen.cRaum = DirectCast(cmbXRaeume.SelectedItem, MKlassen.cRaum)
            'Die Liste der Computer in diesem Raum in der Listbox ausgeben
            gpRaum.Text = "Computer in " & ausgewählterRaum.RaumName
            lstComputer.Items.Clear()
            For Each ixPC As String In ausgewählterRaum.PCNamen
                lstComputer.Items.Add(ixPC)
            Next
            Call SchalteRaumListe(True)
        Else
            ' No room is selected, so the list is cleared and locked.
            lstComputer.Items.Clear()
            gpRaum.Text = "Computer"
            Call SchalteRaumListe(False)
            'Löschen Button ist immer enabled
            cmdRaumLöschen.Enabled = True
        End If
    End Sub

    Private Sub cmdNeuerComputer_Click(sender As Object, e As EventArgs) Handles cmdNeuerComputer.Click, HinzufügenToolStripMenuItem.Click
        'Prüfen ob ein Raum ausgewählt ist
        If cmbXRaeume.SelectedIndex >= 0 Then 'Es ist ein Raum ausgewählt
            Dim ausgewählterRaum As MKlassen.cRaum = DirectCast(cmbXRaeume.SelectedItem, MKlassen.cRaum)
            'Die Computer auswählen lassen
            Dim Vorgabe As New ArrayList
            'Alle CMCNamen als vorgabe einsetzen
            For Each ixPC As MKlassen.cComputer In MeineKlassenUNDGloableVariablen.ImeineComputer
                Vorgabe.Add(ixPC.Name)
            Next
            'Die des Raumes wieder löschen
            For Each ixPC As String In lstComputer.Items
                Vorgabe.Remove(ixPC)
            Next
            Dim frm As New frmComputerAuswahl(Vorgabe, True, "Computer auswählen")
            ' A result of Nothing is treated as no choice, and the room stays unchanged.
            Vorgabe = frm.showDialogMitErgebnis
            'Die ausgewählten Computer in den Raum übernehmen
            If Not Vorgabe Is Nothing Then
                'Neue Computer zum Raum hinzufügen
                For Each ixName As String In Vorgabe
                    lstComputer.Items.Add(ixName)
                    ' Each name goes into both the listbox and the room's PCNamen, because later
                    ' deletes rely on the two matching.
                    ausgewählterRaum.PCNamen.Add(ixName)
                Next
            End If
        Else
            ' The answer to this OK/Cancel box is not evaluated.
            MsgBox("Bitte wählen Sie einen Raum aus", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
        End If
    End Sub
    Public Sub SchalteRaumListe(ein As Boolean)
        ' Only the listbox and the add button are switched here. The computer delete button
        ' follows the listbox selection instead.
        lstComputer.Enabled = ein
        cmdNeuerComputer.Enabled = ein
    End Sub

    Private Sub cmdComputerLöschen_Click(sender As Object, e As EventArgs) Handles cmdComputerLöschen.Click, LöschenToolStripMenuItem.Click
        Dim ixPos As Integer = 0
        If Not cmbXRaeume.SelectedIndex < 0 Then
            Dim ausgewählterRaum As MKlassen.cRaum = DirectCast(cmbXRaeume.SelectedItem, MKlassen.cRaum)
            ' ixPos only advances when nothing is removed, because RemoveAt shifts later items
            ' down. With items 0 and 1 selected, removing at 0 moves the old item 1 to 0, and it
            ' is checked again.
            Do While ixPos < lstComputer.Items.Count
                If lstComputer.GetSelected(ixPos) Then
                    ausgewählterRaum.PCNamen.Remove(CStr(lstComputer.Items(ixPos)))
                    lstComputer.Items.RemoveAt(ixPos)
                Else
                    ixPos += 1
                End If
            Loop
        End If
    End Sub

    Private Sub cmdLöschen_Click(sender As Object, e As EventArgs) Handles cmdRaumLöschen.Click
        If Not cmbXRaeume.SelectedIndex < 0 Then
            Dim ausgewählterRaum As MKlassen.cRaum = DirectCast(cmbXRaeume.SelectedItem, MKlassen.cRaum)
            MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume.Remove(ausgewählterRaum)
            cmbXRaeume.Items.Remove(ausgewählterRaum)
        End If
        If cmbXRaeume.Items.Count > 0 Then
            ' After a deletion the first remaining room is selected. Otherwise the text is cleared
            ' and the list controls are disabled.
            cmbXRaeume.SelectedIndex = 0
        Else
            cmbXRaeume.Text = ""
            SchalteRaumListe(False)
        End If
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        ' Rooms and computers are edited in the global list, so cancelling reloads it as last saved.
        MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume.Clear()
        LeseRäume()
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        'Prüfen ob es Räume ohne Computer gibt
        Dim ixLeereRäume As New MKlassen.CRaeume
        ' With no rooms at all, only the empty room list is written and the form closes.
        If MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume.Count > 0 Then
            For Each ixRaum As MKlassen.cRaum In MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume
                ' Empty rooms are first collected in a separate CRaeume, so Raeume is not changed
                ' while it is being enumerated.
                If ixRaum.PCNamen.Count = 0 Then
                    ixLeereRäume.Raeume.Add(ixRaum)
                End If
            Next
            If Not ixLeereRäume.Raeume.Count = 0 Then
                ' The answer is ignored, and empty rooms are removed either way.
                MsgBox("Ein Raum muss mindesten einen Computer enthalten." & vbCrLf & "Leere Räume werden gelöscht!", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
                For Each ixRaum As MKlassen.cRaum In ixLeereRäume.Raeume
                    'Raum entfernen
                    MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume.Remove(ixRaum)
                Next
            End If
            'Jetzt alle Raumnamen in die Registry schreiben
            mCommon.SchreibeLokalenKeyHKCU(MeineKlassenUNDGloableVariablen.gRegistryPfad & "\Raeume", "Raumname", MeineKlassenUNDGloableVariablen.ImeineRäume.SaveRäumeToCSV)
            'Alle Raume einzeln spichern, die noch leben
            For Each ixRaum As MKlassen.cRaum In MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume
                ' Next to "Raumname", which holds the CSV of all room names, each remaining room
                ' gets its own value "R:" plus its name under the same key, holding its computer
                ' names as CSV.
                mCommon.SchreibeLokalenKeyHKCU(MeineKlassenUNDGloableVariablen.gRegistryPfad & "\Raeume", "R:" & ixRaum.RaumName, ixRaum.SavePCsToCSV)
            Next
        Else
            ' An empty "Raumname" records that no rooms exist.
            mCommon.SchreibeLokalenKeyHKCU(MeineKlassenUNDGloableVariablen.gRegistryPfad & "\Raeume", "Raumname", "")
        End If
        'Form schließen
        Me.Close()
    End Sub

    Private Sub cmbXRaeume_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbXRaeume.KeyPress
        ' Every key press is swallowed, so rooms can only be picked from the list and never typed.
        e.Handled = True
    End Sub

    Private Sub lstComputer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstComputer.SelectedIndexChanged
        If lstComputer.SelectedIndex >= 0 Then
            ' Deleting computers is only possible while at least one computer is selected.
            cmdComputerLöschen.Enabled = True
        Else
            cmdComputerLöschen.Enabled = False
        End If
    End Sub
End Class
