' Lets the user load a semicolon-separated file of computer name, domain, user name and password,
' matches each row against the computers in ImeineComputer, and shows the matches in a grid.
' Starting the action hands that list to a BackgroundWorker. The worker wakes computers that are
' not logged in, prepares every computer on its own thread with its credentials, and then reboots
' those whose preparation returned 1. Preparation failures go into a shared list guarded by a
' lock, and the worker returns the names of rebooted computers for the completion handler to
' report. Loading must happen first, because the start button is enabled only after at least one
' row has matched.
Imports System.Threading
Imports System.ComponentModel
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports QUAMERELCommon.MKlassen

Public Class frmMehrerComputerAnmelden
    ''' <summary>
    ''' Entries that matched a known computer; it is also the grid's DataSource and the source the
    ''' worker copies from.
    ''' </summary>
    Private liste As New List(Of cAnmelden)
    ''' <summary>
    ''' Lock object for ComputerVorbereitenFehler, which several preparation threads append to at
    ''' the same time.
    ''' </summary>
    Private sperre As New Object
    ''' <summary>
    ''' Filled by BereitePCVor with entries whose preparation did not return 1, and cleared at the
    ''' start of each worker run.
    ''' </summary>
    Private ComputerVorbereitenFehler As New List(Of cAnmelden)

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any row with fewer than four fields throws an IndexOutOfRangeException, which is caught and
    ''' only counted in iNR. A row whose name matches no known computer is listed by name and user
    ''' in txtÜber instead.
    ''' </summary>
    Private Sub cmdLaden_Click(sender As Object, e As EventArgs) Handles cmdLaden.Click
        Dim iNR As Integer = 0
        Dim txtÜber As String = ""

        If ofDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            liste.Clear()
            cmdNeu.Enabled = False
            ' The encoding is detected first so that umlauts in names or passwords are read
            ' correctly by the StreamReader.
            Dim codierung As Text.Encoding = QUAMERELCommon.mCommon.BestimmeCodierungDerDatei(ofDlg.FileName)
            Dim _sr As New IO.StreamReader(ofDlg.FileName, codierung)
            While Not _sr.EndOfStream
                Dim txtLesen As String = _sr.ReadLine
                Dim txtWert() As String = Split(txtLesen, ";")
                Dim allesParam As New cAnmelden
                Dim eintragGefunden As Boolean
                Try
                    eintragGefunden = False
                    allesParam.Credentials.Domäne = txtWert(1)
                    allesParam.Credentials.BenutzerName = txtWert(2)
                    allesParam.Credentials.Kennwort = txtWert(3)

                    ' The name comparison ignores case and takes the first match, so "pc01"
                    ' matches a known computer named "PC01".
                    For Each itm As cComputer In ImeineComputer
                        If itm.Name.ToUpper = txtWert(0).ToUpper Then
                            allesParam.Computer = itm
                            eintragGefunden = True
                            Exit For
                        End If
                    Next

                    If eintragGefunden Then
                        liste.Add(allesParam)
                    Else
                        txtÜber += txtWert(0) + " für " + txtWert(2) + vbNewLine
                    End If

                Catch ex As Exception
                    iNR += 1
                End Try
            End While
            _sr.Close()

            ' An empty result leaves the grid's previous DataSource untouched, although liste
            ' itself has already been cleared.
            If liste.Count > 0 Then
                dgV1.DataSource = liste
                dgV1.Refresh()
            End If

            If iNR > 0 Then
                MsgBox(iNR & " Zeilen mit Fehlern wurden ignoriert ", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
            End If
            If txtÜber <> "" Then
                MsgBox("Folgende Computer sind in der Domäne nicht vorhanden: " & vbNewLine & txtÜber,
                                       MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
            End If

            If liste.Count > 0 Then
                cmdNeu.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmMehrerComputerAnmelden_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdNeu.Enabled = False
        cmdClose.Enabled = True
        cmdLaden.Enabled = True
        pgB1.Visible = True
    End Sub

    ''' <summary>
    ''' Close and load are disabled while the worker runs, so liste cannot change underneath it.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdNeu.Click
        cmdClose.Enabled = False
        cmdLaden.Enabled = False
        cmdNeu.Enabled = False
        pgB1.Value = 0
        pgB1.Visible = True
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        bgwrk.RunWorkerAsync()
    End Sub


    Private Sub bgwrk_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwrk.DoWork
        Dim computerAktionen As New List(Of cAnmelden)
        ' The upper bound is liste.Count, so the array has one slot more than there are entries;
        ' only indexes 0 to Count-1 are used.
        Dim threadArray(liste.Count) As Thread
        Dim anzahlWakeOnLAN As Boolean = False
        Dim erfolgreich As New List(Of String)
        Dim gescheitertMitAllserBemühungen As New List(Of cAnmelden)
        Dim zeigeAn As New Action(Of Integer)(AddressOf ZeigeInStatusleisteAn)

        ' The copy lets failed entries be removed later without altering liste, which the grid and
        ' the completion check still use.
        For Each itm As cAnmelden In liste
            computerAktionen.Add(itm)
        Next

        ComputerVorbereitenFehler.Clear()

        ' erst einmal alle Computern aufwecken, sofern sie vorhanden sind.
        pgB1.BeginInvoke(zeigeAn, 2)
        Dim z As Integer = 0
        For Each clsAnmelden As cAnmelden In computerAktionen
            ' The wake phase moves the bar from 2 toward 12; with 4 computers and z=2 the value is
            ' 2+CInt(0.5*10)=7.
            pgB1.BeginInvoke(zeigeAn, 2 + CInt(z / computerAktionen.Count * 10))
            ' Computers whose status is Eingeloggt are not woken.
            If clsAnmelden.Computer.Status <> EComputerStatus.Eingeloggt Then
                meinManagement.wakeUpComupter(clsAnmelden.Computer)
                anzahlWakeOnLAN = True
            End If
            z += 1
        Next

        If anzahlWakeOnLAN Then 'WakeOnLAN wurde ausgeführt also 30 Sekunden warten
            For i = 1 To 15
                System.Threading.Thread.Sleep(2000)
                ' Each of the 15 two-second steps adds one to the bar, so it moves forward by 15
                ' before it is set to 30.
                pgB1.BeginInvoke(zeigeAn, pgB1.Value + 1)
            Next
        End If

        pgB1.BeginInvoke(zeigeAn, 30)
        z = 0
        ' jetzt die Computer vorbereiten
        For Each clsAnmelden As cAnmelden In computerAktionen
            pgB1.BeginInvoke(zeigeAn, 30 + CInt(z / computerAktionen.Count * 2))
            ' Preparation runs in parallel, one thread per computer, and each thread receives its
            ' entry as the Start argument.
            threadArray(z) = New Thread(AddressOf BereitePCVor)
            threadArray(z).Start(clsAnmelden)
            z += 1
        Next

        z = 0
        For Each clsAnmelden As cAnmelden In computerAktionen
            pgB1.BeginInvoke(zeigeAn, 32 + CInt(z / computerAktionen.Count * 28))
            ' Joining in start order blocks until every preparation has finished, so
            ' ComputerVorbereitenFehler is complete before it is read below.
            threadArray(z).Join()
            z += 1
        Next
        For Each daten As cAnmelden In ComputerVorbereitenFehler
            gescheitertMitAllserBemühungen.Add(daten)
        Next
        ' Removing failed entries ensures that only successfully prepared computers are rebooted.
        For Each daten As cAnmelden In gescheitertMitAllserBemühungen
            computerAktionen.Remove(daten)
        Next

        ' der Rest
        z = 0
        For Each clsAnmelden As cAnmelden In computerAktionen
            ' The reboot phase maps onto 60–98; with 4 computers and z=3, CInt(28.5) rounds half
            ' to even, giving 60+28=88.
            pgB1.BeginInvoke(zeigeAn, 60 + CInt(z / computerAktionen.Count * 38))
            ' Only a return value of 1 counts as success; any other value marks the entry as
            ' failed.
            If meinManagement.RestartShutdownLogOFFComputer(clsAnmelden.Computer.Name, EComputerAktion.Reboot, 1, "Der Computer wird zum Anmelden neu gestartet") = 1 Then
                erfolgreich.Add(clsAnmelden.Computer.Name)
            Else
                gescheitertMitAllserBemühungen.Add(clsAnmelden)
            End If
            z += 1
        Next
        e.Result = erfolgreich
    End Sub

    Private Sub ZeigeInStatusleisteAn(wert As Integer)
        pgB1.Value = wert
    End Sub

    Private Sub bgwrk_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwrk.RunWorkerCompleted
        Dim txt As String = ""

        Dim anzahlComputer As List(Of String) = e.Result
        ' Success is judged by the count of rebooted names against liste.Count, so any removed or
        ' failed entry leads to the partial or total failure message.
        If anzahlComputer.Count = liste.Count Then
            MsgBox("Die Aktionen wurde erfolgreich ausgeführt", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        ElseIf anzahlComputer.Count > 0 Then
            For Each itm As String In anzahlComputer
                txt += itm + vbNewLine
            Next
            MsgBox("Es traten Fehler auf. Folgende Computer konnten erfolgreich angemeldet wedern:" & vbNewLine & txt, MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        Else
            MsgBox("Bei keinem Computer konnte eine erfolgreiche Aktion durchgeführt werden.", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        End If

        cmdClose.Enabled = True
        cmdLaden.Enabled = True
        ' The start button stays off after a run, so the file must be loaded again to repeat the
        ' action.
        cmdNeu.Enabled = False
        pgB1.Visible = False
        Me.Cursor = Cursors.Default
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs on its own thread, so it touches no controls, and it records a failure only under the
    ''' shared lock.
    ''' </summary>
    Private Sub BereitePCVor(daten As cAnmelden)
        Dim lngErgebnis As Integer

        lngErgebnis = meinManagement.BereitePCFürAnmeldungMitBenutzerVor(daten.Computer.Name, daten.Credentials)

        If lngErgebnis <> 1 Then
            SyncLock sperre
                ComputerVorbereitenFehler.Add(daten)
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Pairs one matched computer with its credentials; Credentials is created up front so loading
    ''' can set its fields directly.
    ''' </summary>
    Public Class cAnmelden
        Public Property Computer As cComputer
        Public Property Credentials As New CCredentials
    End Class
End Class
