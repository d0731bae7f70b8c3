Imports System.IO
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports Xunit

''' <summary>
''' Rules of the classes in 001_QUAMERELCommon that the jobs rest on.
''' </summary>
Public Class CommonTests

    ''' <summary>
    ''' The order is natural: "PC2" comes before "PC10", although a plain character comparison would
    ''' put "PC10" first because '1' &lt; '2'. "Lab" comes before every "PC" name.
    ''' </summary>
    <Fact>
    Public Sub ComputerSortiertNatuerlichUndVergleichtNamenOhneGrossKlein()
        Dim liste As New List(Of cComputer) From {
            New cComputer With {.Name = "PC10"}, New cComputer With {.Name = "Lab"},
            New cComputer With {.Name = "PC2"}, New cComputer With {.Name = "PC1"}}
        liste.Sort()
        Assert.Equal({"Lab", "PC1", "PC2", "PC10"}, liste.Select(Function(c) c.Name).ToArray)
        Assert.Equal(0, liste(1).CompareTo(liste(1)))

        ' Equals ignores case and accepts either a cComputer or a bare string. "PC10" shows that
        ' sharing a prefix is not a match, and "" matches no computer.
        Dim pc As New cComputer With {.Name = "pc1"}
        Assert.True(pc.Equals(New cComputer With {.Name = "PC1"}))
        Assert.True(pc.Equals("Pc1"))
        Assert.False(pc.Equals("PC10"))
        Assert.False(pc.Equals(""))
        ' List.Contains goes through Equals, so a lookup finds "pc1" in a list holding "PC1".
        Assert.True(New List(Of cComputer) From {New cComputer With {.Name = "PC1"}}.Contains(pc))
    End Sub

    <Fact>
    Public Sub MACsWerdenGefiltertUndAlsCsvGeliefert()
        Dim netz As New cNetworkInfo
        ' The second argument is a semicolon list of prefixes. "0A:00:27:00:00:01" starts with
        ' "0A:00:27", so it goes to the filtered list and the other two stay unfiltered.
        ' GetMACsAlsCsvAlle gives the unfiltered addresses first, then the filtered ones.
        netz.AddMACsAlsCsv("00:11:22:33:44:55;0A:00:27:00:00:01;00:AA:BB:CC:DD:EE", "0A:00:27;02:00:4C")
        Assert.Equal("00:11:22:33:44:55;00:AA:BB:CC:DD:EE", netz.GetMACsAlsCsv)
        Assert.Equal("0A:00:27:00:00:01", netz.GetMACsFiterdAlsCsv)
        Assert.Equal("00:11:22:33:44:55;00:AA:BB:CC:DD:EE;0A:00:27:00:00:01", netz.GetMACsAlsCsvAlle)
        Assert.True(netz.MACIsFiltered)
        ' The first add leaves the data unchanged in the sense of MACIsDirty.
        Assert.False(netz.MACIsDirty)

        ' A known address is not stored again and marks the data as changed.
        netz.AddMACsAlsCsv("00:11:22:33:44:55", "")
        Assert.True(netz.MACIsDirty)
        ' The address list still holds two entries after the repeat.
        Assert.Equal(2, netz.MACAdressen.Length)

        ' Only filtered addresses: known, but no unfiltered list.
        Dim nurGefiltert As New cNetworkInfo
        nurGefiltert.AddMACsAlsCsv("0A:00:27:00:00:01", "0A:00:27")
        ' An address counts as known even when every address was filtered out. In that case
        ' MACAdressen stays Nothing and the CSV is "".
        Assert.True(nurGefiltert.IstMACBekannt)
        Assert.Null(nurGefiltert.MACAdressen)
        Assert.Equal("", nurGefiltert.GetMACsAlsCsv)

        ' A filter ending with its separator filters only by its entries.
        Dim mitSemikolon As New cNetworkInfo
        ' The empty entry after the trailing ";" must not act as a prefix matching every address,
        ' so the unfiltered address stays.
        mitSemikolon.AddMACsAlsCsv("00:11:22:33:44:55", "0A:00:27;")
        Assert.Equal("00:11:22:33:44:55", mitSemikolon.GetMACsAlsCsv)
    End Sub

    ''' <summary>
    ''' Input may be dotted or DC form, with any case and spaces after commas; both outputs come
    ''' back lower-case. Netbios is the label before the last one: "pc.schule.intern" gives
    ''' "schule".
    ''' </summary>
    <Theory>
    <InlineData("schule.intern", "schule.intern", "dc=schule,dc=intern", "schule")>
    <InlineData("DC=Schule, DC=Intern", "schule.intern", "dc=schule,dc=intern", "schule")>
    <InlineData("dc=pc,dc=schule,dc=intern", "pc.schule.intern", "dc=pc,dc=schule,dc=intern", "schule")>
    Public Sub DomaeneInPunktUndDCSchreibweise(eingabe As String, punkt As String, dc As String, netbios As String)
        Dim domaene As New cDomaene(eingabe)
        Assert.Equal(punkt, domaene.PuntkSchreibweise)
        Assert.Equal(dc, domaene.DCSchreibweise)
        Assert.Equal(netbios, domaene.Netbios)
    End Sub

    <Fact>
    Public Sub ZeittaskWochentageAlsCsvUndAnzeige()
        Dim task As New CZeittask With {.KlartextName = "Abends", .Aktion = eZeitAktion.Shutdown,
            .Häufigkeit = EHäufigkeit.Wöchentlich, .Interval = 1, .Uhrzeit = New Date(2024, 1, 1, 18, 5, 0)}
        ' The weekdays are bit values. Adding Freitag (16), Montag (1), Montag again and Sonntag
        ' (64) keeps insertion order without the duplicate in the CSV, "16;1;64", and ORs to 16 +
        ' 1 + 64 = 81.
        task.AddWochentag(EWochentag.Freitag)
        task.AddWochentag(EWochentag.Montag)
        task.AddWochentag(EWochentag.Montag)
        task.AddWochentag(EWochentag.Sonntag)
        ' Computer names are stored upper-case and compared without case, so "pc1" and "PC1" give
        ' one entry.
        task.AddComputer("pc1")
        task.AddComputer("PC2")
        task.AddComputer("PC1")
        Assert.Equal("16;1;64", task.WochentagToCsv)
        Assert.Equal(81, task.WochenTagToByte)
        Assert.Equal("PC1;PC2", task.ComputerToCSV)
        ' Display lists the weekdays as Sonntag, Montag, Freitag, not in insertion order. The
        ' action Shutdown selects the word "heruntergefahren".
        Dim text As String = task.Display
        Assert.StartsWith("Akivierter Zeitplan" & vbCrLf & vbCrLf & vbTab & "Abends" & vbCrLf & vbCrLf &
                          "Folgende Computer werden heruntergefahren:" & vbCrLf & "PC1, PC2." & vbCrLf & vbCrLf &
                          "Häufigkeit: Jede 1-te Woche am Sonntag und Montag und Freitag", text)
        Assert.EndsWith(vbCrLf & vbCrLf & "um: 18:05:00", text)

        ' The weekly text ends with "um: " plus a space, the daily one with "um:" directly before
        ' the time. The assertions pin both forms.
        task.Häufigkeit = EHäufigkeit.Täglich
        task.Interval = 2
        task.Aktion = eZeitAktion.WakeUp
        text = task.Display
        Assert.Contains("aufgeweckt:" & vbCrLf, text)
        Assert.EndsWith("Häufigkeit: Jeden 2-ten Tag um:18:05:00", text)
    End Sub

    <Fact>
    Public Sub RaeumeUndRechnerAlsCsv()
        Dim raeume As New CRaeume
        ' A semicolon list creates one room per entry, in order. A room whose PC list was never
        ' loaded has an empty PCNamen rather than Nothing.
        raeume.LoadRäumeFromCSV("R101;R102")
        Assert.Equal({"R101", "R102"}, raeume.Raeume.Select(Function(r) r.RaumName).ToArray)
        Assert.Equal("R101;R102", raeume.SaveRäumeToCSV)

        raeume.Raeume(0).LoadPCsFromCSV("PC1;PC2")
        Assert.Equal("PC1;PC2", raeume.Raeume(0).SavePCsToCSV)
        Assert.Empty(raeume.Raeume(1).PCNamen)

        ' Loading replaces the rooms.
        raeume.LoadRäumeFromCSV("R201")
        Assert.Equal("R201", raeume.SaveRäumeToCSV)
    End Sub

    <Fact>
    Public Sub ArrayListEntferntDoppelteUndLeere()
        Dim liste As New cArrayListMitSpeichern
        ' FromCSV keeps empty and duplicate entries, so all seven are counted.
        liste.FromCSV("PC1;PC2;;PC1;PC3;PC2;PC2")
        Assert.Equal(7, liste.Count)
        ' The save also cleans the list itself, not only its output, which is why Count drops
        ' afterwards.
        Assert.Equal("PC1;PC2;PC3", liste.SaveToCSVMitDoppelUndLeerBereinigung)
        Assert.Equal(4, liste.Count)
        liste.FromCSV("")
        ' An empty string yields no entries, not one empty name.
        Assert.Empty(liste)
    End Sub
