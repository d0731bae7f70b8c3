' Menu and context-menu commands of the main window, plus a few of its event handlers. Nearly
' every command reads the selected rows of dataG1, whose "Computer" cell holds a cComputer, and
' then opens a dialog seeded with those computers or starts background work. Long-running work
' goes to BackgroundWorkers or threads: restart-and-logon jobs take a free slot in
' BgArrayWorkerShutDownRestart, notes load through bgWorkerFürNotizAnzeigen, and IP refreshes run
' through BGWorkerIPAdresse. Background results come back through the RunWorkerCompleted handlers,
' which check them against the current grid selection before showing anything. The extended search
' rebuilds the grid and refills the shared ping list (IpingListe, IPingListenZeiger) before
' StartePingFürListe runs.
Imports System.ComponentModel
Imports System.Runtime.Remoting.Messaging
Imports System.Text
Imports System.Threading
Imports Microsoft.SqlServer.Server
Imports QUAMERELCommon
Imports QUAMERELCommon.mCommon
Imports QUAMERELCommon.MKlassen
Imports QUAMERELDatenbank.mDatenbank

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    '----------------------------------------

#Region "Contextmenü Bearbeiten"

    '----------------------------------------
    Private Sub ClickNeustartenundAnmelden()
        ' Restart-and-logon flow: reserve an idle worker slot, validate the selection, ask for
        ' credentials, then hand everything to the worker as one parameter object.
        Dim FormneuStartenundAnmelden As New frmBenutzerNamePasswort
        Dim ArrayWorkerStelle As Integer
        Dim Zeitparameter As New CUebergabeParameterHerunterfahern(MeineKlassenUNDGloableVariablen.gZeitKonstanteFuerShutdown)

        'Suche die erste freie Stelle im Workerarray heraus
        ArrayWorkerStelle = 0
        ' Linear scan over the 20 worker slots (0 to 19). If slots 0 and 1 are busy and slot 2 is
        ' idle, the loop exits with 2. If every slot is busy, the index ends at 20, which the next
        ' check treats as "no slot free".
        Do
            If BgArrayWorkerShutDownRestart(ArrayWorkerStelle).IsBusy = False Then Exit Do
            ArrayWorkerStelle += 1
        Loop While ArrayWorkerStelle <= 19

        'Abbruch wenn nötig
        If ArrayWorkerStelle = 20 Then
            ' All 20 restart workers are busy, so the action is refused before the selection or
            ' credentials are even checked.
            MsgBox(MeineKlassenUNDGloableVariablen.gtxtHintergrundAktion, vbCritical, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        ' The selection check runs after the slot search, so a full worker array is reported first
        ' even when no row is selected.
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        'AbbruchmöglichkeitPrüfen
        For Each Zeile In dataG1.SelectedRows
            ' A single computer that is not switched on aborts the whole action before any
            ' credentials are asked for. Computers are never partly processed.
            If CType(Zeile.Cells("Computer").Value, cComputer).Status <> EComputerStatus.Eingeschaltet Then
                MsgBox("Zum Neustart und der Anmeldung unter einem bestimmten Benutzer müssen alle Computer zunächst eingeschaltet sein, bitte wecken Sie die Computer auf.", vbCritical, gtxtÜberschriftMsgBox)
                Exit Sub
            End If
        Next

        Zeitparameter.Zeit = gZeitKonstanteFuerShutdown

        'Benutzernamen und Kennwort erfragen
        FormneuStartenundAnmelden.ShowDialog()

        'Wenn die Eingabe Fehlerfrei war worden Name und Kennwort als Informationen in das Objek geschrieben, sonst nicht
        If FormneuStartenundAnmelden.Credentials.BenutzerName <> "" Then 'Benutzername in Klasse ist mit "" vorbereitig
            'Alle Eingabedaten wurden ok, jetzt kann mit dem Anmelden des ausgewählten Computers unter diesem Benutzernamen begonnen werden
            Zeitparameter.aktion = EComputerAktion.RebootAndLogon
            ' aktionStr and aktionVerb are the infinitive and past-participle forms of the action,
            ' carrying the user name so that later messages can name it.
            Zeitparameter.aktionStr = "neustarten und unter dem Benutzernamen " & FormneuStartenundAnmelden.Credentials.BenutzerName + " anmelden"
            Zeitparameter.aktionVerb = "neugestartet und unter dem Benutzernamen " & FormneuStartenundAnmelden.Credentials.BenutzerName & " angemeldet"

            ' The credentials object from the dialog is passed on as it is, together with the
            ' names of every selected computer collected below.
            Zeitparameter.credentials = FormneuStartenundAnmelden.Credentials
            For Each Zeile In dataG1.SelectedRows
                Zeitparameter.Computer.Add(CType(Zeile.Cells("Computer").Value, cComputer).Name)
            Next
            ' A slot found idle by the scan above is still idle here, because every check between
            ' them runs on the UI thread. If the user cancelled or left the name empty, no worker
            ' is started and the slot stays free.
            BgArrayWorkerShutDownRestart(ArrayWorkerStelle).RunWorkerAsync(Zeitparameter) 'RunWorker nnur mit einem Object als Parameter (also nur ein Parameter übergebbar)
        End If
    End Sub

    ''' <summary>
    ''' Only opens the dialog for restarting several computers. That form gets no selection from the
    ''' grid.
    ''' </summary>
    Private Sub ClickErweitertNeuStarten()
        Dim frmMehrerComputerAnmelden As New frmMehrerComputerAnmelden

        frmMehrerComputerAnmelden.ShowDialog()
    End Sub

    Private Sub ClickAbmelden()
        ' Log-off uses the same shared path as shutdown and restart, and only the action value
        ' differs.
        HerunterfahrenAbmeldenRestarten(EComputerAktion.LogOff)
    End Sub

    Private Sub ClickWerIstAngemeldet()
        ' Does nothing, with no message, when no row is selected. Otherwise every selected
        ' cComputer is passed to the dialog.
        Dim Computer As New List(Of cComputer)

        If dataG1.SelectedRows.Count > 0 Then
            For Each Zeile As DataGridViewRow In dataG1.SelectedRows
                Computer.Add(Zeile.Cells("Computer").Value)
            Next
            Dim FormWerIstAngemeldet As New frmAngebmeldeterBenutzer With {
                .computer = Computer
            }
            FormWerIstAngemeldet.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Queries hardware, operating system and MAC addresses live for exactly one switched-on
    ''' computer. It writes the results to the database and then shows them in one message window.
    ''' </summary>
    Private Sub ClickHardwareRechner()
        Dim ComputerAusGrid As cComputer
        Dim HardwareInGridAnzeigen As Boolean = False
        Dim meldungInfoUpdateNetzwerkInfo As String = ""

        ' Zero rows and several rows get different messages. Several computers are meant to go
        ' through the report function instead.
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        ElseIf dataG1.SelectedRows.Count > 1 Then
            MsgBox("Wählen Sie bitte nur einen Computer aus" & vbCrLf & "Um die Hardware für mehrer Computer anzuzeigen wählen Sie <Bericht>", vbInformation, gtxtÜberschriftMsgBox)
        Else
            Dim ZeileAusgewählt As DataGridViewRow
            ZeileAusgewählt = dataG1.SelectedRows(0)
            ' Refresh forces the wait cursor to show before the blocking remote queries start.
            Me.Cursor = Cursors.WaitCursor
            Me.Refresh()

            ComputerAusGrid = ZeileAusgewählt.Cells("Computer").Value 'Hier ComputerDetails ermitteln
            ' Any remote query needs the machine to be on, so the cursor is restored here because
            ' the method leaves early.
            If ComputerAusGrid.Status <> MKlassen.EComputerStatus.Eingeschaltet Then
                MsgBox("Der Computer muss eingeschaltet sein", MsgBoxStyle.Exclamation, MKlassen.gtxtÜberschriftMsgBox)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Try
                'Ermittle Hardwareinformationen
                'Ist in der Datenbank schon Hardwareinformationen vorhanden?
                If ComputerAusGrid.Hardware.RAMinMB > 0 Then HardwareInGridAnzeigen = True
                ' A Nothing result is turned into an exception so the shared Catch below reports
                ' the computer as unreachable.
                Dim cHardware As New MKlassen.cHardwareInfo
                cHardware = meinManagement.ErmittleHardware(ComputerAusGrid.Name)
                If cHardware Is Nothing Then Throw New ArgumentException("HardwareNichtErmittelbar")
                ComputerAusGrid.Hardware = cHardware
                ' RAM above 0 means a hardware record already exists, so it is updated instead of
                ' inserted.
                If HardwareInGridAnzeigen = True Then
                    UpdateHardwareInDatenbank(ComputerAusGrid)
                Else
                    SchreibeHardwareInDatenbank(ComputerAusGrid)
                End If

                'Ermittle Betriebssystem
                'Ist in der Datenbank schon Betriebssystem vorhanden?
                If ComputerAusGrid.Betriebssystem.KlartextName <> "" Then HardwareInGridAnzeigen = True
                ' The flag is not reset after the hardware step. If hardware already existed, the
                ' OS record also takes the update path, even when KlartextName was empty.
                Dim cBetriebssystem As New MKlassen.cBetriebssystemInfo
                cBetriebssystem = meinManagement.ErmittleBetriebssystem(ComputerAusGrid.ToString)
                If cBetriebssystem Is Nothing Then Throw New ArgumentException("BetriebssystemNichtErmittelbar")
                ComputerAusGrid.Betriebssystem = cBetriebssystem
                If HardwareInGridAnzeigen = True Then
                    UpdateBetriebssystemInDB(ComputerAusGrid.Name, cBetriebssystem)
                Else
                    SchreibeBetriebssystemInDB(ComputerAusGrid.Name, cBetriebssystem)
                End If


                'Betriebssystem und Hardwareinformation wurde neu ermittelt, wenn eine MAC-Adresse bei beiden Container gefunden wurde, 
                'Prüfen, ob MAC Adress gleich geblieben ist
                Dim alleErmitteltenMACAdress As String = ComputerAusGrid.NetzwerkInfo.GetMACsAlsCsvAlle
                ' The second argument is False. The fresh MAC result is compared against the full
                ' CSV of MACs already known for this computer.
                Dim mockMACAdress As String = meinManagement.ErmittleMACAdress(ComputerAusGrid, False)
                Dim vgl As New CVergleichCSV

                ' An empty result means the adapter could not be read, so the stored MAC data is
                ' left as it is.
                If mockMACAdress = "" Then
                    'Keine MAC Adresse ermittelbar, dann kann man auch nicht auf eine Adressenäderung prüfen
                Else
                    If vgl.VergleichCSV(alleErmitteltenMACAdress, mockMACAdress) = True Then
                        'Die neu ermittelte MAC Adress ist unter den schon bekannten vorhanden, es gibt nichts mehr zu tun
                    Else
                        ' The primary MAC is saved before ClearMac so the code can tell afterwards
                        ' whether it really changed.
                        Dim DieEineMACAdress As String = ComputerAusGrid.NetzwerkInfo.GetMACsAlsCsv
                        ComputerAusGrid.NetzwerkInfo.ClearMac()
                        ' The new MAC replaces the old set, filtered through gMACAddressFilter,
                        ' and the full list is then written back to the database.
                        ComputerAusGrid.NetzwerkInfo.AddMACsAlsCsv(mockMACAdress, gMACAddressFilter)
                        UpdateMACinDB(ComputerAusGrid.Name, ComputerAusGrid.NetzwerkInfo.GetMACsAlsCsvAlle)
                        SchreibeLogDatei("MAC Adresse des Computers hat sich geändert:" & ComputerAusGrid.Name, ELogÜberschrift.Warnung)
                        ' The user is warned only if MACs were known before and the primary MAC
                        ' differs. Example: known "A,B" with primary A, new "C" gives a warning; a
                        ' first-ever MAC gives only the log entry.
                        If alleErmitteltenMACAdress <> "" And (DieEineMACAdress) <> ComputerAusGrid.NetzwerkInfo.GetMACsAlsCsv Then
                            meldungInfoUpdateNetzwerkInfo = "Die MAC Adresse des Computers hat sich geändert, die neue Adresse wurde eingetragen" & vbCrLf &
                            "Wenn Sie Computer austauschen, sollten Sie die alten Computer aus der Datenbank löschen " & vbCrLf &
                            "Verwenden Sie dazu den Punkt 'Datenbank' -> 'Computer verwalten' in den Einstellungen" & vbCrLf
                        End If
                    End If
                End If
                Me.Cursor = Cursors.Default
                ' The report text is any MAC-change notice followed by the detailed OS, network
                ' and hardware texts.
                meldungInfoUpdateNetzwerkInfo = meldungInfoUpdateNetzwerkInfo & ComputerAusGrid.Betriebssystem.DisplayAusführlich & vbCrLf &
                    ComputerAusGrid.NetzwerkInfo.DisplayMACInfo(True) & vbCrLf &
                    ComputerAusGrid.Hardware.DisplayAusführlich
                Dim frmInfo As New frmMeldungAnzeigen(MKlassen.gtxtÜberschriftMsgBox,
                                                      "Hardware und Betriebssysteminformationen zu " & ComputerAusGrid.Name,
                                                      meldungInfoUpdateNetzwerkInfo,
                                                      frmMeldungAnzeigen.eWarnbild.Info,
                                                      100, False)
                frmInfo.Width = 600
                frmInfo.Height = 600
                frmInfo.ShowDialog()
            Catch ex As Exception
                'Zeitablauf oder nicht erreichbar
                Me.Cursor = Cursors.Default
                ' Every exception ends here, including the two ArgumentExceptions thrown above,
                ' and the computer is reported as unreachable.
                MsgBox("Kann " & ComputerAusGrid.Name & " nicht erreichen", vbCritical, gtxtÜberschriftMsgBox)
            End Try
        End If
        Me.Cursor = Cursors.Default
        ' Re-runs the selection handler so that data replaced above on the grid's cComputer is
        ' shown again.
        dataG1_SelectionChanged(Me, System.EventArgs.Empty)
    End Sub 'Prüfung ok 22.08.19

    ''' <summary>
    ''' The software dialog gets all selected names in its side list. PCName is whatever
    ''' ComputerAusGrid holds after the loop, so it is the last row the loop visited.
    ''' </summary>
    Private Sub ClickSoftwareRechner()
        Dim ComputerAusGrid As New cComputer

        If dataG1.SelectedRows.Count <= 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If
        ' The list is cleared because frmSoftware is reused between calls, and names from an
        ' earlier call would otherwise remain.
        frmSoftware.lstAndereComputer.Items.Clear()
        Dim ZeileAusgewählt As DataGridViewRow
        For Each ZeileAusgewählt In dataG1.SelectedRows
            ComputerAusGrid = ZeileAusgewählt.Cells("Computer").Value 'Hier ComputerDetails ermitteln
            frmSoftware.lstAndereComputer.Items.Add(ComputerAusGrid.Name)
        Next

        'Die Prüfung ob installiert, muss in der Form passieren.
        'Die Form "frmSoftware" muss vor Aufruf eingestellt werden.
        frmSoftware.PCName = ComputerAusGrid.Name
        frmSoftware.ShowDialog()
    End Sub 'Prüfung ok 22.08.19

    Private Sub ClickHilfe()
        ' Opens hilfe.chm next to the executable with hh.exe from the Windows directory. The path
        ' is quoted because it may contain spaces. If the first call returns 0, it is tried
        ' exactly once more.
        If AufrufProgrammInSystemVerzeichnis("hh.exe", """" & My.Application.Info.DirectoryPath & "\hilfe.chm""" _
                , eProgrommAufruf.WindowsVereichnis) = 0 Then
            AufrufProgrammInSystemVerzeichnis("hh.exe", """" & My.Application.Info.DirectoryPath & "\hilfe.chm""" _
            , eProgrommAufruf.WindowsVereichnis)
        End If
    End Sub


#End Region

#Region "Berichte"

    ''' <summary>
    ''' Report dialog for the selected computers. Nothing as the list means no selection was made,
    ''' and the report form receives it that way.
    ''' </summary>
    Public Sub ClickBericht(ByVal berichtsArt As EBerichtsart)
        Dim computerList As New List(Of String)

        'Übergebe nur die vorher ausgewählten Computer
        If dataG1.SelectedRows.Count > 0 Then
            For Each Zeile In dataG1.SelectedRows
                computerList.Add(Zeile.Cells("Computer").value.ToString)
            Next
        Else
            ' Nothing is passed, not an empty list, to mark that no computers were pre-selected.
            computerList = Nothing
        End If
        Dim frmBericht As New frmBerichtsAuswahl(berichtsArt, computerList)

        ' Only one background report can run at a time, so the dialog is not shown while
        ' BgWorkerReport is busy.
        If Me.BgWorkerReport.IsBusy = True Then
            MsgBox("Zur Zeit wir ein Bericht im Hintergrund erstellt. Waren Sie bitte diesen Vorgang ab.", vbCritical, MKlassen.gtxtÜberschriftMsgBox)
        Else
            frmBericht.ShowDialog()
        End If
    End Sub

    Private Sub ClickLetzterStartComputer()
        Dim frmLetzterStart As New frmLetzerStartComputer

        frmLetzterStart.ShowDialog()
    End Sub


#End Region

#Region "Einstellungen"
    ''' <summary>
    ''' Opens Explorer once per selected computer on the C$ admin share at \\name\C$\Users, showing
    ''' that machine's user profile folders.
    ''' </summary>
    Private Sub ClickProfileAnzeigen()
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If
        Dim Zeile As DataGridViewRow
        Dim Com As cComputer
        For Each Zeile In dataG1.SelectedRows
            Com = CType(Zeile.Cells("Computer").Value, cComputer)
            AufrufProgrammInSystemVerzeichnis("explorer.exe", "\\" & Com.Name & "\C$\Users", eProgrommAufruf.WindowsVereichnis)
        Next

    End Sub


    Private Sub ClickZeitplanLog()
        Dim frmLogZeitplan As New frmLogZeitplan

        frmLogZeitplan.ShowDialog()
    End Sub

    Private Sub ClickneuerZeitplan()
        ' The trial version cannot create schedules, and the overview form is never opened in that
        ' case.
        If gVersion = EVersion.Trail Then
            MsgBox(gMeldungTrail, vbCritical, MKlassen.gtxtÜberschriftMsgBox)
            Exit Sub
        End If
        Dim FormZeitplanneu As New frmZeitplanUebrblick

        ' This flag makes the schedule overview open directly in "new schedule" mode.
        FormZeitplanneu.StarteMitNeuemZeitplan = True
        FormZeitplanneu.ShowDialog()
    End Sub

    Private Sub contMenRäume_ItemRäumeVerwalten_Click(sender As System.Object, e As System.EventArgs) Handles contMenRäume_ItemRäumeVerwalten.Click
        ClickRaumeVerwalten()
    End Sub


#End Region

    ''' <summary>
    ''' Keeps the hosted ribbon as wide as the client area. The cast assumes the element host's
    ''' child is a ctlMenue.
    ''' </summary>
    Private Sub frmMain_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        CType(ElemHostMenue.Child, ctlMenue).MeinRibbon.Width = Me.ClientSize.Width
    End Sub

#Region "Fehleranzeige"
    ''' <summary>
    ''' Opens the remote log non-modally for the first selected row only. Exit For stops after one
    ''' window.
    ''' </summary>
    Private Sub ClickFehler()
        Dim FormRemoteLog As New frmRemoteLog
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        Dim Zeile As DataGridViewRow
        For Each Zeile In dataG1.SelectedRows
            Dim Com As cComputer = CType(Zeile.Cells("Computer").Value, cComputer)
            FormRemoteLog.PCName = Com.Name
            FormRemoteLog.Show()
            Exit For
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Enables remote PowerShell (WinRM) on each selected computer, each in its own thread. A
    ''' one-time warning can be turned off for good.
    ''' </summary>
    Private Sub ClickPowershell()
        'Zeige Meldung wenn nötig
        Dim DialogResult As DialogResult
        If gZeigeWarnungFürRemoteRMEinschalten = True Then
            Dim meldungMitAbhaken As New frmMeldungAnzeigenMitAbhaklen("Aktivierung von Remote Powershell (winRM)",
                                                                        "Achtung",
                                        "Auf dem Zielcomputer wird eine Firewallausnahme erstellt und der winRM Dienst gestartet, sodass die Remote Powershell dauerhaft möglich ist.",
                                        frmMeldungAnzeigenMitAbhaklen.eWarnbild.Info, True, False)
            ' Only Yes turns the warning off, and it is stored under HKCU\...\Settings so it stays
            ' off in later sessions.
            DialogResult = meldungMitAbhaken.ShowDialog()
            If DialogResult = Windows.Forms.DialogResult.Yes Then
                gZeigeWarnungFürRemoteRMEinschalten = False 'Meldung wird nur einmal gezeigt, hier stoppen
                SchreibeLokalenKeyHKCU(gRegistryPfad & "\Settings", "zeigeWarnungFürRemoteRMEinschalten", gZeigeWarnungFürRemoteRMEinschalten.ToString)
            End If
        Else
            ' With the warning turned off, OK is assumed so the enabling runs without asking.
            DialogResult = Windows.Forms.DialogResult.OK
        End If


        ' Every result except Cancel continues, so No runs the action too, but the warning stays
        ' on for next time.
        If DialogResult <> Windows.Forms.DialogResult.Cancel Then
            'Remote PowerShell für Einstellung freigeben
            For Each Zeile As DataGridViewRow In dataG1.SelectedRows
                ' Com is declared inside the loop body, so each lambda captures the computer of
                ' its own iteration, not the last one.
                Dim Com As cComputer = CType(Zeile.Cells("Computer").Value, cComputer)


                ' One thread per computer keeps slow or unreachable hosts from blocking the UI or
                ' each other. PowerShell output and errors are collected only in the thread's own
                ' builders.
                Dim meinThread = New Thread(
                    Sub()
                        'Thread- Powershell muss freigegeben werden
                        Dim PSOutput As New StringBuilder 'Speichert die Info der PS Ausgabe
                        Dim PSErr As New StringBuilder 'Speichert die Info der PS Ausgabe
                        meinManagement.FUeberMehrereThreads.AufrufPowerShellGrafisch("ENABLE-PSRemoting -force", PSOutput, PSErr, Com.Name)
                    End Sub)
                meinThread.Name = "-" & Com.Name 'Nur für Debug
                meinThread.Start()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the password dialog's list with the selected computer names. No selection check is
    ''' made, so the dialog can open with an empty list.
    ''' </summary>
    Private Sub ClickKennwort()
        Dim frmKennwortSetzen As New frmKennwortSetzen
        Dim com As cComputer
        For Each Zeile In dataG1.SelectedRows
            com = Zeile.Cells("Computer").Value
            frmKennwortSetzen.lstComputer.Items.Add(com.Name) 'Name in Liste aufnehmen
        Next
        frmKennwortSetzen.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same dialog as ClickKennwort, but switched into user-creation mode through chkAnlegen and a
    ''' new title before it is shown.
    ''' </summary>
    Private Sub ClickAnlegen()
        Dim frmKennwortSetzen As New frmKennwortSetzen
        Dim Computer As cComputer

        frmKennwortSetzen.chkAnlegen.Checked = True
        frmKennwortSetzen.Text = "Benutzer anlegen"

        For Each Zeile In dataG1.SelectedRows
            Computer = Zeile.Cells("Computer").Value
            frmKennwortSetzen.lstComputer.Items.Add(Computer.Name) 'Name in Liste aufnehmen
        Next
        frmKennwortSetzen.ShowDialog()
    End Sub

    ''' <summary>
    ''' The updates dialog gets the selected names the same way. With nothing selected, its list is
    ''' empty.
    ''' </summary>
    Private Sub ClickUpdate()
        Dim frmUpdates As New frmUpdates
        Dim Computer As cComputer
        For Each Zeile In dataG1.SelectedRows
            Computer = Zeile.Cells("Computer").Value
            frmUpdates.lstComputer.Items.Add(Computer.Name) 'Name in Liste aufnehmen
        Next
        frmUpdates.ShowDialog()
    End Sub


    Private Sub tmrFuerNeuelichesIPAdressenErmitteln_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFuerNeuelichesIPAdressenErmitteln.Tick
        ' The log line is written on every tick, even when the run is skipped because the worker
        ' is still busy.
        SchreibeLogDatei("Neuerliches Ermitteln aller IP-Adressen", ELogÜberschrift.Info)
        'Wenn schon am anderen Thread gearbeitet wird, kein neuer Lauf starten
        If BGWorkerIPAdresse.IsBusy Then Exit Sub
        ' True limits the run to IP addresses and skips the full MAC check.
        BGWorkerIPAdresse.RunWorkerAsync(True) 'WorkerArgument true heisst, nur die IP Adressen prüfen, sonst müssten alle MAC Adressen usw. geprüft werden
    End Sub

#Region "Fehlerbehandlung Datagrid"
    ''' <summary>
    ''' Grid data errors are only logged and then suppressed: ThrowException False prevents the
    ''' default error dialog, and Cancel drops the failing operation.
    ''' </summary>
    Private Sub dataG1_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dataG1.DataError
        Try
            SchreibeLogDatei("Datagrid:" & e.Exception.Message & " ", ELogÜberschrift.Fehler)
            e.ThrowException = False
            e.Cancel = True
        Catch ex As Exception
            ' If logging itself fails, the error is still suppressed so the grid never shows its
            ' default dialog.
            e.ThrowException = False
            e.Cancel = True
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Non-modal last-logon window for the first selected computer only, like ClickFehler.
    ''' </summary>
    Private Sub ClickLetzteAnmeldung()
        Dim FormLetzteAnmeldung As New frmLetzteAnmeldung
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        Dim Zeile As DataGridViewRow
        For Each Zeile In dataG1.SelectedRows
            Dim Com As cComputer = CType(Zeile.Cells("Computer").Value, cComputer)
            FormLetzteAnmeldung.PCName = Com.Name
            FormLetzteAnmeldung.Show()
            Exit For
        Next
    End Sub

#Region "Notiz befüllen"
    Private Sub bgWorkerFürNotizAnzeigen_DoWork(sender As System.Object, e As DoWorkEventArgs) Handles bgWorkerFürNotizAnzeigen.DoWork
        ' Runs on the worker thread. It loads the note from the database into the passed cComputer
        ' and returns the name so the completion handler can match it.
        Dim ComputerForNotiz As cComputer = CType(e.Argument, cComputer)
        Dim Notiz As String
        Notiz = FrageInDatenbankNachNotizen(ComputerForNotiz.Name)
        ComputerForNotiz.Notiz.NotizText = Notiz
        e.Result = ComputerForNotiz.Name
    End Sub

    ''' <summary>
    ''' Either shows a grey "being loaded" placeholder or renders the note as RTF with a "Notiz: "
    ''' link in front. SuspendLayout and ResumeLayout group the changes into one redraw.
    ''' </summary>
    Private Sub ZeigeNotizAn(ByVal NotizText As String, Optional ByVal WirdGeradeErmittelt As Boolean = False)
        rtxBoxNotiz.SuspendLayout()
        rtxBoxNotiz.Clear()

        If WirdGeradeErmittelt = True Then
            rtxBoxNotiz.Text = "...Notiz wird ermittelt..."
            rtxBoxNotiz.BackColor = System.Drawing.Color.LightGray
        Else
            ' NotizText must be valid RTF, because it is assigned to Rtf and not to Text.
            rtxBoxNotiz.Rtf = NotizText
            rtxBoxNotiz.InsertLink("Notiz: ", 0)
            ' Find selects the inserted link text, so the following SelectionFont sets only that
            ' prefix to size 10.
            rtxBoxNotiz.Find("Notiz: ")
            rtxBoxNotiz.SelectionFont = New System.Drawing.Font(rtxBoxNotiz.Font.FontFamily, 10)
            rtxBoxNotiz.BackColor = gAkzentFarbe
        End If
        rtxBoxNotiz.ResumeLayout()
    End Sub

    Private Sub bgWorkerFürNotizAnzeigen_RunWorkerCompleted(sender As System.Object, e As RunWorkerCompletedEventArgs) Handles bgWorkerFürNotizAnzeigen.RunWorkerCompleted
        'Automatische Funktion wenn der Hintergrundjob fertig ist
        If e.Error IsNot Nothing Then
            SchreibeLogDatei("Notiz:" & e.Error.Message & " ", ELogÜberschrift.Fehler)
            Exit Sub
        End If
        ' The selection may have changed while the worker ran. The note is shown only if exactly
        ' one row is selected and its name equals the worker's result, so stale notes are dropped.
        If dataG1.SelectedRows.Count = 1 Then 'nur wenn ein Computer angezeigt wird, hier auch nur Notizen der ausgewählten Zeile anzeigen
            Dim Com As cComputer = CType(dataG1.SelectedRows(0).Cells("Computer").Value, cComputer)
            If Not Com Is Nothing Then
                If Com.Name = e.Result.ToString Then
                    'aktuelle Notiz wir angezeigt
                    ZeigeNotizAn(Com.Notiz.NotizText)
                End If
            End If
        End If
    End Sub
#End Region

    Public Sub SetzeFormFarben(ByVal akzentFarbe As System.Drawing.Color, ByVal LinkFarbe As System.Drawing.Color)
        Panel1.BackColor = akzentFarbe
        Panel1.BackColor = akzentFarbe
        Panel3.BackColor = akzentFarbe
        lblRaumSucheText.BackColor = akzentFarbe
        llAlleAnzeigen.LinkColor = LinkFarbe
        llErweiterteSuche.LinkColor = LinkFarbe

    End Sub

    ''' <summary>
    ''' Extended search: collects computer names whose notes match and/or whose names contain the
    ''' search text, shows only those in the grid, and restarts background pinging for them.
    ''' </summary>
    Private Sub llErweiterteSuche_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llErweiterteSuche.LinkClicked
        Dim frmErweiterteSuche As New frmErweiterteSuche
        Dim ListDesFilters As New List(Of String) 'Liste die alle Namen der zu finenden cComputer enthält
        Dim TrifftAufFilterZu As Boolean = False

        'Form aufrufen
        If frmErweiterteSuche.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            lstRäume.ClearSelected()
            richtextBoxenFürComputerInfosLöschen()

            If frmErweiterteSuche.chkNotiz.Checked Then
                ' Notes are searched with the upper-cased text, and the returned list becomes the
                ' starting point for the name matches.
                ListDesFilters = SucheInDatenbankNachNotizen(frmErweiterteSuche.txtSuche.Text.ToUpper)
            End If


            If frmErweiterteSuche.chkComputerName.Checked Then
                'Hier nach Namen suchen
                For Each Computer As cComputer In ImeineComputer
                    ' Names are compared against the upper-cased search text, and names already in
                    ' the list are skipped so no computer appears twice.
                    If Computer.Name.Contains(frmErweiterteSuche.txtSuche.Text.ToUpper) And Not ListDesFilters.Contains(Computer.Name) Then
                        ListDesFilters.Add(Computer.Name) 'Fügt in die Liste ein, wenn es den Computer noch nicht in der Liste gibt, damit nicht doppelt eingefügt wird
                        TrifftAufFilterZu = True 'Irgendeiner Computer hat den Suchanforderungen entsprochen
                    End If
                Next
            End If

            If ListDesFilters.Count > 0 = True Then
                'Suche im Untergrund anstoßen
                ZeigeComputerInListeAn(ListDesFilters)
                ' Clearing the list and resetting the pointer drops pings queued for the previous
                ' grid contents before the new ones are queued.
                IpingListe.Clear() 'Alle bis jetzt aktiven Pings stoppen
                IPingListenZeiger = 0

                'NEU-ReDesign
                'Wählt die Einträge, welche angezeigt werden, für Hintergrund Ping-Aktion aus
                For index As Integer = 0 To dataG1.Rows.Count - 1 'Alle noch ungeprüften Computer in Liste aufnehmen
                    ' Column 0 of each visible row goes into the ping list, and StartePingFürListe
                    ' then works through it.
                    IpingListe.Add(dataG1.Item(0, index).Value)
                Next index

                StartePingFürListe()
            Else
                'Falls nichts gefunden wird
                MsgBox("Keine Computer mit den gesuchten Kriterien gefunden",
                       vbInformation, gtxtÜberschriftMsgBox)
            End If
        Else
            'Falls das Formular abgebrochen wird
            MsgBox("Keine Computer mit den gesuchten Kriterien gefunden",
                   vbInformation, gtxtÜberschriftMsgBox)
        End If
    End Sub

    Public Sub ClickAnmeldeSnapShot()
        Dim frmAnmeldeSnapShot As New frmAnmeldeSnapShot

        frmAnmeldeSnapShot.ShowDialog()
    End Sub

    ''' <summary>
    ''' Frees the designer-created components. MyBase.Dispose runs in Finally, so the base form is
    ''' disposed even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
