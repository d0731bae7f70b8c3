' Lists the software installed on a remote Windows computer and can uninstall a chosen program
' from other computers. A background worker reads either the registry Uninstall keys or WMI's
' Win32_Product class, depending on the global setting. The registry path reads both the 32-bit
' and 64-bit views and starts RemoteRegistry if it is not running. The worker fills the shared
' SoftwareListe and saves it to the database; its completion handler binds the list to the grid,
' where it can be filtered, sorted by clicking a column header and exported as semicolon-separated
' text. A second worker receives an ÜbergabeUninstall payload, calls DeinstalliereSoftware for
' each computer in the side list, and its completion handler shows a summary and starts the
' listing worker again. PCName must be set before the form loads.
Imports System.IO
Imports System.ServiceProcess
Imports System.Threading
Imports Microsoft.Win32
Imports QUAMERELCommon
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports QUAMERELDatenbank.mDatenbank

Public Class frmSoftware

    ''' <summary>
    ''' Shared by both readers and the UI: each reader clears and refills it on the listing worker's
    ''' thread, and the grid, the filter, the sorting and the export all read it. The grid must not
    ''' be bound to it while a refill runs, which is why Load and the uninstall completion handler
    ''' set DataSource to Nothing first.
    ''' </summary>
    Private SoftwareListe As New List(Of cSoftware)
    ''' <summary>
    ''' Starts as Anzeigename, so the first click on the name header sorts descending even though
    ''' the list has not been sorted yet.
    ''' </summary>
    Private aktuelleSortierreienfolge As eSoftawerSortierung = eSoftawerSortierung.Anzeigename
    ''' <summary>
    ''' Used for the window title, as the target of both readers, in log texts and in the export
    ''' header. It must be assigned before the form is first shown.
    ''' </summary>
    Public PCName As String

    ''' <summary>
    ''' Carries the values read on the UI thread in the uninstall click handler to
    ''' bgWorkerDeinstallieren, so the worker does not read any controls.
    ''' </summary>
    Public Class ÜbergabeUninstall
        Public Property SoftwareName As String
        Public Property UninstallString As String
        Public Property PcNamen As List(Of String) = New List(Of String)
    End Class

    ''' <summary>
    ''' Result codes of DeinstalliereSoftware. The uninstall worker reports AllesOK and
    ''' UninstallUeberUninstallString as successes and SoftwareNichtImWMI as "not present", and it
    ''' counts WMIFehler and Fehler as problems.
    ''' </summary>
    Public Enum eRückgabeDeinstallation As Short
        WMIFehler = -2
        Fehler = -1
        SoftwareNichtImWMI = 0
        UninstallUeberUninstallString = 1
        AllesOK = 2
    End Enum

    ''' <summary>
    ''' The members ending in Up sort descending, because sortiere negates the comparison for them;
    ''' the plain members sort ascending.
    ''' </summary>
    Public Enum eSoftawerSortierung
        AnzeigenameUp
        Anzeigename
        InstDatumUp
        InstDatum
        VersionUp
        Version
        QuelleUp
        Quelle
    End Enum

    ''' <summary>
    ''' Returns 1 when both registry views were read, and -1 when either view failed or the
    ''' RemoteRegistry status could not be determined. The caller's completion handler uses 1 to
    ''' tell "nothing installed" apart from an error. Entries from both views are collected into
    ''' SoftwareListe, which is cleared first.
    ''' </summary>
    Public Function ErmittleInstallierteSoftware(machineName As String) As Integer
        Const regPath As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall"
        Dim regKey As RegistryKey
        Dim mainKey As RegistryKey
        Dim skName As String()
        Dim rückgabe As Integer = 1
        SoftwareListe.Clear()
        Dim status As ServiceControllerStatus = ErmittleServiceStatus(machineName, "RemoteRegistry")
        ' A status of 0 matches no ServiceControllerStatus member, and it is treated here as
        ' "status could not be determined".
        If status <> 0 Then
            If status <> ServiceControllerStatus.Running Then
                StartService(machineName, "RemoteRegistry")
                ' Polls up to 30 times at 100 ms intervals, so it waits about three seconds at
                ' most for the service to reach Running, then continues either way.
                For counter As Integer = 1 To 30
                    Thread.Sleep(100)
                    If ErmittleServiceStatus(machineName, "RemoteRegistry") = ServiceControllerStatus.Running Then Exit For
                Next
            End If
            Try
                ' The same Uninstall path is read once through the 32-bit view and once, further
                ' down, through the 64-bit view, so that entries of both kinds of program are
                ' found on a 64-bit system.
                regKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, machineName, RegistryView.Registry32)
                ' CreateSubKey opens the key if it exists and creates it otherwise, which requests
                ' write access on the remote registry.
                mainKey = regKey.CreateSubKey(regPath)
                skName = mainKey.GetSubKeyNames()

                For i As Integer = 0 To skName.Length - 1
                    Dim sk As RegistryKey = mainKey.OpenSubKey(skName(i), False)
                    Try
                        Dim meineSoftware As New cSoftware(eSoftwareErmittlungsMethode.Registry)

                        ' A subkey without DisplayName makes ToString throw on Nothing, and the
                        ' surrounding Try then skips the whole entry. The optional values below
                        ' fall back to defaults instead.
                        meineSoftware.Anzeigename = sk.GetValue("DisplayName").ToString()

                        ' A missing InstallDate throws here before ConvertStringToDate runs, so
                        ' such entries get the fixed fallback date from the Catch.
                        Try
                            meineSoftware.InstDatum = ConvertStringToDate(sk.GetValue("InstallDate").ToString())
                        Catch
                            meineSoftware.InstDatum = #1/1/1980#
                        End Try

                        Try
                            meineSoftware.Quelle = sk.GetValue("InstallSource").ToString()
                        Catch ex As Exception
                            meineSoftware.Quelle = ""
                        End Try

                        Try
                            meineSoftware.Version = sk.GetValue("DisplayVersion").ToString()
                        Catch ex As Exception
                            meineSoftware.Version = ""
                        End Try

                        Try
                            meineSoftware.UninstallString = sk.GetValue("UninstallString").ToString()
                        Catch ex As Exception
                            meineSoftware.UninstallString = ""
                        End Try

                        ' Whether an entry found in both registry views is added only once depends
                        ' on how cSoftware defines equality.
                        If Not SoftwareListe.Contains(meineSoftware) Then
                            SoftwareListe.Add(meineSoftware)
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Close is reached only when the walk finishes; if the walk throws, control jumps
                ' to the Catch instead.
                regKey.Close()
            Catch ex As Exception
                SchreibeLogDatei("Ermitteln der Software (32 bit) von " & PCName & ex.ToString, eLogÜberschrift.Fehler)
                ' The 64-bit pass still runs after this failure, but the result stays -1.
                rückgabe = -1
            End Try

            Try
                regKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, machineName, RegistryView.Registry64)
                mainKey = regKey.CreateSubKey(regPath)
                skName = mainKey.GetSubKeyNames()
                For i As Integer = 0 To skName.Length - 1
                    Dim sk As RegistryKey = mainKey.OpenSubKey(skName(i), False)
                    Try
                        Dim meineSoftware As New cSoftware(eSoftwareErmittlungsMethode.Registry)
                        meineSoftware.Anzeigename = sk.GetValue("DisplayName").ToString()

                        Try
                            meineSoftware.InstDatum = ConvertStringToDate(sk.GetValue("InstallDate").ToString())
                        Catch
                            meineSoftware.InstDatum = #1/1/1980#
                        End Try

                        Try
                            meineSoftware.Quelle = sk.GetValue("InstallSource").ToString()
                        Catch ex As Exception
                            meineSoftware.Quelle = ""
                        End Try

                        Try
                            meineSoftware.Version = sk.GetValue("DisplayVersion").ToString()
                        Catch ex As Exception
                            meineSoftware.Version = ""
                        End Try

                        Try
                            meineSoftware.UninstallString = sk.GetValue("UninstallString").ToString()
                        Catch ex As Exception
                            meineSoftware.UninstallString = ""
                        End Try

                        If Not SoftwareListe.Contains(meineSoftware) Then
                            SoftwareListe.Add(meineSoftware)
                        End If

                    Catch ex As Exception
                    End Try

                Next
                regKey.Close()
            Catch ex As Exception
                SchreibeLogDatei("Ermitteln der Software (64 bit) von " & PCName & ex.ToString, eLogÜberschrift.Fehler)
                rückgabe = -1
            End Try


            ' The service is stopped again only when it was Stopped before this method started it.
            ' Any other earlier state leaves it running.
            If status = ServiceControllerStatus.Stopped Then
                StopService(machineName, "RemoteRegistry")
            End If
            ' The database is written only when at least one entry was read, so a failed read
            ' never replaces stored data with an empty list.
            If SoftwareListe.Count > 0 Then SchreibeSoftwareInDatenbank(machineName, SoftwareListe)
            Return rückgabe
        Else
            SchreibeLogDatei("Ermitteln der Software von " & machineName & ".Kann Staus des Dienstes Remote Regestry nicht ermitteln", eLogÜberschrift.Fehler)
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Returns text rather than a date. Values containing '.', '/', '\' or ':' pass through
    ''' unchanged. An eight-character yyyyMMdd value becomes yyyy/MM/dd, is parsed with the
    ''' invariant culture and is returned as a short date in the current culture. Any other length
    ''' returns an empty string, and any exception, including a Nothing argument, returns "-".
    ''' </summary>
    Private Function ConvertStringToDate(s As String) As String
        Try
            If s.IndexOf(".") > -1 Or s.IndexOf("/") > -1 Or s.IndexOf("\") > -1 Or s.IndexOf(":") > -1 Then
                Return s
            Else
                If s.Length = 8 Then
                    ' Eight characters that are not digits, such as "abcdefgh", make ParseExact
                    ' throw, so the result is "-".
                    Dim time As String = s.Substring(0, 4) & "/" & s.Substring(4, 2) & "/" & s.Substring(6, 2)
                    Dim provider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
                    Return DateTime.ParseExact(time, "yyyy/MM/dd", provider, System.Globalization.DateTimeStyles.NoCurrentDateDefault).ToShortDateString
                End If
            End If
        Catch ex As Exception
            Return "-"
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Load runs once per form instance, so the automatic listing happens only on the first show.
    ''' Later listings come only from the uninstall completion handler.
    ''' </summary>
    Private Sub frmSoftware_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Software auf " & PCName
        llAufAllenDeinstallieren.Enabled = False
        llErgebnisSpeichern.Enabled = False
        dataG1.DataSource = Nothing
        txtFilter.Text = ""
        statusLabel1.Text = "Kontaktiere " & PCName & " zum Ermitteln der Software"
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        If gSoftwareErmittlungsMethode = eSoftwareErmittlungsMethode.Registry Then
            lblErmittlungsmethode.Text = "Ermittlungsmethode: Registry"
        Else
            lblErmittlungsmethode.Text = "Ermittlungsmethode: WMI (nicht empfohlen)"
        End If
        ' The timer adds the animated dots to the status text until the listing worker's
        ' completion handler stops it.
        tmrPunkte.Start()
        Cursor = Cursors.WaitCursor
        Refresh()
        ' If the worker is already busy, the timer is stopped and the form stays on the wait
        ' cursor with an empty grid.
        If Not bgWorkerSoftwareAuflisten.IsBusy Then
            bgWorkerSoftwareAuflisten.RunWorkerAsync()
        Else
            tmrPunkte.Stop()
            MsgBox("Es wird beterits ein Prozess im Hintergund ausgeführt", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        End If
    End Sub

    ''' <summary>
    ''' Applies the global accent colour to the two panels and the link colour to both link labels.
    ''' </summary>
    Private Sub SetzeFormFarben(Akzentfarbe As Color, Linkfarbe As Color)
        '' Hintergrundfarben
        FlowLayoutPanel1.BackColor = Akzentfarbe
        Panel4.BackColor = Akzentfarbe

        '' LinkFarben
        llAufAllenDeinstallieren.LinkColor = Linkfarbe
        llErgebnisSpeichern.LinkColor = Linkfarbe
    End Sub

    ''' <summary>
    ''' Walks the App Paths subkeys in the remote machine's default registry view. It reads each
    ''' key's default value as a path, removes all double quotes from it and checks its drive root
    ''' and its file. A failure on one key skips that key, and a failure opening the hive ends the
    ''' walk silently.
    ''' </summary>
    Private Sub GetInstalledSoftwareExeFiles(machineName As String)

        Const regPath As String = "Software\Microsoft\Windows\CurrentVersion\App Paths"

        Dim regKey As RegistryKey
        Dim mainKey As RegistryKey
        Dim skName As String()
        Dim deinstallString As String

        Try
            regKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, machineName)
            mainKey = regKey.CreateSubKey(regPath)
            skName = mainKey.GetSubKeyNames()

            For i As Integer = 0 To skName.Length - 1
                Dim sk As RegistryKey = mainKey.OpenSubKey(skName(i), False)
                Try
                    deinstallString = sk.GetValue("").ToString
                    If deinstallString.IndexOf(""""c) > -1 Then deinstallString = deinstallString.Replace("""", "")
                    If deinstallString.LastIndexOf(""""c) > -1 Then deinstallString = deinstallString.Replace("""", "")
                    Dim root As String = Path.GetPathRoot(deinstallString)
                    If DirectoryExists(root) Then
                        If File.Exists(deinstallString) Then
                        Else
                        End If
                    Else
                    End If

                Catch
                End Try
            Next
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the folder itself contains at least one file. A root that holds only
    ''' subfolders, or that cannot be read and throws, returns False.
    ''' </summary>
    Private Function DirectoryExists(Root As String) As Boolean
        Try
            Dim di As String()
            di = System.IO.Directory.GetFiles(Root, "*.*")
            If di.Length < 1 Then
                Return False
            End If
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on a background thread and puts the reader's integer result into e.Result. From the
    ''' registry reader that is 1 or -1; from the WMI reader it is 1, 0 or -2.
    ''' </summary>
    Private Sub bgWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerSoftwareAuflisten.DoWork
        Dim result As Integer
        If gSoftwareErmittlungsMethode = eSoftwareErmittlungsMethode.Registry Then
            result = ErmittleInstallierteSoftware(PCName)
        Else
            result = ErmittleSoftwareÜberWMI(PCName)
        End If
        e.Result = result
    End Sub

    ''' <summary>
    ''' Binds SoftwareListe only now, after the worker has finished filling it. Formatting has to
    ''' follow binding because formatiereTabelle addresses the generated columns by property name.
    ''' </summary>
    Private Sub bgWorkerSoftwareAuflisten_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerSoftwareAuflisten.RunWorkerCompleted
        dataG1.SuspendLayout()
        dataG1.DataSource = SoftwareListe
        tmrPunkte.Stop()
        dataG1.Refresh()
        Cursor = Cursors.Default
        If dataG1.Rows.Count > 0 Then
            statusLabel1.Text = dataG1.Rows.Count & " Programme gefunden"
        Else
            ' Only a result of 1 counts as "nothing installed". The values -1, 0 and -2 all show
            ' the error text.
            If e.Result = 1 Then
                statusLabel1.Text = "keine Programme installiert"
            Else
                statusLabel1.Text = "Fehler beim Ermittelen der Software - überprüfen Sie ob der Computer eingeschaltet ist"
            End If
        End If
        formatiereTabelle()
        dataG1.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The column names must match cSoftware's property names. If any lookup throws, the empty
    ''' Catch leaves the remaining settings unapplied. In Fill mode the weights 400, 200, 200 and
    ''' 210 split the width, so the name column gets 400 of 1010 parts.
    ''' </summary>
    Public Sub formatiereTabelle()
        Try
            dataG1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            For Each c In dataG1.Columns
                ' Headers get a bold font 0.1 point larger than the form font.
                c.HeaderCell.Style.Font = New Drawing.Font(Font.FontFamily, Font.Size + 0.1F, FontStyle.Bold)
            Next

            dataG1.Columns("Anzeigename").HeaderText = "Name"
            dataG1.Columns("Anzeigename").FillWeight = 400
            dataG1.Columns("Anzeigename").MinimumWidth = 100
            dataG1.Columns("InstDatum").HeaderText = "Inst. Datum"
            dataG1.Columns("InstDatum").MinimumWidth = 50
            dataG1.Columns("InstDatum").FillWeight = 200
            dataG1.Columns("Version").MinimumWidth = 50
            dataG1.Columns("Version").FillWeight = 200
            dataG1.Columns("Quelle").MinimumWidth = 50
            dataG1.Columns("Quelle").FillWeight = 210
            dataG1.Columns("ErmittlungsMethoe").Visible = False
            dataG1.Columns("UninstallString").Visible = False

            dataG1.AutoResizeColumn(0)
            dataG1.AllowUserToResizeColumns = True
            dataG1.ResumeLayout()
            dataG1.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hide keeps the form instance and SoftwareListe alive. CancelAsync only signals cancellation;
    ''' DoWork never checks CancellationPending, so a running listing still completes.
    ''' </summary>
    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        bgWorkerSoftwareAuflisten.CancelAsync()
        Cursor = Cursors.Default
        Hide()
    End Sub

    ''' <summary>
    ''' Only the first selected row is used. The targets are only the computers in
    ''' lstAndereComputer; with an empty list, the worker visits no computer and every message part
    ''' stays empty.
    ''' </summary>
    Private Sub cmdUninstall_Click(sender As Object, e As EventArgs) Handles llAufAllenDeinstallieren.Click
        Dim s As New ÜbergabeUninstall

        If dataG1.SelectedRows.Count > 0 Then
            ' Cell 0 is assumed to be the Anzeigename column, and UninstallString is read from its
            ' hidden column by name.
            Dim zeile As String = CStr(dataG1.SelectedRows(0).Cells(0).Value)
            s.SoftwareName = zeile
            ' This uninstall string comes from the computer being listed, and it is sent unchanged
            ' to every target computer.
            s.UninstallString = CStr(dataG1.SelectedRows(0).Cells("UninstallString").Value)
            If Not bgWorkerDeinstallieren.IsBusy Then
                ' DefaultButton2 makes No the default answer.
                Dim m = MsgBox("Wollen Sie " & zeile & " deinstallieren?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, gtxtÜberschriftMsgBox)
                If m = MsgBoxResult.Yes Then
                    MsgBox("Der Befehl zum Deinstallieren wurde geschickt." & vbNewLine &
                        "Je nach Softwarepaket kann es mehrere Minuten dauern." & vbNewLine &
                           "Sie werden über das Ergebnis benachrichtigt und können das Fenster schließen.", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
                    For Each computerName As String In lstAndereComputer.Items
                        s.PcNamen.Add(computerName)
                    Next
                    bgWorkerDeinstallieren.RunWorkerAsync(s)
                End If
            Else
                MsgBox(gtxtHintergrundAktion, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tries the WMI Win32_Product Uninstall method first. Only when WMI has no product with the
    ''' exact caption does it fall back to starting the registry uninstall string remotely. Failures
    ''' while connecting or querying end in the outer Catch and return Fehler.
    ''' </summary>
    Public Function DeinstalliereSoftware(Computername As String, Softwarename As String, Optional ByVal UninstallString As String = "") As eRückgabeDeinstallation
        Dim result As eRückgabeDeinstallation
        Dim UpdateText As Action(Of String) = AddressOf ZeigeInStatusleisteAn
        Try
            ' This method runs on the uninstall worker's thread, so the status text is queued onto
            ' the UI thread. Exceptions from posting it are ignored so the uninstall still
            ' proceeds.
            StatusStrip1.BeginInvoke(UpdateText, "Deinstalliere " & Softwarename & " auf " & Computername)
        Catch ex As Exception
        End Try

        result = eRückgabeDeinstallation.Fehler
        Try
            Dim connScope As System.Management.ConnectionOptions
            connScope = New System.Management.ConnectionOptions
            With connScope
                .Impersonation = Management.ImpersonationLevel.Impersonate
                .Authentication = Management.AuthenticationLevel.Packet
            End With

            Dim msScope As System.Management.ManagementScope
            msScope = New System.Management.ManagementScope("\\" & Computername & "\root\cimv2")
            msScope.Connect()

            If msScope.IsConnected = False Then
                SchreibeLogDatei("Deinstallieren der Software " & PCName & ": Kann keine Verbindung zum WMI Namespace aufnehmen", eLogÜberschrift.Fehler)
                Return eRückgabeDeinstallation.WMIFehler
            End If

            ' Escapes for a WQL string literal: a name such as A's\B becomes A\'s\\B. A Nothing
            ' name becomes an empty string.
            Dim wqlName As String = If(Softwarename, "").Replace("\", "\\").Replace("'", "\'")
            Dim search = New Management.ManagementObjectSearcher(msScope.Path.ToString, "Select * From Win32_Product Where Name = '" & wqlName & "'")
            Dim Ergebnis As Management.ManagementObjectCollection = search.Get()
            result = eRückgabeDeinstallation.SoftwareNichtImWMI
            For Each obj As Management.ManagementObject In Ergebnis
                ' Matches are also filtered by exact Caption, so only products whose caption
                ' equals the given name are uninstalled.
                If obj.GetPropertyValue("Caption") = Softwarename Then
                    ' AllesOK is set before the call, so a product whose Uninstall throws is still
                    ' reported as uninstalled; the exception is only logged.
                    result = eRückgabeDeinstallation.AllesOK
                    Try
                        obj.InvokeMethod("Uninstall", Nothing)
                    Catch ex As Exception
                        If gLogLevel > eLogLevel.Niemals Then SchreibeLogDatei("Möglicher Fehler beim Deinstallieren der Software: Fehler kann auftreten wenn Software 2 mal in der uninstallliste ist" & vbNewLine & ex.ToString, eLogÜberschrift.Fehler)
                    End Try
                End If
            Next

            ' The fallback needs a non-empty uninstall string. Without one, the result stays
            ' SoftwareNichtImWMI and nothing is started.
            If result = eRückgabeDeinstallation.SoftwareNichtImWMI Then
                If UninstallString <> "" Then
                    RemoteStart(UninstallString, Computername, -1)
                    ' This records only that the command was sent; its outcome is not checked.
                    result = eRückgabeDeinstallation.UninstallUeberUninstallString
                    If gLogLevel > eLogLevel.Niemals Then SchreibeLogDatei("Software musste über Uninstall String deinstalliert werden, da es im WMI keinen Eintrag gab", eLogÜberschrift.Info)
                End If

            End If

            Try
                StatusStrip1.BeginInvoke(UpdateText, "")
            Catch ex As Exception
            End Try
            Return result
        Catch ex As Exception
            SchreibeLogDatei("Die Software konnte am Computer " & PCName & " nicht deinstalliert werden" & vbNewLine & ex.ToString, eLogÜberschrift.Fehler)
            Return eRückgabeDeinstallation.Fehler
        End Try
    End Function

    ''' <summary>
    ''' Returns -2 when the WMI connection fails, 0 when the query or enumeration throws, and 1
    ''' otherwise, even when no products were found. An empty result therefore shows as "nothing
    ''' installed". The entries never get an UninstallString here.
    ''' </summary>
    Public Function ErmittleSoftwareÜberWMI(machineName As String) As Integer
        Dim connScope As System.Management.ConnectionOptions
        connScope = New System.Management.ConnectionOptions
        SoftwareListe.Clear()

        With connScope
            .Impersonation = Management.ImpersonationLevel.Impersonate
            .Authentication = Management.AuthenticationLevel.Packet
        End With

        Dim msScope As System.Management.ManagementScope
        Dim msPath As System.Management.ManagementPath
        Dim msSearcher As System.Management.ManagementObjectSearcher
        Dim msItemCollection As System.Management.ManagementObjectCollection
        Dim eigenschaft As System.Management.ManagementObject

        msPath = New System.Management.ManagementPath("\\" & machineName & "\root\cimv2")

        msScope = New System.Management.ManagementScope(msPath, connScope)
        Try
            msScope.Connect()
        Catch ex As Exception
            SchreibeLogDatei("Ermitteln der Software " & machineName & " " & ex.ToString, eLogÜberschrift.Fehler)
            Return -2
        End Try

        If msScope.IsConnected = False Then
            SchreibeLogDatei("Ermitteln der Software " & machineName & ": Kann keine Verbindung zum WMI Namespace aufnehmen", eLogÜberschrift.Fehler)
            Return -2
        End If

        msSearcher = New System.Management.ManagementObjectSearcher(msScope.Path.ToString, "SELECT * FROM WIN32_PRODUCT")
        Try
            msItemCollection = msSearcher.Get

            For Each eigenschaft In msItemCollection
                Dim objSoftware As New cSoftware(eSoftwareErmittlungsMethode.Wmi)
                Try

                    objSoftware.Anzeigename = eigenschaft.GetPropertyValue("Name")
                    ' Products without a Name are skipped.
                    If objSoftware.Anzeigename Is Nothing Then Continue For
                    ' Version and InstallSource are assigned only when present, so absent values
                    ' keep whatever cSoftware's defaults are.
                    If eigenschaft.GetPropertyValue("Version") IsNot Nothing Then objSoftware.Version = eigenschaft.GetPropertyValue("Version")
                    Try
                        ' Unlike the registry path, a missing InstallDate reaches
                        ' ConvertStringToDate as Nothing, and that function then returns "-".
                        objSoftware.InstDatum = ConvertStringToDate(eigenschaft.GetPropertyValue("InstallDate"))
                    Catch
                        objSoftware.InstDatum = #1/1/1980#
                    End Try
                    If eigenschaft.GetPropertyValue("InstallSource") IsNot Nothing Then objSoftware.Quelle = eigenschaft.GetPropertyValue("InstallSource")
                    If Not SoftwareListe.Contains(objSoftware) Then SoftwareListe.Add(objSoftware)
                Catch
                End Try
            Next
        Catch ex As Exception
            SchreibeLogDatei("Ermitteln der Software (WMI) von " & machineName & ex.ToString, eLogÜberschrift.Fehler)
            ' A failure part-way through leaves the entries read so far in SoftwareListe, but they
            ' are not saved to the database.
            Return 0
        End Try
        If SoftwareListe.Count > 0 Then SchreibeSoftwareInDatenbank(machineName, SoftwareListe)
        Return 1
    End Function

    ''' <summary>
    ''' Offers every known computer name except those already in lstAndereComputer, so the same
    ''' computer cannot be added twice through this dialog.
    ''' </summary>
    Private Sub cmdPlus_Click(sender As Object, e As EventArgs) Handles ComuterHinzufügenToolStripMenuItem.Click, cmdPlus.Click

        Dim Liste As New ArrayList
        For Each Computer In ImeineComputer
            Liste.Add(Computer.Name)
        Next
        For Each Listeneintrag As String In lstAndereComputer.Items
            Liste.Remove(Listeneintrag)
        Next

        Dim frm As New frmComputerAuswahl(Liste, True, "Computer auswählen")
        Liste = frm.showDialogMitErgebnis

        ' A Nothing result from the dialog adds nothing.
        If Liste IsNot Nothing Then
            For Each Computer As String In Liste
                lstAndereComputer.Items.Add(Computer)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The counter advances only when no item was removed, because RemoveAt shifts later items
    ''' down. For example, with items 0 and 1 selected, item 0 is removed, the former item 1 becomes
    ''' item 0, and it is checked again.
    ''' </summary>
    Private Sub cmdMinus_Click(sender As Object, e As EventArgs) Handles ComputerEntfernenToolStripMenuItem.Click, cmdMinus.Click
        Dim counter As Integer
        While counter < lstAndereComputer.Items.Count
            If lstAndereComputer.GetSelected(counter) Then
                lstAndereComputer.Items.RemoveAt(counter)
            Else
                counter += 1
            End If
        End While

    End Sub

    ''' <summary>
    ''' Enables both links once any row is selected. Nothing in this form disables them again.
    ''' </summary>
    Private Sub dataG1_SelectionChanged(sender As Object, e As EventArgs) Handles dataG1.SelectionChanged

        If dataG1.SelectedRows.Count > 0 Then
            llAufAllenDeinstallieren.Enabled = True
            llErgebnisSpeichern.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Visits the target computers one after another on the worker thread. It sorts each computer
    ''' name into one of four newline-separated lists by result code, then builds a CMeldungen for
    ''' the completion handler.
    ''' </summary>
    Private Sub bgWorkerDeinstallieren_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerDeinstallieren.DoWork

        Dim Übergabe As ÜbergabeUninstall
        Übergabe = e.Argument

        Dim positiv As String = ""
        Dim positivUninstallString As String = ""
        Dim negativ As String = ""
        Dim neutral As String = ""
        Dim Softwarename As String = Übergabe.SoftwareName
        Dim UninstallString As String = Übergabe.UninstallString
        For Each neuerPC In Übergabe.PcNamen
            Dim ergebnis As eRückgabeDeinstallation = DeinstalliereSoftware(neuerPC, Softwarename, UninstallString)
            If ergebnis = eRückgabeDeinstallation.AllesOK Then
                positiv &= neuerPC & vbNewLine
            ElseIf ergebnis = eRückgabeDeinstallation.UninstallUeberUninstallString Then
                positivUninstallString &= neuerPC & vbNewLine
            ElseIf ergebnis = eRückgabeDeinstallation.SoftwareNichtImWMI Then
                neutral &= neuerPC & vbNewLine
            Else
                negativ &= neuerPC & vbNewLine
            End If
        Next

        Dim meldung As New CMeldungen
        If positiv <> "" Then
            meldung.Positiv = "Die Software " & Softwarename & " wurde auf folgenden Rechnern erfolgreich deinstalliert: " & vbNewLine & positiv
        End If
        If positivUninstallString <> "" Then
            ' Waits 20 seconds before completing whenever any computer used the uninstall-string
            ' fallback, which delays the summary and the relisting.
            Thread.Sleep(20000)
            ' When both success lists are non-empty, this assignment replaces the Positiv text set
            ' just above.
            meldung.Positiv = "Die Software " & Softwarename & " war nicht im WMI Registriert, die Deinstallation über den 'UninstallString' wurde an folgende Rechner geschickt: " & vbNewLine & positivUninstallString
        End If
        If neutral <> "" Then
            meldung.Neutral = "Die Software " & Softwarename & " war auf folgenden Rechnern nicht vorhanden: " & vbNewLine & neutral
        End If
        If negativ <> "" Then
            meldung.Critical = "Bei folgenden Rechnern traten beim deinstalliern von " & Softwarename & " Probleme auf: " & vbNewLine & negativ
        End If
        e.Result = meldung
    End Sub

    ''' <summary>
    ''' The combined text is Positiv, Neutral and Critical. Afterwards the list is read again; if
    ''' the listing worker is still busy, RunWorkerAsync throws and the re-read is skipped. The grid
    ''' lets go of the list first, because the worker clears and refills it.
    ''' </summary>
    Private Sub bgWorkerDeinstallieren_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerDeinstallieren.RunWorkerCompleted
        Dim meineMeldungen As CMeldungen = e.Result
        Dim meldungstext As String = meineMeldungen.Positiv & vbNewLine & meineMeldungen.Neutral & meineMeldungen.Critical
        Dim MyFrmMeldung As New frmMeldungAnzeigen(gtxtÜberschriftMsgBox, "Deinstallieren von Software", meldungstext, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
        ' Show is modeless, so the handler continues on to the relisting while the message window
        ' stays open.
        MyFrmMeldung.Show()

        Try
            dataG1.DataSource = Nothing
            bgWorkerSoftwareAuflisten.RunWorkerAsync()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The target of BeginInvoke in DeinstalliereSoftware, so it runs on the UI thread.
    ''' </summary>
    Public Sub ZeigeInStatusleisteAn(meinText As String)
        statusLabel1.Text = meinText
    End Sub

    ''' <summary>
    ''' The filter is a case-insensitive substring match on Anzeigename. FindAll binds a new list,
    ''' and an empty filter rebinds SoftwareListe itself; the new columns are formatted again.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged

        Dim counter As Integer = 0
        Try
            If txtFilter.Text <> "" Then
                dataG1.DataSource = SoftwareListe.FindAll(Function(s As cSoftware) s.Anzeigename.ToUpper.Contains(txtFilter.Text.ToUpper))
            Else
                dataG1.DataSource = SoftwareListe
            End If
            formatiereTabelle()
        Catch ex As Exception
            SchreibeLogDatei("Filteren der Software:  " & ex.ToString, eLogÜberschrift.Fehler)
        End Try
    End Sub

    ''' <summary>
    ''' Exports all entries in SoftwareListe in its current sort order. The filter is ignored
    ''' because it binds a separate list. The output is a title line, a header line, then one
    ''' semicolon-separated line per entry.
    ''' </summary>
    Private Sub llErgebnisSpeichern_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llErgebnisSpeichern.LinkClicked

        Dim Ergebnis As String = ""
        If sfDlG.ShowDialog = DialogResult.OK Then
            Ergebnis &= "Software auf " & PCName & vbNewLine
            Ergebnis &= "Name;Version;Installations Datum;Installations Quelle" & vbNewLine
            For Each software In SoftwareListe
                Ergebnis &= software.Anzeigename & ";" & software.Version & ";" & software.InstDatum & ";" & software.Quelle & vbNewLine
            Next
            ' speicherTextDatei appends, so a file the user chose to overwrite is removed first.
            LöscheTextFile(sfDlG.FileName)
            speicherTextDatei(sfDlG.FileName, Ergebnis, mCommon.ELogÜberschrift.Keine)
        End If

    End Sub

    ''' <summary>
    ''' Cycles the trailing dots on the status text. Starting from a text T: T becomes T., then T..,
    ''' then T...; at three dots, Trim strips them all and the cycle starts again from T.
    ''' </summary>
    Private Sub tmrPunkte_Tick(sender As Object, e As EventArgs) Handles tmrPunkte.Tick
        If Not statusLabel1.Text.EndsWith(".") Then
            statusLabel1.Text &= "."
        ElseIf statusLabel1.Text.Length > "2" And Not statusLabel1.Text.EndsWith("..") Then
            statusLabel1.Text &= "."
        ElseIf statusLabel1.Text.Length > "3" And Not statusLabel1.Text.EndsWith("...") Then
            statusLabel1.Text &= "."
        Else
            statusLabel1.Text = statusLabel1.Text.Trim("."c)
        End If
    End Sub


    ''' <summary>
    ''' Clears all four sort glyphs, then toggles the order of the clicked column. Index 0 is the
    ''' name, 1 Version, 2 InstDatum and 3 Quelle. Clicking a column other than these clears the
    ''' glyphs without sorting.
    ''' </summary>
    Private Sub dataG1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dataG1.ColumnHeaderMouseClick

        dataG1.Columns("Anzeigename").HeaderCell.SortGlyphDirection = SortOrder.None
        dataG1.Columns("InstDatum").HeaderCell.SortGlyphDirection = SortOrder.None
        dataG1.Columns("Version").HeaderCell.SortGlyphDirection = SortOrder.None
        dataG1.Columns("Quelle").HeaderCell.SortGlyphDirection = SortOrder.None


        If e.ColumnIndex = 0 Then
            ' The name column starts in Anzeigename, so its first click sorts descending. The
            ' other columns sort ascending on their first click and descending on their second.
            If aktuelleSortierreienfolge = eSoftawerSortierung.Anzeigename Then
                sortiere(eSoftawerSortierung.AnzeigenameUp)
                dataG1.Columns("Anzeigename").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere()
                dataG1.Columns("Anzeigename").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If
        If e.ColumnIndex = 2 Then
            If aktuelleSortierreienfolge = eSoftawerSortierung.InstDatum Then
                sortiere(eSoftawerSortierung.InstDatumUp)
                dataG1.Columns("InstDatum").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere(eSoftawerSortierung.InstDatum)
                dataG1.Columns("InstDatum").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If
        If e.ColumnIndex = 1 Then
            If aktuelleSortierreienfolge = eSoftawerSortierung.Version Then
                sortiere(eSoftawerSortierung.VersionUp)
                dataG1.Columns("Version").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere(eSoftawerSortierung.Version)
                dataG1.Columns("Version").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If

        If e.ColumnIndex = 3 Then
            If aktuelleSortierreienfolge = eSoftawerSortierung.Quelle Then
                sortiere(eSoftawerSortierung.QuelleUp)
                dataG1.Columns("Quelle").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere(eSoftawerSortierung.Quelle)
                dataG1.Columns("Quelle").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If
        ' Sorting reorders SoftwareListe in place, and a bound List(Of T) raises no change
        ' notification, so the grid is redrawn explicitly. While a filter is active, the grid
        ' shows a separate list that this sort does not reorder.
        dataG1.Refresh()
    End Sub

    ''' <summary>
    ''' Records the requested order for the next header click, then sorts SoftwareListe with
    ''' culture-sensitive string or value comparisons. Called without an argument, it sorts by name
    ''' ascending.
    ''' </summary>
    Private Sub sortiere(Optional richtung As eSoftawerSortierung = eSoftawerSortierung.Anzeigename)
        aktuelleSortierreienfolge = richtung
        Select Case richtung
            Case eSoftawerSortierung.AnzeigenameUp
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) -1 * (x.Anzeigename.CompareTo(y.Anzeigename)))
            Case eSoftawerSortierung.Anzeigename
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) x.Anzeigename.CompareTo(y.Anzeigename))
            Case eSoftawerSortierung.InstDatumUp
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) -1 * (x.InstDatum.CompareTo(y.InstDatum)))
            Case eSoftawerSortierung.InstDatum
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) (x.InstDatum.CompareTo(y.InstDatum)))
            Case eSoftawerSortierung.VersionUp
                ' Versions are compared as text, so "10.0" sorts before "9.0" because the
                ' character '1' comes before '9'.
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) -1 * (x.Version.CompareTo(y.Version)))
            Case eSoftawerSortierung.Version
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) (x.Version.CompareTo(y.Version)))
            Case eSoftawerSortierung.QuelleUp
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) -1 * (x.Quelle.CompareTo(y.Quelle)))
            Case eSoftawerSortierung.Quelle
                SoftwareListe.Sort(Function(x As cSoftware, y As cSoftware) (x.Quelle.CompareTo(y.Quelle)))
        End Select
    End Sub

End Class