End Class

''' <summary>
''' The log file. BereinigeTextDatei puts its temporary file into the global LogfilePfad, so the
''' class changes and restores that global.
''' </summary>
<Collection("Global")>
Public Class LogDateiTests

    <Fact>
    Public Sub LogSchreibtKopfUndPraefixe()
        Dim datei As String = Path.GetTempFileName
        Try
            ' Each successful write returns 1.
            Assert.Equal(1, speicherTextDatei(datei, "Start", ELogÜberschrift.AnzeigeVersionskopf))
            Assert.Equal(1, speicherTextDatei(datei, "eins", ELogÜberschrift.Info))
            Assert.Equal(1, speicherTextDatei(datei, "zwei", ELogÜberschrift.Warnung))
            Assert.Equal(1, speicherTextDatei(datei, "drei", ELogÜberschrift.Fehler))
            Assert.Equal(1, speicherTextDatei(datei, "vier", ELogÜberschrift.Keine))

            ' Splitting on both CRLF and LF keeps the line indexes right whichever line end the
            ' writer uses.
            Dim zeilen() As String = File.ReadAllText(datei).Split({vbCrLf, vbLf}, StringSplitOptions.None)
            ' Header: two blank lines, a box of five lines 42 characters wide, a blank line.
            Assert.Equal("", zeilen(0))
            Assert.Equal("", zeilen(1))
            For i As Integer = 2 To 6
                Assert.Equal(42, zeilen(i).Length)
                Assert.StartsWith("**", zeilen(i))
                Assert.EndsWith("**", zeilen(i))
            Next
            Assert.Contains("Datum: " & Today.ToString("dd.MM.yyyy"), zeilen(4))
            Assert.StartsWith("** Version: ", zeilen(5))
            Assert.Equal("", zeilen(7))
            Assert.Equal("Start", zeilen(8))
            ' Prefixed lines begin with the date as CStr formats it in the current culture,
            ' followed by ", ". ELogÜberschrift.Keine writes the text with no prefix at all.
            Assert.StartsWith(CStr(Today) & ", ", zeilen(9))
            Assert.EndsWith(" --Info: eins", zeilen(9))
            Assert.EndsWith(" --Warnung: zwei", zeilen(10))
            Assert.EndsWith(" --Fehler: drei", zeilen(11))
            Assert.Equal("vier", zeilen(12))
        Finally
            File.Delete(datei)
        End Try
    End Sub

    <Fact>
    Public Sub BereinigenKuerztErstUeberDerToleranz()
        Dim altPfad As String = LogfilePfad
        Dim ordner As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(ordner)
        LogfilePfad = ordner
        Try
            Dim datei As String = Path.Combine(ordner, "log.txt")
            File.WriteAllLines(datei, Enumerable.Range(1, 110).Select(Function(i) "Zeile " & i))
            ' With a limit of 100, a file of 110 lines is left alone and the call returns 0, so
            ' the limit has some tolerance above it.
            Assert.Equal(0, BereinigeTextDatei(datei, 100))
            Assert.Equal(110, File.ReadAllLines(datei).Length)

            File.AppendAllLines(datei, {"Zeile 111", "Zeile 112", "Zeile 113", "Zeile 114", "Zeile 115"})
            ' At 115 lines the file is cut back to exactly 100 by dropping the 15 oldest lines.
            ' That leaves "Zeile 16" first and "Zeile 115" last, and the call returns the number
            ' removed.
            Assert.Equal(15, BereinigeTextDatei(datei, 100))
            Dim rest() As String = File.ReadAllLines(datei)
            Assert.Equal(100, rest.Length)
            Assert.Equal("Zeile 16", rest(0))
            Assert.Equal("Zeile 115", rest(99))

            ' A missing file gives -2 instead of an exception.
            Assert.Equal(-2, BereinigeTextDatei(Path.Combine(ordner, "fehlt.txt"), 100))
        Finally
            ' Restoring the global in Finally keeps a failed assertion from leaving later tests
            ' pointing at a deleted folder.
            LogfilePfad = altPfad
            Directory.Delete(ordner, True)
        End Try
    End Sub
End Class
