' Administers the Windows computers of an Active Directory domain from one console. It fills the
' shared computer list MeineKlassenUNDGloableVariablen.ImeineComputer from an LDAP search, then
' adds data to those entries: IP addresses from the DNS server's zones over WMI, MAC addresses and
' the power status from ping. Remote work goes through WMI scopes of the form \\host\root\..., the
' remote registry, the C$ administrative share, shutdown.exe or local PowerShell runspaces. The
' registry writers, the profile listing and the profile deletion share one pattern: read the
' RemoteRegistry service status, start the service and poll for up to three seconds if needed, and
' stop it again afterwards if it was Stopped before. Most functions report through integer codes
' (1 for success, 0 or negative for failure), empty strings or Nothing, and log details through
' mCommon.SchreibeLogDatei instead of throwing.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Text
Imports System.Management
Imports Microsoft.Win32
Imports System.Threading
Imports System.Net.NetworkInformation
Imports QUAMERELCommon

Public Module meinManagement
    ''' <summary>
    ''' Entries are enclosed in pipes so that the InStr test in ZeigeProfileAn, which searches for
    ''' "|" &amp; sid &amp; "|", matches only a whole listed SID and never a prefix of a longer one.
    ''' Profiles whose SID appears here are skipped.
    ''' </summary>
    Private Const SIDExclusionList As String = "|S-1-5-18|S-1-5-19|S-1-5-20|"
    ''' <summary>
    ''' Folder name under C:\temp that two places must agree on.
    ''' KopierePSWIndowsUpadateRemoteRechner copies the package to \\PC\C$\temp\&lt;this&gt;, and
    ''' cUpdateStrings registers that same local path on the client as a PowerShell repository.
    ''' cUpdateStrings reads the value when it is constructed, so a change made later is not seen by
    ''' an existing instance.
    ''' </summary>
    Friend GUIDRemoteUpdate As String = "8867dba9-0510-416a-ace2-3c9b4e05326a"

    ''' <summary>
    ''' Appends every computer object of the domain to ImeineComputer, storing the upper-cased name
    ''' and the distinguished name. The list is not cleared first. Returns -1 if the domain path
    ''' does not exist (after a message box), 0 if the search or the connection fails, and 1
    ''' otherwise, also when sorting fails. With LöscheZuIgnorierendeComputer set, names from the
    ''' semicolon-separated IZuIgnorierendeComputer are left out.
    ''' </summary>
    Public Function findeAlleComputerInDomäne(strDomäne As String, LöscheZuIgnorierendeComputer As Boolean) As Integer
        Try
            Dim perm As New DirectoryServices.DirectoryServicesPermissionEntry(DirectoryServices.DirectoryServicesPermissionAccess.Write, "LDAP://" + strDomäne)
            Dim objRoot As New DirectoryServices.DirectoryEntry()
            objRoot.Path = "LDAP://" + strDomäne
            Dim myEntry As DirectoryServices.DirectoryEntry
            myEntry = New DirectoryServices.DirectoryEntry
            Try
                ' Existence is checked up front so that a mistyped domain gets its own message and
                ' the -1 code, instead of surfacing later as a general search failure that returns
                ' 0.
                If (Not DirectoryServices.DirectoryEntry.Exists("LDAP://" + strDomäne)) Then
                    Throw New Exception("Object does not exist")
                End If
            Catch ex As Exception
                MessageBox.Show("Kann Active Directory Domäne """ & strDomäne & """ nicht finden" & vbNewLine & "Bitte überprüfen und korrigieren Sie den Domänennamen!", MKlassen.gtxtÜberschriftMsgBox, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                mCommon.SchreibeLogDatei("'findeAlleComputerInDomäne' " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                Return -1
            End Try

            objRoot.AuthenticationType = DirectoryServices.AuthenticationTypes.Delegation
            Try
                ' Split once, outside the loop. An empty setting yields one empty entry, which is
                ' why the loop below also tests the raw setting for "".
                Dim strIZuIgnorierendeComputer() As String = Split(MeineKlassenUNDGloableVariablen.IZuIgnorierendeComputer, ";")

                Dim ResultPropValueColl As DirectoryServices.ResultPropertyCollection
                Dim mySearcher As DirectoryServices.DirectorySearcher = New DirectoryServices.DirectorySearcher(objRoot)
                With mySearcher
                    .PropertiesToLoad.Clear()
                    .PropertiesToLoad.Add("Name")
                    .PropertiesToLoad.Add("distinguishedName")
                    .PropertiesToLoad.Add("subtree")
                    ' A non-zero PageSize turns on paged results, so FindAll keeps fetching pages
                    ' of at most gmaxAnzahlDerComputer entries until the whole result has arrived.
                    .PageSize = MeineKlassenUNDGloableVariablen.gmaxAnzahlDerComputer

                End With
                Dim myFilter As String = ""
                Dim AdsQueryLDAP As String = ""
                myFilter = "(cn=*)"

                ' Combined with the AND below, the search returns only objects of class computer
                ' that have a common name.
                AdsQueryLDAP = "(objectClass=computer)(" & myFilter & ")"
                mySearcher.Filter = "(&" & AdsQueryLDAP & ")"
                Dim mySearchResultColl As DirectoryServices.SearchResultCollection = mySearcher.FindAll()

                Dim IstZuIgnorierenderComputer As Boolean
                For Each deResult As DirectoryServices.SearchResult In mySearchResultColl
                    IstZuIgnorierenderComputer = False
                    ResultPropValueColl = deResult.Properties

                    ' Skipped entirely when the flag is off or the ignore list is empty; every
                    ' found computer is then added.
                    If LöscheZuIgnorierendeComputer And MeineKlassenUNDGloableVariablen.IZuIgnorierendeComputer <> "" Then
                        For Each strZuIgnorierenderComputer As String In strIZuIgnorierendeComputer
                            ' Both sides are upper-cased, so "pc01" in the ignore list matches a
                            ' directory name "PC01".
                            If strZuIgnorierenderComputer.ToUpper = deResult.Properties("Name")(0).ToString.ToUpper Then
                                IstZuIgnorierenderComputer = True
                                If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Ignoriere Computer: " & strZuIgnorierenderComputer, mCommon.ELogÜberschrift.Info)
                                Exit For
                            End If
                        Next
                    End If
                    If Not IstZuIgnorierenderComputer Then

                        Dim NeuerComputer As New MKlassen.cComputer
                        ' Names are stored upper-cased. The DNS functions below upper-case both
                        ' sides when they match against this list.
                        NeuerComputer.Name = deResult.Properties("Name")(0).ToString.ToUpper
                        NeuerComputer.Connection = CStr(deResult.Properties("distinguishedName")(0))
                        MeineKlassenUNDGloableVariablen.ImeineComputer.Add(NeuerComputer)
                    End If
                Next
                ' In the Beta build the list is cut to four entries by repeatedly removing index
                ' 1. This keeps the first entry and the last three: with ten results, six removals
                ' leave the original items 0, 7, 8 and 9. The cut happens before sorting, so which
                ' computers remain depends on search order.
                If MeineKlassenUNDGloableVariablen.gVersion = MKlassen.eVersion.Beta Then
                    While MeineKlassenUNDGloableVariablen.ImeineComputer.Count > 4
                        MeineKlassenUNDGloableVariablen.ImeineComputer.RemoveAt(1)
                    End While

                End If
            Catch ex As Exception
                MessageBox.Show("Fehler bei Suche in der ADS", MKlassen.gtxtÜberschriftMsgBox, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                mCommon.SchreibeLogDatei("'findeAlleComputerInDomäne': Fehler bei Suche in der ADS:" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                Return 0
            End Try
            Try

                ' Sort uses the default comparison of cComputer. If it throws, the list stays in
                ' search order, all names are written to the log for diagnosis, and the function
                ' still returns 1.
                MeineKlassenUNDGloableVariablen.ImeineComputer.Sort()
            Catch ex As Exception
                mCommon.SchreibeLogDatei("'findeAlleComputerInDomäne': Fehler beim Sortieren nach Suche in der ADS:" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                Try
                    Dim Computernamen As String = ""
                    For Each Comp As MKlassen.cComputer In MeineKlassenUNDGloableVariablen.ImeineComputer
                        Computernamen &= Comp.Name & ";"
                    Next
                    mCommon.SchreibeLogDatei(Computernamen, mCommon.ELogÜberschrift.Fehler)
                Catch exI As Exception
                    mCommon.SchreibeLogDatei("Computernamen konnten nicht ermittelt werden: " & exI.Message, mCommon.ELogÜberschrift.Fehler)
                End Try

            End Try
        Catch ex As Exception
            MessageBox.Show("Fehler bei der Verbindung zur ADS", MKlassen.gtxtÜberschriftMsgBox, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            mCommon.SchreibeLogDatei("'findeAlleComputerInDomäne' : " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return 0
        End Try
        Return 1

    End Function

    ''' <summary>
    ''' Result codes of LeseTextFile; negative values mean failure.
    ''' </summary>
    Public Enum eLeseTextFileErgebnis As Short
        DateiNichtGefunden = -1
        AllgemeinerFehler = -2
        AllesOK = 1
    End Enum

    ''' <summary>
    ''' Reads the whole file into inhalt and returns AllesOK; on failure inhalt keeps its previous
    ''' value. The file is opened with FileShare.ReadWrite so it can be read while another process
    ''' holds it open for writing, such as a log file in use. Logging happens only at the
    ''' Ausführlich level.
    ''' </summary>
    Public Function LeseTextFile(file As String, ByRef inhalt As String) As eLeseTextFileErgebnis
        Try
            Dim myFile As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, FileShare.ReadWrite)
            Dim myStreamreader As New IO.StreamReader(myFile)
            Try
                inhalt = myStreamreader.ReadToEnd
                myStreamreader.Close()
                Return eLeseTextFileErgebnis.AllesOK
            Catch ex As Exception
                If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Lesen der Datei " & file & " : " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                Return eLeseTextFileErgebnis.AllgemeinerFehler
            End Try
        Catch ex As IO.FileNotFoundException
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Lesen der Datei " & file & " : Datei nicht gefunden", mCommon.ELogÜberschrift.Info)
            Return eLeseTextFileErgebnis.DateiNichtGefunden
        Catch ex As Exception
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Lesen der Datei " & file & " : " & ex.ToString, mCommon.ELogÜberschrift.Info)
            Return eLeseTextFileErgebnis.AllgemeinerFehler
        End Try

    End Function

    ''' <summary>
    ''' Fills NetzwerkInfo.IPAdress of computers already in ImeineComputer from the PTR records of a
    ''' Microsoft DNS server, read over WMI. PTR records for names not in the list are ignored, so
    ''' the list must be loaded first, for example by findeAlleComputerInDomäne. Returns 1 on
    ''' success, -1 if the WMI connection fails, and 0 for an empty server name or a failed query.
    ''' </summary>
    Public Function FrageDNSServerNachSämtlichenRecordsÜberReverse(dnsServer As String) As Integer
        Dim CompShortname As String = ""
        Dim IP As String = ""

        ' An empty server name returns 0, the same code as a failed query, so only -1 singles out
        ' an unreachable server.
        If dnsServer = "" Then
            mCommon.SchreibeLogDatei("Es wurde für die Abfrage vom DNS-Server kein Server-Namen angeben", mCommon.ELogÜberschrift.Info)
            Return 0
        End If
        If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Frage DNS Server mit dem Namen " & dnsServer & " ab", mCommon.ELogÜberschrift.Info)

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope
        Try
            ' The root\MicrosoftDNS namespace belongs to the Microsoft DNS server role, so
            ' connecting to a host without it fails here and returns -1.
            scope = New ManagementScope("\\" & dnsServer & "\root\MicrosoftDNS")
            scope.Connect()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Kann DNS-Server mit dem Namen " & dnsServer & " per WMI nicht erreichen: " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return -1
        End Try


        Try
            If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Ermittle DNS-Namen vom Server: " & dnsServer, mCommon.ELogÜberschrift.Info)
            ' One query returns the PTR records of all reverse zones; matching against the
            ' computer list happens per record below.
            Dim Abfragetext As New ObjectQuery("SELECT * FROM MicrosoftDNS_PTRType")
            Dim moSearcher As New ManagementObjectSearcher(scope, Abfragetext)
            Dim queryResults As ManagementObjectCollection = moSearcher.Get()

            Dim meineReverseV4Suffix() As String
            Dim meineDomäneSuffix() As String
            For Each mo As ManagementObject In queryResults
                ' RecordData holds the host name the PTR record points to. The loop below only
                ' ever takes element 0, so CompShortname is the text before the first dot.
                meineReverseV4Suffix = Split(mo("RecordData"), ".")
                Dim myComp As MKlassen.cComputer
                For i As Integer = LBound(meineReverseV4Suffix) To UBound(meineReverseV4Suffix)
                    CompShortname = meineReverseV4Suffix(0)

                Next
                ' OwnerName holds the octets in reverse order, and indices 3 down to 0 restore
                ' normal order: an owner name d.c.b.a.in-addr.arpa becomes a.b.c.d. An owner name
                ' with fewer than four labels makes index 3 throw, which the outer Catch turns
                ' into a return of 0 for the whole run.
                meineDomäneSuffix = Split(mo("OwnerName"), ".")
                For j As Integer = LBound(meineDomäneSuffix) To UBound(meineDomäneSuffix)
                    IP = meineDomäneSuffix(3) & "." & meineDomäneSuffix(2) & "." & meineDomäneSuffix(1) & "." & meineDomäneSuffix(0)
                Next
                ' Names are compared upper-cased on both sides. Because each PTR record is handled
                ' on its own, a later record for the same computer overwrites the earlier address.
                myComp = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(x) x.Name.ToUpper = CompShortname.ToUpper)
                If Not myComp Is Nothing Then

                    ' A filled address means a second PTR record for this name. It is logged and
                    ' the name is recorded once in INamenRechnerDoppelteIP. Unlike
                    ' FrageDNSServerNachSämtlichenV4ARecords, the new address then replaces the
                    ' old one instead of being kept in WeitereIPAdressen.
                    If myComp.NetzwerkInfo.IPAdress <> "" Then
                        mCommon.SchreibeLogDatei("Achtung es wurden zum Rechner " & myComp.Name & " am DNS-Server mehrere IP-Adressen gefunden. Sollte der Rechner nur eine Netzwerkkarte haben, so könnte dies auf einen Fehler am DNS-Server deuten.", mCommon.ELogÜberschrift.Info)
                        If Not INamenRechnerDoppelteIP.Contains(myComp.Name.ToUpper) Then INamenRechnerDoppelteIP.Add(myComp.Name.ToUpper)
                    End If
                    myComp.NetzwerkInfo.IPAdress = IP
                    If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei(myComp.Name & " : " & IP, mCommon.ELogÜberschrift.Info)


                End If

            Next
            Return 1
        Catch ex As Exception
            mCommon.SchreibeLogDatei("DNS: DNS Server " & dnsServer & " kann per WMI  erreicht werden, aber Fehler in Abfrage " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Same flow and return codes as the PTR variant, but reads the A records of the domain's zone.
    ''' The first A record found for a name becomes IPAdress. Further records set
    ''' MehrAlsEineIPAdresse and go into WeitereIPAdressen, which wakeUpComupter also sends to.
    ''' </summary>
    Public Function FrageDNSServerNachSämtlichenV4ARecords(dnsServer As String) As Integer
        Dim CompShortname As String = ""
        Dim IP As String = ""
        Dim TextRepresentation As String = ""
        ' Serves only as the output target of TryParse below; the initial value is always
        ' overwritten before use.
        Dim ipAddr As New IPAddress(0)

        If dnsServer = "" Then
            mCommon.SchreibeLogDatei("Es wurde für die Abfrage vom DNS-Server kein Server-Namen angeben", mCommon.ELogÜberschrift.Info)
            Return 0
        End If
        If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Frage DNS Server mit dem Namen " & dnsServer & " ab", mCommon.ELogÜberschrift.Info)

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope
        Try
            scope = New ManagementScope("\\" & dnsServer & "\root\MicrosoftDNS")
            scope.Connect()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Kann DNS Server mit dem Namen " & dnsServer & " per WMI nicht erreichen: " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return -1
        End Try


        Try
            If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Ermittle DNS-Namen vom Server: " & dnsServer, mCommon.ELogÜberschrift.Info)
            ' The zone name is escaped for the WQL string literal. Backslashes are doubled first
            ' and single quotes get a backslash afterwards, so the backslash added for a quote is
            ' not doubled again.
            Dim Abfragetext As New ObjectQuery("SELECT * FROM MicrosoftDNS_AType WHERE  ContainerName='" & Replace(Replace(MeineKlassenUNDGloableVariablen.gdomäne.PuntkSchreibweise, "\", "\\"), "'", "\'") & "'")
            Dim moSearcher As New ManagementObjectSearcher(scope, Abfragetext)
            Dim queryResults As ManagementObjectCollection = moSearcher.Get()
            Dim namensServer() As String
            For Each mo As ManagementObject In queryResults

                TextRepresentation = mo("TextRepresentation")
                ' Records whose text starts with the zone name itself or with the gc._msdcs,
                ' DomainDnsZones or ForestDnsZones prefixes are skipped, compared
                ' case-insensitively, so domain-level entries are never matched to computers.
                If TextRepresentation.ToLower.StartsWith(gdomäne.PuntkSchreibweise.ToLower) Or TextRepresentation.ToLower.StartsWith("gc._msdcs") Or TextRepresentation.ToLower.StartsWith("domaindnszones") Or TextRepresentation.ToLower.StartsWith("forestdnszones") Then
                    Continue For
                End If

                namensServer = Split(TextRepresentation, ".")


                ' The host is the first label of TextRepresentation. A record is used only when
                ' its IPAddress property parses as an address.
                CompShortname = namensServer(0)
                If System.Net.IPAddress.TryParse(mo("IPAddress").ToString, ipAddr) Then
                    IP = ipAddr.ToString
                    Dim myComp As MKlassen.cComputer = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(x) x.Name.ToUpper = CompShortname.ToUpper)
                    If Not myComp Is Nothing Then
                        ' Example: records for PC01 with addresses x and then y leave IPAdress =
                        ' x, set MehrAlsEineIPAdresse and add y to WeitereIPAdressen. The name is
                        ' recorded in INamenRechnerDoppelteIP only once, however many extra
                        ' records follow.
                        If myComp.NetzwerkInfo.IPAdress <> "" Then
                            myComp.NetzwerkInfo.MehrAlsEineIPAdresse = True
                            ' Parse cannot fail here, because IP is the text of an address
                            ' TryParse already accepted.
                            myComp.NetzwerkInfo.WeitereIPAdressen.Add(System.Net.IPAddress.Parse(IP))
                            mCommon.SchreibeLogDatei("Achtung es wurden zum Rechner " & myComp.Name & " am DNS-Server mehrere IP-Adressen gefunden. Sollte der Rechner nur eine Netzwerkkarte haben, so könnte dies auf einen Fehler am DNS-Server deuten.", mCommon.ELogÜberschrift.Info)
                            If Not INamenRechnerDoppelteIP.Contains(myComp.Name.ToUpper) Then INamenRechnerDoppelteIP.Add(myComp.Name.ToUpper)
                        Else
                            myComp.NetzwerkInfo.IPAdress = IP
                        End If

                        If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei(myComp.Name & " : " & IP, mCommon.ELogÜberschrift.Info)
                    End If

                End If
            Next
            Return 1
        Catch ex As Exception
            mCommon.SchreibeLogDatei("DNS: DNS-Server " & dnsServer & " kann per WMI  erreicht werden, aber Fehler in Abfrage " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return 0
        End Try

    End Function

    Public Sub frageNetzwerkeinstellungenEinesClientsAb()

    End Sub
    Public Sub enableDHCPONClient()

    End Sub
    ''' <summary>
    ''' Returns the MAC addresses of the remote computer's adapters joined by ";" with no trailing
    ''' separator. Returns "" when the computer is off or WMI cannot connect. Adapters without a
    ''' MAC, and adapters whose Name contains any entry of the semicolon-separated
    ''' gMACAdapterFilter, are left out. Errors of the adapter query itself are not caught and reach
    ''' the caller.
    ''' </summary>
    Public Function ErmittleMACAdress(Computer As MKlassen.cComputer, ComputerMussVorherGepingtWerden As Boolean) As String
        Dim MacAdressen As String = ""
        Dim ZuIgnorierendeKarte As Boolean
        Dim ZuIgnorierendeKarten() As String = gMACAdapterFilter.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
        If ComputerMussVorherGepingtWerden Then
            ' ping updates the Status of the entry in ImeineComputer found by name. The test below
            ' therefore only sees the result when Computer is that same instance.
            ping(Computer.Name, True)
            If Not Computer.Status = MKlassen.EComputerStatus.Eingeschaltet Then Return ""
        End If

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope
        Try
            ' A failed Connect, for an unreachable host or missing rights, returns the still empty
            ' MacAdressen.
            scope = New ManagementScope("\\" & Computer.Name & "\root\cimv2")
            scope.Connect()
        Catch ex As Exception
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Ermittle MAC-Adresse: Kann Computer " & Computer.Name & " nicht erreichen", mCommon.ELogÜberschrift.Info)
            Return MacAdressen
        End Try

        ' Win32_NetworkAdapter also lists adapters that are not bound to IP. Filtering relies only
        ' on MACAddress being present and on the name filter.
        Dim query As New ObjectQuery("Select * from Win32_NetworkAdapter")
        Dim moSearcher As New ManagementObjectSearcher(scope, query)
        Dim queryResults As ManagementObjectCollection = moSearcher.Get()


        For Each mo As ManagementObject In queryResults
            If mo("MACAddress") <> Nothing Then
                ZuIgnorierendeKarte = False
                For Each ZuIgnorierendeNIC As String In ZuIgnorierendeKarten
                    ' This is a substring match, so a filter entry removes every adapter whose
                    ' name contains it. RemoveEmptyEntries keeps a trailing ";" in the setting
                    ' from producing an empty entry, which any name would contain.
                    If mo("Name").ToString.Contains(ZuIgnorierendeNIC) Then
                        ZuIgnorierendeKarte = True
                        Exit For
                    End If
                Next
                If Not ZuIgnorierendeKarte Then
                    If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("MAC:" & mo("Name").ToString & ":" & mo("MACAddress").ToString, mCommon.ELogÜberschrift.Info)
                    MacAdressen &= mo("MACAddress") & ";"
                Else
                    If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("MAC: Gefiltert" & mo("Name").ToString & ":" & mo("MACAddress").ToString, mCommon.ELogÜberschrift.Info)
                End If

            End If


        Next
        ' Example: two kept adapters build "m1;m2;", and Substring drops the final ";". With no
        ' adapters the empty string is returned at once, because Substring(0, -1) would throw.
        If MacAdressen.Length = 0 Then Return MacAdressen
        Return MacAdressen.Substring(0, MacAdressen.Length - 1)

    End Function

    ''' <summary>
    ''' Sends wake-up packets through CWakeOnLan for every MAC in NetzwerkInfo.MACAdressen, to
    ''' several endpoints per MAC. Returns -1 if no MAC is known, 0 if any MAC raised an error, and
    ''' 1 otherwise. An error for one MAC does not stop the others.
    ''' </summary>
    Public Function wakeUpComupter(pc As MKlassen.cComputer) As Integer
        Dim wol = New CWakeOnLan(0)
        Dim address As IPAddress
        Dim FehlerAufgetreten As Boolean = False
        Dim Subnetz As String
        ' OrElse stops before the second test. A computer marked as having a known MAC but with an
        ' empty list sends nothing and returns 1.
        If pc.NetzwerkInfo.IstMACBekannt = False OrElse pc.NetzwerkInfo.MACAdressen Is Nothing Then Return -1
        For Each item As String In pc.NetzwerkInfo.MACAdressen
            Try
                ' Colons, as the addresses come from ErmittleMACAdress, are replaced by dashes
                ' before the address is handed to CWakeOnLan.
                wol.macAddress = item.ToString.Replace(":", "-")
                ' wol is shared across MACs. For the first MAC these two sends use the instance's
                ' initial endpoint; from the second MAC on they go to the endpoint set last for
                ' the previous one.
                wol.wakeIt()
                wol.wakeIt()
                ''Broadcast Netz
                wol.endPoint = New IPEndPoint(IPAddress.Broadcast, 0)
                wol.wakeIt()
                wol.endPoint = New IPEndPoint(IPAddress.Broadcast, 7)
                wol.wakeIt()
                If pc.NetzwerkInfo.IPAdress <> "" Then


                    ' The last octet of the stored address is replaced by 255 and the first three
                    ' are kept, so an address ending in .33 is sent to the same first three octets
                    ' with .255. CByte throws for a non-numeric or out-of-range octet; the Catch
                    ' below logs it and counts it as an error.
                    Dim IpStrings() As String = Split(pc.NetzwerkInfo.IPAdress, ".")
                    Dim addrBytes(3) As Byte
                    addrBytes(0) = CByte(IpStrings(0))
                    addrBytes(1) = CByte(IpStrings(1))
                    addrBytes(2) = CByte(IpStrings(2))
                    addrBytes(3) = 255
                    'Private Netze
                    address = New System.Net.IPAddress(addrBytes)
                    wol.endPoint = New IPEndPoint(address, 9)
                    wol.wakeIt()
                    wol.wakeIt()
                    wol.endPoint = New IPEndPoint(address, 0)
                    wol.wakeIt()
                    wol.endPoint = New IPEndPoint(address, 7)
                    wol.wakeIt()

                    Subnetz = "gefunden."
                    If pc.NetzwerkInfo.MehrAlsEineIPAdresse Then
                        ' Extra addresses from the A-record scan are sent to directly, not as
                        ' broadcasts, on the same ports 9, 0 and 7.
                        For Each tmpIp As IPAddress In pc.NetzwerkInfo.WeitereIPAdressen
                            wol.endPoint = New IPEndPoint(tmpIp, 9)
                            wol.wakeIt()
                            wol.wakeIt()
                            wol.endPoint = New IPEndPoint(tmpIp, 0)
                            wol.wakeIt()
                            wol.endPoint = New IPEndPoint(tmpIp, 7)
                            wol.wakeIt()

                        Next
                    End If

                Else
                    Subnetz = "unbekannt."
                End If
                If gLogLevel > mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("WakeUp Paket an " & pc.Name & " (" & item & ") geschickt. Subnet " & Subnetz, mCommon.ELogÜberschrift.Info)
            Catch ex As Exception
                mCommon.SchreibeLogDatei("Aufwecken von MAC: " & item & vbNewLine & ex.Message.ToString, mCommon.ELogÜberschrift.Fehler)
                FehlerAufgetreten = True
            End Try
        Next
        If FehlerAufgetreten Then
            Return 0
        Else
            Return 1
        End If

    End Function
    ''' <summary>
    ''' Prepares a remote PC for one automatic logon as the given user by writing Winlogon values
    ''' under HKLM. All seven entries are written in one session through the array overload of
    ''' SchreibeRemoteRegestryKeyHKLM, which uses the 64-bit view. The two RunOnce entries run reg
    ''' delete at the next logon to remove DefaultPassword and DefaultUserName again, and
    ''' AutoLogonCount 1 limits the automatic logon to one time. Returns that overload's result, 1
    ''' or -1.
    ''' </summary>
    Public Function BereitePCFürAnmeldungMitBenutzerVor(PCName As String, Credentials As MKlassen.CCredentials) As Integer
        Dim SetRegisty(6) As MKlassen.CRegistryEintrag
        SetRegisty(0) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "AutoAdminLogon", "1", RegistryValueKind.String)
        SetRegisty(1) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "DefaultUserName", Credentials.BenutzerName, RegistryValueKind.String)
        SetRegisty(2) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "DefaultPassword", Credentials.Kennwort, RegistryValueKind.String)
        SetRegisty(3) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "AutoLogonCount", "1", RegistryValueKind.DWord)
        SetRegisty(4) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "DefaultDomainName", Credentials.Domäne, RegistryValueKind.String)
        SetRegisty(5) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\RunOnce", "Logon1", "reg delete ""\\.\HKLM\Software\Microsoft\Windows NT\CurrentVersion\Winlogon"" /v DefaultPassword /f", RegistryValueKind.String)
        SetRegisty(6) = New MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\RunOnce", "Logon2", "reg delete ""\\.\HKLM\Software\Microsoft\Windows NT\CurrentVersion\Winlogon"" /v DefaultUserName /f", RegistryValueKind.String)
        Return SchreibeRemoteRegestryKeyHKLM(PCName, SetRegisty)
    End Function

    ''' <summary>
    ''' Logs off, shuts down or restarts a remote computer through
    ''' Win32_OperatingSystem.Win32ShutdownTracker, with a timeout and a comment. Returns 1 once the
    ''' method has been invoked for every OS instance found, and 0 if the query or the call fails.
    ''' The scope is never connected explicitly; it connects on the first Get. An unreachable
    ''' computer therefore ends in the second Catch and returns 0, while -1 only comes from building
    ''' the scope.
    ''' </summary>
    Public Function RestartShutdownLogOFFComputer(Computername As String, aktion As MKlassen.EComputerAktion, zeit As Integer, meldung As String) As Integer
        Dim scope As ManagementScope
        Try
            scope = New ManagementScope("\\" & Computername & "\root\cimv2")
            ' The shutdown methods need the shutdown privilege enabled on the WMI connection;
            ' without EnablePrivileges the call is refused.
            scope.Options.EnablePrivileges = True
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("RestartShutdownLogOFFComputer: Kann Computer " & Computername & " nicht erreichen", mCommon.ELogÜberschrift.Info)
            Return -1

        End Try

        Try
            Dim query As New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
            Dim Options(1) As Object
            ' Reboot and RebootAndLogon share one flag value and Shutdown has its own. Every other
            ' action, including log off, gets the Else value.
            Select Case aktion
                Case MKlassen.EComputerAktion.Reboot, MKlassen.EComputerAktion.RebootAndLogon
                    Options(0) = 6
                Case MKlassen.EComputerAktion.Shutdown
                    Options(0) = 5
                Case Else
                    Options(0) = 4
            End Select
            Options(1) = 0
            Dim moSearcher As New ManagementObjectSearcher(scope, query)
            Dim queryResults As ManagementObjectCollection = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                ' Arguments in the order the method takes them: timeout zeit, comment meldung,
                ' reason code 0, and the flag value chosen above.
                Dim meineOptions(3) As Object
                meineOptions(0) = zeit
                meineOptions(1) = meldung
                meineOptions(2) = 0
                meineOptions(3) = Options(0)
                mo.InvokeMethod("Win32ShutdownTracker", meineOptions)
            Next

            Return 1
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Shutdown/LogOff/Reboot von " & Computername & ":" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Restarts or shuts down a remote computer by running shutdown.exe with /m \\name, forced with
    ''' /f after zeit seconds. Every action other than Shutdown becomes a restart. Exit codes map as
    ''' follows: 0 and 1190 give 1, 53 gives -1, and the marker 99 (both starts failed) gives -2.
    ''' Any other code reaches the end of the function and yields Integer's default, 0.
    ''' </summary>
    Public Function RestartShutdownComputerMethode2(Computername As String, aktion As MKlassen.EComputerAktion, zeit As Integer) As Integer
        Dim Parameter As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo
        Parameter.FileName = "C:\windows\System32\Shutdown"
        Dim ErgebnisProcess As Integer
        Dim AktionsText As String
        Select Case aktion

            Case MKlassen.EComputerAktion.Shutdown
                AktionsText = " /s /t " & zeit & " /f "

            Case Else
                AktionsText = " /r /t " & zeit & " /f "

        End Select
        ' Double quotes are stripped from the name so it cannot close the quoted \\name argument
        ' early.
        Parameter.Arguments = AktionsText & " /m ""\\" & Replace(Computername, """", "") & """"
        Parameter.WindowStyle = ProcessWindowStyle.Hidden

        Try
            Dim myPStart As Process = Process.Start(Parameter)
            ' WaitForExit blocks until shutdown.exe itself returns, once the request has been
            ' accepted or refused. The delay zeit on the target is not waited for here.
            myPStart.WaitForExit()
            ErgebnisProcess = myPStart.ExitCode
        Catch ex As Exception
            ErgebnisProcess = -1
        End Try

        ' If the fixed path could not be started, the second attempt relies on the search path to
        ' find Shutdown. -1 marks that the first start failed, and 99 that the second one failed
        ' too.
        Parameter.FileName = "Shutdown"
        If ErgebnisProcess = -1 Then
            Try
                Dim myPStart As Process = Process.Start(Parameter)
                myPStart.WaitForExit()
                ErgebnisProcess = myPStart.ExitCode
            Catch ex As Exception
                ErgebnisProcess = 99
            End Try
        End If

        If ErgebnisProcess = 0 Or ErgebnisProcess = 1190 Then
            Return 1
        ElseIf ErgebnisProcess = 53 Then
            Return -1

        ElseIf ErgebnisProcess = 99 Then
            Return -2
        End If

    End Function

    ''' <summary>
    ''' Pings a computer from ImeineComputer and updates its Status; names not in the list are
    ''' ignored. When VersucheDieIPzuPingen is set and the stored address parses, the ping goes to
    ''' that address; otherwise it goes to the name, which needs name resolution. The timeout comes
    ''' from gTimeOutFürPing.
    ''' </summary>
    Public Sub ping(PCName As String, VersucheDieIPzuPingen As Boolean)
        Dim IP As System.Net.IPAddress = Nothing
        Dim IPOK As Boolean = False
        Dim gefunderComputer As MKlassen.cComputer = MeineKlassenUNDGloableVariablen.ImeineComputer.Find(Function(x) x.Name = PCName)
        If Not gefunderComputer Is Nothing Then
            If VersucheDieIPzuPingen Then
                IPOK = IPAddress.TryParse(gefunderComputer.NetzwerkInfo.IPAdress, IP)
            End If


            ' Create a new Ping instance.
            Dim pinger As New Ping()
            Dim data As String = "a"
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            Dim timeout As Integer = MeineKlassenUNDGloableVariablen.gTimeOutFürPing
            ' TTL 8 and the don't-fragment flag, with a one-byte ASCII payload.
            Dim options As New PingOptions(8, True)
            Dim ComputerGepingt As Boolean = False
            Dim reply As PingReply = Nothing
            Try
                If IPOK Then
                    reply = pinger.Send(IP, timeout, buffer, options)
                Else
                    reply = pinger.Send(PCName, timeout, buffer, options)
                End If
            Catch ex As Exception
                ' An exception from Send, for example an unresolvable name, gets the same
                ' downgrade as a missing reply. reply stays Nothing, so the code below repeats
                ' that downgrade with no further effect.
                If gefunderComputer.Status = MKlassen.EComputerStatus.Eingeschaltet Or gefunderComputer.Status = MKlassen.EComputerStatus.Eingeloggt Then
                    gefunderComputer.Status = MKlassen.EComputerStatus.nochNieKontaktiert
                End If
            End Try
            If Not reply Is Nothing Then
                If reply.Status = IPStatus.Success Then
                    ComputerGepingt = True
                End If
            End If


            ' A reply always sets Eingeschaltet, even over Eingeloggt. Without a reply, only
            ' Eingeschaltet and Eingeloggt fall back to nochNieKontaktiert; other states are kept.
            If ComputerGepingt Then
                gefunderComputer.Status = MKlassen.EComputerStatus.Eingeschaltet
            Else

                If gefunderComputer.Status = MKlassen.EComputerStatus.Eingeschaltet Or gefunderComputer.Status = MKlassen.EComputerStatus.Eingeloggt Then
                    gefunderComputer.Status = MKlassen.EComputerStatus.nochNieKontaktiert
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts the computers in ImeineComputer whose Status equals status.
    ''' </summary>
    Public Function ErmittleStatistik(status As MKlassen.EComputerStatus) As Integer
        Dim ReturnValue As Integer = 0
        For Each PC As MKlassen.cComputer In MeineKlassenUNDGloableVariablen.ImeineComputer
            If PC.Status = status Then ReturnValue += 1
        Next
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Resolves DNSName.IdnsSuffix through DNS and returns the first IPv4 address in
    ''' ErmittelteIPAdresse, or String.Empty on any failure. When more than one address remains
    ''' after filtering, MehrerVorhanden is set and all but the chosen one are appended to
    ''' weitereIPAdressen, which is not cleared. With ErmittleAuchV6, IPv6 addresses count toward
    ''' that total and land in weitereIPAdressen, but the chosen address is always IPv4.
    ''' </summary>
    Public Sub ErmittleEineIPV4Adresse(DNSName As String, ByRef ErmittelteIPAdresse As String, ByRef MehrerVorhanden As Boolean, ByRef weitereIPAdressen As List(Of IPAddress), Optional ErmittleAuchV6 As Boolean = False)

        Dim IPAdresse As List(Of IPAddress)
        Dim IPAdresseV4 As IPAddress
        Dim i As Integer = 0
        MehrerVorhanden = False

        Try
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Ermittle IP von " & DNSName.ToLower & "." & IdnsSuffix, mCommon.ELogÜberschrift.Info)
            Dim hostEntry As IPHostEntry = Dns.GetHostEntry(DNSName.ToLower & "." & IdnsSuffix)
            IPAdresse = hostEntry.AddressList.ToList
            'Namensauflösung mit IPV6
            If Not ErmittleAuchV6 Then
                ' The loop is index-based because items are removed while walking. i only advances
                ' when an item stays, so the next item slides into position i and is not skipped.
                While i < IPAdresse.Count
                    If IPAdresse(i).AddressFamily <> Sockets.AddressFamily.InterNetwork Then
                        IPAdresse.RemoveAt(i)
                    Else
                        i += 1
                    End If
                End While
            Else
                While i < IPAdresse.Count
                    If Not (IPAdresse(i).AddressFamily = Sockets.AddressFamily.InterNetwork Or IPAdresse(i).AddressFamily = Sockets.AddressFamily.InterNetworkV6) Then
                        IPAdresse.RemoveAt(i)
                    Else
                        i += 1
                    End If
                End While
            End If
            If IPAdresse.Count <> 0 Then
                Try
                    ' If only IPv6 addresses are left, FirstOrDefault gives Nothing, ToString
                    ' throws, and the inner Catch returns String.Empty. If AddRange below throws
                    ' because weitereIPAdressen is Nothing, the address already set is replaced by
                    ' String.Empty while MehrerVorhanden stays True.
                    IPAdresseV4 = IPAdresse.Where(Function(x) x.AddressFamily = AddressFamily.InterNetwork).FirstOrDefault
                    ErmittelteIPAdresse = IPAdresseV4.ToString
                    ' Example: three IPv4 addresses a, b and c give ErmittelteIPAdresse = a and
                    ' append a, b and c; Remove then deletes the first element equal to a, leaving
                    ' b and c added.
                    If IPAdresse.Count > 1 Then
                        MehrerVorhanden = True
                        weitereIPAdressen.AddRange(IPAdresse)
                        weitereIPAdressen.Remove(IPAdresseV4)
                    End If
                Catch ex As Exception
                    ErmittelteIPAdresse = String.Empty
                End Try

            Else
                ErmittelteIPAdresse = String.Empty
            End If
        Catch ex As Exception
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("IP-Adresse von  " & DNSName.ToLower & " konnte nicht ermittelt werdern", mCommon.ELogÜberschrift.Info)
            ErmittelteIPAdresse = String.Empty
        End Try
    End Sub


    ''' <summary>
    ''' Returns the host name DNS gives for an address string, or String.Empty if the lookup fails.
    ''' </summary>
    Public Function ErmittleHostName(IPAdresse As String) As String

        Try
            If gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Ermittle Hostname von " & IPAdresse, mCommon.ELogÜberschrift.Info)
            Dim strHostname As String = Dns.GetHostEntry(IPAdresse).HostName.ToString
            Return strHostname
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Hostname zu " & IPAdresse & " konnte nicht ermittelt werdern", mCommon.ELogÜberschrift.Fehler)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Returns a host name, not an address: the name of the first configured DNS server whose
    ''' reverse lookup through ErmittleHostName succeeds. Adapters and their servers are walked in
    ''' order. Returns "" when no server resolves. IPv6 link-local and site-local server addresses
    ''' are skipped.
    ''' </summary>
    Public Function ErmittleDNSServerIP() As String
        Dim properties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
        Dim nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        Dim item As IPAddress
        Dim iPInterfaceProperties As IPInterfaceProperties
        Dim ZeichenKette As String

        If nics Is Nothing OrElse nics.Length < 1 Then

            Return ""
        End If
        For Each adapter As NetworkInterface In nics

            iPInterfaceProperties = adapter.GetIPProperties()

            For Each item In iPInterfaceProperties.DnsAddresses
                If item.IsIPv6LinkLocal = True Or item.IsIPv6SiteLocal = True Then Continue For
                If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("'ErmittleDNSServerIP' Folgender DNS Sever wird versucht: " & item.ToString, mCommon.ELogÜberschrift.Info)
                ZeichenKette = ErmittleHostName(item.ToString)
                If ZeichenKette <> "" Then Return ZeichenKette
            Next
        Next
        Return ""
    End Function


    ''' <summary>
    ''' Collects BIOS, model, processors, RAM and fixed disks over WMI into a new cHardwareInfo
    ''' stamped with today's date. Returns Nothing if the connection or any unguarded read fails.
    ''' Single-instance classes are read in loops, so if several rows come back the last one wins.
    ''' </summary>
    Public Function ErmittleHardware(pc As String) As MKlassen.cHardwareInfo
        Dim MeineHardware As New MKlassen.cHardwareInfo
        Dim tempFloat As Single

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope

        Try
            scope = New ManagementScope("\\" & pc & "\root\cimv2")
            scope.Connect()
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("'ErmittleHardware': PC  " & pc & " per WMI nicht erreichbar: " & ex.ToString, mCommon.ELogÜberschrift.Info)
            Return Nothing
        End Try

        Try
            Dim query As New ObjectQuery("Select * from Win32_BIOS")
            Dim query2 As New ObjectQuery("Select * from Win32_ComputerSystem")
            Dim query3 As New ObjectQuery("Select * from Win32_Processor")
            Dim query4 As New ObjectQuery("Select * from Win32_LogicalDisk")
            Dim query5 As New ObjectQuery("Select * from Win32_PhysicalMemory")
            tempFloat = 0
            Dim moSearcher As New ManagementObjectSearcher(scope, query)
            Dim queryResults As ManagementObjectCollection = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                MeineHardware.BIOSManufacturer = mo("Manufacturer")
                MeineHardware.BIOSName = mo("Name")
                MeineHardware.BIOSSerialNumber = mo("SerialNumber")
            Next
            moSearcher = New ManagementObjectSearcher(scope, query2)
            queryResults = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                MeineHardware.CompModel = mo("Model")
                MeineHardware.Hersteller = mo("Manufacturer")
            Next
            moSearcher = New ManagementObjectSearcher(scope, query3)
            queryResults = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                Dim Prozessor As New MKlassen.cProzessorInfo
                ' Each processor property is read in its own Try. A missing or unconvertible value
                ' leaves only that field unset, and the processor is still added.
                Try
                    Prozessor.ProcessorName = mo("Name")
                Catch

                End Try
                Try
                    Prozessor.ProcessorCore = mo("NumberOfCores")
                Catch

                End Try
                Try
                    Prozessor.ProcessorSpeed = mo("MaxClockSpeed")
                Catch

                End Try
                Try
                    Prozessor.ProcessorDescription = mo("Description")
                Catch

                End Try
                Try
                    Prozessor.AdressBreite = mo("AddressWidth")
                Catch

                End Try
                MeineHardware.Processors.Add(Prozessor)
            Next
            moSearcher = New ManagementObjectSearcher(scope, query5)
            queryResults = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                ' Capacity is in bytes, and the sum is converted to MiB: two modules of 8 GiB give
                ' 17179869184 / 1048576 = 16384. The Single accumulator holds about seven
                ' significant digits, so some totals are rounded.
                tempFloat += mo("Capacity")
            Next
            MeineHardware.RAMinMB = CInt(tempFloat / (1024 * 1024))

            moSearcher = New ManagementObjectSearcher(scope, query4)
            queryResults = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                ' Local fixed disks are recognized by their Description text, in English or German
                ' only.
                If mo("Description") = "Local Fixed Disk" Or mo("Description") = "Lokale Festplatte" Then
                    Dim HardDisk As New MKlassen.cHarddiskInfo
                    Try
                        ' Sizes are in decimal gigabytes (10^9 bytes), rounded to four places:
                        ' 500107862016 bytes give 500.1079. If a property fails part way, the disk
                        ' is still added with the fields set so far.
                        HardDisk.DiskTotalHDSpaceGB = CSng(Math.Round(mo("Size") / 1000000000, 4))
                        HardDisk.DiskAvaiableHDSpaceGB = CSng(Math.Round(mo("FreeSpace") / 1000000000, 4))
                        HardDisk.DiskName = mo("VolumeName")
                        HardDisk.DiskType = mo("DriveType")
                        HardDisk.Buchstabe = mo("Caption")

                    Catch

                    End Try
                    MeineHardware.HardDisks.Add(HardDisk)
                End If
            Next

            MeineHardware.Datum = Now.Date
            Return MeineHardware

        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Problem beim ermitteln der Hardware auf PC  " & pc & " WMI ist aber OK: " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' Reads the OS caption, version, service pack, architecture, last boot time and install time
    ''' over WMI. Datum gets Now including the time, unlike ErmittleHardware, which stores the date
    ''' only. The service pack fields are unguarded, so a failure there goes to the outer Catch and
    ''' returns Nothing.
    ''' </summary>
    Public Function ErmittleBetriebssystem(pc As String) As MKlassen.cBetriebssystemInfo
        Dim MeinBetriebssystem As New MKlassen.cBetriebssystemInfo

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope
        Try
            scope = New ManagementScope("\\" & pc & "\root\cimv2")
            scope.Connect()
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("'ErmittleBetriebssystem': PC  " & pc & " per WMI nicht erreichbar: " & ex.ToString, mCommon.ELogÜberschrift.Info)
            Return Nothing
        End Try

        Try
            Dim query As New ObjectQuery("Select * from Win32_OperatingSystem")
            Dim moSearcher As New ManagementObjectSearcher(scope, query)
            Dim queryResults As ManagementObjectCollection = moSearcher.Get()
            For Each mo As ManagementObject In queryResults
                MeinBetriebssystem.KlartextName = mo("Caption")
                Try
                    MeinBetriebssystem.Version = mo("Version")
                Catch

                End Try

                MeinBetriebssystem.ServicePackMajor = mo("ServicePackMajorVersion")
                MeinBetriebssystem.ServicePackMinor = mo("ServicePackMinorVersion")
                Try
                    MeinBetriebssystem.OsArchitecture = mo("OSArchitecture")
                Catch

                End Try
                Try
                    ' WMI delivers these values as DMTF datetime strings, which
                    ' ManagementDateTimeConverter turns into DateTime. Both values share one Try,
                    ' so if the boot time fails the install date is not read either.
                    MeinBetriebssystem.LastBootupTime = ManagementDateTimeConverter.ToDateTime(mo("LastBootupTime"))

                    MeinBetriebssystem.InstallDate = ManagementDateTimeConverter.ToDateTime(mo("InstallDate"))
                Catch ex As Exception

                End Try


            Next
            MeinBetriebssystem.Datum = Now
            Return MeinBetriebssystem


        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Problem beim ermitteln des Betriebssystems auf PC  " & pc & " WMI ist OK: " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Result of ErmittleEingeloggtenUser: one of three states and, only for EinAngemeldet, the
    ''' user name. Otherwise Username stays "".
    ''' </summary>
    Public Class cErgebnisEingeloggterUser
        Public Enum EAntwortSnapStatus As Short
            Ausgeschaltet = 0
            EinNiemandAngemeldet = 1
            EinAngemeldet = 2
        End Enum
        Public ReadOnly Property Username As String = ""
        Public ReadOnly Property PCStatus As EAntwortSnapStatus
        Public Sub New(PcStatus As EAntwortSnapStatus)
            _PCStatus = PcStatus
        End Sub
        Public Sub New(PcStatus As EAntwortSnapStatus, Username As String)
            _Username = Username
            _PCStatus = PcStatus
        End Sub
    End Class
    ''' <summary>
    ''' Any exception from Connect maps to Ausgeschaltet, so every connection problem is reported as
    ''' switched off. The query is not guarded, so an error after connecting reaches the caller.
    ''' When no one is logged on, UserName comes back as null and assigns Nothing. In Visual Basic
    ''' Nothing = "" is True, so that case becomes EinNiemandAngemeldet.
    ''' </summary>
    Public Function ErmittleEingeloggtenUser(pc As String) As cErgebnisEingeloggterUser


        Dim tmpEingeloggterUser As String = ""

        'Verbindung zum Remoterechner herstellen
        Dim scope As ManagementScope
        Try

            scope = New ManagementScope("\\" & pc & "\root\cimv2")
            scope.Connect()
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("'ErmittleEingeloggtenUser': PC  " & pc & " per WMI nicht erreichen: " & ex.ToString, mCommon.ELogÜberschrift.Info)
            Return New cErgebnisEingeloggterUser(cErgebnisEingeloggterUser.EAntwortSnapStatus.Ausgeschaltet)
        End Try

        Dim query As New ObjectQuery("Select * from Win32_ComputerSystem")
        Dim moSearcher As New ManagementObjectSearcher(scope, query)
        Dim queryResults As ManagementObjectCollection = moSearcher.Get()
        For Each mo As ManagementObject In queryResults
            tmpEingeloggterUser = mo("UserName")
        Next
        If tmpEingeloggterUser = "" Then
            Return New cErgebnisEingeloggterUser(cErgebnisEingeloggterUser.EAntwortSnapStatus.EinNiemandAngemeldet)
        Else
            Return New cErgebnisEingeloggterUser(cErgebnisEingeloggterUser.EAntwortSnapStatus.EinAngemeldet, tmpEingeloggterUser)
        End If

    End Function

    ''' <summary>
    ''' Validates a license key and returns the text carried in it, or "" when the key fails. It
    ''' fails when empty, when it is listed in gGesperrteLizenezn, or when fewer than 20 characters
    ''' remain after removing dashes. The block list is checked before dashes are removed, so its
    ''' entries must match the key as entered. Only the first 20 characters count.
    ''' </summary>
    Public Function chkLizenz(strLizenz As String) As String
        Dim Ergebnis As String = ""
        Dim Zwischentext As String = ""
        Dim Summe As Long
        Dim i As Integer
        Dim Zeichen As Integer

        If strLizenz = "" Then Return ""
        If MeineKlassenUNDGloableVariablen.gGesperrteLizenezn.Contains(strLizenz) Then Return ""
        strLizenz = strLizenz.Replace("-", "")
        If strLizenz.Length < 20 Then Return ""

        For i = 1 To 20
            Summe += Asc(Mid(strLizenz, i, 1))
        Next
        ' Checksum: the sum of the ASCII codes of the 20 characters must leave remainder 20 modulo
        ' 29 and remainder 7 modulo 19. Together that means the sum modulo 551 equals 368: sums of
        ' 368 or 919 pass, 369 does not.
        If Summe Mod 29 = 20 And Summe Mod 19 = 7 Then
            ' The payload is the ten characters at even positions 2, 4 and so on up to 20.
            For i = 1 To 20 Step 2
                Zwischentext &= Mid(strLizenz, i + 1, 1)
            Next
            For i = 1 To Zwischentext.Length
                ' Each payload character is shifted down by the code of the key's first character
                ' and mapped onto the letters from "A". Odd payload positions use that shift
                ' alone; even positions shift five further. Negative offsets are raised in steps
                ' of 26, while positive offsets are not reduced, so results can lie beyond "Z".
                If i Mod 2 = 1 Then
                    Zeichen = Asc(Mid(Zwischentext, i, 1)) - Asc(strLizenz(0)) - 65
                    Do While Zeichen < 0
                        Zeichen += 26
                    Loop
                    Zeichen += 65
                    Ergebnis &= Chr(Zeichen)
                Else
                    Zeichen = Asc(Mid(Zwischentext, i, 1)) - Asc(strLizenz(0)) - 5 - 65
                    Do While Zeichen < 0
                        Zeichen += 26
                    Loop
                    Zeichen += 65
                    Ergebnis &= Chr(Zeichen)
                End If
            Next
            Zwischentext = Ergebnis
            ' "Y" ends the payload. The result runs from the start up to, not including, the next
            ' "Y"; the first character is always taken.
            If Not Zwischentext.Contains("Y") Then Return ""
            Ergebnis = ""
            i = 1
            Do
                Ergebnis &= Mid(Zwischentext, i, 1)
                i += 1
            Loop While Mid(Zwischentext, i, 1) <> "Y"
            Return Ergebnis
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' ServiceController extended with StartupType, which reads and sets a service's start mode
    ''' through WMI Win32_Service on the service's machine.
    ''' </summary>
    Public Class ServiceControllerEx
        Inherits System.ServiceProcess.ServiceController
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub
        Public Sub New(ByVal name As String, ByVal machineName As String)
            MyBase.New(name, machineName)
        End Sub

        ''' <summary>
        ''' Get returns the StartMode text, for example "Disabled", of the Win32_Service row whose
        ''' Name equals ServiceName, or Nothing if Connect fails or no row matches. Set accepts only
        ''' Automatic, Manual or Disabled and calls ChangeStartMode. In the setter a failed Connect
        ''' is ignored; the searcher then tries to connect on its own, so the error surfaces from
        ''' Get instead.
        ''' </summary>
        Public Property StartupType() As String
            Get
                ' It not a normal service then return Nothing 
                If Not Me.ServiceName Is Nothing Then
                    ' Create a connection scope on the service's machine using 
                    ' the current credentials 
                    Dim oScope As ManagementScope = New ManagementScope("\\" + Me.MachineName + "\root\cimv2")

                    ' Connect to the System Service class 
                    Try
                        oScope.Connect()
                    Catch ex As Exception
                        Return Nothing
                    End Try

                    ' Create and Run a Query to get process from the System 
                    ' Service class 
                    Dim oQuery As ObjectQuery = New ObjectQuery("Select * from Win32_Service")
                    ' All services are fetched and filtered in the loop rather than through a
                    ' WHERE clause.
                    Dim oResearcher As ManagementObjectSearcher = New ManagementObjectSearcher(oScope, oQuery)
                    Dim oProcessList As ManagementObjectCollection = oResearcher.Get()
                    Dim moProccess As ManagementObject
                    For Each moProccess In oProcessList
                        If (moProccess("Name") = Me.ServiceName) Then
                            Return moProccess("StartMode").ToString()
                        End If
                    Next
                End If
                ' Return Nothing 
                Return Nothing
            End Get
            Set(ByVal value As String)
                ' Allowed startup types. If Not one of these then throw an 
                ' exception 
                If value <> "Automatic" And value <> "Manual" And value <> "Disabled" Then
                    Throw New Exception("The valid values are Automatic, Manual or Disabled")
                End If
                ' It not a normal service then do nothing 
                If Not Me.ServiceName Is Nothing Then
                    ' Create a connection scope on the service's machine using 
                    ' the current credentials 
                    Dim oScope As ManagementScope = New ManagementScope("\\" + Me.MachineName + "\root\cimv2")

                    ' Connect to the System Service class 
                    Try
                        oScope.Connect()
                    Catch ex As Exception
                    End Try

                    ' Create and Run a Query to get process from the System 
                    ' Service class 
                    Dim oQuery As ObjectQuery = New ObjectQuery("Select * from Win32_Service")
                    Dim oResearcher As ManagementObjectSearcher = New ManagementObjectSearcher(oScope, oQuery)
                    Dim oProcessList As ManagementObjectCollection = oResearcher.Get()

                    Dim moProccess As ManagementObject
                    For Each moProccess In oProcessList
                        If (moProccess("Name") = Me.ServiceName) Then
                            ' Change the service start mode 
                            Dim Parameter(1) As Object
                            Parameter(0) = value
                            ' InvokeMethod passes the array elements as the method's input
                            ' parameters in order; only the first one, the new start mode, is
                            ' filled.
                            moProccess.InvokeMethod("ChangeStartMode", Parameter)

                            Exit For
                        End If
                    Next
                End If
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Ermittelt den Status eines Dienstes auf einem Computer
    ''' </summary>
    ''' <param name="Computer"></param>
    ''' <param name="meinService"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ErmittleServiceStatus(Computer As String, meinService As String) As ServiceProcess.ServiceControllerStatus
        ' Returns the current status of meinService on Computer. On any failure it returns 0,
        ' which is not a member of ServiceControllerStatus (its values start at 1). The callers in
        ' this module treat 0 as "status could not be determined".
        Try
            Dim service As New System.ServiceProcess.ServiceController()
            service.MachineName = Computer
            service.ServiceName = meinService
            ' Refresh makes Status come from the remote service manager now rather than from a
            ' cached value.
            service.Refresh()
            Return service.Status
        Catch ex As Exception
            If gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Kann den Satus vom Service " & meinService & " auf " & Computer & " nicht bestimmen", mCommon.ELogÜberschrift.Fehler)
            Return CType(0, ServiceControllerStatus)
        End Try

    End Function
    ''' <summary>
    ''' Verucht einen Dienst auf einem Computer zu starten
    ''' </summary>
    ''' <param name="Computer"></param>
    ''' <param name="ServicezumStarten"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StartService(Computer As String, ServicezumStarten As String) As Integer
        ' Starts a service on a remote computer. A Disabled service is first switched to Manual,
        ' since a disabled service cannot be started. Start only sends the request and does not
        ' wait, so callers poll the status afterwards. Returns 1 once the request is sent, 0 on
        ' any error.
        Dim service As New ServiceControllerEx(ServicezumStarten, Computer)
        Try
            service.Refresh()
            If service.StartupType = "Disabled" Then service.StartupType = "Manual"
            service.Start()

            Return 1
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Konnte das Servcie " & ServicezumStarten & " auf " & Computer & " nicht starten", mCommon.ELogÜberschrift.Fehler)
            Return 0

        End Try

    End Function


    ''' <summary>
    ''' Sends a stop request without waiting for the service to stop. The parameter named
    ''' StartService is the name of the service to stop. Returns 1, or 0 on error.
    ''' </summary>
    Public Function StopService(Computer As String, StartService As String) As Integer
        Dim service As New System.ServiceProcess.ServiceController()
        service.MachineName = Computer
        service.ServiceName = StartService
        Try
            service.Refresh()
            service.Stop()
            Return 1
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Konnte das Servcie " & StartService & " auf " & Computer & " nicht stoppen", mCommon.ELogÜberschrift.Fehler)
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Grants Account the given rights on a folder through two rules. One has no inheritance flags
    ''' and applies to the folder itself. The other combines container and object inheritance with
    ''' InheritOnly, reaching subfolders and files but not the folder. Nothing changes until
    ''' SetAccessControl writes the settings back, and errors there reach the caller.
    ''' </summary>
    Public Sub AddDirectorySecurity(FileName As String, Account As String, Rights As FileSystemRights, ControlType As AccessControlType)


        ' Create a new DirectoryInfo object.
        Dim dInfo As New DirectoryInfo(FileName)

        ' Get a DirectorySecurity object that represents the 
        ' current security settings.
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

        Dim inheritFlags As InheritanceFlags = InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit

        ' With protection off, entries inherited from the parent folder keep applying alongside
        ' the rules added here.
        dSecurity.SetAccessRuleProtection(False, False)

        ' Add the FileSystemAccessRule to the security settings. 
        Dim accessRule As New FileSystemAccessRule(Account, Rights, ControlType)
        Dim accessRule2 As New FileSystemAccessRule(Account, Rights, inheritFlags, PropagationFlags.InheritOnly, ControlType)
        dSecurity.AddAccessRule(accessRule2)
        dSecurity.AddAccessRule(accessRule)

        ' Set the new access settings.


        If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("'AddDirectorySecurity' :vor der Anwendung", mCommon.ELogÜberschrift.Info)
        dInfo.SetAccessControl(dSecurity)
        If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("'AddDirectorySecurity' :Nach der Anwendung", mCommon.ELogÜberschrift.Info)

    End Sub

    ''' <summary>
    ''' Clears Hidden, ReadOnly and System on a folder, its files and all nested folders, so a later
    ''' recursive Delete is not refused by read-only files. Reparse-point subfolders are not
    ''' entered, so the walk never follows a link out of the tree. Errors inside a subfolder are
    ''' swallowed so its siblings are still processed; errors on the starting folder's own entries
    ''' reach the caller.
    ''' </summary>
    Public Sub SetzeAttributeRekursiv(meinDInfo As DirectoryInfo)
        meinDInfo.Attributes = meinDInfo.Attributes And (Not FileAttributes.Hidden)
        meinDInfo.Attributes = meinDInfo.Attributes And (Not FileAttributes.ReadOnly)
        meinDInfo.Attributes = meinDInfo.Attributes And (Not FileAttributes.System)
        For Each meinFinfo As FileInfo In meinDInfo.GetFiles
            meinFinfo.Attributes = meinFinfo.Attributes And (Not FileAttributes.Hidden)
            meinFinfo.Attributes = meinFinfo.Attributes And (Not FileAttributes.ReadOnly)
            meinFinfo.Attributes = meinFinfo.Attributes And (Not FileAttributes.System)
        Next
        For Each DInfo As DirectoryInfo In meinDInfo.GetDirectories
            Try
                If (DInfo.Attributes And FileAttributes.ReparsePoint) <> FileAttributes.ReparsePoint Then SetzeAttributeRekursiv(DInfo)
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes every reparse-point folder below meinDInfo and recurses into all other folders.
    ''' Links are deleted non-recursively and never entered, so the walk does not go through them
    ''' into their targets. Each failure is logged and the walk continues.
    ''' </summary>
    Public Sub LoescheAlleAbzweigungspunkte(meinDInfo As DirectoryInfo)

        For Each DInfo As DirectoryInfo In meinDInfo.GetDirectories()
            Try
                If (DInfo.Attributes And FileAttributes.ReparsePoint) = FileAttributes.ReparsePoint Then
                    DInfo.Delete(False)
                Else
                    LoescheAlleAbzweigungspunkte(DInfo)

                End If
            Catch ex As Exception
                mCommon.SchreibeLogDatei("Löschen der Abzweigungspunkte in " & DInfo.FullName & " : " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            End Try

        Next
    End Sub
    ''' <summary>
    ''' Writes one value under HKLM of a remote computer, creating the key path when missing, in the
    ''' default registry view (the array overload opens the 64-bit view). RemoteRegistry is started
    ''' if needed and polled for Running up to 30 × 100 ms = 3 s. If the service was Stopped before,
    ''' it is stopped again afterwards. Returns -1 if the status is unknown or the write fails, and
    ''' 1 otherwise.
    ''' </summary>
    Public Function SchreibeRemoteRegestryKeyHKLM(ComputerName As String, eintrag As MKlassen.CRegistryEintrag) As Integer
        Dim ServiceSatus As ServiceControllerStatus = ErmittleServiceStatus(ComputerName, "RemoteRegistry")
        Select Case ServiceSatus
            Case CType(0, ServiceControllerStatus)
                mCommon.SchreibeLogDatei("Schreiben in die Registry " & ComputerName & ". Kann Staus des Dienstes Remote Regestry nicht ermitteln", mCommon.ELogÜberschrift.Fehler)
                Return -1
            ' Running needs no action; the empty Case keeps it out of Case Else.
            Case ServiceControllerStatus.Running
            Case Else
                ' The start result is not checked. Polling ends after three seconds at the latest,
                ' and the write is attempted either way.
                StartService(ComputerName, "RemoteRegistry")
                For i As Integer = 1 To 30
                    System.Threading.Thread.Sleep(100)
                    If ErmittleServiceStatus(ComputerName, "RemoteRegistry") = ServiceControllerStatus.Running Then Exit For
                Next
        End Select
        Dim rKey, rKeySub As Microsoft.Win32.RegistryKey

        ' Zur Remote Registry verbinden
        Try
            ' OpenRemoteBaseKey needs the RemoteRegistry service on the target, which is why its
            ' status was handled first.
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), ComputerName)
            rKeySub = rKey.CreateSubKey(eintrag.Pfad)
            rKeySub.SetValue(eintrag.Schlüssel, eintrag.Wert, eintrag.Typ)
            rKey.Close()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Schreiben in die Registry " & ComputerName, mCommon.ELogÜberschrift.Fehler)
            Return -1
        End Try
        ' Only a service found Stopped is stopped again. The early return after a failed write
        ' skips this, leaving the service running.
        If ServiceSatus = ServiceControllerStatus.Stopped Then
            Try
                StopService(ComputerName, "RemoteRegistry")
            Catch

            End Try
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Works like the single-entry overload, but writes all entries over one connection to the
    ''' 64-bit view. The first failing entry ends the loop and returns -1; entries written before it
    ''' stay in place.
    ''' </summary>
    Public Function SchreibeRemoteRegestryKeyHKLM(ComputerName As String, Eintrag() As MKlassen.CRegistryEintrag) As Integer

        Dim ServiceSatus As ServiceControllerStatus = ErmittleServiceStatus(ComputerName, "RemoteRegistry")

        Select Case ServiceSatus
            Case CType(0, ServiceControllerStatus)
                mCommon.SchreibeLogDatei("Fehler beim Schreiben in die Registry " & ComputerName & ". Kann Staus des Dienstes Remote Regestry nicht ermitteln", mCommon.ELogÜberschrift.Fehler)
                Return -1
            Case ServiceControllerStatus.Running
            Case Else
                StartService(ComputerName, "RemoteRegistry")
                For i As Integer = 1 To 30
                    System.Threading.Thread.Sleep(100)
                    If ErmittleServiceStatus(ComputerName, "RemoteRegistry") = ServiceControllerStatus.Running Then Exit For
                Next
        End Select
        Dim rKey, rKeySub As Microsoft.Win32.RegistryKey

        ' Zur Remote Registry verbinden
        Try
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), ComputerName, RegistryView.Registry64)
            For Each meinEintrag As MKlassen.CRegistryEintrag In Eintrag
                rKeySub = rKey.CreateSubKey(meinEintrag.Pfad)
                rKeySub.SetValue(meinEintrag.Schlüssel, meinEintrag.Wert, meinEintrag.Typ)

            Next

            rKey.Close()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Schreiben in die Registry " & ComputerName, mCommon.ELogÜberschrift.Fehler)
            Return -1
        End Try
        If ServiceSatus = ServiceControllerStatus.Stopped Then
            Try
                StopService(ComputerName, "RemoteRegistry")

            Catch

            End Try

        End If
        Return 1
    End Function
    ''' <summary>
    ''' Encrypts MeinText with AES and returns the result as Base64. Key and IV are both derived
    ''' from the password with Rfc2898DeriveBytes and a constant salt. The same password and text
    ''' therefore always give the same output, and EntSchlüsselText can rebuild both values from the
    ''' password alone. The key is drawn first and the IV from the following bytes of the same
    ''' stream, so decryption must draw them in the same order and sizes.
    ''' </summary>
    Public Function VerschlüsselText(MeinText As String, VerschlüsselungsPasswort As String) As String
        Dim meineAes As New System.Security.Cryptography.AesManaged
        Dim Salt() As Byte = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim IV() As Byte
        Dim helper As New System.Security.Cryptography.Rfc2898DeriveBytes(VerschlüsselungsPasswort, Salt)
        ' AesManaged starts with a 256-bit key and a 128-bit block, so 32 bytes and then 16 bytes
        ' are drawn.
        meineAes.Key = helper.GetBytes(meineAes.Key.Length)
        meineAes.IV = helper.GetBytes(meineAes.IV.Length)

        Dim ms As New IO.MemoryStream()
        Dim cs = New System.Security.Cryptography.CryptoStream(ms, meineAes.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
        ' In eine Byte Array konvertieren
        IV = Text.Encoding.UTF8.GetBytes(MeinText)
        ' Verschlüsselung
        cs.Write(IV, 0, IV.Length)
        ' Closing the CryptoStream writes the final padded block into ms; reading ms before Close
        ' would miss it.
        cs.Close()
        Return Convert.ToBase64String(ms.ToArray())
    End Function
    ''' <summary>
    ''' Reverses VerschlüsselText with the same key derivation. Returns "" when MeinText is not
    ''' valid Base64 or the last block does not decrypt with valid padding, which is how a wrong
    ''' password usually shows.
    ''' </summary>
    Public Function EntSchlüsselText(MeinText As String, VerschlüsselungsPasswort As String) As String
        Dim meineAes2 As New System.Security.Cryptography.AesManaged
        Dim Salt() As Byte = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        Dim Ivn() As Byte
        Dim helper As New System.Security.Cryptography.Rfc2898DeriveBytes(VerschlüsselungsPasswort, Salt)
        meineAes2.Key = helper.GetBytes(meineAes2.Key.Length)
        meineAes2.IV = helper.GetBytes(meineAes2.IV.Length)

        Dim ms As New IO.MemoryStream
        Dim cs = New System.Security.Cryptography.CryptoStream(ms, meineAes2.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Write)
        Try
            Ivn = Convert.FromBase64String(MeinText)
            cs.Write(Ivn, 0, Ivn.Length)
            cs.Close()
            Return Text.Encoding.UTF8.GetString(ms.ToArray)
        Catch
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns every address DNS gives for PCName, IPv6 included. A failed lookup throws to the
    ''' caller.
    ''' </summary>
    Public Function ErmittleAktuelleIPv4Adressen(PCName As String) As IPAddress()
        Return Dns.GetHostAddresses(PCName)
    End Function
    ''' <summary>
    ''' Returns the first IPv4 address of PCName, or Nothing if DNS returns only other address
    ''' families. Lookup errors reach the caller.
    ''' </summary>
    Public Function ErmittleErsteAktuelleIPv4Adresse(PCName As String) As IPAddress
        Dim Adressen() As IPAddress = Dns.GetHostAddresses(PCName)
        Dim Ergebnis As IPAddress = Nothing
        Ergebnis = Adressen.Where(Function(x) x.AddressFamily = AddressFamily.InterNetwork).FirstOrDefault
        Return Ergebnis
    End Function
    ''' <summary>
    ''' Lists the user profiles of a remote computer from the HKLM ProfileList key: one CProfil per
    ''' SID subkey, holding its Guid, ProfileImagePath, the last path segment as UserName, and the
    ''' SID. SIDs in SIDExclusionList and profiles without an image path are skipped. Returns
    ''' Nothing if the service status is unknown or if an error occurs before the profile loop is
    ''' reached. An error inside the loop returns the profiles collected so far.
    ''' </summary>
    Public Function ZeigeProfileAn(GewaehlterPC As String) As List(Of MKlassen.CProfil)

        Dim ProfilListe As New List(Of MKlassen.CProfil)
        Dim AnzahlProfile As Integer = -1

        Dim SIDListe() As String

        Dim RegPath, UserVerzeichnis, testUserVerzeichnis, RegistryPath, HiveList() As String
        Dim rKey, rKeySub As RegistryKey
        ' Prüfen, ob Remote Registry läuft, dieser Dienst wird im Windows XP und 2003 nach Abmeldung nicht aktiv beendet.
        ' Dienst Remoteregistry bei Bedarf starten


        Dim Servicestatus As ServiceControllerStatus = ErmittleServiceStatus(GewaehlterPC, "RemoteRegistry")
        Select Case Servicestatus
            Case CType(0, ServiceControllerStatus)
                mCommon.SchreibeLogDatei("Fehler beim Ermitteln der Profile von " & GewaehlterPC & ". Kann Status des Dienstes Remote Registry nicht ermitteln", mCommon.ELogÜberschrift.Fehler)
                Return Nothing
            Case ServiceControllerStatus.Running
            Case Else
                StartService(GewaehlterPC, "RemoteRegistry")
                For i As Integer = 1 To 30
                    System.Threading.Thread.Sleep(100)
                    If ErmittleServiceStatus(GewaehlterPC, "RemoteRegistry") = ServiceControllerStatus.Running Then Exit For
                Next
        End Select
        Try
            UserVerzeichnis = "|"
            testUserVerzeichnis = "|"
            RegistryPath = "SYSTEM\CurrentControlSet\Control\hivelist"
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
            rKeySub = rKey.CreateSubKey(RegistryPath)
            HiveList = rKeySub.GetValueNames
            For Dateiindex As Integer = 0 To HiveList.Length - 1
                RegPath = Trim(HiveList(Dateiindex))
                UserVerzeichnis += Right(RegPath, Len(RegPath) - InStrRev(RegPath, "\")) & "|"
            Next

            ' Pfad zu den Profilen auslesen
            RegistryPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList"
            ' CreateSubKey is used to open the key, so a missing key would be created, and write
            ' access is required.
            rKeySub = rKey.CreateSubKey(RegistryPath)
            SIDListe = rKeySub.GetSubKeyNames
            AnzahlProfile = 0
            For Each iSID As String In SIDListe
                ' OpenSubKey returns Nothing when the subkey does not exist. The GetValue calls
                ' then throw inside their own Try blocks, UserName stays empty, and the profile is
                ' dropped below.
                Dim pKey As Microsoft.Win32.RegistryKey = rKeySub.OpenSubKey(iSID, False)
                Dim SidS As String = ""
                SidS = Trim(iSID)
                If InStr(SIDExclusionList, "|" & SidS & "|") = 0 And Not SidS = "" Then
                    Dim NeueProfile As New MKlassen.CProfil
                    RegPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList\" & SidS
                    Try
                        NeueProfile.GUID = pKey.GetValue("Guid").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        NeueProfile.ProfileImagePath = pKey.GetValue("ProfileImagePath").ToString
                        NeueProfile.UserName = Right(NeueProfile.ProfileImagePath, Len(NeueProfile.ProfileImagePath) - InStrRev(NeueProfile.ProfileImagePath, "\"))
                    Catch ex As Exception

                    End Try

                    NeueProfile.SID = SidS

                    If Not NeueProfile.UserName = "" Then
                        ' Once the loop has been reached, AnzahlProfile is 0 or more, which
                        ' decides between returning the list (possibly empty) and returning
                        ' Nothing.
                        AnzahlProfile += 1

                        ProfilListe.Add(NeueProfile)
                    End If
                Else
                    ' System SID erkannt

                End If
            Next
            rKey.Close()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("ZeigeProfileAn: Fehler beim Verbinden zur Remote Registry " & GewaehlterPC & ": " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
        End Try
        ' Restores the service state. Unlike the early Return Nothing for an unknown status, this
        ' also runs after a failed registry read.
        If Servicestatus = ServiceControllerStatus.Stopped Then StopService(GewaehlterPC, "RemoteRegistry")
        If AnzahlProfile >= 0 Then Return ProfilListe
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes a user profile on a remote computer. It removes the profile's SID key under
    ''' ProfileList, Group Policy, Group Policy\State and Installer\UserData, and for profiles with
    ''' a GUID also under PolicyGuid and ProfileGuid; then it deletes the profile folder through the
    ''' C$ share. Returns False if the ProfileList key or the folder could not be deleted; failures
    ''' on the other keys are ignored. Errors from ChangeOwner or AddDirectorySecurity are not
    ''' caught, and RemoteRegistry is then not stopped again.
    ''' </summary>
    Public Function LöscheProfil(gewähltesProfil As MKlassen.CProfil, GewaehlterPC As String) As Boolean

        ' Pfad des zu löschenden Users
        Dim COMMDLG_PfadProfilBgd As String = "\\" & GewaehlterPC & "\" & gewähltesProfil.ProfileImagePath.Replace(":", "$")

        If MKlassen.gLogLevel > mCommon.eLoglevel.Normal Then mCommon.SchreibeLogDatei("Lösche Profil: " & COMMDLG_PfadProfilBgd, mCommon.ELogÜberschrift.Info)
        Dim i As Integer = 0

        ' Prüfen, ob Remote Registry läuft, dieser Dienst wird im Windows XP und 2003 nach Abmeldung nicht aktiv beendet.
        ' Dienst Remoteregistry bei Bedarf starten
        Dim Servicestatus As ServiceControllerStatus = ErmittleServiceStatus(GewaehlterPC, "RemoteRegistry")
        Select Case Servicestatus
            Case CType(0, ServiceControllerStatus)
                mCommon.SchreibeLogDatei("Fehler beim Löschen des Profils aus der Registry von " & GewaehlterPC & ". Kann Status des Dienstes Remote Regestry nicht ermitteln", mCommon.ELogÜberschrift.Fehler)
                Return False
            Case ServiceControllerStatus.Running
            Case Else
                StartService(GewaehlterPC, "RemoteRegistry")
                For j As Integer = 1 To 30
                    System.Threading.Thread.Sleep(100)
                    If ErmittleServiceStatus(GewaehlterPC, "RemoteRegistry") = ServiceControllerStatus.Running Then Exit For
                Next
        End Select

        ' Profil aus der Registry entfernen
        Dim rKey, rKeySub As Microsoft.Win32.RegistryKey
        Dim RegistryPath As String

        ' Zur Remote Registry verbinden
        RegistryPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList\"
        Try
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
            ' Haupt-Reg-Key öffnen
            rKeySub = rKey.CreateSubKey(RegistryPath)
            ' Profil löschen
            rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Löschen des Keys " & RegistryPath & gewähltesProfil.SID & " auf " & GewaehlterPC & ": " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            ' i counts the failures that make the result False.
            i += 1
        End Try
        ' Zur Remote Registry verbinden
        Try
            ' Failures on this key and the ones after it do not add to i.
            RegistryPath = "SOFTWARE\Microsoft\Windows\CurrentVersion\Group Policy\"
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
            ' Haupt-Reg-Key öffnen
            rKeySub = rKey.CreateSubKey(RegistryPath)
            ' Profil löschen
            rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
        Catch
        End Try
        Try
            RegistryPath = "SOFTWARE\Microsoft\Windows\CurrentVersion\Group Policy\State\"
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
            ' Haupt-Reg-Key öffnen
            rKeySub = rKey.CreateSubKey(RegistryPath)
            ' Profil löschen
            rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
        Catch
        End Try

        Try
            RegistryPath = "SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\UserData\"
            rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
            ' Haupt-Reg-Key öffnen
            rKeySub = rKey.CreateSubKey(RegistryPath)
            ' Profil löschen
            rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
        Catch
            ' Kann grundsätzlich immer fehlschlagen, z.B. wenn niemand bisher etwas installierte
        End Try

        ' Nur für XP-Profile
        If gewähltesProfil.GUID <> "" Then
            Try
                RegistryPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\PolicyGuid\"
                rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
                ' Haupt-Reg-Key öffnen
                rKeySub = rKey.CreateSubKey(RegistryPath)
                ' Profil löschen
                rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
            Catch
            End Try

            ' Zur Remote Registry verbinden
            Try
                RegistryPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileGuid\"
                rKey = RegistryKey.OpenRemoteBaseKey((RegistryHive.LocalMachine), GewaehlterPC)
                ' Haupt-Reg-Key öffnen
                rKeySub = rKey.CreateSubKey(RegistryPath)
                ' Profil löschen
                rKeySub.DeleteSubKeyTree(gewähltesProfil.SID)
            Catch
            End Try
        End If

        ' Verzeichnis des Nutzers prüfen
        Dim DirDInfo As DirectoryInfo
        If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil: Beginne mit dem Löschen", mCommon.ELogÜberschrift.Info)
        DirDInfo = New DirectoryInfo(COMMDLG_PfadProfilBgd)
        ' When the folder is not reachable over C$ or is already gone, only the registry entries
        ' are removed, and that alone does not make the result False.
        If DirDInfo.Exists Then
            ' The order matters. Ownership comes first so that the current user may then change
            ' the ACL. Links are removed both before and after rights and attributes change,
            ' because failures in the first pass are only logged and the second pass runs with the
            ' new rights. SetzeAttributeRekursiv clears read-only and similar flags so the final
            ' recursive Delete is not refused.
            ChangeOwner(COMMDLG_PfadProfilBgd, My.User.CurrentPrincipal.Identity.Name)
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil: Change Owner fertig", mCommon.ELogÜberschrift.Info)
            ' Sicherstellen, dass win. den Ordner löschen kann
            LoescheAlleAbzweigungspunkte(DirDInfo)
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil: Abzweigungspunkte eins", mCommon.ELogÜberschrift.Info)
            AddDirectorySecurity(COMMDLG_PfadProfilBgd, My.User.CurrentPrincipal.Identity.Name, FileSystemRights.FullControl, AccessControlType.Allow)
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil: Rechte Fertig", mCommon.ELogÜberschrift.Info)
            SetzeAttributeRekursiv(DirDInfo)
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil:  Rekursiv Fertig", mCommon.ELogÜberschrift.Info)
            LoescheAlleAbzweigungspunkte(DirDInfo)
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then mCommon.SchreibeLogDatei("Profil: Abzweigungspunkte zwei", mCommon.ELogÜberschrift.Info)
            Try
                ' Profil löschen
                DirDInfo.Delete(True)
            Catch ex As Exception
                mCommon.SchreibeLogDatei("Profil: Löschen des Verzeichnis:" & DirDInfo.FullName & " : " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                i += 1
            End Try
        End If

        If Servicestatus = ServiceControllerStatus.Stopped Then StopService(GewaehlterPC, "RemoteRegistry")
        If i > 0 Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Shows the credentials dialog, prefilled with the current user name and the computer's
    ''' domain. After each invalid entry it asks again, until the input passes IsNTPasswordValid or
    ''' the user cancels. Returns True and sets meineCredentials only for valid input; otherwise
    ''' meineCredentials is left untouched.
    ''' </summary>
    Public Function FrageBenutzerNamenUndKennwortAb(FrageText As String, ByRef meineCredentials As MKlassen.CCredentials) As Boolean
        Dim frmPw As New frmBenutzerNamePasswort
        frmPw.lblInfoText.Text = FrageText
        frmPw.txtBenutzername.Text = Environment.UserName
        Try
            ' GetComputerDomain throws when the computer is not joined to a domain; the domain
            ' field then keeps its default text.
            frmPw.txtDomäne.Text = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain.Name.ToString
        Catch

        End Try

        frmPw.cmdAbbrechen.Visible = True
        Dim antwort As DialogResult = frmPw.ShowDialog()

        If antwort = DialogResult.Cancel Then
            Return False
        End If
        Do While Not frmPw.IsNTPasswordValid(frmPw.Credentials)
            MsgBox("Kennwort ungültig", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, gtxtÜberschriftMsgBox)
            antwort = frmPw.ShowDialog()
            If antwort = DialogResult.Cancel Then Exit Do
        Loop
        ' Checked again because the loop also ends on Cancel, and the last input shown may then
        ' still be invalid.
        If frmPw.IsNTPasswordValid(frmPw.Credentials) Then
            meineCredentials = frmPw.Credentials
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Tests whether local PowerShell knows Get-WuInstall by running Get-Command in a new runspace.
    ''' Any output means True. A command that is not found produces no output objects, so the result
    ''' stays False, as it also does when PowerShell cannot start.
    ''' </summary>
    Public Function ÜberprüfeObModulWUnLokalInstallInstalliertIst() As Boolean
        Dim Ergebnis As Boolean = False
        Dim psCommands As String = "Get-Command Get-WuInstall"
        Dim PowerShellRunSpace As System.Management.Automation.Runspaces.Runspace
        Dim commandsPipeline As System.Management.Automation.PowerShell

        Try
            PowerShellRunSpace = System.Management.Automation.Runspaces.RunspaceFactory.CreateRunspace
            PowerShellRunSpace.Open()

            commandsPipeline = System.Management.Automation.PowerShell.Create()
            commandsPipeline.Runspace = PowerShellRunSpace
            Try
                commandsPipeline.Commands.AddScript(psCommands)

                Dim commandResults As Collections.ObjectModel.Collection(Of Management.Automation.PSObject) = commandsPipeline.Invoke

                ' Build the resulting stream (if any)
                Dim results As New System.Text.StringBuilder
                For Each actResult As Management.Automation.PSObject In commandResults
                    results.AppendLine(actResult.ToString)
                Next
                ' The text is built from ToString of each output object, so an empty text means no
                ' output came back.
                If results.ToString <> "" Then
                    Ergebnis = True
                Else
                    Ergebnis = False
                End If
            Catch ex As Exception
                mCommon.SchreibeLogDatei("Versuch festzustellen, ob Lokaler PC PSWIndowsUpdate versteht" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            End Try
            PowerShellRunSpace.Close()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Versuch Powershell zu starten" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
        End Try

        Return Ergebnis
    End Function
    ''' <summary>
    ''' Installs the PSWindowsUpdate module on the local PC from the package file shipped next to
    ''' the application. The file is copied into a new C:\temp\&lt;GUID&gt; folder, which is
    ''' registered as a trusted temporary repository for Install-Module and unregistered afterwards.
    ''' The folder is deleted at the end in every case. Erfolg becomes True when the script ran
    ''' without an exception; RückgabeText explains a failure.
    ''' </summary>
    Public Function BereiteLokalenPCFürPSWindowsUpadteVor() As cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor
        Dim Ergebnis As New cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor
        ' A new GUID per call gives each run its own folder, so runs never share or delete each
        ' other's files.
        Dim TempGUID As String = Guid.NewGuid.ToString

        Dim NUPGDatei As FileInfo = New FileInfo(My.Application.Info.DirectoryPath & "\pswindowsupdate.2.2.0.2.nupkg")
        ' If the package file is missing, nothing is copied, and the script runs against a folder
        ' that does not contain it.
        If NUPGDatei.Exists Then My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\pswindowsupdate.2.2.0.2.nupkg", "C:\temp\" & TempGUID & "\pswindowsupdate.2.2.0.2.nupkg", True)

        Dim psCommands As String = "Install-PackageProvider -Name NuGet -MinimumVersion 2.8.5.201 -Force" & vbCrLf &
            "Register-PSRepository -Name MeinTempPsRepository -SourceLocation C:\temp\" & TempGUID & " -InstallationPolicy Trusted" & vbCrLf &
            "Install-Module -Name pswindowsupdate -Repository MeinTempPsRepository" & vbCrLf &
            "Unregister-PSRepository -name MeinTempPsRepository"
        Dim PowerShellRunSpace As System.Management.Automation.Runspaces.Runspace
        Dim commandsPipeline As System.Management.Automation.PowerShell

        Try
            PowerShellRunSpace = System.Management.Automation.Runspaces.RunspaceFactory.CreateRunspace
            PowerShellRunSpace.Open()

            commandsPipeline = System.Management.Automation.PowerShell.Create()
            commandsPipeline.Runspace = PowerShellRunSpace
            Try
                commandsPipeline.Commands.AddScript(psCommands)

                Dim commandResults As Collections.ObjectModel.Collection(Of Management.Automation.PSObject) = commandsPipeline.Invoke

                ' Build the resulting stream (if any)
                Dim results As New System.Text.StringBuilder
                For Each actResult As Management.Automation.PSObject In commandResults
                    results.AppendLine(actResult.ToString)
                Next
                ' Invoke returning without an exception counts as success.
                Ergebnis.Erfolg = True
            Catch ex As Exception
                ' The exception text decides the message the user sees: one that mentions
                ' "Download" is reported as a missing internet connection.
                If ex.ToString.Contains("Download") Then
                    Ergebnis.RückgabeText = "Zum Initialisieren der Updatefunktion ist eine Internetverbindung notwendig"
                Else
                    Ergebnis.RückgabeText = "Fehler beim Installieren der Voraussetzungen am lokalen PC, bitte Überprüfen Sie ob eine Internetverbindung vorhanden ist."
                End If

                mCommon.SchreibeLogDatei("Versuch PSWindowsUpdate zu installieren" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            End Try
            PowerShellRunSpace.Close()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Versuch Powershell zu starten" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Ergebnis.RückgabeText = "Fehler beim Installieren der Voraussetzungen am lokalen PC"
        End Try
        Try
            My.Computer.FileSystem.DeleteDirectory("C:\temp\" & TempGUID, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch

        End Try
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Sobald ein Pc dranommen wird, ist keine Rückgabemeldung notwendig, deshalb wird direkt die Rückgabemeldung verändert
    ''' </summary>
    ''' <param name="PC"></param>
    ''' <param name="UpdateType"></param>
    ''' <param name="RückgabeMedlung"></param>
    Public Sub UpdateComputer(PC As String, UpdateType As MKlassen.eUpdateTyps, ByRef RückgabeMedlung As cUpdateComputerRückgabeMedlung)

        ' Starts a Windows update job on PC and sorts PC's name into one list of RückgabeMedlung.
        ' MeldungAusgeschaltet: the package could not be copied to the C$ share.
        ' MeldungUpdateWirdZurZeitDurchgeführt: the old log folder could not be removed.
        ' MeldungProblem: PowerShell failed. After the job call: MeldungOK or
        ' MeldungNochmalsStarten. An UpdateType missing from cUpdateStrings throws before anything
        ' is sent.
        Dim LogEintraegeReloaded = New Action(Of String, mCommon.ELogÜberschrift)(AddressOf SchreibeLogFile)
        Dim ComputerUpdateStrings As New cUpdateStrings()
        Dim Updateskript As String = ComputerUpdateStrings.dSkript(UpdateType)
        ' The copy has to come first, because the script sent below installs the module on PC from
        ' that package.
        If KopierePSWIndowsUpadateRemoteRechner(PC) Then

            If LöscheAltePSWIndowsUpadateLogRemoteRechner(PC) Then

                ' Invoke-WUjob from the locally installed PSWindowsUpdate module is asked to run
                ' the script block on PC at once (-RunNow). The computer name is escaped for its
                ' single-quoted string, while the script block from cUpdateStrings is inserted as
                ' it stands.
                Dim psCommands As String = "Invoke-WUjob -ComputerName '" & System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(If(PC, "")) & "' -Script " & Updateskript & " -RunNow -confirm:$false"
                If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("Befehl gesendet: " & psCommands, mCommon.ELogÜberschrift.Info)

                Dim PowerShellRunSpace As System.Management.Automation.Runspaces.Runspace
                Dim commandsPipeline As System.Management.Automation.PowerShell

                Try
                    PowerShellRunSpace = System.Management.Automation.Runspaces.RunspaceFactory.CreateRunspace
                    PowerShellRunSpace.Open()

                    commandsPipeline = System.Management.Automation.PowerShell.Create()
                    commandsPipeline.Runspace = PowerShellRunSpace
                    Try
                        commandsPipeline.Commands.AddScript(psCommands)
                        Dim commandResults As Collections.ObjectModel.Collection(Of Management.Automation.PSObject) = commandsPipeline.Invoke

                        ' Build the resulting stream (if any)
                        Dim results As New System.Text.StringBuilder
                        For Each actResult As Management.Automation.PSObject In commandResults
                            results.AppendLine(actResult.ToString)
                        Next
                        If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("Invoke-WUjob  Ergebnis auf PC " & PC & ": " & results.ToString, mCommon.ELogÜberschrift.Info)

                        ' Five seconds give the remote job time to create c:\temp\cmWindowsUpdate,
                        ' the first step of every script. The folder was deleted just before, so
                        ' its presence shows that the job started. If it appears only later, the
                        ' PC lands in MeldungNochmalsStarten.
                        Threading.Thread.Sleep(5000)
                        If ÜberprüfeObUpdateDirectoryExisitiert(PC) Then
                            RückgabeMedlung.MeldungOK &= PC & vbNewLine
                        Else
                            RückgabeMedlung.MeldungNochmalsStarten &= PC & vbNewLine
                        End If
                    Catch ex As Exception

                        ' Update ist als Fehlgeschlagen zu betrachten
                        mCommon.SchreibeLogDatei("Fehler beim Versuch Updates zu Installieren:" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                        RückgabeMedlung.MeldungProblem &= PC & vbNewLine

                    End Try


                    PowerShellRunSpace.Close()
                Catch ex As Exception
                    mCommon.SchreibeLogDatei("Fehler beim Versuch Updates zu Installieren: Powershell konnte nicht geöffnet: " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                    RückgabeMedlung.MeldungProblem &= PC & vbNewLine
                End Try

            Else
                RückgabeMedlung.MeldungUpdateWirdZurZeitDurchgeführt &= PC & vbNewLine
            End If
        Else
            RückgabeMedlung.MeldungAusgeschaltet &= PC & vbNewLine

        End If

    End Sub

    ''' <summary>
    ''' Copies the module package to \\PC\C$\temp\&lt;GUIDRemoteUpdate&gt;\ unless it is already
    ''' there, so the update script on PC can install from it. Returns False if the share cannot be
    ''' reached or the copy fails, which UpdateComputer reports as switched off. Returns True
    ''' without copying when the local package file is missing.
    ''' </summary>
    Private Function KopierePSWIndowsUpadateRemoteRechner(PC As String) As Boolean
        Dim LogEintraegeReloaded = New Action(Of String, mCommon.ELogÜberschrift)(AddressOf SchreibeLogFile)
        Dim NUPGDatei As FileInfo = New FileInfo(My.Application.Info.DirectoryPath & "\pswindowsupdate.2.2.0.2.nupkg")
        Try
            If NUPGDatei.Exists Then
                ' The existence check skips the copy when an earlier run already placed the
                ' package on PC.
                If Not My.Computer.FileSystem.FileExists("\\" & PC & "\C$\temp\" & meinManagement.GUIDRemoteUpdate & "\pswindowsupdate.2.2.0.2.nupkg") Then
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\pswindowsupdate.2.2.0.2.nupkg", "\\" & PC & "\C$\temp\" & meinManagement.GUIDRemoteUpdate & "\pswindowsupdate.2.2.0.2.nupkg", True)
                    If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("NUPG Datei auf " & PC & " kopiert", mCommon.ELogÜberschrift.Info)
                Else
                    If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("NUPG Datei war auf " & PC & " vorhanden", mCommon.ELogÜberschrift.Info)
                End If
            End If
        Catch
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Removes the log folder left by the previous update run, so that
    ''' ÜberprüfeObUpdateDirectoryExisitiert can tell whether the new job has created it. An
    ''' IOException, such as a file still in use, is only logged and still returns True; any other
    ''' error returns False.
    ''' </summary>
    Private Function LöscheAltePSWIndowsUpadateLogRemoteRechner(PC As String) As Boolean
        Dim LogEintraegeReloaded = New Action(Of String, mCommon.ELogÜberschrift)(AddressOf SchreibeLogFile)

        Try
            ' The deletion goes through the C$ administrative share, so the caller needs
            ' administrator rights on PC.
            If My.Computer.FileSystem.DirectoryExists("\\" & PC & "\c$\temp\cmWindowsUpdate") Then
                My.Computer.FileSystem.DeleteDirectory("\\" & PC & "\c$\temp\cmWindowsUpdate", FileIO.DeleteDirectoryOption.DeleteAllContents)
                If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("Verzeichnis  \\" & PC & "\c$\temp\cmWindowsUpdate gelöscht", mCommon.ELogÜberschrift.Info)
            End If
        Catch exIO As IO.IOException
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("Verzeichnis in Verwendung:  \\" & PC & "\c$\temp\cmWindowsUpdate , es kann nicht gelöscht werden" & exIO.ToString, mCommon.ELogÜberschrift.Info)
            'Datei nicht löschen
        Catch ex As Exception
            If MKlassen.gLogLevel = mCommon.eLoglevel.Ausführlich Then LogEintraegeReloaded.Invoke("Löschen vom Verzeichnis  \\" & PC & "\c$\temp\cmWindowsUpdate :" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' True if the update log folder exists on PC; any error while checking counts as False.
    ''' </summary>
    Private Function ÜberprüfeObUpdateDirectoryExisitiert(PC As String) As Boolean
        Try
            If My.Computer.FileSystem.DirectoryExists("\\" & PC & "\c$\temp\cmWindowsUpdate") Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lets log writes be passed around as an Action(Of String, ELogÜberschrift) delegate.
    ''' </summary>
    Private Sub SchreibeLogFile(LogEintrag As String, ueberschrift As mCommon.ELogÜberschrift)
        mCommon.SchreibeLogDatei(LogEintrag, ueberschrift)
    End Sub

    ''' <summary>
    ''' Result of BereiteLokalenPCFürPSWindowsUpadteVor. Erfolg starts False, and RückgabeText stays
    ''' Nothing unless an error sets it.
    ''' </summary>
    Public Class cRückgabebgBereiteLokalenPCFürPSWindowsUpadteVor
        Public Property RückgabeText As String
        Public Property Erfolg As Boolean
        Public Sub New()
            Erfolg = False
        End Sub
    End Class
    ''' <summary>
    ''' Collects computer names per outcome of UpdateComputer, each followed by a line break, so one
    ''' instance can gather the results of many computers. clear empties every list, for example
    ''' before a new batch.
    ''' </summary>
    Public Class cUpdateComputerRückgabeMedlung
        Public Property MeldungOK As String
        Public Property MeldungProblem As String
        Public Property MeldungAusgeschaltet As String
        Public Property MeldungNochmalsStarten As String
        Public Property MeldungUpdateWirdZurZeitDurchgeführt As String
        Public Sub New()
            clear()
        End Sub
        Public Sub clear()
            MeldungProblem = ""
            MeldungOK = ""
            MeldungAusgeschaltet = ""
            MeldungNochmalsStarten = ""
            MeldungUpdateWirdZurZeitDurchgeführt = ""
        End Sub

    End Class
    ''' <summary>
    ''' Builds one PowerShell script block per update type. Each block is SkriptStartTeil, one
    ''' Get-WUInstall call and SkriptEndTeil. The script creates c:\temp\cmWindowsUpdate, installs
    ''' PSWindowsUpdate on the client from the package folder named by GUIDRemoteUpdate, and appends
    ''' the Get-WUInstall output to WindowsUpdate.log in that folder.
    ''' </summary>
    Public Class cUpdateStrings
        Public dSkript As Dictionary(Of MKlassen.eUpdateTyps, String)
        ''' <summary>
        ''' The opening brace starts a script block that SkriptEndTeil closes. The repository path
        ''' must match where KopierePSWIndowsUpadateRemoteRechner copies the package. Field
        ''' initializers run before the constructor body, so both parts are already set when New
        ''' joins them.
        ''' </summary>
        Public SkriptStartTeil As String = "{New-Item -ItemType 'directory' -Path 'c:\temp\cmWindowsUpdate' -Force;Install-PackageProvider -Name NuGet -MinimumVersion 2.8.5.201 -Force;Register-PSRepository -Name MeinTempPsRepository -SourceLocation 'C:\temp\" + GUIDRemoteUpdate + "' -InstallationPolicy Trusted;Install-Module -Name pswindowsupdate -Repository MeinTempPsRepository;Unregister-PSRepository -name MeinTempPsRepository;Set-ExecutionPolicy RemoteSigned -Force;ipmo PSWindowsUpdate;"
        Public SkriptEndTeil As String = " |Out-File C:\temp\cmWindowsUpdate\WindowsUpdate.log -Append}"

        ''' <summary>
        ''' Seven update types get entries. A type not added here makes the dictionary lookup in
        ''' UpdateComputer throw KeyNotFoundException.
        ''' </summary>
        Public Sub New()
            dSkript = New System.Collections.Generic.Dictionary(Of MKlassen.eUpdateTyps, String)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleEinstClient_Updates_NurSuchen, SkriptStartTeil & "Get-WUInstall -AcceptAll" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleEinstClient_UpdatesInst_NeustartBeiBedarf, SkriptStartTeil & "Get-WUInstall -AcceptAll -install -AutoReboot" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleEinstClient_UpdatesInst_keinNeustart, SkriptStartTeil & "Get-WUInstall -AcceptAll -install" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleMicrosoftUpdate_UpdatesInst_keinNeustart, SkriptStartTeil & "Get-WUInstall -AcceptAll -install -MicrosoftUpdate" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleMicrosoftUpdate_UpdatesInst_NeustartBeiBedarf, SkriptStartTeil & "Get-WUInstall -AcceptAll -install -MicrosoftUpdate -AutoReboot" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleMicrosoftUpdate_TreiberInst_keinNeustart, SkriptStartTeil & "Get-WUInstall -AcceptAll -install -UpdateType Driver -MicrosoftUpdate" & SkriptEndTeil)
            dSkript.Add(MKlassen.eUpdateTyps.QuelleMicrosoftUpdate_TreiberInst_NeustartBeiBedarf, SkriptStartTeil & "Get-WUInstall -AcceptAll -install -UpdateType Driver -MicrosoftUpdate -AutoReboot" & SkriptEndTeil)

        End Sub
    End Class

    ''' <summary>
    ''' PowerShell calls that run on threads of their own, one per computer.
    ''' </summary>
    Public Class FUeberMehrereThreads
        ''' <summary>
        ''' Runs befehl in a PowerShell process that WMI starts on computer, from a local runspace.
        ''' The output of the call goes to ausgabe, its errors to fehler.
        ''' </summary>
        Public Shared Sub AufrufPowerShellGrafisch(befehl As String, ausgabe As StringBuilder, fehler As StringBuilder, computer As String)
            ' befehl ends up inside a single-quoted argument of Invoke-WmiMethod, so it is escaped
            ' for that string; the computer name is escaped for its own quotes. ausgabe receives
            ' what Invoke-WmiMethod returns for the Create call, not the output of the started
            ' command.
            Dim skript As String = "Invoke-WmiMethod -ComputerName '" & System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(computer) &
                "' -Class Win32_Process -Name Create -ArgumentList 'powershell.exe -NoProfile -NonInteractive -Command " &
                System.Management.Automation.Language.CodeGeneration.EscapeSingleQuotedStringContent(befehl) & "'"
            Try
                ' Using disposes the runspace and the PowerShell object even when Invoke throws;
                ' the Catch then records the message in fehler and in the log.
                Using PowerShellRunSpace As System.Management.Automation.Runspaces.Runspace = System.Management.Automation.Runspaces.RunspaceFactory.CreateRunspace
                    PowerShellRunSpace.Open()
                    Using aufruf As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
                        aufruf.Runspace = PowerShellRunSpace
                        aufruf.Commands.AddScript(skript)
                        For Each ergebnis As Management.Automation.PSObject In aufruf.Invoke()
                            ausgabe.AppendLine(ergebnis.ToString)
                        Next
                        ' Non-terminating errors do not throw, so they are read from the error
                        ' stream after Invoke returns.
                        For Each fehlerEintrag As Management.Automation.ErrorRecord In aufruf.Streams.Error
                            fehler.AppendLine(fehlerEintrag.ToString)
                        Next
                    End Using
                End Using
            Catch ex As Exception
                fehler.AppendLine(ex.Message)
                SchreibeLogDatei("AufrufPowerShellGrafisch auf " & computer & ": " & ex.ToString, ELogÜberschrift.Fehler)
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Makes neuerBesitzer the owner of the folder pfad and of every folder and file below it.
    ''' The caller needs the right to take ownership.
    ''' </summary>
    Public Sub ChangeOwner(pfad As String, neuerBesitzer As String)
        ' Only the Owner section is read and written, so existing access rules stay as they are.
        ' Files are handled before subfolders, and reparse-point subfolders are not entered, so
        ' the walk stays inside the tree. The first item that fails ends the whole call with an
        ' exception.
        Dim besitzer As New NTAccount(neuerBesitzer)
        Dim ordner As New DirectoryInfo(pfad)
        Dim ordnerRechte As DirectorySecurity = ordner.GetAccessControl(AccessControlSections.Owner)
        ordnerRechte.SetOwner(besitzer)
        ordner.SetAccessControl(ordnerRechte)
        For Each datei As FileInfo In ordner.GetFiles()
            Dim dateiRechte As FileSecurity = datei.GetAccessControl(AccessControlSections.Owner)
            dateiRechte.SetOwner(besitzer)
            datei.SetAccessControl(dateiRechte)
        Next
        For Each unterordner As DirectoryInfo In ordner.GetDirectories()
            If (unterordner.Attributes And FileAttributes.ReparsePoint) <> FileAttributes.ReparsePoint Then ChangeOwner(unterordner.FullName, neuerBesitzer)
        Next
    End Sub

End Module
