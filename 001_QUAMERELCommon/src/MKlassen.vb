' Defines the data objects a computer-management program passes between its parts: one record per
' computer, built from network, hardware, operating-system and note objects, plus rooms, user
' profiles, credentials, registry entries, scheduled tasks and the enums they use. cComputer
' creates one of each part object in its constructor and builds its German display text by joining
' their Display outputs in a fixed order. Rooms, MAC lists, computer lists and weekdays are stored
' as semicolon-separated text and read back with Split. CZeittask writes its settings as string
' values under a registry path keyed by its UID, and registers itself with schtasks.exe after
' first writing its computer list to a text file named after the same UID.
Imports System.Net

Public Module MKlassen

    ''' <summary>
    ''' List(Of cComputer).Sort uses CompareTo, and the default equality comparer uses the
    ''' IEquatable overloads, so sorting is by name with numeric suffixes and equality is by name
    ''' ignoring case.
    ''' </summary>
    Public Class cComputer
        Implements IComparable(Of cComputer), IEquatable(Of cComputer), IEquatable(Of String)

        Public NetzwerkInfo As cNetworkInfo
        Public Hardware As cHardwareInfo
        Public Betriebssystem As cBetriebssystemInfo
        ''' <summary>
        ''' Backing field for Status; only the property setter updates the change flag, so code
        ''' inside the class that writes vStatus directly would not mark a change.
        ''' </summary>
        Private vStatus As EComputerStatus
        Public Notiz As CNotiz

        ''' <summary>
        ''' Set by the constructor and by every Status assignment that changes the value; nothing in
        ''' this class clears it, so a caller that polls it must reset it itself.
        ''' </summary>
        Public Property StatusHatSichGeändert As Boolean

        Public Property Status As EComputerStatus
            Get
                Return vStatus
            End Get
            Set(value As EComputerStatus)
                ' Assigning the value already held leaves the flag untouched, so repeatedly
                ' reporting the same state is not counted as a change.
                If vStatus <> value Then
                    vStatus = value
                    StatusHatSichGeändert = True
                End If
            End Set
        End Property

        Public Property Name As String
        Public Property Connection As String

        Public Overrides Function ToString() As String
            Return Name
        End Function

        Public Function DisplayBasicInfoMitDatum() As String
            Dim info As String = DisplayBasicInfo()
            ' InStr returns 0 when the text is absent. The "Modell" label is written by
            ' cHardwareInfo.Display only when CompModel is set, so the date line is added only
            ' when a hardware block exists (a computer name containing that word would also
            ' match).
            If InStr(info, "Modell") > 0 Then
                Return info & vbCrLf & "Werte stammen vom " & Hardware.Datum
            Else
                Return info
            End If
        End Function

        ''' <summary>
        ''' Same as DisplayBasicInfoMitDatum, but starts from the text without the name line.
        ''' </summary>
        Public Function DisplayBasicInfoMitDatumOhneComputernamen() As String
            Dim info As String = DisplayBasicInfoOhneComputerName()
            If InStr(info, "Modell") > 0 Then
                Return info & vbCrLf & "Werte stammen vom " & Hardware.Datum
            Else
                Return info
            End If
        End Function

        ''' <summary>
        ''' Sections come in this order: operating system (only when KlartextName is not empty), the
        ''' IP line, the MAC line without filtered addresses, two blank lines, then the hardware
        ''' block, which is empty when no model is known.
        ''' </summary>
        Public Function DisplayBasicInfoOhneComputerName() As String
            Dim info As String = ""
            If Betriebssystem.KlartextName <> "" Then
                info &= Betriebssystem.Display() & vbCrLf & vbCrLf
            End If
            info &= NetzwerkInfo.DisplayIPInfo() & vbCrLf
            info &= NetzwerkInfo.DisplayMACInfo(False) & vbCrLf
            info &= vbCrLf & vbCrLf
            info &= Hardware.Display()
            Return info
        End Function

        Public Function DisplayBasicInfo() As String
            Return "Name: " & Name & vbCrLf & vbCrLf & DisplayBasicInfoOhneComputerName()
        End Function

        ''' <summary>
        ''' vStatus starts at 0, which is nochNieKontaktiert, so the Status setter sees no change
        ''' and does not flag it; the flag is therefore set explicitly at the end so a new computer
        ''' always counts as changed.
        ''' </summary>
        Public Sub New()
            Notiz = New CNotiz
            NetzwerkInfo = New cNetworkInfo
            Hardware = New cHardwareInfo
            Betriebssystem = New cBetriebssystemInfo
            Status = EComputerStatus.nochNieKontaktiert
            Notiz = New CNotiz
            StatusHatSichGeändert = True
        End Sub

        ''' <summary>
        ''' Eingeloggt and Aufgeweckt have no text here and fall through to Case Else, which returns
        ''' an empty string.
        ''' </summary>
        Public Function DisplayStatus() As String
            Select Case Status
                Case EComputerStatus.Ausgeschaltet
                    Return "ausgeschaltet"
                Case EComputerStatus.Eingeschaltet
                    Return "eingeschaltet"
                Case EComputerStatus.nochNieKontaktiert
                    Return "noch nie kontaktiert"
                Case EComputerStatus.zurZeitKeineInfos
                    Return "zur Zeit keine Infos"
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' name1 is the other computer and name2 this one. Each name has its trailing digits
        ''' stripped to get a base; when both bases match and both names actually ended in digits,
        ''' the suffixes are compared as numbers, otherwise the whole names are compared with
        ''' String.Compare. Example: this "PC10", other "PC9": base "PC" for both, 9.CompareTo(10) =
        ''' -1, negated to 1, so PC9 sorts before PC10, where plain text order would put PC10 first.
        ''' </summary>
        Public Function CompareTo(x As cComputer) As Integer Implements IComparable(Of cComputer).CompareTo
            ' A Nothing argument sorts before every computer, because this instance reports itself
            ' as greater.
            If x Is Nothing Then Return 1

            Dim ergebnis As Integer
            Dim name1 As String = x.ToString()
            Dim name2 As String = Name
            Dim ziffern() As Char = {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c}
            Dim basis1 As String = name1.TrimEnd(ziffern)
            Dim basis2 As String = name2.TrimEnd(ziffern)

            ' basis1 <> name1 and basis1 <> name2 mean both names ended in at least one digit;
            ' "PC" against "PC3" therefore falls back to the text comparison.
            If basis1 = basis2 And basis1 <> name1 And basis1 <> name2 Then
                ergebnis = CInt(name1.Replace(basis1, "")).CompareTo(CInt(name2.Replace(basis1, "")))
            Else
                ergebnis = String.Compare(name1, name2)
            End If

            ' ergebnis compares the other computer with this one, so flipping its sign gives
            ' this-versus-other order, which makes sorting ascending.
            Return ergebnis * -1
        End Function

        ''' <summary>
        ''' Only another cComputer can be equal here; a String passed as Object returns False,
        ''' because the string overload is chosen only for String-typed arguments.
        ''' </summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            If obj Is Nothing Then Return False
            Dim computer As cComputer = TryCast(obj, cComputer)
            If computer Is Nothing Then
                Return False
            Else
                Return Equals(computer)
            End If
        End Function

        Public Overloads Function Equals(other As cComputer) As Boolean Implements IEquatable(Of cComputer).Equals
            If other Is Nothing Then Return False
            ' Both names are upper-cased before comparing, so "pc01" and "PC01" are the same
            ' computer; this Name must not be Nothing.
            Return Name.ToUpper.Equals(other.Name.ToUpper)
        End Function

        Public Overloads Function Equals(other As String) As Boolean Implements IEquatable(Of String).Equals
            ' In Visual Basic, comparing with "" is also true for Nothing, so a null or empty name
            ' returns False before ToUpper is reached.
            If other = "" Then Return False
            Return Name.ToUpper.Equals(other.ToUpper)
        End Function
    End Class

    ''' <summary>
    ''' Keeps MAC addresses in two disjoint lists, those accepted and those removed by a prefix
    ''' filter, and records whether anything was filtered and whether an address was offered twice.
    ''' </summary>
    Public Class cNetworkInfo
        ''' <summary>
        ''' Accepted addresses in the order they were added.
        ''' </summary>
        Private vMAC As List(Of String)
        ''' <summary>
        ''' Addresses that started with one of the filter prefixes; they are shown only on request
        ''' and count toward IstMACBekannt.
        ''' </summary>
        Private vMACFiltered As List(Of String)

        ''' <summary>
        ''' True as soon as one address lands in vMACFiltered; only ClearMac resets it.
        ''' </summary>
        Public Property MACIsFiltered As Boolean
        ''' <summary>
        ''' True when an address already held in either list is offered again; only ClearMac resets
        ''' it.
        ''' </summary>
        Public Property MACIsDirty As Boolean

        Public Sub New()
            IPAdress = ""
            MehrAlsEineIPAdresse = False
            WeitereIPAdressen = New List(Of IPAddress)
            vMAC = New List(Of String)
            vMACFiltered = New List(Of String)
            MACIsDirty = False
            MACIsFiltered = False
        End Sub

        ''' <summary>
        ''' Returns Nothing instead of an empty array when no address was accepted, even if filtered
        ''' ones exist; DisplayMACInfo checks for that before looping.
        ''' </summary>
        Public ReadOnly Property MACAdressen As String()
            Get
                If vMAC.Count > 0 Then
                    Return vMAC.ToArray
                Else
                    Return Nothing
                End If
            End Get
        End Property

        Private Sub AddMAC(MACAdresse As String, FilterCSV As String)
            Dim gefiltert As Boolean

            ' The duplicate test runs before filtering and checks both lists, so an address
            ' filtered once stays filtered, even if the filter list later changes, until ClearMac
            ' is called.
            If vMAC.Contains(MACAdresse) Or vMACFiltered.Contains(MACAdresse) Then
                MACIsDirty = True
                Exit Sub
            End If

            ' Empty entries, such as the one produced by a trailing ";" in AddMACsAlsCsv, are
            ' ignored without touching the flags.
            If MACAdresse <> "" Then
                If FilterCSV = "" Then
                    vMAC.Add(MACAdresse)
                    Exit Sub
                End If

                ' Filter entries are prefixes separated by ";". Empty entries, for example one from
                ' a trailing ";", are dropped, because every address starts with "".
                Dim filterListe As List(Of String) = FilterCSV.Split({";"c}, StringSplitOptions.RemoveEmptyEntries).ToList
                For Each filter As String In filterListe
                    ' StartsWith is case-sensitive, so a prefix must match the spelling of the
                    ' incoming addresses. Example: filter "00:50" removes "00:50:56:AB:CD:EF" and
                    ' keeps "00:1A:2B:3C:4D:5E".
                    If MACAdresse.StartsWith(filter) Then
                        gefiltert = True
                        MACIsFiltered = True
                        vMACFiltered.Add(MACAdresse)
                        Exit For
                    End If
                Next

                If Not gefiltert Then
                    vMAC.Add(MACAdresse)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Call this before loading a fresh set of addresses; otherwise addresses from the previous
        ''' load are seen as duplicates and set MACIsDirty.
        ''' </summary>
        Public Sub ClearMac()
            vMAC.Clear()
            vMACFiltered.Clear()
            MACIsFiltered = False
            MACIsDirty = False
        End Sub

        ''' <summary>
        ''' Splits without dropping empty parts; AddMAC skips those. Example: "A;B;A" with no filter
        ''' gives vMAC = A, B and MACIsDirty = True.
        ''' </summary>
        Public Sub AddMACsAlsCsv(MACAdressenCSV As String, FilterCSV As String)
            If MACAdressenCSV <> "" Then
                For Each mac As String In MACAdressenCSV.Split(";"c)
                    AddMAC(mac, FilterCSV)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Builds "a;b;" and trims the semicolons, so an empty list yields "" and one address
        ''' yields it without a separator.
        ''' </summary>
        Public Function GetMACsAlsCsv() As String
            Dim csv As String = ""
            For Each mac As String In vMAC
                If mac <> "" Then
                    csv &= mac & ";"
                End If
            Next
            Return csv.Trim(";"c)
        End Function

        ''' <summary>
        ''' Same format as GetMACsAlsCsv, but for the filtered list.
        ''' </summary>
        Public Function GetMACsFiterdAlsCsv() As String
            Dim csv As String = ""
            For Each mac As String In vMACFiltered
                If mac <> "" Then
                    csv &= mac & ";"
                End If
            Next
            Return csv.Trim(";"c)
        End Function

        ''' <summary>
        ''' Accepted addresses come first, then filtered ones; feeding the result back through
        ''' AddMACsAlsCsv with the same filter sorts them into the same two lists again.
        ''' </summary>
        Public Function GetMACsAlsCsvAlle() As String
            Dim csv As String = ""
            For Each mac As String In vMAC
                If mac <> "" Then
                    csv &= mac & ";"
                End If
            Next
            For Each mac As String In vMACFiltered
                If mac <> "" Then
                    csv &= mac & ";"
                End If
            Next
            Return csv.Trim(";"c)
        End Function

        ''' <summary>
        ''' True if either list holds an address, so a computer whose addresses were all filtered
        ''' still counts as having a known MAC.
        ''' </summary>
        Public ReadOnly Property IstMACBekannt As Boolean
            Get
                If vMAC.Count > 0 Or vMACFiltered.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        Public Property IPAdress As String
        Public Property WeitereIPAdressen As List(Of IPAddress)
        ''' <summary>
        ''' Controls whether WeitereIPAdressen are shown; the list itself is not checked for
        ''' entries.
        ''' </summary>
        Public Property MehrAlsEineIPAdresse As Boolean

        Public Function DisplayIPInfo() As String
            ' Three cases: a single address, a primary address followed by the extra ones, or the
            ' "no address at the DNS server" text whenever IPAdress is empty, whatever the flag
            ' and the list hold.
            If IPAdress <> "" And Not MehrAlsEineIPAdresse Then
                Return "IP-Adresse: " & IPAdress
            ElseIf IPAdress <> "" And MehrAlsEineIPAdresse Then
                Dim text As String = "IP-Adresse: " & IPAdress
                For Each ip As IPAddress In WeitereIPAdressen
                    text &= ", " & ip.ToString
                Next
                Return text
            Else
                Return "keine IP-Adresse am DNS-Server vorhanden"
            End If
        End Function

        ''' <summary>
        ''' Example: accepted A and B, filtered C. With inklusiveGefilterte True the result is
        ''' "MAC-Adresse: A, B Gefiltert: C"; with False it is "MAC-Adresse: A, B (einige Adressen
        ''' wurden gefiltert)". When every address was filtered, the accepted part is skipped and
        ''' the filtered part follows the label directly.
        ''' </summary>
        Public Function DisplayMACInfo(inklusiveGefilterte As Boolean) As String
            Dim text As String = "MAC-Adresse: "

            If IstMACBekannt Then
                If Not IsNothing(MACAdressen) Then
                    For Each mac As String In MACAdressen
                        text &= mac & ", "
                    Next
                    ' Removes the final ", "; the loop above has run at least once, because
                    ' MACAdressen is Nothing for an empty list.
                    text = text.Substring(0, text.Length - 2)
                End If

                If inklusiveGefilterte And MACIsFiltered Then
                    text &= " Gefiltert: "
                    For Each mac As String In vMACFiltered
                        text &= mac & ", "
                    Next
                    ' vMACFiltered is never empty here, because AddMAC sets MACIsFiltered together
                    ' with its first entry and ClearMac clears both together.
                    text = text.Substring(0, text.Length - 2)
                ElseIf MACIsFiltered Then
                    text &= " (einige Adressen wurden gefiltert)"
                End If
            Else
                text &= "unbekannt "
            End If

            Return text
        End Function
    End Class

    ''' <summary>
    ''' Operating-system details; Display picks a service-pack line for older Windows names and a
    ''' build-based release name for all others.
    ''' </summary>
    Public Class cBetriebssystemInfo
        Public Property KlartextName As String
        Public Property ServicePackMajor As String
        Public Property ServicePackMinor As String
        Public Property Version As String
        Public Property OsArchitecture As String
        ''' <summary>
        ''' Set to Now by the constructor; Clear does not change it.
        ''' </summary>
        Public Property Datum As Date

        Public ReadOnly Property ServicePack As String
            Get
                ' IIf evaluates both branches, so CInt runs on ServicePackMajor and
                ' ServicePackMinor even when the major value starts with "0"; both must hold
                ' numeric text whenever this is read. Example: "1" and "0" give "Service Pack:
                ' 1.0"; "0" and "0" give "kein Service Pack".
                Return CStr(IIf(ServicePackMajor.StartsWith("0"), "kein Service Pack", "Service Pack: " & CInt(ServicePackMajor) & "." & CInt(ServicePackMinor)))
            End Get
        End Property

        Public Property LastBootupTime As Date
        Public Property InstallDate As Date

        Public Function Display() As String
            ' The choice rests on substrings of the name, so every name containing "Windows
            ' Server" takes the service-pack branch.
            If KlartextName.Contains("Windows 7") Or KlartextName.Contains("Windows Server") Or KlartextName.Contains("Windows Vista") Or KlartextName.Contains("Windows XP") Then
                Return KlartextName.Trim & "  " & OsArchitecture.Trim & vbCrLf & ServicePack
            Else
                ' Example: KlartextName "Microsoft Windows 10 Pro", OsArchitecture "64-Bit",
                ' Version "10.0.19045" gives "Microsoft Windows 10 Pro  64-Bit", then a line
                ' "Version: 10.0.19045 22H2 (2022 Update)"; an unlisted build leaves only the
                ' number. Version must not be Nothing here; Clear sets it to "", the constructor
                ' does not.
                Dim windowsVersion As New cWindows10und11Version
                Return KlartextName.Trim & "  " & OsArchitecture.Trim & vbCrLf & "Version: " & Version.Trim & " " & windowsVersion.KlartextVersionUndName(Version)
            End If
        End Function

        Public Function DisplayAusführlich() As String
            ' Installation date shows day, month and year; boot time adds hours and minutes in
            ' 24-hour form.
            Return Display() & vbCrLf & "Installationsdatum: " & Format(InstallDate, "dd.MM.yyyy") & vbCrLf & "Zuletzt gebootet :" & Format(LastBootupTime, "dd.MM.yyyy , HH:mm")
        End Function

        Public Sub New()
            OsArchitecture = ""
            KlartextName = ""
            Datum = Now
        End Sub

        ''' <summary>
        ''' Resets every text to "" and both dates to fixed values; Datum is left as it was.
        ''' </summary>
        Public Sub Clear()
            KlartextName = ""
            Version = ""
            ServicePackMajor = ""
            ServicePackMinor = ""
            OsArchitecture = ""
            LastBootupTime = #1/1/2040#
            InstallDate = #1/1/1990#
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a computer name with a process ID; it holds no logic of its own.
    ''' </summary>
    Public Class CPingReihenfolge
        Private vProzessID As Integer
        Private vComputerName As String

        Public Sub New()

        End Sub

        Public Property ComputerName As String
            Get
                Return vComputerName
            End Get
            Set(value As String)
                vComputerName = value
            End Set
        End Property

        Public Property ProzessID As Integer
            Get
                Return vProzessID
            End Get
            Set(value As Integer)
                vProzessID = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Stores a domain only in dotted form and converts LDAP "dc=" notation to and from it.
    ''' </summary>
    Public Class cDomaene
        Private vDomaenInPktSchreibweise As String

        Public Property PuntkSchreibweise As String
            Get
                Return vDomaenInPktSchreibweise
            End Get
            Set(value As String)
                ' Values without a dot are ignored and the previous value stays; the value must
                ' not be Nothing.
                If value.Contains(".") Then
                    vDomaenInPktSchreibweise = value
                End If
            End Set
        End Property

        Public Property DCSchreibweise As String
            Get
                Dim teile() As String
                Dim ergebnis As String = ""
                ' LastIndexOf > 0 requires a dot after the first character; otherwise, or when
                ' nothing is stored, the getter returns "". Example: "schule.local" becomes
                ' "dc=schule,dc=local".
                If vDomaenInPktSchreibweise IsNot Nothing AndAlso vDomaenInPktSchreibweise.LastIndexOf(".") > 0 Then
                    teile = Split(vDomaenInPktSchreibweise, ".")
                    For i As Integer = 0 To teile.GetUpperBound(0) - 1
                        ergebnis &= "dc=" & teile(i) & ","
                    Next
                    ergebnis &= "dc=" & teile(teile.GetUpperBound(0))
                End If
                Return ergebnis
            End Get
            Set(value As String)
                ' Upper-casing first makes "dc=" and "DC=" behave the same. Example: "DC=Schule,
                ' DC=Local" becomes ".SCHULE,.LOCAL" with a space, then ".SCHULE.LOCAL", then
                ' trimmed and lower-cased to "schule.local". Unlike the dotted setter, no dot
                ' check applies.
                Dim domaene As String = value.ToUpper.Replace("DC=", ".")
                domaene = domaene.Replace(",", "")
                domaene = domaene.Replace(" ", "")
                vDomaenInPktSchreibweise = domaene.Trim("."c).ToLower
            End Set
        End Property

        Public ReadOnly Property Netbios As Object
            Get
                ' Returns the second-to-last label of the dotted name as an Object;
                ' "a.schule.local" and "schule.local" both give "schule".
                Dim teile() As String = Split(vDomaenInPktSchreibweise, ".")
                Return teile(teile.GetUpperBound(0) - 1)
            End Get
        End Property

        ''' <summary>
        ''' Nothing and "" both give an empty domain; any text containing "DC=" in any case goes
        ''' through the LDAP setter; anything else through the dotted setter, which leaves the field
        ''' Nothing when the text has no dot.
        ''' </summary>
        Public Sub New(Domaene As String)
            If Domaene = "" Then
                vDomaenInPktSchreibweise = ""
                Exit Sub
            End If

            If Domaene.ToUpper.Contains("DC=") Then
                DCSchreibweise = Domaene
                Exit Sub
            End If

            PuntkSchreibweise = Domaene
        End Sub
    End Class

    ''' <summary>
    ''' Hardware details filled in by callers through public fields; both lists exist from
    ''' construction on, and clear empties them instead of replacing them.
    ''' </summary>
    Public Class cHardwareInfo
        Public BIOSManufacturer As String
        Public BIOSName As String
        Public BIOSSerialNumber As String
        Public CompModel As String
        Public Hersteller As String
        Public Processors As New List(Of cProzessorInfo)
        Public RAMinMB As Integer
        Public HardDisks As New List(Of cHarddiskInfo)
        Private vDatum As Date

        Public Property Datum As Date
            Get
                Return vDatum
            End Get
            Set(value As Date)
                vDatum = value
            End Set
        End Property

        Public Function Display() As String
            Dim text As String = ""
            ' An empty CompModel makes the whole block "", which cComputer relies on when it
            ' checks for "Modell" before adding the date line.
            If CompModel <> "" Then
                If Hersteller <> "" Then
                    text = "Hersteller: " & Hersteller & vbCrLf
                End If
                text &= "Modell: " & CompModel & vbCrLf & vbCrLf
                text &= "Anzahl der Prozessoren: " & Processors.Count & vbCrLf
                ' The count covers every processor, but only the first one is described.
                If Processors.Count > 0 Then
                    text &= Processors(0).display() & vbCrLf
                End If
                text &= "RAM: " & RAMinMB & "MB" & vbCrLf & vbCrLf
                text &= displayHarddiskInfos()
                text &= displayBIOSInfos() & vbCrLf
                Return text
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Same layout as Display, but with the detailed processor text.
        ''' </summary>
        Public Function DisplayAusführlich() As String
            Dim text As String = ""
            If CompModel <> "" Then
                If Hersteller <> "" Then
                    text = "Hersteller: " & Hersteller & vbCrLf
                End If
                text &= "Modell: " & CompModel & vbCrLf & vbCrLf
                text &= "Anzahl der Prozessoren: " & Processors.Count & vbCrLf
                If Processors.Count > 0 Then
                    text &= Processors(0).displayAusführlich() & vbCrLf
                End If
                text &= "RAM: " & RAMinMB & "MB" & vbCrLf & vbCrLf
                text &= displayHarddiskInfos()
                text &= displayBIOSInfos() & vbCrLf
                Return text
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Returns the string as Object; the callers' concatenation turns it back into text.
        ''' </summary>
        Private Function displayBIOSInfos() As Object
            Return "Bios Hersteller: " & BIOSManufacturer & vbCrLf & "BIOS Info: " & BIOSName & vbCrLf & "BIOS Seriennummer: " & BIOSSerialNumber & vbCrLf
        End Function

        Private Function displayHarddiskInfos() As Object
            Dim text As String = ""
            ' The "Festplatten:" heading appears only when at least one disk is listed.
            If HardDisks.Count > 0 Then
                text = "Festplatten:" & vbCrLf
                For Each disk As cHarddiskInfo In HardDisks
                    text &= disk.display() & vbCrLf
                Next
            End If
            Return text
        End Function

        ''' <summary>
        ''' Lists are cleared in place, so anyone holding a reference to Processors or HardDisks
        ''' sees them empty afterward.
        ''' </summary>
        Public Sub clear()
            BIOSManufacturer = ""
            BIOSName = ""
            BIOSSerialNumber = ""
            CompModel = ""
            Hersteller = ""
            RAMinMB = 0
            vDatum = #1/1/1900#
            Processors.Clear()
            HardDisks.Clear()
        End Sub
    End Class

    Public Class cProzessorInfo
        Public ProcessorName As String
        Public ProcessorDescription As String
        Public AdressBreite As String
        Public ProcessorCore As Integer
        Public ProcessorSpeed As Integer

        Public Sub New()

        End Sub

        Public Function display() As String
            Dim text As String = "Prozessor Name: " & ProcessorName & vbCrLf
            ' Cores are shown as at least 1, so 0 displays as 1. The / operator divides as a
            ' floating-point number, so 2400 becomes 2.4 GHz, with the decimal separator of the
            ' current culture.
            text &= "Kerne: " & Math.Max(ProcessorCore, 1) & vbTab & vbTab & "Max Speed: " & ProcessorSpeed / 1000 & " GHz" & vbCrLf
            Return text
        End Function

        Public Function displayAusführlich() As String
            Dim text As String = "Prozessor Name: " & ProcessorName & vbCrLf
            text &= "Prozessor Beschreibung: " & ProcessorDescription & vbCrLf
            text &= "Adressbreite: " & AdressBreite & vbCrLf
            text &= "Kerne: " & Math.Max(ProcessorCore, 1) & vbTab & vbTab & "Max Speed: " & ProcessorSpeed / 1000 & " GHz" & vbCrLf
            Return text
        End Function
    End Class

    Public Class cHarddiskInfo
        Public DiskName As String
        Public DiskTotalHDSpaceGB As Single
        Public DiskAvaiableHDSpaceGB As Single
        Public DiskType As IO.DriveType
        Public Buchstabe As String

        Public Sub New()

        End Sub

        Public Function display() As String
            ' Example: Fixed drive "C:" named "System", 237.456 GB total, 100.1 GB free gives "
            ' Lokale Festplatte: C:    (System)", then "Speicher: 237.46GB" and "Freier Speicher:
            ' 100.1GB(42%).", each indented with a tab.
            Dim text As String = "   " & displayDisktype() & " " & Buchstabe
            If DiskName <> "" Then
                text &= "    (" & DiskName & ")" & vbCrLf
            Else
                text &= vbCrLf
            End If
            text &= vbTab & "Speicher: " & Math.Round(DiskTotalHDSpaceGB, 2) & "GB" & vbCrLf
            text &= vbTab & "Freier Speicher: " & Math.Round(DiskAvaiableHDSpaceGB, 2) & "GB(" & ErmittleFreiInProzent() & "%)." & vbCrLf
            Return text
        End Function

        ''' <summary>
        ''' A zero total returns 0 instead of dividing. Otherwise CInt rounds the share to the
        ''' nearest integer, with halves going to the even number: 100.1 of 237.456 is 42.15 and
        ''' becomes 42.
        ''' </summary>
        Public Function ErmittleFreiInProzent() As Integer
            If DiskTotalHDSpaceGB = 0 Then Return 0
            Return CInt(DiskAvaiableHDSpaceGB / DiskTotalHDSpaceGB * 100)
        End Function

        Public Function displayDisktype() As String
            ' DriveType.Unknown has no case of its own and gets the Case Else text.
            Select Case DiskType
                Case IO.DriveType.NoRootDirectory
                    Return "No root directory. Drive type could not be determined."
                Case IO.DriveType.Removable
                    Return "Wechselfestplatte:"
                Case IO.DriveType.Fixed
                    Return "Lokale Festplatte:"
                Case IO.DriveType.Network
                    Return "Network disk:"
                Case IO.DriveType.CDRom
                    Return "Compact disk:"
                Case IO.DriveType.Ram
                    Return "RAM disk:"
                ' 9 lies outside the named DriveType members and gets its own label here.
                Case CType(9, IO.DriveType)
                    Return "Virtuelle Harddisk:"
                Case Else
                    Return "Drive type could not be determined:"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Note text with a flag that turns True on the first assignment of NotizText, from whatever
    ''' source, and cannot be reset.
    ''' </summary>
    Public Class CNotiz
        Private _Notiztext As String
        Private _ausDatenbankAbgerufen As Boolean

        Public Property NotizText As String
            Get
                Return _Notiztext
            End Get
            Set(value As String)
                _Notiztext = value
                _ausDatenbankAbgerufen = True
            End Set
        End Property

        Public ReadOnly Property ausDatenbankAbgerufen As Boolean
            Get
                Return _ausDatenbankAbgerufen
            End Get
        End Property

        Public Sub New()
            _ausDatenbankAbgerufen = False
        End Sub
    End Class

    ''' <summary>
    ''' Holds report settings only; nothing in this class reads or writes them.
    ''' </summary>
    Public Class cReportErstellen
        Public ComputerListe As New ArrayList
        Public bis As Date
        Public Datenbak As Boolean
        Public sofernNichtÄlterAls As Boolean
        Private lb As ListBox
        Public Berichtsart As EBerichtsart
    End Class

    ''' <summary>
    ''' Software entries compare equal by exact, case-sensitive Anzeigename, so List(Of
    ''' cSoftware).Contains treats two entries with the same name as one, whatever their version or
    ''' source.
    ''' </summary>
    Public Class cSoftware
        Implements IEquatable(Of cSoftware)

        Public Property Anzeigename As String
        Public Property Version As String
        Public Property InstDatum As Date
        Public Property Quelle As String
        Public Property ErmittlungsMethoe As eSoftwareErmittlungsMethode
        Public Property UninstallString As String

        Public Overrides Function ToString() As String
            Return Anzeigename
        End Function

        Public Overloads Function Equals(other As cSoftware) As Boolean Implements IEquatable(Of cSoftware).Equals
            If Not IsNothing(other) Then
                ' Anzeigename on this instance must not be Nothing, or the comparison fails.
                Return Anzeigename.Equals(other.Anzeigename)
            Else
                Return False
            End If
        End Function

        Public Sub New(Ermmittlungsmethode As eSoftwareErmittlungsMethode)
            ErmittlungsMethoe = Ermmittlungsmethode
        End Sub
    End Class

    ''' <summary>
    ''' A room with a name and a list of computer names, stored as semicolon-separated text.
    ''' </summary>
    Public Class cRaum
        Private vRaumName As String
        Public PCNamen As List(Of String)

        Public Property RaumName As String
            Get
                Return vRaumName
            End Get
            Set(value As String)
                vRaumName = value
            End Set
        End Property

        Public Sub New()
            PCNamen = New List(Of String)
        End Sub

        Public Sub New(Raumname As String)
            Me.RaumName = Raumname
            PCNamen = New List(Of String)
        End Sub

        Public Overrides Function ToString() As String
            Return RaumName
        End Function

        ''' <summary>
        ''' Names are joined with ";" and the outer semicolons trimmed, so an empty list gives "".
        ''' </summary>
        Public Function SavePCsToCSV() As String
            Dim csv As String = ""
            For Each pc As String In PCNamen
                csv &= pc & ";"
            Next
            Return csv.Trim(";"c)
        End Function

        ''' <summary>
        ''' Appends without clearing PCNamen, so load into a fresh room. Split on an empty string
        ''' returns one empty element, so "" adds one empty name.
        ''' </summary>
        Public Sub LoadPCsFromCSV(Rechner As String)
            For Each pc As String In Split(Rechner, ";")
                PCNamen.Add(pc)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Keeps a list of rooms; the CSV form holds only room names, not the computers in each room.
    ''' </summary>
    Public Class CRaeume
        Public Raeume As New List(Of cRaum)

        Public Function SaveRäumeToCSV() As String
            Dim csv As String = ""
            For Each raum As cRaum In Raeume
                csv &= raum.RaumName & ";"
            Next
            Return csv.Trim(";"c)
        End Function

        ''' <summary>
        ''' Replaces all rooms with new ones whose computer lists are empty, so each room's
        ''' computers must be loaded afterward with LoadPCsFromCSV. An empty string creates one room
        ''' with an empty name.
        ''' </summary>
        Public Sub LoadRäumeFromCSV(Räume As String)
            Dim raumNamen() As String = Split(Räume, ";")
            Raeume.Clear()
            For Each raumName As String In raumNamen
                Dim raum As New cRaum(raumName)
                Raeume.Add(raum)
            Next
        End Sub
    End Class

    Public Class CProfil
        Public Sub New()

        End Sub

        Public Property SID As String
        Public Property GUID As String
        Public Property ProfileImagePath As String
        Public Property UserName As String

        Public Overrides Function ToString() As String
            Return UserName
        End Function

        Public Function Display() As String
            Return "User: " & UserName & vbCrLf & "Pfad: " & ProfileImagePath & vbCrLf & "SID: " & SID
        End Function
    End Class

    ''' <summary>
    ''' A copy of a profile that also carries the computer it belongs to.
    ''' </summary>
    Public Class CProfilMitComputerNamen
        Inherits CProfil

        Public Property Computer As String

        Public Sub New(Profil As CProfil, Computername As String)
            UserName = Profil.UserName
            GUID = Profil.GUID
            SID = Profil.SID
            ProfileImagePath = Profil.ProfileImagePath
            Computer = Computername
        End Sub

        ''' <summary>
        ''' Shadows, not Overrides: through a CProfil-typed reference the base Display runs and the
        ''' computer line is missing, while ToString below overrides and always prefixes the
        ''' computer.
        ''' </summary>
        Public Shadows Function Display() As String
            Return "Computer: " & Computer & vbCrLf & MyBase.Display()
        End Function

        Public Overrides Function ToString() As String
            Return Computer & ": " & UserName
        End Function
    End Class

    Public Class CCredentials
        Public Sub New()

        End Sub

        Public Property BenutzerName As String
        Public Property Domäne As String
        Public Property Kennwort As String

        Public Overrides Function ToString() As String
            ' Shows "Domain\User"; the password is not part of the text.
            Return Domäne & "\" & BenutzerName
        End Function
    End Class

    ''' <summary>
    ''' One registry value: key path, value name, data as text and the value kind to write it with.
    ''' </summary>
    Public Class CRegistryEintrag
        Public Property Pfad As String
        Public Property Schlüssel As String
        Public Property Wert As String
        Public Property Typ As Microsoft.Win32.RegistryValueKind

        Sub New(Pfad As String, Schlüssel As String, Wert As String, Typ As Microsoft.Win32.RegistryValueKind)
            Me.Pfad = Pfad
            Me.Schlüssel = Schlüssel
            Me.Wert = Wert
            Me.Typ = Typ
        End Sub


    End Class

    ''' <summary>
    ''' A scheduled action on a set of computers; its UID names the registry subkey, the schtasks
    ''' task and the text file with the computer list, so all three must use the same UID.
    ''' </summary>
    Public Class CZeittask
        Private _UID As String
        ''' <summary>
        ''' Names are kept upper-case and without duplicates by AddComputer; LoadFromRegistry
        ''' inserts names as they were stored.
        ''' </summary>
        Private _ComputerName As New List(Of String)
        ''' <summary>
        ''' Single weekday flags, each at most once.
        ''' </summary>
        Private _Wochentag As New List(Of EWochentag)

        Public Property KlartextName As String
        Public Property Aktion As eZeitAktion
        Public Property Häufigkeit As EHäufigkeit
        Public Property Uhrzeit As Date
        Public Property Datum As Date
        Public Property Status As EStatus
        Public Property Interval As Integer

        Public Sub New()
            Dim zufall As New Random
            ' The UID is "CM", a random number from 0 to 9999, then month, day, year, hour, minute
            ' and second without leading zeros, so its length varies.
            _UID = "CM" & zufall.Next(10000).ToString & Now.Month & Now.Day & Now.Year & Now.Hour & Now.Minute & Now.Second
            Status = EStatus.Aktiviert
            Datum = Now
            Uhrzeit = Now
        End Sub

        ''' <summary>
        ''' Sets only the UID; every other property keeps its default until LoadFromRegistry fills
        ''' it.
        ''' </summary>
        Public Sub New(UID As String)
            _UID = UID
        End Sub

        ''' <summary>
        ''' After this the registry and schtasks methods address the new UID; entries under the old
        ''' one stay unless DeleteRegistry and ZeittaskVonComputerLöschen run first.
        ''' </summary>
        Public Sub NewUID()
            Dim zufall As New Random
            _UID = "CM" & zufall.Next(10000).ToString & Now.Month & Now.Day & Now.Year & Now.Hour & Now.Minute & Now.Second
        End Sub

        ''' <summary>
        ''' Returns the Boolean result of the list test, boxed as Object.
        ''' </summary>
        Public Function WochentagEnthalten(tag As EWochentag) As Object
            Return _Wochentag.Contains(tag)
        End Function

        Public Sub AddComputer(computer As String)
            ' Upper-casing on both add and remove makes "pc1" and "PC1" the same entry.
            If Not _ComputerName.Contains(computer.ToUpper) Then
                _ComputerName.Add(computer.ToUpper)
            End If
        End Sub

        Public Sub RemoveComputer(computer As String)
            _ComputerName.Remove(computer.ToUpper)
        End Sub

        Public Sub ClearComputer()
            _ComputerName.Clear()
        End Sub

        Public Sub ClearWochentag()
            _Wochentag.Clear()
        End Sub

        Public Function ComputerToCSV() As String
            Dim csv As String = ""
            For Each computer As String In _ComputerName
                csv &= computer & ";"
            Next
            csv = csv.Trim(";"c)
            Return csv
        End Function

        ''' <summary>
        ''' Each day is written as its byte value. Example: Montag and Mittwoch give "1;4", the
        ''' format LoadFromRegistry parses back.
        ''' </summary>
        Public Function WochentagToCsv() As String
            Dim csv As String = ""
            For Each tag As EWochentag In _Wochentag
                csv &= CByte(tag) & ";"
            Next
            csv = csv.Trim(";"c)
            Return csv
        End Function

        ''' <summary>
        ''' Combines the day flags with Or. Example: Montag, Mittwoch and Freitag give 1 Or 4 Or 16
        ''' = 21; no days give 0.
        ''' </summary>
        Public Function WochenTagToByte() As Byte
            Dim tage As Byte
            For Each tag As EWochentag In _Wochentag
                tage = tage Or CByte(tag)
            Next
            Return tage
        End Function

        Public ReadOnly Property UID As String
            Get
                Return _UID
            End Get
        End Property

        ''' <summary>
        ''' Pass single days: a combined value such as Montag Or Dienstag is stored as one entry,
        ''' and the Contains tests in Display and ZeittaskInComputerSchreiben look only for single
        ''' days.
        ''' </summary>
        Public Sub AddWochentag(tage As EWochentag)
            If Not _Wochentag.Contains(tage) Then
                _Wochentag.Add(tage)
            End If
        End Sub

        Public Function Display() As Object
            Dim text As String = ""
            If Status = EStatus.Aktiviert Then
                text = "Akivierter Zeitplan" & vbCrLf & vbCrLf
            Else
                text = "Deaktivierter Zeitplan" & vbCrLf & vbCrLf
            End If
            text &= vbTab & KlartextName & vbCrLf & vbCrLf
            text &= "Folgende Computer werden "

            Select Case Aktion
                Case eZeitAktion.Shutdown
                    text &= "heruntergefahren:" & vbCrLf
                Case eZeitAktion.WakeUp
                    text &= "aufgeweckt:" & vbCrLf
                Case eZeitAktion.Update
                    text &= "aufgeweckt und upgedatet:" & vbCrLf
            End Select

            For Each computer As String In _ComputerName
                text &= computer & ", "
            Next
            ' The two trims remove the ", " left after the last computer name.
            text = text.Trim(" "c)
            text = text.Trim(","c)
            text &= "." & vbCrLf & vbCrLf & "Häufigkeit: "

            If Häufigkeit = EHäufigkeit.Täglich Then
                text &= "Jeden " & Interval & "-ten Tag um:" & Uhrzeit.Hour.ToString("00") & ":" & Uhrzeit.Minute.ToString("00") & ":" & Uhrzeit.Second.ToString("00")
            ElseIf Häufigkeit = EHäufigkeit.Einmal Then
                ' Date part from Datum, time part from Uhrzeit, shown in the current culture's
                ' date format.
                text &= "Einmalig am:" & Datum.Date.Add(Uhrzeit.TimeOfDay)
            Else
                text &= "Jede " & Interval & "-te Woche am "
                If _Wochentag.Contains(EWochentag.Sonntag) Then
                    text &= "Sonntag und "
                End If
                If _Wochentag.Contains(EWochentag.Samstag) Then
                    text &= "Samstag und "
                End If
                If _Wochentag.Contains(EWochentag.Montag) Then
                    text &= "Montag und "
                End If
                If _Wochentag.Contains(EWochentag.Dienstag) Then
                    text &= "Dienstag und "
                End If
                If _Wochentag.Contains(EWochentag.Mittwoch) Then
                    text &= "Mittwoch und "
                End If
                If _Wochentag.Contains(EWochentag.Donnerstag) Then
                    text &= "Donnerstag und "
                End If
                If _Wochentag.Contains(EWochentag.Freitag) Then
                    text &= "Freitag und "
                End If
                ' Removes the last four characters, the "und " after the final day, leaving a
                ' space before the line break.
                text = text.Remove(text.Length - 4, 4)
                text &= vbCrLf & vbCrLf & "um: " & Uhrzeit.Hour.ToString("00") & ":" & Uhrzeit.Minute.ToString("00") & ":" & Uhrzeit.Second.ToString("00")
            End If

            Return text
        End Function

        Private Function speichereRegestryKeys(pfad As String) As CRegistryEintrag()
            ' Nine values under pfad\UID, all written as strings: enums as integer text and dates
            ' through CStr in the current culture, which LoadFromRegistry parses back with CDate,
            ' so saving and loading need the same culture. Renumbering eZeitAktion, EHäufigkeit or
            ' EStatus would change the meaning of tasks already stored.
            Return New CRegistryEintrag() {
                New CRegistryEintrag(pfad & "\" & _UID, "Name", KlartextName, Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Aktion", CStr(CInt(Aktion)), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Computer", ComputerToCSV(), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Häufigkeit", CStr(CInt(Häufigkeit)), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Wochentag", WochentagToCsv(), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Interval", CStr(Interval), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Uhrzeit", CStr(Uhrzeit), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Datum", CStr(Datum), Microsoft.Win32.RegistryValueKind.String),
                New CRegistryEintrag(pfad & "\" & _UID, "Status", CStr(CInt(Status)), Microsoft.Win32.RegistryValueKind.String)
            }
        End Function

        Public Function SaveToRegistry(Pfad As String) As Object
            ' Only the result of the last write (Status) is returned; since the array is never
            ' empty, the initial -1 is always replaced.
            Dim ergebnis As Integer = -1
            For Each eintrag As CRegistryEintrag In speichereRegestryKeys(Pfad)
                ergebnis = mCommon.SchreibeLokalenKeyHKLM(eintrag)
            Next
            Return ergebnis
        End Function

        Public Function DeleteRegistry(Pfad As String) As Object
            Return mCommon.LöscheLokalenSchlüsselHKLM(Pfad, _UID)
        End Function

        ''' <summary>
        ''' Reads the values in the order they are written. A failure outside the weekday block
        ''' returns -1 and leaves the properties read so far already changed.
        ''' </summary>
        Public Function LoadFromRegistry(pfad As String) As Integer
            Try
                KlartextName = CStr(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Name"))
                Aktion = CType(CInt(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Aktion")), eZeitAktion)
                ' Names are inserted before any already held, without ClearComputer or
                ' upper-casing, so load into a fresh instance. An empty stored value adds one
                ' empty name.
                _ComputerName.InsertRange(0, Split(CStr(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Computer")), ";"))
                Häufigkeit = CType(CInt(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Häufigkeit")), EHäufigkeit)
                ClearWochentag()
                Try
                    ' For daily or one-time tasks the stored value is "", so CByte fails on the
                    ' first element; the inner Catch keeps that from failing the load and leaves
                    ' the list empty, or holding the days parsed before the failure.
                    For Each tag As String In Split(CStr(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Wochentag")), ";")
                        _Wochentag.Add(CType(CByte(tag), EWochentag))
                    Next
                Catch ex As Exception
                End Try
                Interval = CInt(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Interval"))
                Uhrzeit = CDate(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Uhrzeit"))
                Datum = CDate(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Datum"))
                Status = CType(CInt(mCommon.LeseLokalenKeyHKLM(pfad & "\" & _UID, "Status")), EStatus)
                Return 1
            Catch ex As Exception
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Builds a schtasks /create command, writes the computer list file and waits briefly for
        ''' schtasks to finish. Returns True only when the process ends within the wait with exit
        ''' code 0.
        ''' </summary>
        Public Function ZeittaskInComputerSchreiben(credentials As CCredentials) As Boolean
            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = Environment.ExpandEnvironmentVariables("%windir%") & "\System32\schtasks.exe"

            ' The /tr value is wrapped in quotes, with escaped quotes around the executable path
            ' so a directory with spaces stays one argument. The result looks like /tr
            ' "\"<dir>\<exe>\" /shutdown <UID>.txt".
            Dim argumente As String = "/create /tn " & _UID & " /tr ""\""" & My.Application.Info.DirectoryPath & "\TJsStartManager.exe\"" "
            If Aktion = eZeitAktion.Shutdown Then
                argumente &= "/shutdown "
            ElseIf Aktion = eZeitAktion.WakeUp Then
                argumente &= "/wakeup "
            Else
                argumente &= "/update "
            End If
            argumente &= _UID & ".txt"""
            argumente &= " /sc "

            If Häufigkeit = EHäufigkeit.Wöchentlich Then
                ' Example: Interval 2 with Montag and Freitag gives "/sc WÖCHENTLICH /MO 2 /D
                ' MO,FR ", after the trailing comma is cut below.
                argumente &= "WÖCHENTLICH /MO " & Interval & " /D "
                If _Wochentag.Contains(EWochentag.Sonntag) Then
                    argumente &= "SO,"
                End If
                If _Wochentag.Contains(EWochentag.Samstag) Then
                    argumente &= "SA,"
                End If
                If _Wochentag.Contains(EWochentag.Montag) Then
                    argumente &= "MO,"
                End If
                If _Wochentag.Contains(EWochentag.Dienstag) Then
                    argumente &= "DI,"
                End If
                If _Wochentag.Contains(EWochentag.Mittwoch) Then
                    argumente &= "MI,"
                End If
                If _Wochentag.Contains(EWochentag.Donnerstag) Then
                    argumente &= "DO,"
                End If
                If _Wochentag.Contains(EWochentag.Freitag) Then
                    argumente &= "FR,"
                End If
                argumente = argumente.Remove(argumente.Length - 1) & " "
            ElseIf Häufigkeit = EHäufigkeit.Täglich Then
                argumente &= "Täglich /MO " & Interval
            Else
                ' The backslashes make the slashes literal, so the date keeps "/" whatever the
                ' culture's date separator is.
                argumente &= "Einmal /sd " & Datum.ToString("dd\/MM\/yyyy")
            End If

            ' Only hour and minute are passed, so the seconds of Uhrzeit are dropped.
            argumente &= " /st " & Uhrzeit.Hour.ToString("00") & ":" & Uhrzeit.Minute.ToString("00")

            Dim kennwortArgument As String = Nothing
            If credentials IsNot Nothing Then
                ' Quotes in the password are escaped as \" and kept; quotes in domain and user
                ' name are removed. The escaped password is held so it can be masked in the log.
                kennwortArgument = If(credentials.Kennwort, "").Replace("""", "\""")
                argumente &= " /ru """ & If(credentials.Domäne, "").Replace("""", "") & "\" & If(credentials.BenutzerName, "").Replace("""", "") & """ /RP """ & kennwortArgument & """"
            End If

            ' The computer list is written before the task is created, so the file named in /tr
            ' exists when the task first runs. speicherTextDatei appends, so an older list goes first.
            Dim datei As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & _UID & ".txt"
            ' The old file is removed first because speicherTextDatei appends, so the file ends up
            ' holding only the current list.
            mCommon.LöscheTextFile(datei)
            mCommon.speicherTextDatei(datei, ComputerToCSV(), mCommon.ELogÜberschrift.Keine)

            startInfo.Arguments = argumente
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            ' Redirecting standard error lets its text be logged after a failure; redirection
            ' requires UseShellExecute = False.
            startInfo.RedirectStandardError = True
            startInfo.UseShellExecute = False
            startInfo.CreateNoWindow = True

            Using prozess As Process = Process.Start(startInfo)
                Dim start As Date = Now
                ' Polls every 50 ms until the process ends or DateDiff counts two second
                ' boundaries, so the wait lasts between about one and two seconds.
                Do
                    Threading.Thread.Sleep(50)
                Loop While Not prozess.HasExited And DateDiff(DateInterval.Second, start, Now) < 2

                If prozess.HasExited Then
                    If prozess.ExitCode = 0 Then
                        mCommon.SchreibeLogDatei("Zeitplan mit der ID:" & UID & " angelegt.", mCommon.ELogÜberschrift.Info)
                        Return True
                    Else
                        mCommon.SchreibeLogDatei("Zeitplan mit der ID:" & UID & " konnte nicht angelegt werden. Fehler: " & prozess.ExitCode, mCommon.ELogÜberschrift.Fehler)
                        Try
                            Dim fehler As String = prozess.StandardError.ReadToEnd
                            mCommon.SchreibeLogDatei("Detail des Fehlers: " & fehler, mCommon.ELogÜberschrift.Fehler)
                            ' The password text is replaced by asterisks before the arguments are
                            ' logged.
                            mCommon.SchreibeLogDatei("Argrumente: " & argumente.Replace(kennwortArgument, "*****"), mCommon.ELogÜberschrift.Fehler)
                        Catch ex As Exception
                        End Try
                        Return False
                    End If
                Else
                    mCommon.SchreibeLogDatei("Das Anlegen des Zeitplan mit der ID:" & UID & " hat zu lange gedauert.", mCommon.ELogÜberschrift.Fehler)
                    Return False
                End If
            End Using
        End Function

        Public Sub ZeittaskVonComputerLöschen()
            ' Starts schtasks /delete with /f and disposes the Process object right away; the
            ' outcome is not checked, and the log line and file removal follow regardless.
            Using Process.Start(New ProcessStartInfo With {
                .FileName = Environment.ExpandEnvironmentVariables("%windir%") & "\System32\schtasks.exe",
                .Arguments = "/delete /tn " & _UID & " /f ",
                .WindowStyle = ProcessWindowStyle.Hidden
            })
            End Using
            mCommon.SchreibeLogDatei("Zeitplan mit der ID:" & UID & " gelöscht.", mCommon.ELogÜberschrift.Info)
            mCommon.LöscheTextFile(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & _UID & ".txt")
        End Sub

        Public Overrides Function ToString() As String
            Return KlartextName
        End Function
    End Class

    ''' <summary>
    ''' Parameters for one action on several computers; the constructor sets the delay, an empty
    ''' message and an empty credentials object, leaving aktionStr and aktionVerb Nothing.
    ''' </summary>
    Public Class CUebergabeParameterHerunterfahern
        Public Computer As List(Of String)
        Public aktionStr As String
        Public aktionVerb As String
        Public aktion As EComputerAktion
        Public credentials As CCredentials
        Public Zeit As Integer
        Public Meldung As String

        Public Sub New(shutdownzeit As Integer)
            Computer = New List(Of String)
            Zeit = shutdownzeit
            Meldung = ""
            credentials = New CCredentials
        End Sub
    End Class

    Public Class ListboxMitCSV
        Inherits ListBox

        Public Sub New()


        End Sub


        Public Function SaveToCSV() As String
            Dim wert As String = ""
            ' Each item is saved through ToString, so items come back from LoadFromCSV as plain
            ' strings, not their original objects.
            For Each x In Me.Items
                wert &= x.ToString & ";"
            Next
            Return wert.Trim(";"c)

        End Function

        Public Sub LoadFromCSV(CSVString As String)
            ' An empty string leaves the current items untouched; any other input replaces all of
            ' them.
            If CSVString <> "" Then

                Dim cArray() As String = Split(CSVString, ";")
                Me.Items.Clear()

                For Each c As String In cArray
                    Me.Items.Add(c)
                Next
            End If

        End Sub
    End Class

    Public Class CVergleichCSV
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Compares two lists while ignoring order: equal element counts, and every element of the
        ''' first found in the second, with case-sensitive matching. Duplicates are not balanced, so
        ''' "a;a;b" and "a;b;b" count as equal.
        ''' </summary>
        Function VergleichCSV(string1 As String, string2 As String) As Boolean
            Dim string1_Array() As String = string1.Split(";"c)
            Dim string2_Array() As String = string2.Split(";"c)

            If string1_Array.Count <> string2_Array.Count Then Return False

            For Each s In string1_Array
                If Not string2_Array.Contains(s) Then Return False
            Next

            Return True
        End Function
    End Class

    Public Class cWindows10und11Version
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Looks for a known "10.0.&lt;build&gt;" substring and returns its release label; the
        ''' first match wins, and an unknown build returns "". Example: "10.0.19045.2965" gives
        ''' "22H2". Builds 22000 and 22621 share their labels with Windows 10 builds.
        ''' </summary>
        Public Function KlartextVersion(build As String) As String
            If build.Contains("10.0.10240") Then
                Return "1507"
            ElseIf build.Contains("10.0.10586") Then
                Return "1511"
            ElseIf build.Contains("10.0.14393") Then
                Return "1607"
            ElseIf build.Contains("10.0.15063") Then
                Return "1703"
            ElseIf build.Contains("10.0.16299") Then
                Return "1709"
            ElseIf build.Contains("10.0.17134") Then
                Return "1803"
            ElseIf build.Contains("10.0.17763") Then
                Return "1809"
            ElseIf build.Contains("10.0.18362") Then
                Return "1903"
            ElseIf build.Contains("10.0.18363") Then
                Return "1909"
            ElseIf build.Contains("10.0.19041") Then
                Return "2004"
            ElseIf build.Contains("10.0.19042") Then
                Return "20H2"
            ElseIf build.Contains("10.0.19043") Then
                Return "21H1"
            ElseIf build.Contains("10.0.19044") Then
                Return "21H2"
            ElseIf build.Contains("10.0.19045") Then
                Return "22H2"
            ElseIf build.Contains("10.0.22000") Then
                Return "21H2"
            ElseIf build.Contains("10.0.22621") Then
                Return "22H2"
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Same table as KlartextVersion, with the release's name added in parentheses.
        ''' </summary>
        Public Function KlartextVersionUndName(build As String) As String
            If build.Contains("10.0.10240") Then
                Return "1507 (erste Version)"
            ElseIf build.Contains("10.0.10586") Then
                Return "1511 (Threshold 2)"
            ElseIf build.Contains("10.0.14393") Then
                Return "1607 (Anniversary Update)"
            ElseIf build.Contains("10.0.15063") Then
                Return "1703 (Creators Update)"
            ElseIf build.Contains("10.0.16299") Then
                Return "1709 (Fall Creators Update)"
            ElseIf build.Contains("10.0.17134") Then
                Return "1803 (April 2018 Update)"
            ElseIf build.Contains("10.0.17763") Then
                Return "1809 (October 2018 Update)"
            ElseIf build.Contains("10.0.18362") Then
                Return "1903 (May 2019 Update)"
            ElseIf build.Contains("10.0.18363") Then
                Return "1909 (November 2019 Update)"
            ElseIf build.Contains("10.0.19041") Then
                Return "2004 (April 2020 Update)"
            ElseIf build.Contains("10.0.19042") Then
                Return "20H2 (October 2020 Update)"
            ElseIf build.Contains("10.0.19043") Then
                Return "21H1 (May 2021 Update)"
            ElseIf build.Contains("10.0.19044") Then
                Return "21H2 (November 2021 Update)"
            ElseIf build.Contains("10.0.19045") Then
                Return "22H2 (2022 Update)"
            ElseIf build.Contains("10.0.22000") Then
                Return "21H2 (original release)"
            ElseIf build.Contains("10.0.22621") Then
                Return "22H2 (2022 Update)"
            Else
                Return ""
            End If
        End Function
    End Class

    Public Enum EBerichtsart As Integer
        Hardware = 0
        Software = 1
        Version = 2
    End Enum

    Public Enum EComputerAktion As Integer
        Shutdown = 0
        Reboot = 1
        LogOff = 2
        RebootAndLogon = 3
    End Enum

    ''' <summary>
    ''' DisplayStatus has texts for only four of these values; Eingeloggt and Aufgeweckt display as
    ''' "".
    ''' </summary>
    Public Enum EComputerStatus As Integer
        nochNieKontaktiert = 0
        Ausgeschaltet = 1
        zurZeitKeineInfos = 2
        Eingeschaltet = 3
        Eingeloggt = 4
        Aufgeweckt = 5
    End Enum

    ''' <summary>
    ''' Stored in the registry as integer text and mapped to the /sc argument in
    ''' ZeittaskInComputerSchreiben; Einmal is the fallback branch there.
    ''' </summary>
    Public Enum EHäufigkeit As Integer
        Täglich = 0
        Wöchentlich = 1
        Einmal = 2
    End Enum

    Public Enum EStatus As Integer
        Aktiviert = 0
        Deaktiviert = 1
    End Enum

    ''' <summary>
    ''' Powers of two, so days can be combined with Or into one Byte, as WochenTagToByte does; each
    ''' value also appears as a number in WochentagToCsv.
    ''' </summary>
    Public Enum EWochentag As Byte
        Montag = 1
        Dienstag = 2
        Mittwoch = 4
        Donnerstag = 8
        Freitag = 16
        Samstag = 32
        Sonntag = 64
    End Enum

    Public Enum eBetriebSystemVersion As Integer
        VorVista = 0
        VistaUnd7 = 1
    End Enum

    Public Enum eMöglichkeitenDoppelklick As Integer
        RemoteDesktopVerbindung = 0
        Ping = 1
        Softwareinformationen = 2
        Softwareinstallation = 3
        Laufwerk_C = 4
        Dateienkopieren = 5
    End Enum

    Public Enum eSoftwareErmittlungsMethode As Integer
        Registry = 0
        WMI = 1
    End Enum

    Public Enum eUpdateTyps As Integer
        QuelleEinstClient_Updates_NurSuchen = 0
        QuelleEinstClient_UpdatesInst_NeustartBeiBedarf = 1
        QuelleEinstClient_UpdatesInst_keinNeustart = 2
        QuelleMicrosoftUpdate_UpdatesInst_keinNeustart = 3
        QuelleMicrosoftUpdate_UpdatesInst_NeustartBeiBedarf = 4
        QuelleMicrosoftUpdate_TreiberInst_keinNeustart = 5
        QuelleMicrosoftUpdate_TreiberInst_NeustartBeiBedarf = 6
    End Enum

    Public Enum eVersion As Integer
        Standard = 0
        Trail = 1
        Beta = 2
    End Enum

    ''' <summary>
    ''' Chooses the switch passed to the scheduled executable; Update is the fallback branch in
    ''' ZeittaskInComputerSchreiben.
    ''' </summary>
    Public Enum eZeitAktion As Integer
        Shutdown = 0
        WakeUp = 1
        Update = 2
    End Enum

    ''' <summary>
    ''' Module-level, so it is shared by every part of the program that imports this module; nothing
    ''' here reads or sets it.
    ''' </summary>
    Public gLogLevel As mCommon.eLoglevel
    ''' <summary>
    ''' Default caption for message boxes, shared module-wide.
    ''' </summary>
    Public gtxtÜberschriftMsgBox As String = "VELMENEX's Computermanager"


End Module
