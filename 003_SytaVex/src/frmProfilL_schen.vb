' Lists the deletable user profiles on one remote computer and deletes the selected ones, running
' both network steps on background workers so the dialog stays responsive. The caller sets
' GewaehlterPC before showing the form. Load starts the search worker, whose result fills the list
' and the counter gefunden, which status turns into a message. The delete worker gets a copy of
' the selection and collects success and failure lines in one CMeldungen. When it completes, those
' lines are shown and the search is restarted so the list shows what remains.
Imports SytaVex.meinManagement
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports SytaVex.MeineKlassenUNDGloableVariablen
Public Class frmProfilLöschen
    ''' <summary>
    ''' Number of profiles from the last search, or -1 when the search returned no list, which
    ''' status reports as an error.
    ''' </summary>
    Private gefunden As Integer
    ''' <summary>
    ''' Must be set before the form loads, because Load and both workers read it.
    ''' </summary>
    Public GewaehlterPC As String

    Private Sub frmProfilLöschen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        SetzeFormFarben(MeineKlassenUNDGloableVariablen.gAkzentFarbe, MeineKlassenUNDGloableVariablen.gLinkFarbe)
        Me.ResumeLayout()

        lblComputer.Text = GewaehlterPC
        Me.Text = "Profile auf " & GewaehlterPC
        cmdLöschen.Enabled = False
        lblInfo.Text = ""
        StatusLabel1.Text = "Kontaktiere " & GewaehlterPC & " zum Ermitteln der Profile"
        Cursor = Cursors.WaitCursor
        Refresh()

        ' The dots animation runs until the search completion stops the timer.
        TimerPunkte.Start()
        bgWSuche.RunWorkerAsync()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub


    Private Sub lstProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstProfile.SelectedIndexChanged
        If lstProfile.SelectedItems.Count > 0 Then
            cmdLöschen.Enabled = True

            ' Every item is a CProfil added by the search completion, so the cast holds. With
            ' several items selected, SelectedItem is the first of them, so only its details are
            ' shown.
            Dim gewProfil = CType(lstProfile.SelectedItem, CProfil)
            lblInfo.Text = gewProfil.Display

        Else
            cmdLöschen.Enabled = False
        End If
    End Sub

    Private Sub cmdLöschen_Click(sender As Object, e As EventArgs) Handles cmdLöschen.Click
        If lstProfile.SelectedItems.Count > 0 Then

            cmdAbbrechen.Enabled = False
            cmdLöschen.Enabled = False
            Cursor = Cursors.WaitCursor
            StatusLabel1.Text = "Lösche"
            TimerPunkte.Enabled = True

            ' Fortschrittsbalken nur bei mehr als einer 
            If lstProfile.SelectedItems.Count > 1 Then
                pgB1.Value = 0
                pgB1.Maximum = lstProfile.SelectedItems.Count
                pgB1.Visible = True
            End If
            Refresh()
            ' The worker gets a copy of the selection, so it never reads the ListBox from its own
            ' thread, and the completion handler can clear the list.
            bgWLöschen.RunWorkerAsync(New System.Collections.ArrayList(lstProfile.SelectedItems))
        End If
    End Sub

    Private Sub bgWSuche_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWSuche.DoWork
        Dim gefundeneProfile As List(Of CProfil) = ZeigeProfileAn(GewaehlterPC)

        e.Result = gefundeneProfile
    End Sub

    Private Sub bgWSuche_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWSuche.RunWorkerCompleted
        TimerPunkte.Stop()
        Cursor = Cursors.Default
        Refresh()

        If e.Result IsNot Nothing Then
            Dim GefundenleProfile As List(Of CProfil) = CType(e.Result, List(Of CProfil))

            lstProfile.Items.Clear()

            For Each gefundeneProfil As CProfil In GefundenleProfile
                lstProfile.Items.Add(gefundeneProfil)
            Next
            gefunden = GefundenleProfile.Count
        Else
            gefunden = -1
        End If
        status()
    End Sub

    Public Sub status()
        If gefunden > 0 Then
            StatusLabel1.Text = gefunden & " löschbare Profile gefunden"
        ElseIf gefunden = 0 Then
            StatusLabel1.Text = "Keine löschbare Profile gefunden"
        Else
            StatusLabel1.Text = "Fehler beim Ermittelen der löschbaren Profile"
        End If
    End Sub

    Private Sub bgWLöschen_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWLöschen.DoWork
        Dim gesamtMeldung As New CMeldungen

        For Each Profil As CProfil In CType(e.Argument, System.Collections.ArrayList)
            ' BeginInvoke posts the cursor change to the UI thread without waiting for it.
            Me.BeginInvoke(New Action(Sub()
                                          Cursor = Cursors.WaitCursor
                                          Refresh()
                                      End Sub))

            If LöscheProfil(Profil, GewaehlterPC) Then
                gesamtMeldung.Positiv &= "Profil von " & Profil.UserName & " erfolgreich gelöscht." & vbCrLf
            Else
                gesamtMeldung.Critical &= "Profil " & Profil.UserName & " konnte nicht vollständig gelöscht werden." & vbCrLf
            End If
            ' Each pass assigns the same object, so after the loop the result holds the lines for
            ' every profile.
            e.Result = gesamtMeldung
            erhöheFortschrittsbalken()
        Next
    End Sub

    Private Sub erhöheFortschrittsbalken()
        Dim setDelegate As New Action(Of Integer)(AddressOf BalkenPlus)
        Try
            ' Posts the step to the UI thread, because the progress bar cannot be changed from the
            ' worker thread.
            pgB1.BeginInvoke(setDelegate, {1})
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BalkenPlus(wert As Integer)
        Try
            ' Always adds one and ignores its argument. With a single profile, the bar stays
            ' hidden but is still advanced.
            pgB1.Value += 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bgWLöschen_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWLöschen.RunWorkerCompleted
        Dim gesamtmeldung As CMeldungen
        ' If the worker threw, its exception text becomes the only critical line of the report.
        If e.Error IsNot Nothing Then
            gesamtmeldung = New CMeldungen
            gesamtmeldung.Critical = e.Error.Message
        Else
            gesamtmeldung = CType(e.Result, CMeldungen)
        End If
        Cursor = Cursors.Default
        Dim msgText As String = gesamtmeldung.Positiv & vbCrLf & gesamtmeldung.Critical
        cmdAbbrechen.Enabled = True
        cmdLöschen.Enabled = False
        TimerPunkte.Enabled = False
        StatusLabel1.Text = ""

        pgB1.Visible = False
        lstProfile.Items.Clear()
        ' Searching again refreshes the list, and through status it refills the status text that
        ' was just cleared.
        bgWSuche.RunWorkerAsync()

        Dim Meldung As New frmMeldungAnzeigen(gtxtÜberschriftMsgBox, "Löschen von Profilen", msgText, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
        Meldung.Show()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles TimerPunkte.Tick
        ' Cycles through four states. For example, "Lösche" becomes "Lösche.", then "Lösche..",
        ' then "Lösche...". The next tick trims the dots from both ends, back to "Lösche".
        If Not StatusLabel1.Text.EndsWith(".") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "2" And Not StatusLabel1.Text.EndsWith("..") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "3" And Not StatusLabel1.Text.EndsWith("...") Then
            StatusLabel1.Text &= "."
        Else
            StatusLabel1.Text = StatusLabel1.Text.Trim(".")
        End If
    End Sub

    Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
    End Sub

End Class
