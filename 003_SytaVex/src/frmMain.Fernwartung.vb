' Runs the main form's remote-administration actions on the computers selected in the grid dataG1,
' and a background worker that builds hardware, OS-version and software reports. Each action reads
' the cComputer objects stored in the grid's "Computer" column. It then launches a system tool for
' each computer, opens a helper form, or hands a parameter object to a background worker.
' Shutdown, reboot and logoff go to the first idle worker of BgArrayWorkerShutDownRestart. The
' report worker clears and fills the shared list pcReportListe, and it posts progress text to the
' status bar through BeginInvoke because DoWork does not run on the UI thread.
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.ServiceProcess
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports QUAMERELCommon
Imports QUAMERELDatenbank
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Builds one CUebergabeParameterHerunterfahern for the chosen action and adds the names of all
    ''' selected computers to it. It then starts one idle background worker with that object, so a
    ''' single worker handles the whole selection.
    ''' </summary>
    Private Sub HerunterfahrenAbmeldenRestarten(ByVal aktion As EComputerAktion)

        ' Parameter object carried to the worker. aktionStr goes into the confirmation question,
        ' and aktionVerb and Meldung are set for the worker's use.
        Dim gtxtMeldung As CUebergabeParameterHerunterfahern

        Dim x As Integer

        gtxtMeldung = New CUebergabeParameterHerunterfahern(gZeitKonstanteFuerShutdown)


        If aktion = EComputerAktion.Shutdown Then
            gtxtMeldung.aktionStr = "Computer herunterfahren"
            gtxtMeldung.aktionVerb = "heruntergefahren"
            gtxtMeldung.Meldung = MeineKlassenUNDGloableVariablen.gStandardMelungHerunterfahern
            gtxtMeldung.aktion = EComputerAktion.Shutdown
        ElseIf aktion = EComputerAktion.Reboot Then
            gtxtMeldung.aktionStr = "Computer neustarten"
            gtxtMeldung.aktionVerb = "neugestartet"
            gtxtMeldung.Meldung = MeineKlassenUNDGloableVariablen.gStandardMelungNeustarten
            gtxtMeldung.aktion = EComputerAktion.Reboot
        ElseIf aktion = EComputerAktion.LogOff Then
            gtxtMeldung.aktionStr = "Benutzer abmelden"
            gtxtMeldung.aktionVerb = "Benutzer abgemeldet"
            gtxtMeldung.Meldung = MeineKlassenUNDGloableVariablen.gStandardMelungAbmelden
            gtxtMeldung.aktion = EComputerAktion.LogOff

        Else
            MsgBox("Fehler")
        End If

        gtxtMeldung.Zeit = gZeitKonstanteFuerShutdown

        ' With nothing selected, only a hint is shown and no worker is started.
        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            Dim stringnomen As String
            ' Picks the singular or plural form of the German demonstrative for the question,
            ' depending on how many rows are selected.
            If dataG1.SelectedRows.Count = 1 Then
                stringnomen = "diesen"
            Else
                stringnomen = "diese"
            End If
            Dim Antwort As MsgBoxResult
            ' When the global flag gKeineFrageBeiShutdown is set, the confirmation is skipped and
            ' treated as Yes.
            If MeineKlassenUNDGloableVariablen.gKeineFrageBeiShutdown Then
                Antwort = MsgBoxResult.Yes
            Else
                Antwort = MsgBox("Sind Sie sicher, dass sie " + stringnomen + " " + gtxtMeldung.aktionStr + " wollen?", vbYesNo + vbQuestion, gtxtÜberschriftMsgBox)
            End If


            If Antwort = MsgBoxResult.Yes Then

                ' Searches the 20 workers for one that is not busy. Exit For leaves x at that
                ' worker's index, for example 3 if workers 0 to 2 are busy.
                For x = 0 To 19
                    If BgArrayWorkerShutDownRestart(x).IsBusy <> True Then Exit For
                Next

                ' If every worker is busy, the For loop runs to completion and VB leaves the
                ' counter one past the end, at 20. That value is the signal that no worker is
                ' free.
                If x = 20 Then
                    MsgBox(gtxtHintergrundAktion, vbCritical, gtxtÜberschriftMsgBox)
                    Exit Sub
                End If

                For Each zeile As DataGridViewRow In dataG1.SelectedRows

                    Dim c As cComputer
                    ' The grid cell holds the cComputer object itself, not just its name, so it
                    ' can be assigned directly.
                    c = zeile.Cells("Computer").Value
                    gtxtMeldung.Computer.Add(c.Name)


                Next
                ' RunWorkerAsync takes the parameter object as e.Argument. Calling it on a busy
                ' worker would throw, which is why the free-worker search above must come first.
                BgArrayWorkerShutDownRestart(x).RunWorkerAsync(gtxtMeldung)

            End If
        End If


    End Sub
    Private Sub txtSucheName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSucheName.KeyPress
        'Wenn Enter gedrückt wird, ist es so als würde der Suchen Button gedrütckt
        If e.KeyChar = Chr(13) Then
            ' Passes the key event args on as the click's EventArgs, so the search runs exactly as
            ' if its button had been clicked.
            CmdSuche_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new licence key and stores it under the registry path gRegistryPfad with the
    ''' value name "Lizenz".
    ''' </summary>
    Private Sub ClickAppNeuerLizenzKey()
        Dim s As String

        s = InputBox("Neuer Key ?", "", "")
        ' InputBox returns an empty string when cancelled, so a cancel or an empty entry leaves
        ' the stored key untouched.
        If s <> "" Then
            SchreibeLokalenKeyHKLM(MeineKlassenUNDGloableVariablen.gRegistryPfad, "Lizenz", s)
        End If

    End Sub
    Private Sub ClickAppUpdates()
        chkForUpdates()
    End Sub

    ''' <summary>
    ''' Compares this build's version number with the number published on the update page and tells
    ''' the user whether a newer one exists.
    ''' </summary>
    Public Sub chkForUpdates()

        Dim localversion As Integer
        Dim remoteversion As Double
        Dim webClient As New System.Net.WebClient

        Dim url As String
        url = "http://updates.example/ComputerManagerUpdateVersion/update.htm"


        Dim versionStr As String
        ' Joins Major, Minor and Build as text without separators. For example, version 1.2.3
        ' gives "123", which is converted to the integer 123 for the comparison.
        versionStr = My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Build
        localversion = versionStr

        Try
            ' The downloaded text is converted implicitly to Double. A download failure or a
            ' non-numeric reply ends up in the Catch below and shows the "no connection" message.
            remoteversion = webClient.DownloadString(url)

            ' A local number equal to or greater than the remote one counts as up to date.
            If localversion >= remoteversion Then
                MsgBox("Ihre Version ist aktuell", vbInformation, gtxtÜberschriftMsgBox)
            Else
                MsgBox("Es gibt eine aktuellere Version" & vbCrLf & "Für Informationen wenden Sie sich an: admin@updates.example", vbInformation, gtxtÜberschriftMsgBox)

            End If

        Catch ex As Exception
            MsgBox("Programm kann nicht auf updates üperprüfen werden" & vbCrLf & "Möglicherweise gibt es keine Internetanbindung", vbCritical, gtxtÜberschriftMsgBox)
        End Try
    End Sub

    ''' <summary>
    ''' Starts one Remote Desktop client per selected computer, using mstsc's -v: switch to name the
    ''' target host.
    ''' </summary>
    Private Sub ClickRemoteDesktop()
        Dim Computer As cComputer

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value
                AufrufProgrammInSystemVerzeichnis("mstsc.exe", "-v:" + Computer.Name, eProgrommAufruf.System32)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens the Computer Management snap-in once per selected computer. The /computer: switch
    ''' points it at that remote machine.
    ''' </summary>
    Private Sub ClickComputerverwaltung()
        Dim Computer As cComputer

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value
                AufrufProgrammInSystemVerzeichnis("mmc.exe", "compmgmt.msc /computer:" + Computer.Name, eProgrommAufruf.System32)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Starts the Event Viewer once per selected computer, passing the computer name as its only
    ''' argument.
    ''' </summary>
    Private Sub ClickEreignisAnzeige()
        Dim Computer As cComputer

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value
                AufrufProgrammInSystemVerzeichnis("eventvwr.exe", Computer.Name, eProgrommAufruf.System32)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens Explorer on the C$ administrative share of each selected computer. For a computer
    ''' named PC01 the path is \\PC01\C$.
    ''' </summary>
    Private Sub ClickRemoteExplorer()
        Dim Computer As cComputer

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value
                AufrufProgrammInSystemVerzeichnis("explorer.exe", "\\" + Computer.Name + "\C$", eProgrommAufruf.WindowsVereichnis)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens the copy form in folder mode, preloaded with the names of the selected computers. It
    ''' has no empty-selection check, so with no selection the form opens with an empty list.
    ''' </summary>
    Private Sub ClickOrdnerKopieren()
        Dim frmKopiereDateien As New frmOrdnerKopieren


        ' The mode must be set before Show, so the form knows it is copying folders rather than
        ' files.
        frmKopiereDateien.OrdnerOderDatei = frmOrdnerKopieren.eArt.Ordner

        'Die ausgewahlten Computercz werden ans Kopierformular weitergegeben
        frmKopiereDateien.lstComputer.Items.Clear()
        For Each zeile As DataGridViewRow In dataG1.SelectedRows
            Dim Computer As cComputer
            Computer = zeile.Cells("Computer").Value
            frmKopiereDateien.lstComputer.Items.Add(Computer.Name)
        Next

        ' Shown modelessly, so the main form stays usable while copying runs.
        frmKopiereDateien.Show()

    End Sub

    ''' <summary>
    ''' Asks once per selected computer which drive to open, then opens that drive's administrative
    ''' share in Explorer.
    ''' </summary>
    Private Sub ClickRemoteExplorerLaufwerk()
        Dim Computer As cComputer
        Dim Laufwerk As String

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value

                Dim laufdienste = New frmLaufwerksAuswahl(Computer.Name)
                ' An empty result means the dialog produced no drive, and that computer is
                ' skipped. A result of "D" for PC01 opens \\PC01\D$.
                Laufwerk = laufdienste.showDialogMitErgebnis

                If Laufwerk <> "" Then
                    AufrufProgrammInSystemVerzeichnis("explorer.exe", "\\" + Computer.Name + "\" + Laufwerk + "$", eProgrommAufruf.WindowsVereichnis)
                End If

            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens computer management modally. The grid's status colours and icons are reformatted only
    ''' after the dialog closes, so changes made in it show up in the grid.
    ''' </summary>
    Private Sub ClickAppComputerverwalten()

        frmComputerVerwaltung.ShowDialog()
        FormatiereDataGridSpalteStausFarbeUndIcon(True)

    End Sub

    ''' <summary>
    ''' Same as the folder copy, but in file mode. The list of selected computer names is handed
    ''' over before the form is shown.
    ''' </summary>
    Private Sub ClickDateienKopieren()
        Dim frmKopiereDateien As New frmOrdnerKopieren

        frmKopiereDateien.OrdnerOderDatei = frmOrdnerKopieren.eArt.Datei

        'Die ausgewahlten Computercz werden ans Kopierformular weitergegeben
        frmKopiereDateien.lstComputer.Items.Clear()
        For Each zeile As DataGridViewRow In dataG1.SelectedRows
            Dim Computer As cComputer
            Computer = zeile.Cells("Computer").Value
            frmKopiereDateien.lstComputer.Items.Add(Computer.Name)
        Next

        frmKopiereDateien.Show()

    End Sub

    ''' <summary>
    ''' Opens a ping window for the first selected computer only. Exit For stops after one row even
    ''' when several are selected.
    ''' </summary>
    Private Sub ClickPing()
        Dim frmPing As New frmPing

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Dim Computer As cComputer
                Computer = zeile.Cells("Computer").Value
                frmPing.Computer = Computer.Name
                frmPing.Show()
                Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the Services snap-in once per selected computer, targeting each machine through the
    ''' /computer: switch.
    ''' </summary>
    Private Sub ClickDienste()
        Dim Computer As cComputer

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", vbExclamation, gtxtÜberschriftMsgBox)
        Else
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                Computer = zeile.Cells("Computer").Value
                AufrufProgrammInSystemVerzeichnis("mmc.exe", "services.msc /computer:" + Computer.Name, eProgrommAufruf.System32)
            Next

        End If
    End Sub

#Region "Durchsuchen"
    ''' <summary>
    ''' Runs on a worker thread. e.Argument is a cReportErstellen that picks the report type, the
    ''' computer list and whether cached database data may be used. Each branch fills pcReportListe
    ''' and returns the report type in e.Result for the completion handler.
    ''' </summary>
    Private Sub BackgroundWorkerReport_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgWorkerReport.DoWork
        'Entstehtscheidung ob f- oder else-Anweisung : Anwender möchten Daten aus Datenbank haben oder ob er sie live abrufen.

        Dim Berichtserstellung As cReportErstellen

        Berichtserstellung = e.Argument

        ' Reused for every computer in the loop. Each live query replaces the instance.
        Dim Hardware As New cHardwareInfo
        Dim Betriebssystem As New cBetriebssystemInfo

        ' Hardware report: the database tables are loaded once up front, so the existence checks
        ' inside the loop are in-memory DataTable.Select filters rather than separate queries.
        If Berichtserstellung.Berichtsart = EBerichtsart.Hardware Then
            Dim varDatenbankhalt As Boolean
            Dim varDatenbankDatum As Date

            'Sammle die Daten aus der Datenbank und schreibe in eine Tabelle
            Dim dtHardware As New DataTable
            Dim dtBildschirme As New DataTable
            Dim dtHDD As New DataTable

            'Der Handler nimmt die Daten aus der Datenbank und steckt sie in Ergbnistabellen. Der andere Handler fragt die Datenbank ab
            'ob der aktuller Computer noch in der Datenbank vorhanden ist
            QUAMERELDatenbank.mDatenbank.FrageInDatenbankNachHardware(dtHardware, dtBildschirme, dtHDD)

            'Hier beginnt der Report
            pcReportListe.Clear()

            Dim index As Integer
            index = 0

            For Each Computer As String In Berichtserstellung.ComputerListe   'GehtAlle Computer aus der Liste Durch

                'Den Status des Reports im Statusbar anzeigen
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                Try
                    ' Progress is the share of computers already processed, rounded. At index 3 of
                    ' 8 computers, 37.5 rounds to 38 (Math.Round rounds to even). BeginInvoke
                    ' marshals the update to the UI thread, and failures are ignored so they
                    ' cannot stop the report.
                    StatusStrip1.BeginInvoke(a1, {"Berichtsstatus " & Math.Round((index / Berichtserstellung.ComputerListe.Count) * 100, 0) & "% :Ermittle Hardware von " & Computer})
                Catch ex As Exception

                End Try

                ' Live mode: every computer is queried again, and the database row is updated if
                ' one exists or inserted otherwise.
                If Berichtserstellung.Datenbak = False Then
                    Try

                        Dim c As cComputer
                        ' Looks up the cComputer by name in the global list. If there is no match,
                        ' Find returns Nothing, c.Name throws, and the empty Catch skips the
                        ' computer.
                        c = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(o As cComputer) o.Name = Computer)

                        Hardware = meinManagement.ErmittleHardware(c.Name)

                        ' A missing result is turned into an exception so that the database write
                        ' below is skipped for this computer.
                        If Hardware Is Nothing Then Throw New ArgumentException("HardwareKannNichtErmitteltwerden")
                        c.Hardware = Hardware

                        ' Single quotes in the name are doubled so the DataTable.Select filter
                        ' expression stays valid, for example O'Neil becomes 'O''Neil'.
                        If dtHardware.Select("Computername = '" & Replace(Computer, "'", "''") & "'").Length > 0 Then
                            QUAMERELDatenbank.mDatenbank.UpdateHardwareInDatenbank(c)
                        Else
                            QUAMERELDatenbank.mDatenbank.SchreibeHardwareInDatenbank(c)
                        End If

                    Catch
                    End Try


                Else
                    'Frage die Datenbank ob der Computer bereits vorhanden ist.

                    'Prfüfen ob Computer in Datenbank existiert:
                    Try
                        Dim res() As DataRow
                        ' Cached mode: finds the computer's row in the preloaded table and
                        ' remembers whether it exists and when it was recorded.
                        res = dtHardware.Select("Computername = '" & Replace(Computer, "'", "''") & "'")
                        If res.Length = 0 Then
                            varDatenbankhalt = False

                        Else
                            varDatenbankhalt = True
                            varDatenbankDatum = res(0).Item("Datum")

                        End If

                    Catch
                        varDatenbankhalt = False
                    End Try

                    'Prüfe ob Computer älter als....

                    If ((Berichtserstellung.sofernNichtÄlterAls = False) And (varDatenbankhalt = True) Or (varDatenbankDatum > Berichtserstellung.bis) And (varDatenbankhalt = True)) Then
                    Else
                        Try

                            Dim c As cComputer
                            c = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(o As cComputer) o.Name = Computer)

                            Hardware = meinManagement.ErmittleHardware(c.Name)

                            If Hardware Is Nothing Then Throw New ArgumentException("HardwareKannNichtErmitteltwerden")
                            c.Hardware = Hardware

                            If varDatenbankhalt = True Then
                                QUAMERELDatenbank.mDatenbank.UpdateHardwareInDatenbank(c)
                            Else
                                QUAMERELDatenbank.mDatenbank.SchreibeHardwareInDatenbank(c)
                            End If

                        Catch
                        End Try

                    End If
                End If

                ' Each computer is added to the report list, including those whose query failed in
                ' one of the empty Catch blocks.
                pcReportListe.Add(Computer)
                index = index + 1
            Next

            'Den Status des Reports im Statusbar anzeigen
            Try
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                StatusStrip1.BeginInvoke(a1, {"Bericht erstellt"})
            Catch ex As Exception

            End Try


            ' Handed to RunWorkerCompleted as e.Result, so the completion handler knows which
            ' report to show.
            e.Result = Berichtserstellung.Berichtsart
        ElseIf Berichtserstellung.Berichtsart = EBerichtsart.Version Then
            Dim varDatenbankhalt As Boolean
            Dim varDatenbankDatum As Date

            'Sammle die Daten aus der Datenbank und schreibe in eine Tabelle
            Dim dtBetriebssystemDB As New DataTable

            'Der Handler nimmt die Daten aus der Datenbank und steckt sie in Ergbnistabellen. Der andere Handler fragt die Datenbank ab
            'ob der aktuller Computer noch in der Datenbank vorhanden ist
            QUAMERELDatenbank.mDatenbank.FrageInDatenbankNachBetriebssystem(dtBetriebssystemDB)

            'Hier beginnt der Report
            pcReportListe.Clear()

            Dim index As Integer
            index = 0

            For Each Computer As String In Berichtserstellung.ComputerListe   'GehtAlle Computer aus der Liste Durch

                ' Reset for every computer, so one machine's OS name never carries over to the
                ' next. If nothing could be found, it stays empty and the computer is left out.
                Dim KlartextName As String = ""
                'Den Status des Reports im Statusbar anzeigen
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                Try
                    StatusStrip1.BeginInvoke(a1, {"Berichtsstatus " & Math.Round((index / Berichtserstellung.ComputerListe.Count) * 100, 0) & "% :Ermittle Betriebssystem Version von " & Computer})
                Catch ex As Exception

                End Try

                If Berichtserstellung.Datenbak = False Then
                    Try
                        Dim c As cComputer
                        c = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(o As cComputer) o.Name = Computer)

                        Betriebssystem = meinManagement.ErmittleBetriebssystem(c.Name)
                        If Betriebssystem Is Nothing Then Throw New ArgumentException("betriebssystemKannNichtErmitteltwerden")
                        c.Betriebssystem = Betriebssystem
                        KlartextName = Betriebssystem.KlartextName

                        If dtBetriebssystemDB.Select("Computername = '" & Replace(Computer, "'", "''") & "'").Length > 0 Then
                            QUAMERELDatenbank.mDatenbank.UpdateBetriebssystemInDB(c.Name, Betriebssystem)
                        Else
                            QUAMERELDatenbank.mDatenbank.SchreibeBetriebssystemInDB(c.Name, Betriebssystem)
                        End If

                    Catch ex As Exception

                    End Try

                Else
                    'Frage die Datenbank ob der Computer bereits vorhanden ist.

                    'Prfüfen ob Computer in Datenbank existiert:
                    Try
                        Dim res() As DataRow
                        res = dtBetriebssystemDB.Select("Computername = '" & Replace(Computer, "'", "''") & "'")
                        If res.Length = 0 Then
                            varDatenbankhalt = False

                        Else
                            varDatenbankhalt = True
                            varDatenbankDatum = res(0).Item("Datum")
                            ' In cached mode the display name comes straight from the stored row,
                            ' so a computer whose data is kept still has a name to test.
                            KlartextName = res(0).Item("KlartextName")
                        End If

                    Catch
                        varDatenbankhalt = False
                    End Try

                    'Prüfe ob Computer älter als....

                    If ((Berichtserstellung.sofernNichtÄlterAls = False) And (varDatenbankhalt = True) Or (varDatenbankDatum > Berichtserstellung.bis) And (varDatenbankhalt = True)) Then
                    Else
                        Try
                            Dim c As cComputer
                            c = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(o As cComputer) o.Name = Computer)

                            Betriebssystem = meinManagement.ErmittleBetriebssystem(c.Name)
                            If Betriebssystem Is Nothing Then Throw New ArgumentException("BetriebssystemKannNichtErmitteltwerden")
                            c.Betriebssystem = Betriebssystem
                            KlartextName = Betriebssystem.KlartextName

                            If varDatenbankhalt = True Then
                                QUAMERELDatenbank.mDatenbank.UpdateBetriebssystemInDB(c.Name, Betriebssystem)
                            Else
                                QUAMERELDatenbank.mDatenbank.SchreibeBetriebssystemInDB(c.Name, Betriebssystem)
                            End If
                        Catch
                        End Try

                    End If

                End If

                'Prüfe ob BS unter Windows 10 läuft..
                'Win10 und höher
                If KlartextName.Contains("Windows 10") Then
                    pcReportListe.Add(Computer)
                End If

                ' The index advances for every computer, not just the listed ones, so the progress
                ' percentage still covers the whole list.
                index = index + 1
            Next

            'Den Status des Reports im Statusbar anzeigen
            Try
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                StatusStrip1.BeginInvoke(a1, {"Bericht erstellt"})
            Catch ex As Exception

            End Try
            e.Result = Berichtserstellung.Berichtsart

        ElseIf Berichtserstellung.Berichtsart = EBerichtsart.Software Then
            'Handelt es sich um Software != Office Berichte
            'Es wird nur die Installierte Version gelesen.
            'Bei viele Software ist auch die Version wichtig, deshalb gibt es gesonderte Software Berichte

            Dim varDatenbankhalt As Boolean
            Dim varDatenbankDatum As Date

            'Hier beginnt der Report
            pcReportListe.Clear()

            Dim index As Integer
            index = 0

            For Each Computer As String In Berichtserstellung.ComputerListe   'GehtAlle Computer aus der Liste Durch

                'Den Status des Reports im Statusbar anzeigen
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                Try
                    StatusStrip1.BeginInvoke(a1, {"Berichtsstatus " & Math.Round((index / Berichtserstellung.ComputerListe.Count) * 100, 0) & "% :Ermittle Software von " & Computer})
                Catch ex As Exception

                End Try


                If Berichtserstellung.Datenbak = False Then
                    Try
                        ' The global setting picks whether installed software is read from the
                        ' remote registry or through WMI.
                        If MeineKlassenUNDGloableVariablen.gSoftwareErmittlungsMethode = eSoftwareErmittlungsMethode.Registry Then

                            frmSoftware.ErmittleInstallierteSoftware(Computer)

                        Else

                            frmSoftware.ErmittleSoftwareÜberWMI(Computer)
                        End If

                    Catch
                    End Try
                Else
                    Try
                        ' A thrown exception here is taken to mean that the database has no
                        ' software data for this computer.
                        varDatenbankDatum = QUAMERELDatenbank.mDatenbank.FrageInDatenbankNachSoftwareDatum(Computer)
                        varDatenbankhalt = True
                    Catch
                        varDatenbankhalt = False
                    End Try

                    'Prüfe ob Computer älter als....

                    If ((Berichtserstellung.sofernNichtÄlterAls = False) And (varDatenbankhalt = True) Or (varDatenbankDatum > Berichtserstellung.bis) And (varDatenbankhalt = True)) Then
                    Else
                        Try
                            If MeineKlassenUNDGloableVariablen.gSoftwareErmittlungsMethode = eSoftwareErmittlungsMethode.Registry Then
                                frmSoftware.ErmittleInstallierteSoftware(Computer)
                            Else
                                frmSoftware.ErmittleSoftwareÜberWMI(Computer)
                            End If

                        Catch
                        End Try
                    End If

                End If
                ' Added whether or not the software query succeeded, since the errors above are
                ' caught silently.
                pcReportListe.Add(Computer)
                index = index + 1
            Next

            'Den Status des Reports im Statusbar anzeigen
            Try
                Dim a1 As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                StatusStrip1.BeginInvoke(a1, {"Bericht erstellt"})
            Catch ex As Exception

            End Try

            ' After the status message, every computer in ComputerListe is appended to
            ' pcReportListe once more.
            For Each a As String In Berichtserstellung.ComputerListe
                pcReportListe.Add(a)
            Next

            ' As in the other branches, the report type goes to the completion handler through
            ' e.Result.
            e.Result = Berichtserstellung.Berichtsart
        End If

    End Sub

#End Region

End Class
