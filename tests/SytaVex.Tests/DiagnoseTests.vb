Imports System.IO
Imports Microsoft.Win32
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports SytaVex
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports Xunit

<Collection("Global")>
Public Class DiagnoseTests

    ''' <summary>
    ''' This test leaves its HKCU keys and ImeineRäume as it found them, by restoring both in
    ''' Finally.
    ''' </summary>
    <Fact>
    Public Sub RaeumeAusDemOKKommenAusDerRegistryZurueck()
        Dim räumeVorher As CRaeume = ImeineRäume
        ' The form works on the global ImeineRäume, so the test swaps in two known rooms. Each one
        ' is built from a "Name:PC;PC" string: split at the colon, part 0 is the room name and
        ' part 1 is its computer list.
        ImeineRäume = New CRaeume
        For Each raum In {"Labor:PC1;PC2", "Bibliothek:PC3"}
            Dim r As New cRaum(raum.Split(":"c)(0))
            r.LoadPCsFromCSV(raum.Split(":"c)(1))
            ImeineRäume.Raeume.Add(r)
        Next
        Dim f As New frmRaumManagement
        Try
            f.Show()
            ' Controls.Find with True also searches nested containers. Index 0 throws if no
            ' control has that name, so a renamed button fails the test here.
            CType(f.Controls.Find("cmdOK", True)(0), Button).PerformClick()

            Dim gelesen As New CRaeume
            ' OK stores the room names as one CSV value "Raumname" under gRegistryPfad\Raeume.
            ' Each room's computers go in a value named "R:" plus the room name, which the loop
            ' below reads back.
            gelesen.LoadRäumeFromCSV(CStr(LeseLokalenKeyHKCU(gRegistryPfad & "\Raeume", "Raumname")))
            For Each r As cRaum In gelesen.Raeume
                r.LoadPCsFromCSV(CStr(LeseLokalenKeyHKCU(gRegistryPfad & "\Raeume", "R:" & r.RaumName)))
            Next
            Assert.Equal({"Labor", "Bibliothek"}, gelesen.Raeume.Select(Function(r) r.RaumName))
            Assert.Equal({"PC1;PC2", "PC3"}, gelesen.Raeume.Select(Function(r) r.SavePCsToCSV()))

            ' Cancel undoes a deleted room; deleting every room and OK stores an empty room list.
            Dim klicke = Sub(knöpfe As String())
                             Using g As New frmRaumManagement
                                 g.Show()
                                 For Each knopf In knöpfe
                                     CType(g.Controls.Find(knopf, True)(0), Button).PerformClick()
                                 Next
                             End Using
                         End Sub
            klicke({"cmdRaumLöschen", "cmdAbbrechen"})
            Assert.Equal({"Labor:PC1;PC2", "Bibliothek:PC3"}, ImeineRäume.Raeume.Select(Function(r) r.RaumName & ":" & r.SavePCsToCSV()))
            ' Two deletions remove both rooms, so OK writes an empty Raumname value.
            klicke({"cmdRaumLöschen", "cmdRaumLöschen", "cmdOK"})
            Assert.Equal("", CStr(LeseLokalenKeyHKCU(gRegistryPfad & "\Raeume", "Raumname")))
        Finally
            f.Dispose()
            ImeineRäume = räumeVorher
            ' False stops DeleteSubKeyTree from throwing when the key was never written.
            Registry.CurrentUser.DeleteSubKeyTree(gRegistryPfad & "\Raeume", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the message text of a successful-logon event (ID 4624) in German or English. The
    ''' subject account is always PC1$; only the logon type and the new account name vary.
    ''' </summary>
    Private Shared Function Anmeldung(deutsch As Boolean, typ As String, konto As String) As String
        If deutsch Then
            Return "Ein Konto wurde erfolgreich angemeldet." & vbCrLf & vbCrLf & "Antragsteller:" & vbCrLf & vbTab & "Kontoname:" & vbTab & vbTab & "PC1$" & vbCrLf &
                   vbTab & "Kontodomäne:" & vbTab & vbTab & "FIRMA" & vbCrLf & vbCrLf & "Anmeldeinformationen:" & vbCrLf & vbTab & "Anmeldetyp:" & vbTab & vbTab & typ & vbCrLf & vbCrLf &
                   "Neue Anmeldung:" & vbCrLf & vbTab & "Kontoname:" & vbTab & vbTab & konto & vbCrLf & vbTab & "Kontodomäne:" & vbTab & vbTab & "FIRMA" & vbCrLf &
                   vbTab & "Netzwerk-Kontoname:" & vbTab & "-" & vbCrLf & vbTab & "Netzwerk-Kontodomäne:" & vbTab & "-" & vbCrLf
        End If
        Return "An account was successfully logged on." & vbCrLf & vbCrLf & "Subject:" & vbCrLf & vbTab & "Account Name:" & vbTab & vbTab & "PC1$" & vbCrLf &
               vbTab & "Account Domain:" & vbTab & vbTab & "FIRMA" & vbCrLf & vbCrLf & "Logon Information:" & vbCrLf & vbTab & "Logon Type:" & vbTab & vbTab & typ & vbCrLf & vbCrLf &
               "New Logon:" & vbCrLf & vbTab & "Account Name:" & vbTab & vbTab & konto & vbCrLf & vbTab & "Account Domain:" & vbTab & vbTab & "FIRMA" & vbCrLf &
               vbTab & "Network Account Name:" & vbTab & "-" & vbCrLf & vbTab & "Network Account Domain:" & vbTab & "-" & vbCrLf
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AnmeldeereignisseWerdenGelesenUndSystemkontenGefiltert(deutsch As Boolean)
        Dim f As New frmLetzteAnmeldung
        Try
            f.WerteEreignisAus(4624, Anmeldung(deutsch, "10", "max"), "20240305081530.123000+060")
            f.WerteEreignisAus(4624, Anmeldung(deutsch, "2", "DWM-1"), "20240305081531.000000+060")
            f.WerteEreignisAus(4624, Anmeldung(deutsch, "3", "netz"), "20240305081532.000000+060")

            ' Of the three events only the type-10 logon of max stays in Liste. The DWM-1 and
            ' type-3 entries are dropped, so Assert.Single fails if either gets through.
            Dim e As frmLetzteAnmeldung.cAnmeldeeintrag = Assert.Single(f.Liste)
            Assert.Equal("max", e.Anmeldename)
            Assert.Equal(frmLetzteAnmeldung.eAnmeldeEintragType.RemoteDesktop, e.Type)
            Assert.Equal(New Date(2024, 3, 5, 8, 15, 30, 123), e.TimeGenerated)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Points LogfilePfad at a new folder whose snapshot log holds the given text; returns the folder.</summary>
    Private Shared Function SnapShotOrdner(log As String) As String
        ' A GUID folder keeps parallel runs and leftovers apart. The log lives in a "TJs
        ' AnmeldeSnapShot" folder beside the LogfilePfad folder, which itself is never created.
        Dim ordner As String = Path.Combine(Path.GetTempPath(), "snap" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(ordner, "TJs AnmeldeSnapShot"))
        File.WriteAllText(Path.Combine(ordner, "TJs AnmeldeSnapShot", "AnmeldeSnapShots.txt"), log)
        LogfilePfad = Path.Combine(ordner, "TJs Computermanager")
        Return ordner
    End Function

    <Fact>
    Public Sub SnapShotLogZeigtZweiWochenOderAlles()
        Dim logVorher As String = LogfilePfad
        ' Each log line is "date;computer;user". The entries are three and thirty days old, and
        ' the last line cannot be parsed; only the three-day entry falls inside the default two
        ' weeks.
        Dim ordner As String = SnapShotOrdner(CStr(Now.AddDays(-3)) & ";PC1;max" & vbCrLf & CStr(Now.AddDays(-30)) & ";PC2;anna" & vbCrLf & "kaputt;PC3" & vbCrLf)
        Dim f As New frmAnmeldeSnapShot
        Try
            f.LogAnzeigen()
            Dim e As frmAnmeldeSnapShot.cAnmeldeSnapLogEintrag = Assert.Single(f.liste)
            Assert.Equal("PC1", e.Computer)
            Assert.Equal("max", e.Benutzer)

            ' With alleAnzeigen set, the thirty-day entry shows as well, and the broken line is
            ' still skipped. The order is sorted here because the list order is not part of the
            ' check.
            f.alleAnzeigen = True
            f.LogAnzeigen()
            Assert.Equal({"PC1", "PC2"}, f.liste.Select(Function(x) x.Computer).OrderBy(Function(x) x))

            ' Two weeks with no entry in them leaves no rows of the last load in the grid.
            File.WriteAllText(Path.Combine(ordner, "TJs AnmeldeSnapShot", "AnmeldeSnapShots.txt"), CStr(Now.AddDays(-30)) & ";PC2;anna" & vbCrLf)
            f.alleAnzeigen = False
            f.LogAnzeigen()
            ' The grid must be rebound even when the filtered list is empty, otherwise the earlier
            ' PC1 row would remain.
            Assert.Empty(CType(f.Controls.Find("dgV1", True)(0), DataGridView).Rows)
        Finally
            f.Dispose()
            LogfilePfad = logVorher
            Directory.Delete(ordner, True)
        End Try
    End Sub

    <Fact>
    Public Sub UeberwachteComputerKommenOhneZeilenumbruchZurueck()
        Dim logVorher As String = LogfilePfad
        Dim ordner As String = SnapShotOrdner("")
        ' The list sits in the shared CommonApplicationData folder, so its previous content is
        ' saved and put back in Finally.
        Dim datei As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\AnmeldSnapComputer.txt"
        Dim vorher As String = If(File.Exists(datei), File.ReadAllText(datei), Nothing)
        ' The list as llUeberwachtePC_Click saves it.
        File.Delete(datei)
        speicherTextDatei(datei, "PC-A;PC-B", ELogÜberschrift.Keine)
        Dim f As New frmAnmeldeSnapShot
        Try
            f.Show()
            ' Both names must come back exactly, with no line break left on the last one.
            Assert.Equal({"PC-A", "PC-B"}, f.ÜberwachungsComputer.Cast(Of String)())
        Finally
            f.Dispose()
            LogfilePfad = logVorher
            Directory.Delete(ordner, True)
            If vorher Is Nothing Then File.Delete(datei) Else File.WriteAllText(datei, vorher)
        End Try
    End Sub

    <Fact>
    Public Sub MinusNimmtDenGewaehltenComputerAusDerListe()
        Dim f As New frmEweitertesHerunterfahren
        Try
            f.Show()
            Dim liste As ListBox = CType(f.Controls.Find("lstComputer", True)(0), ListBox)
            liste.Items.AddRange({"PC1", "PC2", "PC3"})
            ' Index 1 selects PC2, the item that cmdMinus must remove.
            liste.SelectedIndex = 1
            CType(f.Controls.Find("cmdMinus", True)(0), Button).PerformClick()

            Assert.Equal({"PC1", "PC3"}, liste.Items.Cast(Of String)())
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
