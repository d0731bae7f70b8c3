Imports Microsoft.VisualBasic.ApplicationServices
Imports QUAMERELCommon.mCommon
Imports QUAMERELDatenbank.mDatenbank

Namespace My
    ' Für MyApplication sind folgende Ereignisse verfügbar:
    ' Startup: Wird beim Starten der Anwendung noch vor dem Erstellen des Startformulars ausgelöst.
    ' Shutdown: Wird nach dem Schließen aller Anwendungsformulare ausgelöst.
    ' UnhandledException: Wird bei einem Ausnahmefehler ausgelöst.
    ' StartupNextInstance: Wird beim Starten einer Einzelinstanzanwendung ausgelöst, wenn diese bereits aktiv ist.
    ' NetworkAvailabilityChanged: Wird beim Herstellen oder Trennen der Netzwerkverbindung ausgelöst.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs before frmMain is created: log header, settings, rooms and licence, then with a
        ''' domain its computers. A domain that the directory does not know leaves the setup to
        ''' frmMain. Holds no WPF, so it runs under Mono too.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
            BereinigeTextDatei(LogFileDateiNameMitPfad, 10000)
            SchreibeLogDatei("", ELogÜberschrift.AnzeigeVersionskopf)

            LeseEinstellungen()
            LeseRäume()
            SchreibeLogDatei("Einstellungen gelesen. Version: " & gVersion.ToString & ", Domäne: '" & gdomäne.PuntkSchreibweise & "'", ELogÜberschrift.Info)

            If Not IsetupMussgezeigtWerden Then
                If meinManagement.findeAlleComputerInDomäne(gdomäne.PuntkSchreibweise, True) = -1 Then
                    IsetupMussgezeigtWerden = True
                Else
                    LeseDNSundDatenbank()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Completes the computers found in the domain: IPv4 addresses from the DNS server, then
        ''' the database schema and the MAC, operating system and hardware stored there. frmSetup
        ''' calls it too.
        ''' </summary>
        Friend Sub LeseDNSundDatenbank()
            meinManagement.FrageDNSServerNachSämtlichenV4ARecords(meinManagement.ErmittleDNSServerIP())
            OLE_ErweitereDatenbankSchemaVxx()
            MatcheMACundComputer(ImeineComputer, gMACAddressFilter, True)
            MatcheBetriebssystemUndComputer(ImeineComputer)
            MatcheHardwareUndComputer(ImeineComputer)
        End Sub
    End Class
End Namespace
