Imports QUAMERELCommon.MKlassen

''' <summary>
''' The program's globals. The start-up (ApplicationEvents.vb) fills them from the registry; each
''' value here is the default that stands when no setting is stored. TJsStartManager loads this
''' module too, so it holds no WPF or form types.
''' </summary>
Public Module MeineKlassenUNDGloableVariablen
    ' Computers, rooms and the ping loop
    Public ImeineComputer As New List(Of cComputer)
    Public IpingListe As New ArrayList
    Public IPingListenZeiger As Integer = 0
    Public INamenRechnerDoppelteIP As New List(Of String)
    Public IZuIgnorierendeComputer As String = ""
    Public ImeineRäume As New CRaeume
    Public IsetupMussgezeigtWerden As Boolean = False
    Public IdnsSuffix As String = ""

    ' Look
    Public gAkzentFarbe As Color = Color.SteelBlue
    Public gLinkFarbe As Color = Color.MediumBlue

    ' Licence
    Public gGesperrteLizenezn As New List(Of String)
    Public gLizenzKey As String = ""
    Public gVersion As eVersion = eVersion.Trail
    Public gMeldungTrail As String = "Diese Funktion ist in der Testversion nicht enthalten."

    ' Settings
    Public gRegistryPfad As String = "Software\VELMENEX Software\TJs Computermanager\10"
    Public gdomäne As New cDomaene("")
    Public gmaxAnzahlDerComputer As Integer = 1000
    Public gMACAddressFilter As String = ""
    Public gMACAdapterFilter As String = ""
    Public gSoftwareErmittlungsMethode As eSoftwareErmittlungsMethode = eSoftwareErmittlungsMethode.Registry
    Public gDoppelKlickAufComputer As eMöglichkeitenDoppelklick = eMöglichkeitenDoppelklick.RemoteDesktopVerbindung
    Public gFilterFürLetzeAnmeldung As String = "DWM-1;DWM-2;DWM-3;DWM-4;DWM-5;DWM-6;DWM-7;UMFD-0;UMFD-1;UMFD-2;UMFD-3;UMFD-4;defaultuser0"
    Public gKeineFrageBeiShutdown As Boolean = False
    Public gKeineWarnungMehrBeiMehrerenIPAdressen As Boolean = False
    Public gZeigeWarnungFürRemoteRMEinschalten As Boolean = True
    Public gZeigeIPv6 As Boolean = False

    ' Timings (milliseconds for the ping timeout, else seconds; days for the hardware age)
    Public gTimeOutFürPing As Integer = 1000
    Public gZeitKonstanteFürPing As Integer = 10
    Public gZeitKonstanteFürMAC As Integer = 60
    Public gZuAlteHardware As Integer = 30
    Public gSchwelleDiskRot As Integer = 10
    Public gSchwellenDiskOrange As Integer = 20
    Public gZeitKonstanteFuerShutdown As Integer = 60
    Public gZeitKonstanteFuerShutdownZeitplan As Integer = 60
    Public gWarteZeitNachStartBisUpadteZeitplan As Integer = 120
    Public gMaximaleBackgroundKopierJobs As Integer = 5

    ' Texts
    Public gStandardMelungHerunterfahern As String = "Der Computer wird vom Administrator heruntergefahren."
    Public gStandardMelungNeustarten As String = "Der Computer wird vom Administrator neu gestartet."
    Public gStandardMelungAbmelden As String = "Sie werden vom Administrator abgemeldet."
    Public gStandardMelungHerunterfahernZeitplan As String = "Der Computer wird nach Zeitplan heruntergefahren."
    Public gtxtHintergrundAktion As String = "Alle Hintergrundaufträge sind belegt. Bitte warten Sie, bis einer fertig ist."
End Module
