' Reads logon and logoff events from the Security event log of the remote computer in PCName over
' WMI and shows them in a sortable grid. On load the form starts a background worker whose DoWork
' calls ErmittleLoginUeberWMI. That method queries Win32_NTLogEvent and passes each event's code,
' message and timestamp to WerteEreignisAus, which parses German or English message text into
' cAnmeldeeintrag items in the shared Liste. When the worker completes, the list is sorted newest
' first and bound to DataGridView1; column header clicks later re-sort Liste in place and rebind
' it.
Imports System.IO
Imports System.Management.Automation
Imports System.Management
Imports System.Management.Instrumentation
Imports System.ComponentModel
Imports QUAMERELCommon
Public Class frmLetzteAnmeldung
    ''' <summary>
    ''' Must be set before the form loads, because Load, the WMI namespace path and every status
    ''' text read it.
    ''' </summary>
    Public PCName As String
    Public Enum eEventLogArt
        System
        Application
        Security
    End Enum
    ''' <summary>
    ''' Remembers the last order applied by sortiere, so a second click on the same header can
    ''' switch to the opposite direction.
    ''' </summary>
    Dim aktuelleSortierreienfolge As eEreignisSortierung = eEreignisSortierung.TimeGenerated
    ''' <summary>
    ''' Filled on the worker thread during DoWork and read on the UI thread only after
    ''' RunWorkerCompleted, when it is sorted and bound to the grid.
    ''' </summary>
    Public Liste As New List(Of cAnmeldeeintrag)
    Public Class cAnmeldeeintrag
        Public Property Anmeldename As String
        Public Property TimeGenerated As DateTime
        Public Property Type As eAnmeldeEintragType
    End Class
    Public Enum eAnmeldeEintragType
        Anmeldung
        RemoteDesktop
        ChachedAnmeldung
        Abmeldung
    End Enum
    Public Enum eEreignisSortierung
        TimeGenerated
        TimeGeneratedUP
        Type
        TypeUp
        Anmeldename
        AnmeldenameUp
    End Enum
    ''' <summary>
    ''' Returns -2 when the WMI namespace cannot be connected, 0 when the event query or its
    ''' enumeration throws, and 1 otherwise; RunWorkerCompleted treats any value of 0 or less as
    ''' failure.
    ''' </summary>
    Public Function ErmittleLoginUeberWMI(machineName As String, LogFileType As eEventLogArt) As Integer
        Dim objConOptions As New ConnectionOptions()
        With objConOptions
            ' Impersonation with packet-level authentication is used for the connection to the
            ' remote cimv2 namespace.
            .Impersonation = System.Management.ImpersonationLevel.Impersonate
            .Authentication = System.Management.AuthenticationLevel.Packet
        End With

        ' The namespace path is built from the PCName field, giving for example \\PC1\root\cimv2.
        Dim managementPath As New ManagementPath("\\" & PCName & "\root\cimv2")
        Dim objManagerScope As New ManagementScope(managementPath, objConOptions)

        Try
            objManagerScope.Connect()
        Catch ex As Exception
            mCommon.SchreibeLogDatei("Ermitteln der Ereignisse (Anmeldung/Abmeldung) " & PCName & " " & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            Return -2
        End Try

        If objManagerScope.IsConnected = False Then
            mCommon.SchreibeLogDatei("Ermitteln der Ereignisse (Anmeldung/Abmeldung)" & PCName & ": Kann keine Verbindung zum WMI Namespace aufnehmen", mCommon.ELogÜberschrift.Fehler)
            Return -2
        Else
            ' The WQL filter uses the enum member's name as the log name, so eEventLogArt.Security
            ' queries LogFile='Security'.
            Dim Suche As New ManagementObjectSearcher(objManagerScope.Path.ToString, "Select * from Win32_NTLogEvent where LogFile='" & LogFileType.ToString & "'")
            Dim sammlungDerLogs As ManagementObjectCollection
            Try
                sammlungDerLogs = Suche.Get
                For Each logVon_WMI As ManagementObject In sammlungDerLogs
                    Try
                        ' Each event is parsed inside its own Try, so one event whose message does
                        ' not match the expected layout is skipped without ending the loop.
                        WerteEreignisAus(CInt(logVon_WMI.GetPropertyValue("EventCode")), CType(logVon_WMI.GetPropertyValue("Message"), String), CType(logVon_WMI.GetPropertyValue("TimeGenerated"), String))
                    Catch ex_1 As Exception
                    End Try
                Next
            Catch ex As Exception
                mCommon.SchreibeLogDatei("Ermitteln der Ereignisse von " & PCName & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                Return 0
            End Try
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Adds one Security log event to Liste: a logon (4624, logon types 2, 10 and 11) or a logoff
    ''' (4647), unless its account name is in gFilterFürLetzeAnmeldung. TimeGenerated is the CIM
    ''' DATETIME text of the event.
    ''' </summary>
    Public Sub WerteEreignisAus(EventCode As Integer, s As String, TimeGenerated As String)
        ' Both the German and the English label block run for the same event; each one builds its
        ' entry only when its own labels appear in the message.
        If EventCode = 4624 Then
            Dim neue As New cAnmeldeeintrag
            If s.Contains("Anmeldetyp:" & vbTab & vbTab & "2") Or s.Contains("Anmeldetyp:" & vbTab & vbTab & "10") Or s.Contains("Anmeldetyp:" & vbTab & vbTab & "11") Then
                ' LastIndexOf picks the final account name label, which in a 4624 message belongs
                ' to the new logon rather than the subject. Example: from
                ' "Kontoname:\t\tmax\r\n\tKontodomäne:\t\tPC1" the cut at the domain label leaves
                ' "Kontoname:\t\tmax\r\n\t", and the two Replace calls reduce it to "max".
                Dim pos As Integer = s.LastIndexOf("Kontoname:" & vbTab & vbTab)
                Dim sansBeafn As String = s.Substring(pos)
                pos = sansBeafn.LastIndexOf("Kontodomäne:" & vbTab & vbTab)
                sansBeafn = sansBeafn.Remove(pos)
                neue.Anmeldename = sansBeafn.Replace("Kontoname:" & vbTab & vbTab, "")
                neue.Anmeldename = neue.Anmeldename.Replace(vbCrLf + vbTab, "")
                neue.TimeGenerated = ErmittleDatum(TimeGenerated)
                ' Type 2 is tested first, then 10, then 11, so the first matching logon type
                ' decides the entry's Type.
                If s.Contains("Anmeldetyp:" & vbTab & vbTab & "2") Then
                    neue.Type = eAnmeldeEintragType.Anmeldung
                ElseIf s.Contains("Anmeldetyp:" & vbTab & vbTab & "10") Then
                    neue.Type = eAnmeldeEintragType.RemoteDesktop
                ElseIf s.Contains("Anmeldetyp:" & vbTab & vbTab & "11") Then
                    neue.Type = eAnmeldeEintragType.ChachedAnmeldung
                End If

                ' Account names contained in gFilterFürLetzeAnmeldung are left out of the list.
                If gFilterFürLetzeAnmeldung.Contains(neue.Anmeldename) = False Then
                    Liste.Add(neue)
                End If
            End If

            ' English counterpart of the block above.
            If s.Contains("Logon Type:" & vbTab & vbTab & "2") Or s.Contains("Logon Type:" & vbTab & vbTab & "10") Or s.Contains("Logon Type:" & vbTab & vbTab & "11") Then
                Dim pos As Integer = s.LastIndexOf("Account Name:" & vbTab & vbTab)
                Dim sansBeafn As String = s.Substring(pos)
                pos = sansBeafn.LastIndexOf("Account Domain:" & vbTab & vbTab)
                sansBeafn = sansBeafn.Remove(pos)
                neue.Anmeldename = sansBeafn.Replace("Account Name:" & vbTab & vbTab, "")
                neue.Anmeldename = neue.Anmeldename.Replace(vbCrLf + vbTab, "")
                neue.TimeGenerated = ErmittleDatum(TimeGenerated)
                If s.Contains("Logon Type:" & vbTab & vbTab & "2") Then
                    neue.Type = eAnmeldeEintragType.Anmeldung
                ElseIf s.Contains("Logon Type:" & vbTab & vbTab & "10") Then
                    neue.Type = eAnmeldeEintragType.RemoteDesktop
                ElseIf s.Contains("Logon Type:" & vbTab & vbTab & "11") Then
                    neue.Type = eAnmeldeEintragType.ChachedAnmeldung
                End If

                If gFilterFürLetzeAnmeldung.Contains(neue.Anmeldename) = False Then
                    Liste.Add(neue)
                End If
            End If

        End If
        ' Logoff events carry no logon type, so the account name label alone decides whether an
        ' entry is built; the name is cut out the same way as for 4624.
        If EventCode = 4647 Then
            Dim neue As New cAnmeldeeintrag
            If s.Contains("Kontoname:") Then
                Dim pos As Integer = s.LastIndexOf("Kontoname:" & vbTab & vbTab)
                Dim sansBeafn As String = s.Substring(pos)
                pos = sansBeafn.LastIndexOf("Kontodomäne:" & vbTab & vbTab)
                sansBeafn = sansBeafn.Remove(pos)
                neue.Anmeldename = sansBeafn.Replace("Kontoname:" & vbTab & vbTab, "")
                neue.Anmeldename = neue.Anmeldename.Replace(vbCrLf + vbTab, "")
                neue.TimeGenerated = ErmittleDatum(TimeGenerated)
                neue.Type = eAnmeldeEintragType.Abmeldung
                If gFilterFürLetzeAnmeldung.Contains(neue.Anmeldename) = False Then
                    Liste.Add(neue)
                End If
            End If

            If s.Contains("Account Name:") Then
                Dim pos As Integer = s.LastIndexOf("Account Name:" & vbTab & vbTab)
                Dim sansBeafn As String = s.Substring(pos)
                pos = sansBeafn.LastIndexOf("Account Domain:" & vbTab & vbTab)
                sansBeafn = sansBeafn.Remove(pos)
                neue.Anmeldename = sansBeafn.Replace("Account Name:" & vbTab & vbTab, "")
                neue.Anmeldename = neue.Anmeldename.Replace(vbCrLf + vbTab, "")
                neue.TimeGenerated = ErmittleDatum(TimeGenerated)
                neue.Type = eAnmeldeEintragType.Abmeldung
                If gFilterFürLetzeAnmeldung.Contains(neue.Anmeldename) = False Then
                    Liste.Add(neue)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reads the fixed-position CIM DATETIME text yyyymmddHHMMSS.ffffff. Example:
    ''' "20230415083012.123456+120" gives 15 April 08:30:12.123. Only the first three fraction
    ''' digits are used; the dot at index 14, the remaining digits and the offset are not read.
    ''' </summary>
    Private Function ErmittleDatum(s As String) As DateTime
        Dim neueZeit = DateSerial(CInt(s.Substring(0, 4)), CInt(s.Substring(4, 2)), CInt(s.Substring(6, 2)))
        neueZeit = neueZeit.AddHours(CDbl(s.Substring(8, 2)))
        neueZeit = neueZeit.AddMinutes(CDbl(s.Substring(10, 2)))
        neueZeit = neueZeit.AddSeconds(CDbl(s.Substring(12, 2)))
        neueZeit = neueZeit.AddMilliseconds(CDbl(s.Substring(15, 3)))
        Return neueZeit
    End Function
    ''' <summary>
    ''' The close button stays disabled while the worker runs; FormClosing also cancels any close
    ''' attempt until the worker has finished.
    ''' </summary>
    Private Sub frmRemoteLog_Load(sender As Object, e As EventArgs) Handles Me.Load
        tslbl.Text = "Rufe Anmeldungen von PC " & PCName & " ab"
        Me.Text = "An- und Abmeldungen auf " & PCName
        Timer1.Start()
        cmdSchließen.Enabled = False
        bgWorker.RunWorkerAsync()
    End Sub

    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        ' e.Result holds the Integer code from ErmittleLoginUeberWMI, so both -2 (no connection)
        ' and 0 (query failure) show the same unreachable message.
        If e.Result <= 0 Then
            tslbl.Text = "Fehler beim Abruf der Anmeldungen von " & PCName
            MsgBox("Computer " & PCName & " kann zum Abrufen der Ereignisse nicht erreicht werden", MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
            Timer1.Stop()
            cmdSchließen.Enabled = True
        Else
            tslbl.Text = "Anmeldungen von " & PCName & " erfolgreich abgerufen"
            ' Called without an argument, sortiere applies the default newest-first order and
            ' resets the remembered order to match.
            sortiere()
            WeiseDatenGridZu()
            Timer1.Stop()
            cmdSchließen.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Cycles the status text through one, two and three trailing dots. Example: "abc" becomes
        ' "abc.", "abc..", "abc...", and the fourth tick trims the dots back to "abc".
        If tslbl.Text.EndsWith(".") = False Then
            tslbl.Text &= "."
        ElseIf tslbl.Text.Length > "2" And Not tslbl.Text.EndsWith("..") Then
            tslbl.Text &= "."
        ElseIf tslbl.Text.Length > "3" And Not tslbl.Text.EndsWith("...") Then
            tslbl.Text &= "."
        Else
            tslbl.Text = tslbl.Text.Trim("."c)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the list after every sort. The column lookups are wrapped in Try, so a missing
    ''' column leaves the grid bound but with its default headers.
    ''' </summary>
    Private Sub WeiseDatenGridZu()
        DataGridView1.DataSource = Liste
        Try

            DataGridView1.Columns("Anmeldename").HeaderText = "Anmeldename"
            DataGridView1.Columns("TimeGenerated").HeaderText = "Datum/Uhrzeit"
            DataGridView1.Columns("Type").HeaderText = "Art"
            ' Shows the time column first on screen; ColumnIndex in header clicks still follows
            ' the property order Anmeldename 0, TimeGenerated 1, Type 2.
            DataGridView1.Columns("TimeGenerated").DisplayIndex = 0
            For Each c In DataGridView1.Columns
                ' Every header gets a bold font one point larger than the form's font.
                c.HeaderCell.Style.Font = New Drawing.Font(Font.FontFamily, Font.Size + 1, Drawing.FontStyle.Bold)
            Next
            DataGridView1.Refresh()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Restores the default newest-first order and rebinds the grid.
    ''' </summary>
    Private Sub chkFehler_CheckedChanged(sender As Object, e As EventArgs)
        sortiere()
        WeiseDatenGridZu()
    End Sub

    Private Sub frmRemoteLog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the WMI query is still running in the worker.
        If bgWorker.IsBusy Then e.Cancel = True
    End Sub

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Me.Close()
    End Sub

    Private Sub bgWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorker.DoWork
        ' Runs on a worker thread, so it touches no controls; only the result code travels back
        ' through e.Result.
        e.Result = ErmittleLoginUeberWMI(PCName, eEventLogArt.Security)
    End Sub

    ''' <summary>
    ''' Sorts Liste in place and stores the chosen order. Negating CompareTo reverses the direction:
    ''' TimeGenerated and the two Up variants of Type and Anmeldename are descending, while
    ''' TimeGeneratedUP, Type and Anmeldename are ascending.
    ''' </summary>
    Private Sub sortiere(Optional richtung As eEreignisSortierung = eEreignisSortierung.TimeGenerated)
        aktuelleSortierreienfolge = richtung
        Select Case richtung
            Case eEreignisSortierung.TimeGenerated
                ' The default order puts the newest event first.
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) -x.TimeGenerated.CompareTo(y.TimeGenerated))
            Case eEreignisSortierung.TimeGeneratedUP
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) x.TimeGenerated.CompareTo(y.TimeGenerated))

            Case eEreignisSortierung.Type
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) x.Type.CompareTo(y.Type))
            Case eEreignisSortierung.TypeUp
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) -x.Type.CompareTo(y.Type))

            Case eEreignisSortierung.Anmeldename
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) x.Anmeldename.CompareTo(y.Anmeldename))
            Case eEreignisSortierung.AnmeldenameUp
                Liste.Sort(Function(x As cAnmeldeeintrag, y As cAnmeldeeintrag) -x.Anmeldename.CompareTo(y.Anmeldename))
        End Select
    End Sub
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' All glyphs are cleared first, so only the clicked column shows a direction afterwards.
        DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = SortOrder.None
        DataGridView1.Columns("Anmeldename").HeaderCell.SortGlyphDirection = SortOrder.None
        DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = SortOrder.None
        ' Column 1 holds TimeGenerated. When the list is currently newest first, a click switches
        ' it to oldest first; from any other order it returns to newest first.
        If e.ColumnIndex = 1 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.TimeGenerated Then
                sortiere(eEreignisSortierung.TimeGeneratedUP)
                DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.TimeGenerated)
                DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If

        ' Column 0 holds Anmeldename. A click on it sorts ascending, and a second click while it
        ' is already ascending sorts descending.
        If e.ColumnIndex = 0 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.Anmeldename Then
                sortiere(eEreignisSortierung.AnmeldenameUp)
                DataGridView1.Columns("Anmeldename").HeaderCell.SortGlyphDirection = SortOrder.Descending

            Else
                sortiere(eEreignisSortierung.Anmeldename)
                DataGridView1.Columns("Anmeldename").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If

        ' Column 2 holds Type, sorted by the enum's numeric order, so Anmeldung comes first when
        ' ascending.
        If e.ColumnIndex = 2 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.Type Then
                sortiere(eEreignisSortierung.TypeUp)
                DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = SortOrder.Descending

            Else
                sortiere(eEreignisSortierung.Type)
                DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If

        ' Rebinding makes the grid pick up the new order of the sorted Liste.
        WeiseDatenGridZu()
    End Sub

End Class
