' Runs as a console tool that shuts down, wakes, or wakes and then updates a list of computers
' read from a semicolon-separated text file, after checking a licence key and loading settings
' from the registry. Main parses the switches, fills ImeineComputer from the file and branches on
' the chosen action. Shutdown spreads the names round-robin over up to twenty BackgroundWorkers,
' whose completion handlers merge their results into the shared gesammelteMeldung under a lock
' while Main polls until none is busy. Wake and update run one computer at a time on the main
' thread and add to the same collector. Each path ends by writing one summary line per outcome to
' zeitplanLog.txt.
Imports System.Threading
Imports QUAMERELDatenbank.mDatenbank
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports SytaVex.meinManagement
Imports SytaVex.MeineKlassenUNDGloableVariablen

Imports System.ComponentModel

Module MStart

    ''' <summary>
    ''' Pool of 21 workers (indexes 0 to 20); Main creates each one and wires it to the DoWork and
    ''' RunWorkerCompleted handlers below before any is started.
    ''' </summary>
    Friend BgArrayWorkerShutDownRestart(20) As BackgroundWorker
    ''' <summary>
    ''' Collects comma-terminated computer names for the whole run: the shutdown completion handlers
    ''' and the wake loop both append to it, and Main reads it afterwards to write the summary
    ''' lines.
    ''' </summary>
    Friend gesammelteMeldung As cRückgabeMedlung = New cRückgabeMedlung()
    ''' <summary>
    ''' Guards gesammelteMeldung while completion handlers merge into it; a console process has no
    ''' synchronization context, so those handlers can run on thread-pool threads at the same time.
    ''' </summary>
    Private ReadOnly gesammelteMeldungSperre As New Object()
    ''' <summary>
    ''' Set by the /verbose switch; when true, per-worker and summary results are also echoed to the
    ''' console.
    ''' </summary>
    Friend verbose As Boolean = False

    ''' <summary>
    ''' Elapsed fires every 2000 ms and repeats because AutoReset is set in Main; the handler only
    ''' prints a dot, so it acts as a progress indicator while an action runs.
    ''' </summary>
    Friend WithEvents meinTimer As Timers.Timer = New Timers.Timer()

    Public Sub Main()

        ' -1 matches none of the handled actions, so if no action switch is given, the run falls
        ' through to the "no action" branch after the list file has been loaded and logged.
        Dim aktion As eZeitAktion = -1
        Dim Textfile As String = ""
        Dim args() As String
        Dim UebergabeParamter As String = ""
        ' Element 0 is the program path, so the loop below starts at index 1.
        args = System.Environment.GetCommandLineArgs()

        meinTimer.AutoReset = True
        meinTimer.Interval = 2000
        AddHandler meinTimer.Elapsed, AddressOf tick

        For i = 1 To args.Length - 1

            ' Switches are compared in lower case. Any argument that is not a known switch is
            ' taken as the list file name, so if several are given, the last one wins.
            Select Case args(i).ToLower()
                Case "/?", "/info", "/help"
                    Console.WriteLine("Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & vbCrLf & "(C) Max Mustermann")
                    End
                Case "/shutdown"
                    aktion = eZeitAktion.Shutdown
                Case "/wakeup"
                    aktion = eZeitAktion.WakeUp
                Case "/update"
                    aktion = eZeitAktion.Update

                Case "/verbose", "Verbose"
                    verbose = True
                Case Else
                    ' The file name is stored lower-cased and is later resolved relative to the
                    ' common application data folder.
                    UebergabeParamter = args(i).ToLower()
            End Select
        Next

        gLizenzKey = LeseLokalenKeyHKLM(gRegistryPfad, "Lizenz")
        ' An empty result from chkLizenz is treated as "no licence"; End stops the process before
        ' any worker is created or any computer is contacted.
        If chkLizenz(gLizenzKey) = "" Then
            Console.WriteLine("Keine Lizenz vorhanden - Programm wird beendet")
            SchreibeLogDatei("Eigenständiges Start/Shutdown Tool nicht lizenziert", ELogÜberschrift.Fehler)
            End
        End If

        ' Passed to MatcheMACundComputer in the wake and update path.
        gMACAddressFilter = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "MACAddressFilter")

        '0. Lese Variablen aus Registry

        Dim lZeitKonstanteFuerShutdownZeitplan As String = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "ZeitKonstanteFuerShutdownZeitplan")

        ' A non-numeric value falls back to 60. A numeric value above zero is used as it is. A
        ' numeric value of zero or below leaves the global unchanged. Examples: "90" gives 90,
        ' "abc" gives 60, "0" keeps whatever the global already held.
        If IsNumeric(lZeitKonstanteFuerShutdownZeitplan) = True Then
            If CInt(lZeitKonstanteFuerShutdownZeitplan) > 0 Then
                gZeitKonstanteFuerShutdownZeitplan = CInt(lZeitKonstanteFuerShutdownZeitplan)
            End If
        Else
            gZeitKonstanteFuerShutdownZeitplan = 60
        End If

        Dim lWarteZeitNachStartBisUpadteZeitplan As String = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "WarteZeitNachStartBisUpadteZeitplan")

        ' Same rule with a fallback of 120. The value is in seconds and is used only in the update
        ' path, as the pause between waking the computers and updating them.
        If IsNumeric(lWarteZeitNachStartBisUpadteZeitplan) = True Then
            If CInt(lWarteZeitNachStartBisUpadteZeitplan) > 0 Then
                gWarteZeitNachStartBisUpadteZeitplan = CInt(lWarteZeitNachStartBisUpadteZeitplan)
            End If
        Else
            gWarteZeitNachStartBisUpadteZeitplan = 120
        End If


        Dim lLogLevel As String = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "LogLevel")

        ' The log level is changed only when the registry value is numeric; otherwise the global
        ' keeps its existing value.
        If IsNumeric(lLogLevel) = True Then
            gLogLevel = CInt(lLogLevel)
        End If


        ' Every worker gets the same two handlers. The shutdown path tells the jobs apart only
        ' through the parameter object passed to RunWorkerAsync.
        For i = 0 To 20
            BgArrayWorkerShutDownRestart(i) = New BackgroundWorker
            AddHandler BgArrayWorkerShutDownRestart(i).DoWork, AddressOf BgWorkerShutdownRestart_DoWork
            AddHandler BgArrayWorkerShutDownRestart(i).RunWorkerCompleted, AddressOf BgWorkerShutdownRestart_RunWorkerCompleted
        Next

        ' Without a list file name, only a console message is written; no action runs and nothing
        ' is logged.
        If UebergabeParamter <> "" Then
            ' The list file lives in a fixed subfolder of the machine-wide application data
            ' folder; the argument is appended as it stands, so it may also carry a relative
            ' subpath.
            Dim listenDatei As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & UebergabeParamter
            ' LeseTextFile fills Textfile by reference and reports success or the failure kind
            ' through its return value; only AllesOK continues.
            Dim ergebnis As eLeseTextFileErgebnis = LeseTextFile(listenDatei, Textfile)
            Select Case ergebnis
                Case eLeseTextFileErgebnis.AllesOK
                    ' This start entry is written before the action is checked, so even a run
                    ' without an action records the file, the computer list and the log level.
                    SchreibeLogDatei("Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & vbCrLf & vbCrLf & _
                                     "Eigenständiges Start/Shutdown Tool gestartet; MAC Filter: " & gMACAddressFilter & vbCrLf &
                                     "Datei: " & UebergabeParamter & " Computer: " & Textfile & "Aktion: " & aktion.ToString() & vbCrLf &
                                     "Loglevel: " & gLogLevel.ToString() & vbCrLf &
                                     "Details finden Sie in zeitplanLog.txt", ELogÜberschrift.Info)


                    If Textfile <> "" Then
                        ' Names are separated by ';' and normalised with Trim and ToUpper, so "
                        ' pc01 ;PC02" yields PC01 and PC02.
                        Dim computer As String() = Split(Textfile, ";")
                        For Each computerName In computer
                            Dim pc As New cComputer
                            pc.Name = computerName.Trim().ToUpper
                            pc.Connection = ""
                            ImeineComputer.Add(pc)
                        Next

                        If aktion = eZeitAktion.Shutdown Then

                            Try

                                ' There is one parameter object per worker. Each carries the
                                ' shutdown time constant, the Shutdown action and the standard
                                ' message, plus its own Computer list filled below.
                                Dim ü(20) As CUebergabeParameterHerunterfahern
                                For r = 0 To 19
                                    ü(r) = New CUebergabeParameterHerunterfahern(gZeitKonstanteFuerShutdownZeitplan) With {.aktion = EComputerAktion.Shutdown, .Meldung = gStandardMelungHerunterfahernZeitplan}
                                Next

                                Dim i As Integer = 0
                                ' Names are dealt round-robin: computer i goes to worker i mod 20.
                                ' With 23 computers, workers 0 to 2 get two names each and workers
                                ' 3 to 19 get one each. With 5 computers, only workers 0 to 4 get
                                ' names.
                                Do While i < ImeineComputer.Count
                                    For q = 0 To 19
                                        If i >= ImeineComputer.Count Then
                                            Exit For
                                        End If
                                        ü(q).Computer.Add(ImeineComputer.Item(i).Name)
                                        i += 1
                                    Next
                                Loop

                                ' Only workers with at least one name are started; the others stay
                                ' idle and are not polled as busy.
                                For q = 0 To 19
                                    If ü(q).Computer.Count > 0 Then
                                        BgArrayWorkerShutDownRestart(q).RunWorkerAsync(ü(q))
                                    End If
                                Next

                                meinTimer.Start()

                                ' Main blocks here, checking every 3 seconds whether any of
                                ' workers 0 to 19 is still busy; results reach gesammelteMeldung
                                ' only through the completion handlers.
                                Dim bgRunning As Boolean = True
                                Do While bgRunning = True
                                    bgRunning = False
                                    For q = 0 To 19
                                        If BgArrayWorkerShutDownRestart(q).IsBusy Then
                                            bgRunning = True
                                            Exit For
                                        End If
                                    Next
                                    Thread.Sleep(3000)
                                Loop

                                ' IsBusy can already read false while a RunWorkerCompleted handler
                                ' is still merging its result, so this short pause gives those
                                ' merges time to land before the totals are read.
                                Thread.Sleep(500)

                                If gesammelteMeldung.MeldungOK <> "" Then

                                    Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                    ' Trim with ',' removes the trailing separator left by the
                                    ' appends, so "PC1,PC2," is logged as "PC1,PC2".
                                    Dim ltext As String = Now & ";Heruntergefahren;" & gesammelteMeldung.MeldungOK.Trim(CChar(","))
                                    speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)

                                    If verbose Then
                                        Console.WriteLine(vbCrLf & "Heruntergefahren: " & gesammelteMeldung.MeldungOK.Trim(CChar(",")))
                                    End If
                                End If

                                If gesammelteMeldung.MeldungProblem <> "" Then

                                    Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                    ' MeldungProblem holds the computers for which both shutdown
                                    ' methods returned less than 1; this line records them as
                                    ' already switched off.
                                    Dim ltext As String = Now & ";Ausgeschaltet, herunterfahren nicht notwendig;" & gesammelteMeldung.MeldungProblem.Trim(CChar(","))
                                    speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)

                                    If verbose Then
                                        Console.WriteLine(vbCrLf & "War ausgeschaltet: " & gesammelteMeldung.MeldungProblem.Trim(CChar(",")))
                                    End If

                                End If

                                meinTimer.Stop()
                                SchreibeLogDatei("Aktion 'Herunterfahren' beendet. Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Info)

                            Catch ex As Exception
                                SchreibeLogDatei("Aktion 'Herunterfahren': " & ex.ToString & vbCrLf & "Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Fehler)
                                meinTimer.Stop()
                            End Try

                        ElseIf aktion = eZeitAktion.WakeUp Or aktion = eZeitAktion.Update Then
                            ' The timer runs for the whole wake or update sequence and is stopped
                            ' at the end of either branch or in the Catch.
                            meinTimer.Start()

                            ' IIf evaluates both branches and returns Object; the result is
                            ' converted to String on assignment. These texts label the summary
                            ' lines written below.
                            Dim account As String = IIf(aktion = eZeitAktion.WakeUp, "Aufgeweckt", "Aufgeweckt für Updates")
                            Dim accountText As String = IIf(aktion = eZeitAktion.WakeUp, "aufgeweckt werden", "aufgeweckt werden um Updates zu installieren")

                            ' A return of -1 is treated as a database connection failure. There is
                            ' one retry after 60 seconds, and a second failure ends Main without
                            ' contacting any computer.
                            Dim v As Integer = MatcheMACundComputer(ImeineComputer, gMACAddressFilter, False)
                            If v = -1 Then
                                Console.WriteLine("Fehler beim Verbinden zur Datenbank, warte 60 Sekunden")
                                Thread.Sleep(60000)

                                v = MatcheMACundComputer(ImeineComputer, gMACAddressFilter, False)
                                If v = -1 Then
                                    Console.WriteLine("Fehler beim Verbinden zur Datenbank, das Programm wird beendet")
                                    SchreibeLogDatei("Verbinden zur Datenbank. Aktion 'Aufwecken' oder 'Update' kann nicht durchgeführt werden. Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Fehler)
                                    Exit Sub
                                End If
                            End If

                            Try
                                For Each pC As cComputer In ImeineComputer

                                    Dim senderRückgabe As String = ""
                                    Dim istDerEineComputer As Boolean = False
                                    Dim weitereIpAdressen As New List(Of System.Net.IPAddress)

                                    ' The domain is re-read from the registry for every computer.
                                    ' An empty value ends Main at once, and no summary is written
                                    ' for computers already handled.
                                    Dim tmpdomäne As Object = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "Domaene")
                                    If tmpdomäne = "" Then
                                        SchreibeLogDatei("Domäne konnte nicht aus Registry geladen werden", ELogÜberschrift.Fehler)
                                        Exit Sub
                                    End If

                                    gdomäne = New cDomaene(tmpdomäne)
                                    ' IdnsSuffix is set from the domain before the address lookup
                                    ' that follows.
                                    IdnsSuffix = gdomäne.PuntkSchreibweise

                                    ' The lookup fills its outputs by reference. NetzwerkInfo is
                                    ' updated only when an address string came back, so an
                                    ' unresolved name keeps its previous network data.
                                    ErmittleEineIPV4Adresse(pC.Name, senderRückgabe, istDerEineComputer, weitereIpAdressen, False)
                                    If senderRückgabe <> String.Empty Then
                                        pC.NetzwerkInfo.IPAdress = senderRückgabe
                                        pC.NetzwerkInfo.MehrAlsEineIPAdresse = istDerEineComputer
                                        pC.NetzwerkInfo.WeitereIPAdressen = weitereIpAdressen
                                    End If

                                    ' Only a return value of 1 counts as woken. Any other value
                                    ' marks the computer as switched off and adds it to the list
                                    ' that is logged as lacking a MAC address.
                                    If wakeUpComupter(pC) = 1 Then
                                        pC.Status = EComputerStatus.Aufgeweckt
                                        gesammelteMeldung.MeldungOK = gesammelteMeldung.MeldungOK & pC.Name & ","
                                    Else
                                        pC.Status = EComputerStatus.Ausgeschaltet
                                        gesammelteMeldung.MeldungProblem = gesammelteMeldung.MeldungProblem & pC.Name & ","
                                    End If

                                Next

                                If gesammelteMeldung.MeldungOK <> "" Then
                                    Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                    Dim ltext As String = Now & ";" & account & ";" & gesammelteMeldung.MeldungOK.Trim(CChar(","))
                                    speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)

                                    If verbose Then
                                        Console.WriteLine(vbCrLf & account & ": " & gesammelteMeldung.MeldungOK.Trim(CChar(",")))
                                    End If
                                End If

                                If gesammelteMeldung.MeldungProblem <> "" Then
                                    Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                    Dim ltext As String = Now & ";Konnten wegen fehlender MAC Adresse nicht " & accountText & ";" & gesammelteMeldung.MeldungProblem.Trim(CChar(","))
                                    speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)

                                    If verbose Then
                                        Console.WriteLine(vbCrLf & "Konnten wegen fehlender MAC Adresse nicht " & accountText & ": " & gesammelteMeldung.MeldungProblem.Trim(CChar(",")))
                                    End If

                                End If

                                ' The plain wake action ends here. The update action continues by
                                ' waiting, preparing the local machine and updating each woken
                                ' computer.
                                If aktion = eZeitAktion.WakeUp Then
                                    SchreibeLogDatei("Aktion 'Aufwecken' beendet. Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Info)
                                    meinTimer.Stop()
                                Else
                                    SchreibeLogDatei("Aktion 'Aufwecken für Updates' beendet.", ELogÜberschrift.Info)
                                    SchreibeLogDatei("Warte " & gWarteZeitNachStartBisUpadteZeitplan & " Sekunden um den Start der Computer sicherzustellen", ELogÜberschrift.Info)
                                    ' The setting is in seconds, so the default of 120 becomes a
                                    ' 120000 ms blocking sleep of the main thread.
                                    Thread.Sleep(1000 * gWarteZeitNachStartBisUpadteZeitplan)

                                    Dim istLokalISpGEbereitet As Boolean = True
                                    ' If the local prerequisites are missing, the code tries to
                                    ' prepare this machine. If that fails, the reason is logged
                                    ' and printed, and every update is skipped, but the closing
                                    ' log entry is still written.
                                    If ÜberprüfeObModulWUnLokalInstallInstalliertIst() = False Then
                                        SchreibeLogDatei("Voraussetzungen für Upadtes sind am lokalen Rechner nicht installiert.", ELogÜberschrift.Info)
                                        If verbose Then
                                            Console.WriteLine(vbCrLf & "Voraussetzungen für Upadtes sind am lokalen Rechner nicht installiert.")
                                        End If
                                        Dim bgra As cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor
                                        bgra = BereiteLokalenPCFürPSWindowsUpadteVor()
                                        If bgra.Erfolg = False Then
                                            SchreibeLogDatei(bgra.RückgabeText, ELogÜberschrift.Fehler)
                                            Console.WriteLine(vbCrLf & bgra.RückgabeText)
                                            istLokalISpGEbereitet = False
                                        End If
                                    End If

                                    If istLokalISpGEbereitet = True Then

                                        Dim sammelUpdateErgebnis As New cUpdateComputerRückgabeMedlung

                                        ' Only computers marked Aufgeweckt in the wake loop are
                                        ' updated. Each UpdateComputer call adds its outcome to
                                        ' sammelUpdateErgebnis, which feeds the five summary lines
                                        ' below.
                                        For Each co As cComputer In ImeineComputer
                                            If co.Status = EComputerStatus.Aufgeweckt Then

                                                UpdateComputer(co.Name, eUpdateTyps.QuelleEinstClient_UpdatesInst_NeustartBeiBedarf, sammelUpdateErgebnis)


                                            End If

                                        Next

                                        If sammelUpdateErgebnis.MeldungOK <> "" Then
                                            Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                            ' The update results are CRLF-separated, so line
                                            ' breaks become commas and the trailing ones are cut:
                                            ' "PC1" CRLF "PC2" CRLF becomes "PC1,PC2".
                                            Dim ltext As String = Now & ";Upgedatet;" & sammelUpdateErgebnis.MeldungOK.Replace(vbCrLf, ",").TrimEnd(CChar(","))
                                            speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)
                                        End If

                                        If sammelUpdateErgebnis.MeldungAusgeschaltet <> "" Then
                                            Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                            Dim ltext As String = Now & ";Nicht gestartet für Updates;" & sammelUpdateErgebnis.MeldungAusgeschaltet.Replace(vbCrLf, ",").TrimEnd(CChar(","))
                                            speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)
                                        End If

                                        If sammelUpdateErgebnis.MeldungProblem <> "" Then
                                            Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                            Dim ltext As String = Now & ";Problem bei Updates;" & sammelUpdateErgebnis.MeldungProblem.Replace(vbCrLf, ",").TrimEnd(CChar(","))
                                            speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)
                                        End If

                                        If sammelUpdateErgebnis.MeldungNochmalsStarten <> "" Then
                                            Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                            Dim ltext As String = Now & ";Problem bei Updates (weitere Start notwendig);" & sammelUpdateErgebnis.MeldungNochmalsStarten.Replace(vbCrLf, ",").TrimEnd(CChar(","))
                                            speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)
                                        End If

                                        If sammelUpdateErgebnis.MeldungUpdateWirdZurZeitDurchgeführt <> "" Then
                                            Dim lpfad As String = LogfilePfad & "\zeitplanLog.txt"
                                            Dim ltext As String = Now & ";Problem bei Updates (Updates nicht abgeschlossen);" & sammelUpdateErgebnis.MeldungUpdateWirdZurZeitDurchgeführt.Replace(vbCrLf, ",").TrimEnd(CChar(","))
                                            speicherTextDatei(lpfad, ltext, ELogÜberschrift.Keine)
                                        End If

                                    End If

                                    SchreibeLogDatei("Aktion 'Update' beendet. Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Info)
                                    meinTimer.Stop()
                                End If

                            Catch ex As Exception
                                SchreibeLogDatei("Aktion 'Aufwecken' oder 'Updates': " & ex.ToString & vbCrLf & "Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Fehler)
                                meinTimer.Stop()
                            End Try

                        Else
                            ' This branch runs when no shutdown, wakeup or update switch was
                            ' given; the list has already been loaded, but nothing is done with
                            ' it.
                            Console.WriteLine("Keine Aktion angegeben. Eigenständiges Start/Shutdown Tool beendet")
                            SchreibeLogDatei("Keine Aktion angegeben", ELogÜberschrift.Warnung)
                            Exit Sub
                        End If


                    Else
                        Console.WriteLine("Keine Computer angegeben")
                        SchreibeLogDatei("Keine Computer angegeben. Eigenständiges Start/Shutdown Tool beendet", ELogÜberschrift.Warnung)
                        Exit Sub
                    End If

                Case Else
                    ' The failure value from LeseTextFile is written into both the console and log
                    ' messages, so the kind of read failure can be seen.
                    Console.WriteLine("Textfile kann nicht geladen werden: " & ergebnis)

                    SchreibeLogDatei("Start/Shutdown Tool gestartet - Textfile kann nicht gelesen werden: '" & listenDatei & "' " & ergebnis, ELogÜberschrift.Fehler)
                    Exit Sub
            End Select
        Else
            Console.WriteLine("Kein Textfile angegeben")
        End If


    End Sub

    ''' <summary>
    ''' Runs on a timer thread every 2 seconds while the timer is started and writes one dot without
    ''' a newline.
    ''' </summary>
    Private Sub tick(sender As Object, e As Timers.ElapsedEventArgs)
        System.Console.Write(".")
    End Sub

    ''' <summary>
    ''' Runs on a worker thread for one parameter object. For each name it first calls
    ''' RestartShutdownLogOFFComputer and falls back to RestartShutdownComputerMethode2 when that
    ''' returns less than 1. The outcome list goes back through e.Result to the completion handler.
    ''' </summary>
    Private Sub BgWorkerShutdownRestart_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim uü As CUebergabeParameterHerunterfahern = CType(e.Argument, CUebergabeParameterHerunterfahern)

        Dim g As Integer

        Dim r As New cRückgabeMedlung
        For Each computer As String In uü.Computer

            Dim h As Integer = RestartShutdownLogOFFComputer(computer, uü.aktion, uü.Zeit, uü.Meldung)
            If h < 1 Then
                g = RestartShutdownComputerMethode2(computer, uü.aktion, uü.Zeit)
            End If

            ' A computer counts as shut down when either method returned 1 or more; otherwise it
            ' is listed as a problem. Both lists are comma-terminated.
            If h >= 1 Or g >= 1 Then
                r.MeldungOK = r.MeldungOK & computer & ","
            Else
                r.MeldungProblem = r.MeldungProblem & computer & ","
            End If
        Next

        ' The result object is the only channel back to Main; the completion handler casts it back
        ' to cRückgabeMedlung.
        e.Result = r

    End Sub

    ''' <summary>
    ''' Merges one worker's lists into the shared gesammelteMeldung. Each field is updated inside
    ''' its own SyncLock so that concurrent handlers do not lose each other's names.
    ''' </summary>
    Private Sub BgWorkerShutdownRestart_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)


        Dim r As cRückgabeMedlung = CType(e.Result, cRückgabeMedlung)

        If r.MeldungOK <> "" Then
            SyncLock gesammelteMeldungSperre
                ' The worker's names are put in front of the collected ones, so the worker that
                ' finishes later appears first: "PC3," merged into "PC1,PC2," gives
                ' "PC3,PC1,PC2,".
                gesammelteMeldung.MeldungOK = r.MeldungOK & gesammelteMeldung.MeldungOK
            End SyncLock
            If verbose Then
                Console.WriteLine(vbCrLf & "Heruntergefahren: " & r.MeldungOK)
            End If
        End If

        If r.MeldungProblem <> "" Then
            SyncLock gesammelteMeldungSperre
                gesammelteMeldung.MeldungProblem = r.MeldungProblem & gesammelteMeldung.MeldungProblem
            End SyncLock
            If verbose Then
                ' Names in this list are printed as unreachable here but are logged later as
                ' already switched off.
                Console.WriteLine(vbCrLf & "Nicht erreichbar: " & r.MeldungProblem)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Holds two comma-separated name lists, one for success and one for problems; it is used both
    ''' per worker and as the run-wide collector.
    ''' </summary>
    Public Class cRückgabeMedlung
        Public Property MeldungOK() As String
        Public Property MeldungProblem() As String

        ''' <summary>
        ''' Both lists start as empty strings, so the appends and the &lt;&gt; "" checks in Main and
        ''' the handlers work without any Nothing checks.
        ''' </summary>
        Public Sub New()
            MeldungOK = ""
            MeldungProblem = ""
        End Sub
    End Class

End Module
