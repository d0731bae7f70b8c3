' Main window of a computer-management tool. On load it routes each command of the hosted ribbon
' menu to a handler on this form, then applies colours, sizes the ribbon and fills the room list
' and computer grid, all inside one layout suspension. It then builds two pools of 21 background
' workers, one for shutdown/restart and one for waking computers, logs the start, and may show a
' setup dialog. Finally it starts IP and MAC address lookups plus a refresh timer, and can warn
' once about computers that have several DNS addresses.
Option Strict On
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports QUAMERELCommon
Imports QUAMERELCommon.mCommon
Imports QUAMERELCommon.MKlassen
Imports SytaVex.MeineKlassenUNDGloableVariablen

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variablendefinition"
    ''' <summary>
    ''' Array bound 50 gives 51 thread slots, indices 0 to 50.
    ''' </summary>
    Public PingThreads(50) As Thread
    Public pcReportListe As New ArrayList


    ''' <summary>
    ''' Each of the two worker arrays holds 21 workers (indices 0 to 20). Form1_Load fills every
    ''' slot and attaches the same DoWork and completion handlers to all of them.
    ''' </summary>
    Friend BgArrayWorkerShutDownRestart(20) As System.ComponentModel.BackgroundWorker
    Friend BgArrayWorkerAufwecken(20) As System.ComponentModel.BackgroundWorker

    Private ComputerTabelle As New DataTable

    Private AnzeigeÄndernungRichtextBoxGesperrt As Boolean = False

    ''' <summary>
    ''' Win32 edit-control message numbers named by these constants, for use with the SendMessage
    ''' imports below.
    ''' </summary>
    Private Const EM_GETLINECOUNT As Integer = 186
    Private Const EM_FMTLINES As Integer = 200

    ''' <summary>
    ''' Binds the ANSI SendMessage entry point; the window handle is taken as Integer and lParam as
    ''' Object.
    ''' </summary>
    <Runtime.InteropServices.DllImportAttribute("user32.dll", EntryPoint:="SendMessageA", ExactSpelling:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Private Shared Function SendMessage1(ByVal hwnd As Integer, ByVal wMsg As Integer,
       ByVal wParam As Integer, ByVal lParam As Object) As Integer
    End Function

    ''' <summary>
    ''' Second binding of SendMessage, to the wide entry point, with an IntPtr handle and an Integer
    ''' lParam.
    ''' </summary>
    <Runtime.InteropServices.DllImportAttribute("user32.dll", EntryPoint:="SendMessageW", ExactSpelling:=True, CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Private Shared Function SendMessage2(ByVal hWnd As IntPtr, ByVal wMsg As Integer,
       ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function


#End Region

    Private components As System.ComponentModel.IContainer

    Friend CtlMenue1 As ctlMenue

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every subscription casts ElemHostMenue.Child to ctlMenue, so loading fails with an
        ' InvalidCastException if the host holds any other control. Handlers are attached before
        ' the rest of the setup, so the menu is wired even while later steps are still running.
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAufwecken, AddressOf ClickAufwecken
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAusschalten, AddressOf ClickAusschalten
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickRestart, AddressOf ClickRestart
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickErweitertHerunter, AddressOf ClickErweitertHerunter
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickNeustartenundAnmelden, AddressOf ClickNeustartenundAnmelden
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickErweitertNeuStarten, AddressOf ClickErweitertNeuStarten
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAbmelden, AddressOf ClickAbmelden
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickWerIstAngemeldet, AddressOf ClickWerIstAngemeldet
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickHardwareRechner, AddressOf ClickHardwareRechner
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickSoftwareRechner, AddressOf ClickSoftwareRechner
        ' These three report commands share ClickBericht and differ only in the report type
        ' passed. Each lambda is a new delegate, so a later RemoveHandler cannot detach these
        ' subscriptions.
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickHardwareBericht, Sub() ClickBericht(EBerichtsart.Hardware)
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickSoftwareBericht, Sub() ClickBericht(EBerichtsart.Software)
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickVersionsBericht, Sub() ClickBericht(EBerichtsart.Version)
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickLetzterStartComputer, AddressOf ClickLetzterStartComputer
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickRemoteDesktop, AddressOf ClickRemoteDesktop
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickRemoteExplorer, AddressOf ClickRemoteExplorer
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickRemoteExplorerLaufwerk, AddressOf ClickRemoteExplorerLaufwerk
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickPing, AddressOf ClickPing
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickDienste, AddressOf ClickDienste
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickEreignisanzeige, AddressOf ClickEreignisAnzeige
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickFehler, AddressOf ClickFehler
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickTaskmanager, AddressOf ClickTaskmanager
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickUnterstuetzung, AddressOf ClickUnterstuetzung
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickComputerverwaltung, AddressOf ClickComputerverwaltung
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickSoftwareInstallieren, AddressOf ClickSoftwareinstallieren
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickOrdnerKopieren, AddressOf ClickOrdnerKopieren
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickDateienKopieren, AddressOf ClickDateienKopieren
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickProfileLoeschen, AddressOf ClickProfileLoeschen
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickZeitplanBearbeiten, AddressOf ClickZeitplanBearbeiten
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickNeuerZeitplan, AddressOf ClickneuerZeitplan
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickProfileAnzeigen, AddressOf ClickProfileAnzeigen
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickZeitplanLog, AddressOf ClickZeitplanLog
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickPowershell, AddressOf ClickPowershell
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickKennwort, AddressOf ClickKennwort
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAnlegen, AddressOf ClickAnlegen
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickUpdate, AddressOf ClickUpdate
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAlleProfileLoeschen, AddressOf ClickAlleProfileLoeschen
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickLetzteAnmeldung, AddressOf ClickLetzteAnmeldung
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickDefaultProfilVerkleinern, AddressOf ClickDefaultProfilVerkleinern
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAnmeldeSnapShot, AddressOf ClickAnmeldeSnapShot
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickHilfe, AddressOf ClickHilfe
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppRaumeVerwalten, AddressOf ClickRaumeVerwalten
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppEinstellungen, AddressOf ClickAppEinstellungen
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppComputerverwalten, AddressOf ClickAppComputerverwalten
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppStatistik, AddressOf ClickAppStatistik
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppDatenbankReset, AddressOf ClickAppDatenbankReset
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppNeuerLizenzKey, AddressOf ClickAppNeuerLizenzKey
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppInfo, AddressOf ClickAppInfo
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppLogDatei, AddressOf ClickAppLogDatei
        AddHandler CType(ElemHostMenue.Child, ctlMenue).ClickAppUpdates, AddressOf ClickAppUpdates
        ' Layout is suspended until ResumeLayout below, so colour, ribbon, list, grid and splitter
        ' changes produce one layout pass instead of one per change.
        Me.SuspendLayout()

        SetzeFormFarben(MeineKlassenUNDGloableVariablen.gAkzentFarbe, MeineKlassenUNDGloableVariablen.gLinkFarbe)


        ' Stretches the ribbon to the current client width.
        CType(ElemHostMenue.Child, ctlMenue).MeinRibbon.Width = Me.ClientSize.Width 'Breite des Ribbon App-Bars auf die Form-Größe festlegen

        CtlMenue1.KorregiereAnzeigeFehlerMenueBand()

        CtlMenue1.NichtsAusgewählt()

        schalteCommandButtonsEinAus(True)

        ' Room objects are added as list items in the order of the global room collection, so the
        ' list shows each object's string form.
        For Each Raum In MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume

            lstRäume.Items.Add(Raum)

        Next

        FügeComputerZuDatagrid()

        ' Puts the splitter at 44% of the container width; for example, a width of 1000 gives 440.
        ' CInt rounds fractional results.
        SplitContainerLinksRechts.SplitterDistance = CInt(SplitContainerLinksRechts.Width * 0.44)

        Me.ResumeLayout()

        ' Both pools are built after the layout is resumed. Each worker gets its own instance but
        ' shares the handlers, so the DoWork handlers must tell jobs apart by their arguments.
        For k = 0 To 20
            BgArrayWorkerShutDownRestart(k) = New System.ComponentModel.BackgroundWorker
            AddHandler BgArrayWorkerShutDownRestart(k).DoWork, AddressOf BgWorkerShutdownRestart_DoWork
            AddHandler BgArrayWorkerShutDownRestart(k).RunWorkerCompleted, AddressOf BgWorkerShutdownRestart_RunWorkerCompleted
        Next k
        For k = 0 To 20
            BgArrayWorkerAufwecken(k) = New System.ComponentModel.BackgroundWorker
            AddHandler BgArrayWorkerAufwecken(k).DoWork, AddressOf BgArrayWorkerAufwecken_DoWork
            AddHandler BgArrayWorkerAufwecken(k).RunWorkerCompleted, AddressOf BgArrayWorkerAufwecken_RunWorkerCompleted
        Next k

        ' Records the start and the active log level at Info level.
        SchreibeLogDatei("Computermanager gestartet. LogLevel: " & MKlassen.gLogLevel.ToString, mCommon.ELogÜberschrift.Info)

        ' CurrentAutoScaleDimensions reflects the display scaling in use, which helps when reading
        ' layout problems in the log.
        SchreibeLogDatei("Auflösung: " & Me.CurrentAutoScaleDimensions.ToString,
                         mCommon.ELogÜberschrift.Info)

        ' If setup is required, the setup dialog runs modally and the flag is checked again
        ' afterwards. If it is still set, the user is told a valid domain is needed and End stops
        ' the process at once, with no further code in this handler running.
        If MeineKlassenUNDGloableVariablen.IsetupMussgezeigtWerden Then
            My.Forms.frmSetup.ShowDialog()

            If MeineKlassenUNDGloableVariablen.IsetupMussgezeigtWerden Then
                MsgBox("Für den Computermanager ist eine gültige Domäne nötig" _
                       & vbCrLf & "Das Programm wird beendet", MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
                End
            End If
        End If

        'IP-Adressen ermitteln
        BGWorkerIPAdresse.RunWorkerAsync(False)
        ' The MAC lookup starts right after the IP lookup, which is run with False as its
        ' argument. Both run in the background, and the timer then repeats the IP lookup
        ' periodically.
        BGWorkerMACAddress.RunWorkerAsync()
        tmrFuerNeuelichesIPAdressenErmitteln.Start()


        ' The list of names with duplicate IPs is read at this moment, while the workers started
        ' above are still running. And evaluates both sides. A warning appears only for more than
        ' 3 names: 3 affected computers show nothing, 4 show it.
        If Not MeineKlassenUNDGloableVariablen.gKeineWarnungMehrBeiMehrerenIPAdressen And MeineKlassenUNDGloableVariablen.INamenRechnerDoppelteIP.Count > 3 Then
            Dim Meldung As String = "Achtung es wurden zu mehr als 3 Rechnern am DNS-Server mehrere IP-Adressen gefunden." & vbNewLine


            Meldung &= "Betroffene Rechner: " & vbNewLine

            ' Builds one line per affected computer name beneath the header text.
            For Each Computer As String In MeineKlassenUNDGloableVariablen.INamenRechnerDoppelteIP
                Meldung &= Computer & vbNewLine
            Next
            Meldung &= vbNewLine &
                "Sollten diese Rechner nur eine Netzwerkkarte haben, so könnte dies auf einen Fehler am DNS-Server deuten." & vbNewLine
            Meldung &= "Aktivieren Sie am DNS-Server den automatischen Aufräumvorgang"

            Dim frmM As New frmMeldungAnzeigenMitAbhaklen(MKlassen.gtxtÜberschriftMsgBox, "Ermitteln von IP-Adressen", Meldung, frmMeldungAnzeigenMitAbhaklen.eWarnbild.Warnung, False, True)
            ' A Yes result turns the warning off for this session and stores the flag in HKCU
            ' under the Settings subkey of gRegistryPfad as its string form ("True"), so later
            ' starts skip it.
            If frmM.ShowDialog = DialogResult.Yes Then
                MeineKlassenUNDGloableVariablen.gKeineWarnungMehrBeiMehrerenIPAdressen = True
                mCommon.SchreibeLokalenKeyHKCU(MeineKlassenUNDGloableVariablen.gRegistryPfad & "\Settings", "KeineWarnungMehrBeiMehrerenIPAdressen", MeineKlassenUNDGloableVariablen.gKeineWarnungMehrBeiMehrerenIPAdressen.ToString)
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is released here
            ' explicitly.
            frmM.Dispose()
        End If

    End Sub


End Class
