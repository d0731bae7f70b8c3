' Lets the user send a Windows update job to every computer in lstComputer and view the update log
' of one selected computer. On load, if the check reports the module missing locally, a background
' worker prepares the local PC while the action links stay locked. Each update link calls
' StarteBackgroundTask, which splits the list round-robin over up to 20 BackgroundWorkers; each
' worker calls UpdateComputer per computer and collects the outcome in its own result object.
' Completion handlers merge these results into gesammelteMeldung. The handler that finds no worker
' busy unlocks the form and shows the combined summary.
Option Explicit On
Imports System.ComponentModel
Imports QUAMERELCommon
Public Class frmUpdates
    ''' <summary>
    ''' Holds 21 workers (indices 0 to 20), rebuilt on every run; only indices 0 to 19 are ever
    ''' started or checked for IsBusy, so slot 20 stays idle.
    ''' </summary>
    Friend BgArrayWorkerPSUpdate(20) As BackgroundWorker
    ''' <summary>
    ''' Combined result of one run: cleared in StarteBackgroundTask, appended to by each worker's
    ''' completion handler, then read to build the summary text.
    ''' </summary>
    Friend gesammelteMeldung As New cUpdateComputerRückgabeMedlung
    Private Sub frmUpdates_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Colors are applied between SuspendLayout and ResumeLayout so the form lays out once; the
        ' log link starts disabled until lstComputer has a selection.
        Me.SuspendLayout()
        Me.SetzeFormFarben(gAkzentFarbe, gLinkFarbe)

        'Buttons und Label prüfen und richtig machen usw.
        Me.llAnzeigenUpdates.Enabled = False

        Me.ResumeLayout()

        'Lokale Bevorbereitung (als Hintergrundjob) starten
        Dim ModulInstalliert As Boolean = ÜberprüfeObModulWUnLokalInstallInstalliertIst()
        ' If the module is already installed nothing more happens, so the links keep their current
        ' state; otherwise they stay locked until bgWorkerLokalerPcVorbereiten_RunWorkerCompleted
        ' reports success.
        If Not ModulInstalliert Then

            'Status und Update setzen
            tmrPunkte.Start()
            Me.statusLbl1.Text = "Bereite den lokalen Computer vor"

            'Buttons sperren
            schalteLabels(False)
            ' Repaints now so the locked links and status text show before the worker starts.
            Me.Refresh()

            'bgWorker aufrufen
            bgWorkerLokalerPcVorbereiten.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Load calls this with gAkzentFarbe and gLinkFarbe; only FlowLayoutPanel3 and the link labels
    ''' are colored.
    ''' </summary>
    Public Sub SetzeFormFarben(akzentFarbe As System.Drawing.Color, LinkFarbe As System.Drawing.Color)

        Me.FlowLayoutPanel3.BackColor = akzentFarbe

        Me.llAlleUpdateNurSuchenQuelleClient.LinkColor = LinkFarbe
        Me.llAlleInstallQuelleClient.LinkColor = LinkFarbe

        Me.llAlleTreiberUpdate.LinkColor = LinkFarbe
        Me.llAlleUpdateMicrosoft.LinkColor = LinkFarbe

        Me.llAnzeigenUpdates.LinkColor = LinkFarbe

        Me.llAlleInstallkeinNeustart.LinkColor = LinkFarbe
        Me.llAlleUpdateMicrosoftkeinNeustart.LinkColor = LinkFarbe
        Me.llAlleTreiberUpdatekeinNeustart.LinkColor = LinkFarbe
    End Sub

    ''' <summary>
    ''' Despite its name this handles the cmdSchießen click; it restores the links and cursor before
    ''' closing.
    ''' </summary>
    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdSchießen.Click
        'Buttons
        schalteLabels(True)
        'Cursor 
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches every update link and cmdSchießen together; llAnzeigenUpdates is left out because
    ''' lstComputer_SelectedIndexChanged controls it.
    ''' </summary>
    Public Sub schalteLabels(ein As Boolean)
        Me.llAlleUpdateNurSuchenQuelleClient.Enabled = ein
        Me.llAlleInstallQuelleClient.Enabled = ein
        Me.llAlleTreiberUpdate.Enabled = ein
        Me.llAlleUpdateMicrosoft.Enabled = ein
        Me.llAlleInstallkeinNeustart.Enabled = ein
        Me.llAlleUpdateMicrosoftkeinNeustart.Enabled = ein
        Me.llAlleTreiberUpdatekeinNeustart.Enabled = ein
        Me.cmdSchießen.Enabled = ein
    End Sub

    Private Sub StarteBackgroundTask(updateTyp As eUpdateTyps)
        ' With an empty list nothing is cleared, locked or started.
        If lstComputer.Items.Count = 0 Then Exit Sub

        'gesammelteMeldung clearen
        gesammelteMeldung.clear()

        'Statusthread starten
        Me.statusLbl1.Text = "Sende Update-Befehle."
        tmrPunkte.Start()

        'Buttons
        schalteLabels(False)

        'Cursor
        Me.Cursor = Cursors.WaitCursor

        Me.Refresh()

        'Hintergrundthread(ändern und für alle starten)
        For i = 0 To 20
            ' Fresh workers are created on each run, so every handler is attached to a given
            ' worker only once.
            BgArrayWorkerPSUpdate(i) = New BackgroundWorker
            AddHandler BgArrayWorkerPSUpdate(i).DoWork, AddressOf BgWorkerPSUpdate_DoWork
            AddHandler BgArrayWorkerPSUpdate(i).RunWorkerCompleted, AddressOf BgPSUpdate_RunWorkerCompleted
        Next

        'Arraypool 
        Dim ArrayÜbergabe(20) As CÜbergabe

        'erzeugen von allen objekten und zuweisen des Jobs
        For iÜ = 0 To 19
            ' Only slots 0 to 19 get an object; slot 20 stays Nothing, which the IsNot Nothing
            ' check below tolerates.
            ArrayÜbergabe(iÜ) = New CÜbergabe With {
                .UpdateType = updateTyp
            }
        Next

        'Computerliste sortiert aufteilen
        Dim iListbox As Integer = 0

        ' Round-robin split: computer k goes to slot k Mod 20. With 45 computers, slots 0 to 4 get
        ' three each and slots 5 to 19 get two; with 7 computers only slots 0 to 6 get one each.
        While iListbox < lstComputer.Items.Count

            For iÜbergabe = 0 To 19 ' ist die anzahl von Hintergrundtasks
                ' Leaves the While loop in the middle of a pass once the list is used up, so later
                ' slots end up with one computer fewer.
                If iListbox >= lstComputer.Items.Count Then
                    'Exit while machen
                    Exit While
                End If
                'jetzt was an die Listbox angängen
                ArrayÜbergabe(iÜbergabe).Computer.Add(lstComputer.Items(iListbox).ToString)
                iListbox += 1
            Next


        End While

        'Hintergrundthread(ändern und für alle starten)
        For i = 0 To 19 ' ist die anzahl von Hintergrundtasks
            If ArrayÜbergabe(i) IsNot Nothing Then
                ' Workers without computers are never started, so with fewer than 20 computers
                ' some workers stay idle and never report busy.
                If ArrayÜbergabe(i).Computer.Count > 0 Then
                    BgArrayWorkerPSUpdate(i).RunWorkerAsync(ArrayÜbergabe(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Per-worker job; the property initializer gives every instance its own list, so the slots
    ''' never share one.
    ''' </summary>
    Class CÜbergabe
        Public Property Computer As List(Of String) = New List(Of String)
        Public Property UpdateType As MKlassen.eUpdateTyps
    End Class
    ''' <summary>
    ''' Runs on the worker thread. A separate meldung per worker means no two workers write to the
    ''' same result object; merging happens later in BgPSUpdate_RunWorkerCompleted.
    ''' </summary>
    Private Sub BgWorkerPSUpdate_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim objÜ As CÜbergabe = CType(e.Argument, CÜbergabe)
        Dim meldung As New cUpdateComputerRückgabeMedlung
        'für jeden Computer den Update-Job absetzen
        For Each Computer As String In objÜ.Computer
            ' Do the time-consuming work on this thread.
            UpdateComputer(Computer, objÜ.UpdateType, meldung)
        Next
        ' Passed to the completion handler through e.Result.
        e.Result = meldung
    End Sub

    Private Sub SchreibeLogFile(LogEintrag As String, ueberschrift As mCommon.ELogÜberschrift)
        mCommon.SchreibeLogDatei(LogEintrag, ueberschrift)
    End Sub

    ''' <summary>
    ''' Animates trailing dots. Traced from "Sende Update-Befehle.": two ticks raise it to three
    ''' dots, the next trims every dot, and after that each cycle runs from zero to three dots.
    ''' </summary>
    Private Sub tmrPunkte_Tick(sender As Object, e As EventArgs) Handles tmrPunkte.Tick
        If Not Me.statusLbl1.Text.EndsWith(".") Then
            Me.statusLbl1.Text += "."
        ElseIf Me.statusLbl1.Text.Length > "2" And Not Me.statusLbl1.Text.EndsWith("..") Then
            Me.statusLbl1.Text += "."
        ElseIf Me.statusLbl1.Text.Length > "3" And Not Me.statusLbl1.Text.EndsWith("...") Then
            Me.statusLbl1.Text += "."
        Else
            ' Trim removes dots from both ends, leaving the bare status text.
            Me.statusLbl1.Text = Me.statusLbl1.Text.Trim("."c)
        End If
    End Sub

    ''' <summary>
    ''' These workers were created on the UI thread, so their completion handlers run there one at a
    ''' time; merging into gesammelteMeldung and touching controls here needs no locking.
    ''' </summary>
    Private Sub BgPSUpdate_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        Dim meldung As cUpdateComputerRückgabeMedlung = CType(e.Result, cUpdateComputerRückgabeMedlung)
        'feststellen ob noch an etwas gewerkelt wird
        Dim arbeitAngefangen As Boolean = False
        ' If any of workers 0 to 19 is still busy, more completions will follow; only the handler
        ' that finds none busy shows the summary.
        For i = 0 To 19 ' ist die anzahl von Hintergrundtasks
            If BgArrayWorkerPSUpdate(i).IsBusy Then
                arbeitAngefangen = True
                Exit For
            End If
        Next
        'alle Meldungen sammeln
        gesammelteMeldung.MeldungOK += meldung.MeldungOK
        gesammelteMeldung.MeldungProblem += meldung.MeldungProblem
        gesammelteMeldung.MeldungAusgeschaltet += meldung.MeldungAusgeschaltet
        gesammelteMeldung.MeldungNochmalsStarten += meldung.MeldungNochmalsStarten
        gesammelteMeldung.MeldungUpdateWirdZurZeitDurchgeführt += meldung.MeldungUpdateWirdZurZeitDurchgeführt

        If Not arbeitAngefangen Then 'Alle Hintergrundtasks sind fertig mal checken
            Dim Meldungstext As String = ""
            'Buttons enablen
            schalteLabels(True)

            'Cursor 
            Me.Cursor = Cursors.Default
            'FortschrittsAnimation beenden
            tmrPunkte.Stop()
            Me.statusLbl1.Text = ""

            ' Sections are added in a fixed order and only when non-empty; the first uses = to
            ' start the text, and each later one is appended directly after the previous list.
            If gesammelteMeldung.MeldungOK <> "" Then Meldungstext = "Befehle wurden an die folgenden Rechner erfolgreich geschickt: " & vbCrLf & gesammelteMeldung.MeldungOK
            If gesammelteMeldung.MeldungProblem <> "" Then Meldungstext &= "Bei folgenden Rechner ist ein Fehler aufgetreten: " & vbCrLf & gesammelteMeldung.MeldungProblem
            If gesammelteMeldung.MeldungAusgeschaltet <> "" Then Meldungstext &= "Folgende Rechener konnten nicht erreicht werden: " & vbCrLf & gesammelteMeldung.MeldungAusgeschaltet
            If gesammelteMeldung.MeldungNochmalsStarten <> "" Then Meldungstext &= "Folgende Computer waren nicht bereit, Sie sollten diese versuchen neu zu starten: " & vbCrLf & gesammelteMeldung.MeldungNochmalsStarten
            If gesammelteMeldung.MeldungUpdateWirdZurZeitDurchgeführt <> "" Then Meldungstext &= "Folgende Computer suchen bereits nch Updates: " & vbCrLf & gesammelteMeldung.MeldungUpdateWirdZurZeitDurchgeführt

            Dim aufruf As New frmMeldungAnzeigen("Remote Update", "Vorgang auf Clients initialisiert",
                                                     Meldungstext,
                                                     frmMeldungAnzeigen.eWarnbild.Info, 100, False)
            'Meldungsfenster anzeigen
            aufruf.ShowDialog()
        End If
    End Sub

    Private Sub llAlleUpdateNurSuchenQuelleClient_Click(sender As Object, e As EventArgs) Handles llAlleUpdateNurSuchenQuelleClient.Click
        StarteBackgroundTask(eUpdateTyps.QuelleEinstClient_Updates_NurSuchen)
    End Sub

    Private Sub llAlleInstallQuelleClient_Click(sender As Object, e As EventArgs) Handles llAlleInstallQuelleClient.Click
        StarteBackgroundTask(eUpdateTyps.QuelleEinstClient_UpdatesInst_NeustartBeiBedarf)
    End Sub


    Private Sub llAlleInstallkeinNeustart_Click(sender As Object, e As EventArgs) Handles llAlleInstallkeinNeustart.Click
        StarteBackgroundTask(eUpdateTyps.QuelleEinstClient_UpdatesInst_keinNeustart)
    End Sub

    Private Sub llAlleUpdateMicrosoftkeinNeustart_Click(sender As Object, e As EventArgs) Handles llAlleUpdateMicrosoftkeinNeustart.Click
        StarteBackgroundTask(eUpdateTyps.QuelleMicrosoftUpdate_UpdatesInst_keinNeustart)
    End Sub

    Private Sub llAlleUpdateMicrosoft_Click(sender As Object, e As EventArgs) Handles llAlleUpdateMicrosoft.Click
        StarteBackgroundTask(eUpdateTyps.QuelleMicrosoftUpdate_UpdatesInst_NeustartBeiBedarf)
    End Sub

    Private Sub llAlleTreiberUpdatekeinNeustart_Click(sender As Object, e As EventArgs) Handles llAlleTreiberUpdatekeinNeustart.Click
        StarteBackgroundTask(eUpdateTyps.QuelleMicrosoftUpdate_TreiberInst_keinNeustart)
    End Sub

    Private Sub llAlleTreiberUpdate_Click(sender As Object, e As EventArgs) Handles llAlleTreiberUpdate.Click
        StarteBackgroundTask(eUpdateTyps.QuelleMicrosoftUpdate_TreiberInst_NeustartBeiBedarf)

    End Sub

    ''' <summary>
    ''' Reads WindowsUpdate.log from the selected computer's c$ administrative share. There are
    ''' three outcomes: the log text, a note that the log is empty, or a read-failure message.
    ''' </summary>
    Private Sub llAnzeigenUpdates_Click(sender As Object, e As EventArgs) Handles llAnzeigenUpdates.Click
        'Sicherstellen das ein Computer ausgewählt ist
        If Me.lstComputer.SelectedItems.Count > 0 Then

            'Computer aus Listbox abholen
            Dim Computer As String = Me.lstComputer.SelectedItem.ToString
            Dim inhalt As String = ""
            'Updatelog am Client anzeigen
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then SchreibeLogDatei("Lese UpdateLog: \\" & Computer & "\c$\temp\cmWindowsUpdate\WindowsUpdate.log", mCommon.ELogÜberschrift.info)
            ' LeseTextFile fills inhalt; only AllesOK counts as a successful read, and every other
            ' result leads to the failure message.
            If LeseTextFile("\\" & Computer & "\c$\temp\cmWindowsUpdate\WindowsUpdate.log", inhalt) = eLeseTextFileErgebnis.AllesOK Then
                If inhalt <> "" Then

                    Dim aufruf As New frmMeldungAnzeigen("Update Log", Computer,
                                                             inhalt,
                                                         frmMeldungAnzeigen.eWarnbild.Info, 150, True)

                    'Meldungsfenster anzeigen
                    aufruf.ShowDialog()
                Else
                    Dim aufruf As New frmMeldungAnzeigen("Update Log", Computer,
                                                             "Das Update Log ist zur Zeit leer" & vbCrLf & "Vermutlich benötigt das Abrufen der Updates noch etwas Zeit, oder es gibt zur Zeit keine Updates",
                                                         frmMeldungAnzeigen.eWarnbild.Info, 100, False)

                    'Meldungsfenster anzeigen
                    aufruf.ShowDialog()
                End If
            Else
                Dim aufruf As New frmMeldungAnzeigen("Update Log", "Fehler beim Abrufen des Logs auf " & Computer,
                                                             "Das Log konnte nicht abgerufen werden. " & vbCrLf & "Überprüfen Sie ob der Computer läuft und über den TJs Computermanager eine Updateaufgabe an den PC geschickt wurde.",
                                                         frmMeldungAnzeigen.eWarnbild.Info, 100, False)

                'Meldungsfenster anzeigen
                aufruf.ShowDialog()
            End If
        Else
            ' Fallback when the link is clicked with nothing selected.
            MsgBox("Bitte wählen Sie einen Computer aus", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        End If
    End Sub
    ''' <summary>
    ''' Runs the local preparation off the UI thread and hands its result object to the completion
    ''' handler.
    ''' </summary>
    Private Sub bgWorkerLokalerPcVorbereiten_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerLokalerPcVorbereiten.DoWork
        Dim rückgabeStruktur = BereiteLokalenPCFürPSWindowsUpadteVor()
        e.Result = rückgabeStruktur
    End Sub
    Private Sub bgWorkerLokalerPcVorbereiten_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerLokalerPcVorbereiten.RunWorkerCompleted
        Dim Rückgabe As cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor

        Rückgabe = DirectCast(e.Result, cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor)
        tmrPunkte.Stop()
        statusLbl1.Text = ""
        ' The close button is enabled whatever the outcome, so after a failed preparation the form
        ' can still be closed while the update links stay locked.
        Me.cmdSchießen.Enabled = True
        If Rückgabe.Erfolg = False Then
            'Fehler
            MsgBox(Rückgabe.RückgabeText, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        Else
            'IO oderr bereits initialisiert
            schalteLabels(True)
        End If
    End Sub

    Private Sub lstComputer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstComputer.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, which disables the log link.
        Me.llAnzeigenUpdates.Enabled = CBool(IIf(lstComputer.SelectedIndex >= 0, True, False))
    End Sub
End Class
