''' <summary>
''' Lets the user edit the computer names passed in through the computer field. Load copies them
''' into lstComputer, the add link offers ImeineComputer names not yet listed via
''' frmComputerAuswahl, and the delete link removes selected entries. OK is enabled only while the
''' list has entries, and delete only while something is selected. OK replaces the contents of
''' computer with the list items and sets DialogResult.OK.
''' </summary>
Public Class frmAnmeldeSnapComputerAuswahl
    ''' <summary>
    ''' Must be assigned before the form loads; it is filled in place, so the caller's list object
    ''' receives the result.
    ''' </summary>
    Public computer As ArrayList


    Private Sub frmAnmeldeSnapComputerAuswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        Me.SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        Me.ResumeLayout()
        For Each eComputer As String In computer
            lstComputer.Items.Add(eComputer)
        Next

        Me.konsistenzprüfung()
        ÜberprüfungLöschbar()
    End Sub
    Private Sub SetzeFormFarben(Akzentfarbe As Color, Linkfarbe As Color)

        llHinzu.LinkColor = Linkfarbe
        llLöchsen.LinkColor = Linkfarbe

    End Sub

    Private Sub cmdHinzu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llHinzu.LinkClicked
        Dim ersatzliste As New ArrayList

        For Each eComputer In ImeineComputer
            ersatzliste.Add(eComputer.Name)
        Next

        ' Listed names are removed so they are not offered twice; Remove ignores names that are
        ' absent.
        For Each eComputer As String In lstComputer.Items
            ersatzliste.Remove(eComputer)
        Next

        Dim f As New frmComputerAuswahl(ersatzliste, True, "Computer auswählen")
        ersatzliste = f.showDialogMitErgebnis
        ' A Nothing result adds nothing and leaves the list unchanged.
        If ersatzliste IsNot Nothing Then
            For Each ecomputer As String In ersatzliste
                lstComputer.Items.Add(ecomputer)
            Next
        End If
        konsistenzprüfung()
    End Sub
    Public Sub konsistenzprüfung()
        If (lstComputer.Items.Count > 0) Then
            cmdOk.Enabled = True
        Else
            cmdOk.Enabled = False
        End If

    End Sub

    Private Sub cmdLöchsen_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llLöchsen.LinkClicked
        Dim i As Integer
        ' i advances only for kept items because RemoveAt shifts later items down to i; with items
        ' 0 and 1 selected, removing 0 moves the old item 1 to index 0, which is checked next.
        While i < lstComputer.Items.Count
            If lstComputer.GetSelected(i) = True Then
                lstComputer.Items.RemoveAt(i)
            Else
                i += 1
            End If
        End While

        konsistenzprüfung()
    End Sub

    Private Sub cmdWeiter_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        computer.Clear()
        computer.AddRange(lstComputer.Items)
        Me.DialogResult = DialogResult.OK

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

End Class
