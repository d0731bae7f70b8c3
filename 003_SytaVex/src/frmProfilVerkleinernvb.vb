Imports System.IO
Imports QUAMERELCommon

Public Class frmProfilVerkleinernvb
    Private ListeStandard As New List(Of String)({"AppData\Local\Microsoft\Windows\WebCache", "AppData\Local\Microsoft\Windows\OneDrive", "AppData\Local\Microsoft\OneDrive",
                                                  "AppData\Local\Temp", "AppData\Local\comms", "AppData\Local\Packages", "AppData\Local\ConnectedDevicesPlatform",
                                                    "AppData\Local\Microsoft\Internet Explorer", "AppData\Roaming\Microsoft\Windows\PowerShell", "AppData\Roaming\Microsoft\Windows\Themes",
                                                  "AppData\LocalLow\Microsoft", "MicrosoftEdgeBackups"})
    Public GewaehlterPC As String
    ''' <summary>
    ''' Relative to the c$ share, not to a drive letter, and joined after "\c$\" without a leading
    ''' backslash.
    ''' </summary>
    Private Pfad As String = "users\default"

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Me.Close()
    End Sub

    Private Sub frmProfilVerkleinernvb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GewaehlterPC is read here, so it has to be assigned before Show is called.
        lblComputer.Text = GewaehlterPC
        lblProfilgröße.Text = "Default-Profilgröße noch nicht ermittelt"
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
    End Sub

    Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
        llGroeßeErmitteln.LinkColor = gLinkFarbe
        llProfilVerkleinern.LinkColor = gLinkFarbe
    End Sub

    Private Sub llGroeßeErmitteln_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llGroeßeErmitteln.LinkClicked
        TimerPunkte.Enabled = True
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the link keeps RunWorkerAsync from being called again while the worker is
        ' still busy, which BackgroundWorker rejects with an exception.
        llGroeßeErmitteln.Enabled = False
        StatusLabel1.Text = "Ermittle die Profilgröße"
        ' Repaints so the status text and cursor show before the worker starts.
        Me.Refresh()
        bgwOrdnerGr.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Returns the total size in bytes as a Single. File lengths are added up and the sum for each
    ''' subfolder is added by recursion. A folder that does not exist returns 0.
    ''' </summary>
    Public Function ErmittleOrdnerGröße(ordner As String) As Single
        ErmittleOrdnerGröße = 0
        Try
            If Not IO.Directory.Exists(ordner) Then Return 0
            ' Any error, such as access denied, ends the walk of this folder only. The sum
            ' collected so far is still returned, so an unreadable folder gives a partial total
            ' rather than a failure.
            Try
                'Dateien im Ordner
                For Each DateiName As String In Directory.GetFiles(ordner)
                    If File.Exists(DateiName) Then
                        Dim dateiInfo As New FileInfo(DateiName)
                        ErmittleOrdnerGröße += dateiInfo.Length
                    End If
                Next

                'Unterordner durchlaufen
                For Each unterOrdner In Directory.GetDirectories(ordner)

                    ' Überprüfen, ob es sich um eine Verknüpfung oder einen Reparsepoint handelt
                    Dim ordnerInfo As New DirectoryInfo(unterOrdner)
                    Dim ordnerAttribute As FileAttributes = ordnerInfo.Attributes
                    ' Junctions and other reparse points are skipped so a target is not counted
                    ' twice and a link back to a parent cannot recurse without end.
                    If (ordnerAttribute And FileAttributes.ReparsePoint) > 0 Then
                        Continue For
                    End If

                    'Unterorder ermiteln
                    ErmittleOrdnerGröße += ErmittleOrdnerGröße(unterOrdner)
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Fehler beim Lesen des Ordners
        End Try
        Return ErmittleOrdnerGröße
    End Function

    Private Sub bgwOrdnerGr_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwOrdnerGr.DoWork
        ' -1 is the marker for an unreachable computer, because a real size is never negative.
        If Not IO.Directory.Exists("\\" & GewaehlterPC & "\c$\" & Pfad) Then
            e.Result = -1
            Exit Sub
        End If
        Dim pGröße As Single = ErmittleOrdnerGröße("\\" & GewaehlterPC & "\c$\" & Pfad)
        e.Result = pGröße
    End Sub

    Private Sub bgwOrdnerGr_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwOrdnerGr.RunWorkerCompleted
        ' e.Result is an Object holding either the size or -1, and it is converted to Single here.
        Dim pgröße As Single = e.Result
        If pgröße = -1 Then
            lblProfilgröße.Text = "Computer nicht erreichbar"
        Else
            ' Bytes are divided by 1024 twice and rounded to two places, so 5,242,880 bytes shows
            ' as "Profilgröße: 5MB".
            lblProfilgröße.Text = "Profilgröße: " & Math.Round(e.Result / 1024 / 1024, 2) & "MB"
        End If
        TimerPunkte.Stop()
        ' The link stays usable, with new text, so the size can be measured again after shrinking.
        llGroeßeErmitteln.Text = "Default Profilgröße erneut ermitteln"
        llGroeßeErmitteln.Enabled = True
        Me.Cursor = Cursors.Default
        StatusLabel1.Text = ""
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Cycles the status text through one, two and three trailing dots and then back to none.
    ''' Starting from "Ermittle die Profilgröße", the first tick adds ".". The second tick finds one
    ''' dot but not "..", so it adds another. The third finds ".." but not "...", so it adds a
    ''' third. The fourth falls to Else and trims the dots away.
    ''' </summary>
    Private Sub TimerPunkte_Tick(sender As Object, e As EventArgs) Handles TimerPunkte.Tick
        If Not StatusLabel1.Text.EndsWith(".") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "2" And Not StatusLabel1.Text.EndsWith("..") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "3" And Not StatusLabel1.Text.EndsWith("...") Then
            StatusLabel1.Text &= "."
        Else
            ' Trim removes dots at both ends, which leaves the status text itself unchanged
            ' because it has no leading dots.
            StatusLabel1.Text = StatusLabel1.Text.Trim("."c)
        End If
    End Sub

    Private Sub llProfilVerkleinern_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llProfilVerkleinern.LinkClicked
        TimerPunkte.Enabled = True
        Me.Cursor = Cursors.WaitCursor
        StatusLabel1.Text = "Ermittle die Profilgröße"
        llProfilVerkleinern.Enabled = False
        Me.Refresh()
        bgWorkerVerkleirn.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' This runs on a worker thread, so status changes go through BeginInvoke to the UI thread and
    ''' do not wait for it. Single failures are caught and logged only when gLogLevel equals mittel,
    ''' and the loop carries on.
    ''' </summary>
    Private Sub bgWorkerVerkleirn_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerVerkleirn.DoWork
        Dim del As New Action(Of String)(AddressOf ZeigeInfosZuPCAn)

        ' Normal mode runs over ListeStandard in two full passes. Ownership is taken for every
        ' folder that exists before any folder is deleted.
        If radNormal.Checked Then
            BeginInvoke(del, "Übernehme Besitz")
            Dim daten As String = ""
            For Each dName As String In ListeStandard
                Try
                    daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\" & dName
                    If IO.Directory.Exists(daten) Then
                        ' The current Windows identity name is passed to ChangeOwner before the
                        ' delete pass.
                        ChangeOwner(daten, My.User.CurrentPrincipal.Identity.Name)
                    End If
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Besitzübernhame: " & daten & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            Next

            BeginInvoke(del, "Lösche")
            For Each dName As String In ListeStandard
                daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\" & dName
                Try
                    If IO.Directory.Exists(daten) Then
                        IO.Directory.Delete(daten, True)
                    End If
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler beim Löschen: " & daten & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            Next

        Else
            ' Thorough mode takes ownership of WindowsApps under Local\Microsoft. That folder is
            ' then removed by the later loop that clears Local\Microsoft.
            BeginInvoke(del, "Übernehme Besitz")
            Dim daten As String = "\\" & GewaehlterPC & "\c$\" & Pfad & "\appdata\local\Microsoft\WindowsApps"
            If IO.Directory.Exists(daten) Then
                Try
                    ChangeOwner(daten, My.User.CurrentPrincipal.Identity.Name)
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Besitzübernhame: " & daten & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            End If

            BeginInvoke(del, "Lösche")
            ' LocalLow is removed as a whole here, while Local and Roaming are thinned out below.
            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\AppData\LocalLow"
            If IO.Directory.Exists(daten) Then
                Try
                    IO.Directory.Delete(daten, True)
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & daten & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            End If

            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\AppData\Local\Microsoft\Windows"
            ' Everything under Local\Microsoft\Windows is deleted except Shell and WinX. This runs
            ' before the Local\Microsoft loop, which keeps the Windows folder itself.
            For Each dName As String In IO.Directory.GetDirectories(daten)
                If Path.GetFileName(dName) <> "Shell" And Path.GetFileName(dName) <> "WinX" Then
                    Try
                        Directory.Delete(dName, True)
                    Catch ex As Exception
                        If gLogLevel = eLoglevel.mittel Then
                            SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                        End If
                    End Try
                End If
            Next

            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\AppData\Local\Microsoft\"
            ' Each sibling of Windows under Local\Microsoft is deleted, WindowsApps included.
            ' Windows stays with only the folders kept by the loop above.
            For Each dName As String In IO.Directory.GetDirectories(daten)
                If Path.GetFileName(dName) <> "Windows" Then
                    Try
                        Directory.Delete(dName, True)
                    Catch ex As Exception
                        If gLogLevel = eLoglevel.mittel Then
                            SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                        End If
                    End Try
                End If
            Next

            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\AppData\Roaming\Microsoft\Windows"
            ' Under Roaming\Microsoft\Windows only Start Menu and SendTo are kept, and the next
            ' loop then keeps only Windows under Roaming\Microsoft.
            For Each dName As String In IO.Directory.GetDirectories(daten)
                If Path.GetFileName(dName) <> "Start Menu" And Path.GetFileName(dName) <> "SendTo" Then
                    Try
                        Directory.Delete(dName, True)
                    Catch ex As Exception
                        If gLogLevel = eLoglevel.mittel Then
                            SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                        End If
                    End Try
                End If
            Next

            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\AppData\Roaming\Microsoft\"
            For Each dName As String In IO.Directory.GetDirectories(daten)
                If Path.GetFileName(dName) <> "Windows" Then
                    Try
                        Directory.Delete(dName, True)
                    Catch ex As Exception
                        If gLogLevel = eLoglevel.mittel Then
                            SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                        End If
                    End Try
                End If
            Next

            'Protokolldateien löschen
            daten = "\\" & GewaehlterPC & "\c$\" & Pfad & "\"
            ' Three separate recursive searches from the profile root. "*.log*" also matches names
            ' such as NTUSER.DAT.LOG1. The .blf and .regtrans-ms patterns match the transaction
            ' log files that Windows keeps next to registry hives.
            For Each dName As String In SucheDateien(daten, "*.log*")
                Try
                    File.Delete(dName)
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            Next
            For Each dName As String In SucheDateien(daten, "*.blf*")
                Try
                    File.Delete(dName)
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            Next
            For Each dName As String In SucheDateien(daten, "*.REGTRANS-MS")
                Try
                    File.Delete(dName)
                Catch ex As Exception
                    If gLogLevel = eLoglevel.mittel Then
                        SchreibeLogDatei("Löschen von Default-Profil: Fehler bei Löschen: " & dName & vbNewLine & ex.Message, ELogÜberschrift.Fehler)
                    End If
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Target of the BeginInvoke delegate, so it always runs on the UI thread.
    ''' </summary>
    Private Sub ZeigeInfosZuPCAn(meinText As String)
        StatusLabel1.Text = meinText
    End Sub

    ''' <summary>
    ''' Returns the full paths of files that match the pattern in this folder and all its
    ''' subfolders. An error in a folder is swallowed, so files found before the error are kept and
    ''' the rest of that branch is left out.
    ''' </summary>
    Private Function SucheDateien(ordner As String, muster As String) As List(Of String)
        Dim liste As New List(Of String)
        Try
            liste.AddRange(Directory.GetFiles(ordner, muster))
            For Each unterOrdner As String In Directory.GetDirectories(ordner)
                liste.AddRange(SucheDateien(unterOrdner, muster))
            Next
        Catch ex As Exception
        End Try
        Return liste
    End Function

    Private Sub bgWorkerVerkleirn_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerVerkleirn.RunWorkerCompleted
        ' The timer is stopped before the final text is set, so no further tick appends dots to
        ' the result message.
        TimerPunkte.Stop()
        Me.Cursor = Cursors.Default
        llProfilVerkleinern.Enabled = True
        ' Failed single deletions only show up in the log file; an exception that ended DoWork
        ' is logged and shown here.
        If e.Error IsNot Nothing Then
            SchreibeLogDatei("Löschen von Default-Profil: Fehler: " & vbNewLine & e.Error.Message, ELogÜberschrift.Fehler)
            StatusLabel1.Text = "Fehler beim Löschen"
        Else
            StatusLabel1.Text = "Dateien wurden gelöscht"
        End If
        Me.Refresh()
    End Sub

End Class
