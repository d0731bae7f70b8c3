' Finds the user profiles on every computer in lstComputer and deletes the ones the user selects,
' each job running on its own background worker. Load copies the computer names and starts
' bgWSuche. That worker sends each profile it finds to the UI thread and records each computer
' that returned no list in ComputerMitFehler. When the search completes, the failures are reported
' and every found profile is preselected. The delete button gives a copy of the selection to
' bgWLöschen, which collects success and failure lines in one CMeldungen shown at the end. Both
' workers advance pgB1, and TimerPunkte animates dots on the status text while they run.
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon
Imports SytaVex.MeineKlassenUNDGloableVariablen

Public Class frmMehrereProfileLöschen
    Dim aktuelleProfiListe As List(Of CProfil)
    ''' <summary>
    ''' Filled on the search worker thread and read only in bgWSuche_RunWorkerCompleted, after that
    ''' worker has finished.
    ''' </summary>
    Dim ComputerMitFehler As New List(Of String)
    '----------------------------Seite Laden----------------------------------
    Private Sub frmProfilLöschen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SuspendLayout()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        Me.ResumeLayout()

        ComputerMitFehler.Clear()

        cmdLöschen.Enabled = False
        ' The search worker advances the bar once per computer, whether or not that computer
        ' answered, so the computer count is the matching maximum.
        pgB1.Maximum = lstComputer.Items.Count
        pgB1.Value = 0
        pgB1.Visible = True
        Cursor = Cursors.WaitCursor
        Refresh()

        Dim liste As New List(Of String)

        ' The names are copied into a plain list so the worker thread never reads the ListBox.
        For Each Computer As String In lstComputer.Items
            liste.Add(Computer)
        Next

        StatusLabel1.Text = "Kontaktiere alle Rechner zum Ermitteln der Profile"
        TimerPunkte.Start()
        bgWSuche.RunWorkerAsync(liste)
    End Sub
    '--------------------------Events----------------------------
    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Close()
    End Sub

    Private Sub cmdLöschen_Click(sender As Object, e As EventArgs) Handles cmdLöschen.Click
        If lstProfile.SelectedItems.Count > 0 Then
            cmdAbbrechen.Enabled = False
            cmdLöschen.Enabled = False
            Cursor = Cursors.WaitCursor
            StatusLabel1.Text = "Lösche"
            TimerPunkte.Enabled = True
            ' With a single selected profile the bar is not reset or shown, because one step would
            ' show no progress.
            If lstProfile.SelectedItems.Count > 1 Then

                pgB1.Value = 0
                pgB1.Maximum = lstProfile.SelectedItems.Count
                pgB1.Visible = True
            End If
            Refresh()

            ' The selection is copied so the delete worker never reads the ListBox.
            bgWLöschen.RunWorkerAsync(New System.Collections.ArrayList(lstProfile.SelectedItems))
        End If
    End Sub
    '----------------Backgrounworker-------------
    Private Sub bgWSuche_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWSuche.DoWork
        Dim zuDurchsuchendeComputer As List(Of String) = e.Argument
        Dim meineProfile As List(Of CProfil)
        For Each Computer As String In zuDurchsuchendeComputer
            ' A result of Nothing marks the computer as failed, while an empty list just adds no
            ' profiles.
            meineProfile = meinManagement.ZeigeProfileAn(Computer)
            If meineProfile IsNot Nothing Then
                For Each Profil As CProfil In meineProfile
                    Dim ProfilmitComputerNamen As New CProfilMitComputerNamen(Profil, Computer)
                    Dim AddHandlerSub As New Action(Of CProfilMitComputerNamen)(AddressOf FügeZurListeHinzuSub)
                    ' BeginInvoke queues the ListBox insert on the UI thread without making the
                    ' worker wait for it.
                    BeginInvoke(AddHandlerSub, ProfilmitComputerNamen)
                Next
            Else
                ComputerMitFehler.Add(Computer)
            End If
            erhöheFortschrittsbalken()
        Next
    End Sub

    Private Sub bgWSuche_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWSuche.RunWorkerCompleted
        TimerPunkte.Stop()
        Cursor = Cursors.Default
        Refresh()
        If ComputerMitFehler.Count > 0 Then
            lblInfo.Text = "Nicht alle Computer konnten erreicht werden. Bei folgenden traten Fehler auf: "
            For Each Computer As String In ComputerMitFehler
                lblInfo.Text &= Computer & ", "
            Next
            ' Removes the trailing separator, e.g. "A, B, " becomes "A, B," and then "A, B".
            lblInfo.Text = lblInfo.Text.TrimEnd(" ")
            lblInfo.Text = lblInfo.Text.TrimEnd(",")
        Else
            lblInfo.Text = "Alle Computer konnten zum Abruf der Profile erreicht werden."
        End If
        status()
        pgB1.Visible = False
    End Sub
    ''' <summary>
    ''' The delete button is enabled only when profiles were found, and then every entry is
    ''' selected, so by default all listed profiles would be deleted.
    ''' </summary>
    Sub status()
        If lstProfile.Items.Count > 0 Then
            StatusLabel1.Text = lstProfile.Items.Count & " löschbare Profile gefunden"
            cmdLöschen.Enabled = True
        Else
            StatusLabel1.Text = "Keine löschbare Profile gefunden"
        End If
        For i = 0 To lstProfile.Items.Count - 1
            lstProfile.SetSelected(i, True)
        Next
    End Sub

    Sub FügeZurListeHinzuSub(ByVal meinProfil As CProfilMitComputerNamen)
        lstProfile.Items.Add(meinProfil)
    End Sub
    '------------------------Löschung -----------------
    Private Sub bgWLöschen_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWLöschen.DoWork
        Dim meldung As New mCommon.CMeldungen
        For Each Item As CProfilMitComputerNamen In CType(e.Argument, System.Collections.ArrayList)
            BeginInvoke(New MethodInvoker(Sub()
                                              Cursor = Cursors.WaitCursor
                                              Refresh()
                                          End Sub))
            ' A True result adds the user to the success text and False adds a critical line, so
            ' one failure doesn't stop the remaining deletions.
            If meinManagement.LöscheProfil(Item, Item.Computer) Then
                meldung.Positiv &= "Profil von " & Item.UserName & " erfolgreich gelöscht." & vbNewLine
            Else
                meldung.Critical &= "Profil " & Item.UserName & " konnte nicht vollständig gelöscht werden." & vbNewLine
            End If
            ' The same object is stored on every pass. Because the click handler starts the worker
            ' only with at least one item, Result is always set before completion.
            e.Result = meldung
            erhöheFortschrittsbalken()
        Next
    End Sub

    Private Sub erhöheFortschrittsbalken()
        Dim FortschrittsbalkenPlus As New Action(Of Integer)(AddressOf BalkenPlus)
        Try
            pgB1.BeginInvoke(FortschrittsbalkenPlus, 1)
        Catch ex As Exception
            'Form wurde wohl schon geschlossen
        End Try
    End Sub
    Private Sub BalkenPlus(wert As Integer)
        Try
            With pgB1
                .Value += 1
            End With
        Catch ex As Exception
            'Form wurde offensichtlich schon geschlossen.
        End Try

    End Sub
    Private Sub bgWLöschen_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWLöschen.RunWorkerCompleted
        Dim gesamtmeldung As mCommon.CMeldungen
        ' If the worker threw, only the exception message is shown; the partial per-profile
        ' results are not read.
        If e.Error IsNot Nothing Then
            gesamtmeldung = New mCommon.CMeldungen
            gesamtmeldung.Critical = e.Error.Message
        Else
            gesamtmeldung = e.Result
        End If
        Cursor = Cursors.Default
        Dim msgText As String = gesamtmeldung.Positiv & vbNewLine & gesamtmeldung.Critical
        cmdAbbrechen.Enabled = True
        cmdLöschen.Enabled = False
        TimerPunkte.Enabled = False
        StatusLabel1.Text = ""
        pgB1.Visible = False
        ' The deleted entries are cleared and cmdLöschen stays disabled, so another search needs
        ' the form to be opened again.
        lstProfile.Items.Clear()
        Dim meldung As New frmMeldungAnzeigen(QUAMERELCommon.MKlassen.gtxtÜberschriftMsgBox, "Löschen von Profilen", msgText,
                           frmMeldungAnzeigen.eWarnbild.Info, 100, False)
        meldung.Show()
    End Sub
    '---------------------------------Sonstiges--------------------
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles TimerPunkte.Tick
        ' Cycles one to three dots: "Lösche" → "Lösche." → "Lösche.." → "Lösche..." and then back
        ' to "Lösche". The string literals "2" and "3" are compared as numbers.
        If Not StatusLabel1.Text.EndsWith(".") Then
            StatusLabel1.Text += "."
        ElseIf StatusLabel1.Text.Length > "2" And Not StatusLabel1.Text.EndsWith("..") Then
            StatusLabel1.Text += "."
        ElseIf StatusLabel1.Text.Length > "3" And Not StatusLabel1.Text.EndsWith("...") Then
            StatusLabel1.Text += "."
        Else
            StatusLabel1.Text = StatusLabel1.Text.Trim("."c)
        End If
    End Sub

    ''' <summary>
    ''' The body is empty, so the call in the Load handler changes nothing.
    ''' </summary>
    Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)

    End Sub
End Class
