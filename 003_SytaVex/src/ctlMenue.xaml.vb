' Provides a WPF ribbon menu control that turns each button click into its own parameterless
' public event, which the hosting window subscribes to and handles. The control does no work of
' its own for those commands. The host calls NichtsAusgewählt or MindestenEinComputerAusgewählt to
' switch on or off every ribbon button whose Tag is "J". KorregiereAnzeigeFehlerMenueBand rewrites
' one tab header when the host asks for it. When MeinRibbon loads, the first row of its template
' grid is collapsed. MeinRibbon and all cmd fields are created by InitializeComponent in the
' constructor, so every other member depends on construction having finished.
Imports System.Windows
Imports System.Windows.Controls.Ribbon
''' <summary>
''' Interaktionslogik für ctlMenue.xaml
''' </summary>
Public Class ctlMenue

    ''' <summary>
    ''' Scans only the top-level items of MeinRibbon and assigns the header text again to the first
    ''' tab named "rtSofwareUndRemote". If no tab has that name, nothing changes and no error is
    ''' raised, so renaming the tab in XAML silently disables this correction.
    ''' </summary>
    Public Sub KorregiereAnzeigeFehlerMenueBand()

        'Fehler beim Anzeigen des Menwbandes:
        ' - Die Kopfzeile "Software und Remote verschwindet (specHeader = ""
        '   Ansich könnte man es immer wieder so setzen (es gab mal ein Close der Kopfzeile)
        '   Mit MeinRibbon.SetResourceReference(RangeBase.IsExpandedProperty, 1)
        For Each element In MeinRibbon.Items

            ' Items can hold entries that are not tabs, and the implicit conversion on the next
            ' line would throw for them, so the type test must come first.
            If TypeOf element Is RibbonTab Then
                Dim xRibbontab As RibbonTab = element
                If xRibbontab.Name = "rtSofwareUndRemote" Then
                    xRibbontab.Header = "Software und Remote "
                    ' Element names are unique within one XAML namescope, so no second match can
                    ' exist and the loop stops here.
                    Exit For

                End If


            End If

        Next

    End Sub



    ''' <summary>
    ''' Shorthand for the host when nothing is selected; it disables every "J"-tagged button.
    ''' </summary>
    Public Sub NichtsAusgewählt()

        EtwasAusgewählt(False)

    End Sub
    ''' <summary>
    ''' Shorthand for the host once at least one computer is selected; it enables every "J"-tagged
    ''' button.
    ''' </summary>
    Public Sub MindestenEinComputerAusgewählt()

        EtwasAusgewählt(True)

    End Sub

    ''' <summary>
    ''' Sets IsEnabled to wahr on each "J"-tagged button by walking tab, then group, then group
    ''' item. A button is reached only when it is a direct group item or a child of a
    ''' RibbonGroupItemsPanel inside a group. Buttons nested deeper, for example inside menu buttons
    ''' or other panel types, are never visited. Buttons with any other Tag keep their current
    ''' state, so this call cannot re-enable buttons the host disabled on purpose.
    ''' </summary>
    Public Sub EtwasAusgewählt(wahr As Boolean)

        For Each ee In MeinRibbon.Items
            If TypeOf ee Is RibbonTab Then
                For Each eg In CType(ee, RibbonTab).Items
                    If TypeOf eg Is RibbonGroup Then
                        For Each el In CType(eg, RibbonGroup).Items
                            ' A group can wrap its buttons in an items panel; those buttons sit in
                            ' Children rather than in the group's Items, hence this extra level.
                            If TypeOf el Is Primitives.RibbonGroupItemsPanel Then
                                For Each ruf In CType(el, Primitives.RibbonGroupItemsPanel).Children
                                    If TypeOf ruf Is RibbonButton Then
                                        Dim cmd As RibbonButton = ruf
                                        If cmd.Tag = "J" Then
                                            cmd.IsEnabled = wahr
                                        End If
                                    End If
                                Next
                            End If
                            ' Covers buttons placed directly in the group, which the panel branch
                            ' above does not see. Both checks run on the same element, but an
                            ' element can only match one of them.
                            If TypeOf el Is RibbonButton Then
                                Dim cmd As RibbonButton = el
                                If cmd.Tag = "J" Then
                                    cmd.IsEnabled = wahr
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub
    'Das Menuband ist standartmäßig klappbar
    'Beim Abstürz des Programms könnte es zugeklappt sein, beim Speicher geöffnet sein.
    Private Sub ribbon_Loaded(sender As Object, e As RoutedEventArgs) Handles MeinRibbon.Loaded

        ' Runs on Loaded because the ribbon's template visual tree exists only after loading. The
        ' first visual child is expected to be the template's root Grid. GetChild throws if the
        ' ribbon has no visual child, and CType throws if that child is not a Grid.
        Dim gridMain As Controls.Grid = CType(Media.VisualTreeHelper.GetChild(sender, 0), Controls.Grid)

        If gridMain IsNot Nothing Then
            ' Height 0 collapses row 0 of the template grid, hiding whatever the template puts in
            ' that row each time the ribbon loads.
            gridMain.RowDefinitions(0).Height = New GridLength(0)
        End If


    End Sub

    ''' <summary>
    ''' Every event below follows this pattern: one button handler raises one argument-free event.
    ''' When no host has subscribed, RaiseEvent does nothing, so an unwired command simply has no
    ''' effect.
    ''' </summary>
    Public Event ClickAufwecken()
    Private Sub cmdAufwecken_Click(sender As Object, e As RoutedEventArgs) Handles cmdAufwecken.Click
        RaiseEvent ClickAufwecken()
    End Sub
    Public Event ClickAusschalten()
    Private Sub cmdAusschalten_Click(sender As Object, e As RoutedEventArgs) Handles cmdAusschalten.Click
        RaiseEvent ClickAusschalten()
    End Sub
    Public Event ClickRestart()
    Private Sub cmdRestart_Click(sender As Object, e As RoutedEventArgs) Handles cmdRestart.Click
        RaiseEvent ClickRestart()
    End Sub
    Public Event ClickErweitertHerunter()
    Private Sub cmdErweitertHerunter_Click(sender As Object, e As RoutedEventArgs) Handles cmdErweitertHerunter.Click
        RaiseEvent ClickErweitertHerunter()
    End Sub

    Public Event ClickNeustartenundAnmelden()
    Private Sub cmdNeustartenundAnmelden_Click(sender As Object, e As RoutedEventArgs) Handles cmdNeustartenundAnmelden.Click
        RaiseEvent ClickNeustartenundAnmelden()
    End Sub

    Public Event ClickErweitertNeuStarten()
    Private Sub cmdErweitertNeuStarten_Click(sender As Object, e As RoutedEventArgs) Handles cmdErweitertNeuStarten.Click
        RaiseEvent ClickErweitertNeuStarten()
    End Sub

    Public Event ClickAbmelden()
    Private Sub cmdAbmelden_Click(sender As Object, e As RoutedEventArgs) Handles cmdAbmelden.Click
        RaiseEvent ClickAbmelden()
    End Sub

    Public Event ClickWerIstAngemeldet()
    Private Sub cmdWerIstAngemeldet_Click(sender As Object, e As RoutedEventArgs) Handles cmdWerIstAngemeldet.Click
        RaiseEvent ClickWerIstAngemeldet()
    End Sub

    Public Event ClickHardwareRechner()
    Private Sub cmdHardwareRechner_Click(sender As Object, e As RoutedEventArgs) Handles cmdHardwareRechner.Click
        RaiseEvent ClickHardwareRechner()
    End Sub

    Public Event ClickSoftwareRechner()
    ''' <summary>
    ''' Three separate buttons share this handler, so the host receives the same
    ''' ClickSoftwareRechner event and cannot tell which of the three was pressed.
    ''' </summary>
    Private Sub cmdSoftwareRechner_Click(sender As Object, e As RoutedEventArgs) Handles cmdSoftwareRechner.Click, cmdSoftwareRechner1.Click, cmdSoftwareRechner2.Click
        RaiseEvent ClickSoftwareRechner()
    End Sub
    ''' <summary>
    ''' ClickHilfe is raised by both cmdHilfe and cmdAppHilfe (below), so both buttons lead to the
    ''' same host action.
    ''' </summary>
    Public Event ClickHilfe()
    Private Sub cmdHilfe_Click(sender As Object, e As RoutedEventArgs) Handles cmdHilfe.Click
        RaiseEvent ClickHilfe()
    End Sub
    Private Sub cmdAppHilfe_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppHilfe.Click
        RaiseEvent ClickHilfe()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because it builds the XAML tree and assigns MeinRibbon
    ''' and the cmd fields. Only after that are the Handles clauses connected.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Public Event ClickSoftwareBericht()
    Private Sub cmdSoftwareBericht_Click(sender As Object, e As RoutedEventArgs) Handles cmdSoftwareBericht.Click
        RaiseEvent ClickSoftwareBericht()
    End Sub

    Public Event ClickHardwareBericht()
    Private Sub cmdHardwareBericht_Click(sender As Object, e As RoutedEventArgs) Handles cmdHardwareBericht.Click
        RaiseEvent ClickHardwareBericht()
    End Sub
    Public Event ClickVersionsBericht()
    Private Sub cmdVersionsBericht_Click(sender As Object, e As RoutedEventArgs) Handles cmdVersionsBericht.Click
        RaiseEvent ClickVersionsBericht()
    End Sub

    Public Event ClickLetzterStartComputer()
    ''' <summary>
    ''' The button cmdLetzterStart raises ClickLetzterStartComputer; button and event names differ,
    ''' so follow the Handles clause when tracing a click.
    ''' </summary>
    Private Sub cmdLetzterStart_Click(sender As Object, e As RoutedEventArgs) Handles cmdLetzterStart.Click
        RaiseEvent ClickLetzterStartComputer()
    End Sub

    Public Event ClickRemoteDesktop()
    Private Sub cmdRemoteDesktop_Click(sender As Object, e As RoutedEventArgs) Handles cmdRemoteDesktop.Click
        RaiseEvent ClickRemoteDesktop()
    End Sub

    Public Event ClickRemoteExplorer()
    Private Sub cmdRemoteExplorer_Click(sender As Object, e As RoutedEventArgs) Handles cmdRemoteExplorer.Click
        RaiseEvent ClickRemoteExplorer()
    End Sub
    Public Event ClickRemoteExplorerLaufwerk()
    Private Sub cmdRemoteExplorerLaufwerk_Click(sender As Object, e As RoutedEventArgs) Handles cmdRemoteExplorerLaufwerk.Click
        RaiseEvent ClickRemoteExplorerLaufwerk()
    End Sub
    Public Event ClickEreignisanzeige()
    ''' <summary>
    ''' The button field is spelled cmdEreignissanzeige while the event is ClickEreignisanzeige;
    ''' both spellings must stay as they are to match the XAML and the host's subscription.
    ''' </summary>
    Private Sub cmdEreignissanzeige_Click(sender As Object, e As RoutedEventArgs) Handles cmdEreignissanzeige.Click
        RaiseEvent ClickEreignisanzeige()
    End Sub

    Public Event ClickDienste()
    Private Sub cmdDienste_Click(sender As Object, e As RoutedEventArgs) Handles cmdDienste.Click
        RaiseEvent ClickDienste()
    End Sub

    Public Event ClickPing()
    Private Sub cmdPing_Click(sender As Object, e As RoutedEventArgs) Handles cmdPing.Click
        RaiseEvent ClickPing()
    End Sub

    Public Event ClickTaskmanager()
    Private Sub cmdTaskmanager_Click(sender As Object, e As RoutedEventArgs) Handles cmdTaskmanager.Click
        RaiseEvent ClickTaskmanager()
    End Sub

    Public Event ClickComputerverwaltung()
    Private Sub cmdComputerverwaltung_Click(sender As Object, e As RoutedEventArgs) Handles cmdComputerverwaltung.Click
        RaiseEvent ClickComputerverwaltung()
    End Sub


    ''' <summary>
    ''' Like the others, this event carries no data; the host must gather any context, such as the
    ''' current selection, itself.
    ''' </summary>
    Public Event ClickFehler()
    Private Sub cmdFehler_Click(sender As Object, e As RoutedEventArgs) Handles cmdFehler.Click
        RaiseEvent ClickFehler()
    End Sub

    Public Event ClickUnterstuetzung()
    Private Sub cmdUnterstuetzung_Click(sender As Object, e As RoutedEventArgs) Handles cmdUnterstuetzung.Click
        RaiseEvent ClickUnterstuetzung()
    End Sub

    Public Event ClickSoftwareInstallieren()
    Private Sub cmdSoftwareInstallieren_Click(sender As Object, e As RoutedEventArgs) Handles cmdSoftwareInstallieren.Click
        RaiseEvent ClickSoftwareInstallieren()
    End Sub

    Public Event ClickDateienKopieren()
    Private Sub cmdDateienKopieren_Click(sender As Object, e As RoutedEventArgs) Handles cmdDateienKopieren.Click
        RaiseEvent ClickDateienKopieren()
    End Sub

    Public Event ClickOrdnerKopieren()
    Private Sub cmdOrdnerKopieren_Click(sender As Object, e As RoutedEventArgs) Handles cmdOrdnerKopieren.Click
        RaiseEvent ClickOrdnerKopieren()
    End Sub


    Public Event ClickProfileLoeschen()
    Private Sub cmdProfileLoeschen_Click(sender As Object, e As RoutedEventArgs) Handles cmdProfileLoeschen.Click
        RaiseEvent ClickProfileLoeschen()
    End Sub
    Public Event ClickAlleProfileLoeschen()
    Private Sub cmdAlleProfileLoeschen_Click(sender As Object, e As RoutedEventArgs) Handles cmdAlleProfileLoeschen.Click
        RaiseEvent ClickAlleProfileLoeschen()
    End Sub

    Public Event ClickZeitplanBearbeiten()
    ''' <summary>
    ''' cmdZeitplaenebearbeiten raises ClickZeitplanBearbeiten, another case where button and event
    ''' names differ.
    ''' </summary>
    Private Sub cmdZeitplaenebearbeiten_Click(sender As Object, e As RoutedEventArgs) Handles cmdZeitplaenebearbeiten.Click
        RaiseEvent ClickZeitplanBearbeiten()
    End Sub

    Public Event ClickAppRaumeVerwalten()
    Private Sub cmdAppRaumeVerwalten_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppRaumeVerwalten.Click
        RaiseEvent ClickAppRaumeVerwalten()
    End Sub

    Public Event ClickAppEinstellungen()
    Private Sub cmdAppEinstellungen_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppEinstellungen.Click
        RaiseEvent ClickAppEinstellungen()
    End Sub
    Public Event ClickPowershell()
    ''' <summary>
    ''' The Handles clause names cmdPowershell, so the handler's own name can change freely without
    ''' affecting the wiring.
    ''' </summary>
    Private Sub cmdPowerShell_Click(sender As Object, e As RoutedEventArgs) Handles cmdPowershell.Click
        RaiseEvent ClickPowershell()
    End Sub


    Public Event ClickKennwort()
    Private Sub cmdKennwort_Click(sender As Object, e As RoutedEventArgs) Handles cmdKennwort.Click
        RaiseEvent ClickKennwort()
    End Sub

    Public Event ClickAnlegen()
    Private Sub cmdAnlegen_Click(sender As Object, e As RoutedEventArgs) Handles cmdAnlegen.Click
        RaiseEvent ClickAnlegen()
    End Sub


    Public Event ClickUpdate()
    Private Sub cmdUpdate_Click(sender As Object, e As RoutedEventArgs) Handles cmdUpdate.Click
        RaiseEvent ClickUpdate()
    End Sub

    Public Event ClickLetzteAnmeldung()
    Private Sub cmdLetzteAnmeldung_Click(sender As Object, e As RoutedEventArgs) Handles cmdLetzteAnmeldung.Click
        RaiseEvent ClickLetzteAnmeldung()
    End Sub

    Public Event ClickAnmeldeSnapShot()
    ''' <summary>
    ''' cmdSnapShot raises ClickAnmeldeSnapShot; a host search for a "SnapShot" event name will find
    ''' only this one.
    ''' </summary>
    Private Sub cmdSnapShot_Click(sender As Object, e As RoutedEventArgs) Handles cmdSnapShot.Click
        RaiseEvent ClickAnmeldeSnapShot()
    End Sub

    Public Event ClickAppStatistik()
    Private Sub cmdAppStatistik_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppStatistik.Click
        RaiseEvent ClickAppStatistik()
    End Sub
    Public Event ClickAppComputerverwalten()
    Private Sub cmdAppComputerverwalten_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppComputerverwalten.Click
        RaiseEvent ClickAppComputerverwalten()
    End Sub
    Public Event ClickAppDatenbankReset()
    ''' <summary>
    ''' Like every event here, this one fires immediately on click; any confirmation step before
    ''' acting is left to the host's handler.
    ''' </summary>
    Private Sub cmdAppDatenbankReset_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppDatenbankReset.Click
        RaiseEvent ClickAppDatenbankReset()
    End Sub
    Public Event ClickAppNeuerLizenzKey()
    Private Sub cmdAppNeuerLizenzKey_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppNeuerLizenzKey.Click
        RaiseEvent ClickAppNeuerLizenzKey()
    End Sub

    Public Event ClickAppInfo()
    Private Sub cmdAppInfo_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppInfo.Click
        RaiseEvent ClickAppInfo()
    End Sub

    Public Event ClickAppUpdates()
    Private Sub cmdAppUpdates_Click(sender As Object, e As RoutedEventArgs) Handles cmdAppUpdates.Click
        RaiseEvent ClickAppUpdates()
    End Sub

    Public Event ClickAppLogDatei()
    ''' <summary>
    ''' cmdLogDatei raises ClickAppLogDatei even though the button name lacks the App prefix used by
    ''' the neighbouring App buttons.
    ''' </summary>
    Private Sub cmdLogDatei_Click(sender As Object, e As RoutedEventArgs) Handles cmdLogDatei.Click
        RaiseEvent ClickAppLogDatei()
    End Sub

    Public Event ClickProfileAnzeigen()
    Private Sub cmdProfileAnzeigen_Click(sender As Object, e As RoutedEventArgs) Handles cmdProfileAnzeigen.Click
        RaiseEvent ClickProfileAnzeigen()
    End Sub

    Public Event ClickZeitplanLog()
    Private Sub cmdZeitplanLog_Click(sender As Object, e As RoutedEventArgs) Handles cmdZeitplanLog.Click
        RaiseEvent ClickZeitplanLog()
    End Sub
    Public Event ClickNeuerZeitplan()
    Private Sub cmdNeuerZeitplan_Click(sender As Object, e As RoutedEventArgs) Handles cmdNeuerZeitplan.Click
        RaiseEvent ClickNeuerZeitplan()
    End Sub
    Public Event ClickDefaultProfilVerkleinern()
    ''' <summary>
    ''' cmdProfileVerkleinern raises ClickDefaultProfilVerkleinern; the event name, not the button
    ''' name, is what the host subscribes to.
    ''' </summary>
    Private Sub cmdProfileVerkleinern_Click(sender As Object, e As RoutedEventArgs) Handles cmdProfileVerkleinern.Click
        RaiseEvent ClickDefaultProfilVerkleinern()
    End Sub

End Class
