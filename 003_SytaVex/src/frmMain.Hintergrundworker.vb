' Event handlers and background workers behind the main computer grid dataG1: menu actions open
' dialogs or external programs for the selected rows, while slow network work runs in
' BackgroundWorker DoWork handlers that hand their outcome through e.Result to RunWorkerCompleted
' handlers on the UI thread. The hardware worker reads the selection through Me.Invoke and
' compares freshly queried hardware, operating system and MAC data with the selected cComputer. It
' writes any changes to the database and refreshes the display through BeginInvoke only if that
' same computer is still selected. Shutdown and wake-up workers collect per-computer results that
' their completion handlers show in message boxes, and wake-ups are spread over an array of twenty
' workers. Room selection rebuilds the grid and a ping list, and the remaining handlers manage the
' context menu, sorting, double-click actions, notes and line trimming of rich text boxes.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows
Imports QUAMERELCommon
Imports SytaVex.RichTextBoxLinks
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports QUAMERELDatenbank.mDatenbank

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub BackgroundWorkerReport_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgWorkerReport.RunWorkerCompleted

        ' The worker result picks the report form: 0 opens the hardware report, 1 the software
        ' report, and any other integer the version report.
        Select Case CInt(e.Result)
            Case 0
                Dim frmHardware = New frmBerichtHardware

                frmHardware.ShowDialog()
            Case 1
                Dim frmSoftware = New frmBerichtSoftware

                frmSoftware.ShowDialog()
            Case Else
                Dim frmSoftware = New frmBerichtVersion

                frmSoftware.ShowDialog()
        End Select
    End Sub

    Private Sub ClickAppInfo()
        frminfo.ShowDialog()
    End Sub

    Private Sub ClickRaumeVerwalten()

        ' The room dialog is modal, so the list is refilled only after it closes, from the global
        ' room collection that the dialog may have changed.
        frmRaumManagement.ShowDialog()
        lstRäume.Items.Clear()

        For Each Raum In MeineKlassenUNDGloableVariablen.ImeineRäume.Raeume
            lstRäume.Items.Add(Raum)
        Next

    End Sub

    Private Sub lstRäume_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRäume.SelectedIndexChanged

        ' SelectedIndex is -1 after the list is cleared, so this guard skips the refill in
        ' ClickRaumeVerwalten and any moment with nothing selected.
        If lstRäume.SelectedIndex >= 0 Then
            Dim zeigerRaum = CType(lstRäume.SelectedItem, cRaum)
            txtSucheName.Text = ""


            ' The grid must be filled with the room's computers before the ping list is built,
            ' because the loop below reads column 0 of the grid rows and not the room object.
            ZeigeComputerInListeAn(zeigerRaum.PCNamen)

            ' Pingliste erstellen und den PingHintergrund Worker starten
            IpingListe.Clear()
            ' Resets the position in the ping list so the new round starts at the first grid row.
            IPingListenZeiger = 0


            For i = 0 To dataG1.Rows.Count - 1
                IpingListe.Add(dataG1(0, i).Value)
            Next

            StartePingFürListe()

        End If


    End Sub

#Region "Hintergrundworker"

    ''' <summary>
    ''' Dieser Worker ermittelt Informationen über die Hardware des Computers
    ''' 
    ''' 1. Ermittelt die Hardware des Computers anhand auf WMI Basis und schreibt diese in die Datenbank
    ''' 2. Ermittelt das Betriebssystem und Schreibt es in die DB
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub bgWorkerHardwareFuerAusgewaehlt_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerHardwareFuerAusgewaehlt.DoWork

        ' The three flags record whether hardware and OS data were already stored, which chooses
        ' an update or an insert, and whether anything changed, which decides the display refresh
        ' at the end.
        Dim PCInfos As cComputer

        Dim Hardware As New cHardwareInfo
        Dim betriebsysteminfo As New cBetriebssystemInfo


        Dim InfosVorhanden = False
        Dim BetriebssystemInfosVorhanden = False
        Dim wurdeGeaendert = False

        ' 1. Nur wenn genau ein Computer ausgewählt ist

        Dim gewaehlt As cComputer = CType(Me.Invoke(New Func(Of cComputer)(AddressOf GewaehlterComputer)), cComputer)

        If gewaehlt IsNot Nothing Then
            '2. Computer bestimmen der abgefragt werden soll 

            PCInfos = gewaehlt
            '3.Prüfen ob Hardwareinfos des Computers in der DB vorhanden sind

            Try
                ' A stored RAM size above zero is taken as proof that a hardware record already
                ' exists, so a later change updates it instead of inserting a new one.
                If PCInfos.Hardware.RAMinMB > 0 Then
                    InfosVorhanden = True
                End If

                ' A Nothing result from the live query leaves both the object and the database
                ' untouched.
                Hardware = meinManagement.ErmittleHardware(PCInfos.Name)

                If Hardware Is Nothing Then
                Else
                    ' Equal hash codes are treated as unchanged hardware, so nothing is written
                    ' and wurdeGeaendert stays False for this part.
                    If Hardware.GetHashCode = PCInfos.Hardware.GetHashCode Then
                        ' Die Hardware hat sich nicht geaendert
                    Else
                        PCInfos.Hardware = Hardware
                        wurdeGeaendert = True

                        If InfosVorhanden Then
                            UpdateHardwareInDatenbank(PCInfos)
                        Else
                            SchreibeHardwareInDatenbank(PCInfos)
                        End If
                    End If
                End If

            Catch ex As Exception
                SchreibeLogDatei("Ermitteln der Hardware " & ex.ToString, eLogÜberschrift.Fehler)
            End Try
            '5. Ermittelt des Betriebssystem unter WMI
            Try
                ' A non-empty plain-text OS name marks an existing database entry, mirroring the
                ' RAM check used for hardware.
                If PCInfos.Betriebssystem.KlartextName <> "" Then
                    BetriebssystemInfosVorhanden = True
                End If

                betriebsysteminfo = meinManagement.ErmittleBetriebssystem(PCInfos.Name)
                '6. Wenn neues Betriebssystem ermittelt wurde dieses in die DB Schreiben
                If betriebsysteminfo Is Nothing Then

                Else
                    If betriebsysteminfo.GetHashCode = PCInfos.Betriebssystem.GetHashCode Then

                    Else
                        PCInfos.Betriebssystem = betriebsysteminfo
                        wurdeGeaendert = True

                        If BetriebssystemInfosVorhanden Then
                            UpdateBetriebssystemInDB(PCInfos.Name, PCInfos.Betriebssystem) ' Betriebssystem abfrage
                        Else
                            SchreibeBetriebssystemInDB(PCInfos.Name, PCInfos.Betriebssystem)
                        End If
                    End If
                End If
            Catch ex As Exception
                SchreibeLogDatei("Ermitteln des Betriebssystems " & ex.ToString, eLogÜberschrift.Fehler)
            End Try

            'Hier die MAC Adresse des Computers ermitteln

            Try
                ' The stored MAC list is compared with a freshly queried CSV, and an empty query
                ' result ends the MAC section through Exit Try without changing anything.
                Dim MacCSV = PCInfos.NetzwerkInfo.GetMACsAlsCsvAlle
                Dim MacadressaktuellCSV = meinManagement.ErmittleMACAdress(PCInfos, False)
                Dim vergleicheCSV As New CVergleichCSV

                'Wenn Leer dann abbrechen geht nur bei manchen Windows Versionen
                If MacadressaktuellCSV = "" Then
                    Exit Try
                End If

                'Prüfen ob Maca änderung
                If vergleicheCSV.VergleichCSV(MacCSV, MacadressaktuellCSV) Then
                    ' Adressen sind gleich
                Else
                    ' Adressen sind falsch oder hinzugekommen
                    'Damit Kontrollmeldung nicht gleich ist sichern der alten Maca liste und überprüfen ob alle gleich wenn nur bestehend dann keine Nachricht ausgeben


                    Dim AltMacStr = PCInfos.NetzwerkInfo.GetMACsAlsCsv()

                    ' The stored MACs are replaced, not merged: the list is cleared, refilled from
                    ' the current CSV through gMACAddressFilter, and the full list is then written
                    ' back.
                    PCInfos.NetzwerkInfo.ClearMac()
                    PCInfos.NetzwerkInfo.AddMACsAlsCsv(MacadressaktuellCSV, gMACAddressFilter)
                    UpdateMACinDB(PCInfos.Name, PCInfos.NetzwerkInfo.GetMACsAlsCsvAlle)
                    SchreibeLogDatei("MAC Adresse des Computers hat sich geändert:" & PCInfos.Name, eLogÜberschrift.Warnung)

                    ' The message box needs previously stored MACs and a GetMACsAlsCsv value that
                    ' differs before and after the replacement, so a first-time fill or a change
                    ' seen only in GetMACsAlsCsvAlle is logged and stored silently.
                    If MacCSV <> "" And AltMacStr <> PCInfos.NetzwerkInfo.GetMACsAlsCsv Then
                        Dim Meldung As String = "Die MAC Adresse des Computers hat sich geändert, die neue Adresse wurde eingetragen" & vbNewLine &
                            "Wenn Sie Computer austauschen, sollten Sie die alten Computer aus der Datenbank löschen " & vbNewLine &
                            "Verwenden Sie dazu den Punkt 'Datenbank' -> 'Computer verwalten' in den Einstellungen" & vbNewLine
                        MsgBox(Meldung, MsgBoxStyle.Exclamation, gtxtÜberschriftMsgBox)
                    End If

                End If

            Catch ex As Exception
                SchreibeLogDatei("Ermitteln des Betriebssystems " & ex.ToString, eLogÜberschrift.Fehler)
            End Try


            ' Hier die IP des Computers ermitteln

            Dim IP As String = ""
            Dim weitereIP As Boolean = False
            Dim WeitereIPListe As New List(Of System.Net.IPAddress)


            ' The network fields are overwritten only when IP is non-empty afterwards, so a failed
            ' lookup keeps the previous address; an IP change alone does not set wurdeGeaendert
            ' and is not written to the database here.
            meinManagement.ErmittleEineIPV4Adresse(PCInfos.Name, IP, weitereIP, WeitereIPListe, gZeigeIPv6)

            If IP <> String.Empty Then
                PCInfos.NetzwerkInfo.IPAdress = IP
                PCInfos.NetzwerkInfo.MehrAlsEineIPAdresse = weitereIP
                PCInfos.NetzwerkInfo.WeitereIPAdressen = WeitereIPListe
            Else
                ' Nix zugewiesen
            End If

            'Neue Anzeige der Daten des PC
            'Prüfen ob der Bearbeitungszustand noch aktuell ist

            If wurdeGeaendert Then
                ' The selection is read again after the slow queries, because the user may have
                ' picked another row meanwhile; the refresh is posted with BeginInvoke only if the
                ' same computer name is still the single selection.
                Dim tmpComputer As cComputer = CType(Me.Invoke(New Func(Of cComputer)(AddressOf GewaehlterComputer)), cComputer)

                If tmpComputer IsNot Nothing Then

                    If PCInfos.Name = tmpComputer.Name Then
                        Dim meineadresse As New Action(Of cComputer)(AddressOf ZeigeInfosZuPCAn)

                        Me.BeginInvoke(meineadresse, PCInfos)
                    Else ' Anderer Computer wurde in Zwischenzeit ausgewählt
                    End If
                End If
            End If
        End If

    End Sub

    Private Function GewaehlterComputer() As cComputer
        ' Returns Nothing unless exactly one row is selected; the hidden "Computer" cell holds the
        ' cComputer object itself, not a name.
        If dataG1.SelectedRows.Count = 1 Then
            Return CType(dataG1.SelectedRows(0).Cells("Computer").Value, cComputer)
        End If
        Return Nothing
    End Function
#End Region

#Region "Hintergrundworker Zungenschläge"
    Private Sub ClickProfileLoeschen()
        Dim frmDel = New frmProfilLöschen

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", MsgBoxStyle.Exclamation, gtxtÜberschriftMsgBox)
        Else

            ' Only the first selected row is used because the loop exits after one dialog.
            For Each zeile As DataGridViewRow In dataG1.SelectedRows
                frmDel.GewaehlterPC = CType(zeile.Cells("Computer").Value, cComputer).Name

                frmDel.ShowDialog()
                Exit For
            Next
        End If

    End Sub

    ''' <summary>
    ''' Ruft das Absenden einer Nachricht auf dem Client auf
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BgWorkerShutdownRestart_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        '0: Computer 1: Meldung 2: Art der Meldung
        Dim Uebergabe As CUebergabeParameterHerunterfahern = CType(e.Argument, CUebergabeParameterHerunterfahern)
        ' Index 0 collects reached computers, index 1 unreachable ones, and index 2 holds the
        ' action verb that the completion handler inserts into its heading.
        Dim Meldung As String() = {"", "", Uebergabe.aktionVerb}
        Dim logOff As Integer
        Dim shutdown As Integer

        Dim dele As New Action(Of String)(AddressOf ZeigeInStatusleisteAn)

        For Each ComputerName As String In Uebergabe.Computer

            Try
                ' Capitalises the first letter of the action text, e.g. an aktionStr of "reboot"
                ' shows "Kontaktiere PC1 zum Reboot"; an empty aktionStr throws in Substring and
                ' is swallowed by the Catch.
                StatusStrip1.BeginInvoke(dele, "Kontaktiere " & ComputerName & " zum " & Uebergabe.aktionStr.Substring(0, 1).ToUpper & Uebergabe.aktionStr.Substring(1, Uebergabe.aktionStr.Length - 1))

            Catch ex As Exception
                'auch da zugriff aus dem destop Thread 
            End Try

            ' For RebootAndLogon the computer is first prepared for a logon with the passed
            ' credentials, before the restart itself is sent.
            If Uebergabe.aktion = EComputerAktion.RebootAndLogon Then
                meinManagement.BereitePCFürAnmeldungMitBenutzerVor(ComputerName, Uebergabe.credentials)
            End If
            ' A result of 1 or more counts as success; for any action other than logOff, a result
            ' below 1 falls back to the second restart method.
            logOff = meinManagement.RestartShutdownLogOFFComputer(ComputerName, Uebergabe.aktion, Uebergabe.Zeit, Uebergabe.Meldung)

            If Not Uebergabe.aktion = EComputerAktion.logOff Then
                If logOff < 1 Then
                    shutdown = meinManagement.RestartShutdownComputerMethode2(ComputerName, Uebergabe.aktion, Uebergabe.Zeit)
                End If
            End If

            If logOff >= 1 Or shutdown >= 1 Then
                Meldung(0) = Meldung(0) & ComputerName & vbNewLine
            Else
                Meldung(1) = Meldung(1) & ComputerName & vbNewLine
            End If

        Next

        Try
            ' An empty string clears the status bar once all computers have been handled.
            StatusStrip1.BeginInvoke(dele, "")

        Catch ex As Exception
            'auch da zugriff aus dem destop Thread 
        End Try

        e.Result = Meldung


    End Sub

    Private Sub BgWorkerShutdownRestart_RunWorkerCompleted(ByVal sender As Object, _
                                                           ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        ' The array built in DoWork arrives here on the UI thread; each part gets its heading only
        ' when it holds names, so an empty part adds just a blank line to the message.
        Dim Meldung As String() = CType(e.Result, String())

        If Meldung(1) <> "" Then
            Meldung(1) = "Folgende Computer konnten nicht erreicht werden:" & vbNewLine & Meldung(1)
        End If

        If Meldung(0) <> "" Then
            Meldung(0) = "Folgende Computer wurden " & Meldung(2) & ":" & vbNewLine & Meldung(0)
        End If

        MsgBox(Meldung(0) & vbNewLine & Meldung(1), MsgBoxStyle.Information, gtxtÜberschriftMsgBox)

    End Sub

    Private Sub ClickZeitplanBearbeiten()

        ' A gVersion of 1 blocks the schedule overview and shows gMeldungTrail instead.
        If gVersion <> 1 Then
            Dim frmZeitP = New frmZeitplanUebrblick

            frmZeitP.ShowDialog()

        Else
            MsgBox(gMeldungTrail, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        End If
    End Sub

#End Region


    Private Sub dataG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dataG1.KeyDown
        ' Ctrl+A selects every grid row, which the multi-row actions such as wake-up and shutdown
        ' then use.
        If e.Control And e.KeyCode = Keys.A Then
            dataG1.SelectAll()
        End If
    End Sub

    Private Sub ClickAppEinstellungen()
        Dim frm = New frmEinstellungen
        frm.ShowDialog()
        ' Calls the grid's selection handler directly with empty EventArgs, so whatever it does
        ' for the current selection runs again once the settings dialog has closed.
        dataG1_SelectionChanged(Me, System.EventArgs.Empty)
    End Sub

    Private Sub dataG1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dataG1.MouseDown
        ' The menu stays disabled unless the right click hits a cell or a row header, so clicks on
        ' empty grid area or column headers open nothing usable.
        contMenDataGrid.Enabled = False

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dataG1.HitTest(e.X, e.Y)
            If (hti.Type = DataGridViewHitTestType.Cell) Or (hti.Type = DataGridViewHitTestType.RowHeader) Then
                Dim row As DataGridViewRow = dataG1.Rows(hti.RowIndex)
                ' Right-clicking inside the current selection keeps a multi-row selection;
                ' right-clicking an unselected row replaces the selection with that row alone.
                If dataG1.SelectedRows.Contains(row) Then
                    contMenDataGrid.Enabled = True
                Else
                    dataG1.ClearSelection()
                    row.Selected = True
                    contMenDataGrid.Enabled = True
                End If
            End If

            If dataG1.SelectedRows.Count = 1 Then
                Dim pinf As New cComputer

                pinf = CType(dataG1.SelectedRows(0).Cells("Computer").Value, cComputer)

                ' With one computer selected, status decides the first three items: a running
                ' computer enables items 0 and 2 (shut down, restart), any other status only
                ' item 1 (start).
                contMenDataGrid.Items(0).Enabled = False
                contMenDataGrid.Items(1).Enabled = False
                contMenDataGrid.Items(2).Enabled = False

                If pinf.Status = EComputerStatus.Eingeschaltet Then
                    contMenDataGrid.Items(0).Enabled = True
                    contMenDataGrid.Items(2).Enabled = True
                Else
                    contMenDataGrid.Items(1).Enabled = True
                End If
            Else
                ' With several rows selected the states may be mixed, so all three power items are
                ' enabled and nothing is filtered by status.
                contMenDataGrid.Items(0).Enabled = True
                contMenDataGrid.Items(1).Enabled = True
                contMenDataGrid.Items(2).Enabled = True
            End If
        End If
    End Sub


#Region "Wecken"
    Private Sub BgArrayWorkerAufwecken_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim rtnwert As Integer
        Dim Meldung As New CMeldungen
        Dim Liste As List(Of cComputer) = CType(e.Argument, List(Of cComputer))
        ' Each computer is handled in turn; wakeUpComupter returns -1 when no MAC is stored, 0 on
        ' failure and any other value on success.
        For Each pcinf In Liste

            rtnwert = meinManagement.wakeUpComupter(pcinf)

            If rtnwert = -1 Then
                Meldung.Critical &= "Keine MAC Adresse für den Computer " & pcinf.Name & " vorhanden" & vbNewLine
            ElseIf rtnwert = 0 Then
                Meldung.Critical &= "Problem beim Aufwecken von " & pcinf.Name & " bitte versuchen Sie es nochmals" & vbNewLine
            Else
                Meldung.Positiv &= "Computer " & pcinf.Name & " aufgeweckt" & vbNewLine
            End If
        Next

        e.Result = Meldung
    End Sub

    Private Sub BgArrayWorkerAufwecken_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Failures and successes are shown in two separate message boxes, critical first, and an
        ' empty category shows no box.
        Dim Meldung As CMeldungen = CType(e.Result, CMeldungen)

        If Meldung.Critical <> "" Then
            MsgBox(Meldung.Critical, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        End If

        If Meldung.Positiv <> "" Then
            MsgBox(Meldung.Positiv, MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        End If

    End Sub

    Private Sub ClickSoftwareinstallieren()

        frmSoftwareInstallieren.lstComputer.Items.Clear()

        ' The install dialog gets the names of all selected computers, not only the first.
        For Each Zeile As DataGridViewRow In dataG1.SelectedRows
            Dim test = CType(Zeile.Cells("Computer").Value, cComputer)
            frmSoftwareInstallieren.lstComputer.Items.Add(test.Name)
        Next

        frmSoftwareInstallieren.ShowDialog()
    End Sub

#End Region

    Private Sub ClickUnterstuetzung()

        Dim frmDel = New frmProfilLöschen

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", MsgBoxStyle.Exclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        ' Remote Assistance is offered only to the first selected computer because of the Exit
        ' For; a return value of 0 is treated as msra.exe not being found.
        For Each zeile As DataGridViewRow In dataG1.SelectedRows
            Dim Wert As Integer
            Wert = AufrufProgrammInSystemVerzeichnis("msra.exe", "/offerra " & CType(zeile.Cells("Computer").Value, cComputer).Name, eProgrommAufruf.System32)

            If Wert = 0 Then
                MsgBox("Die Remoteunterstützung wurde nicht gefunden" & vbNewLine & "Wenn der Computermanager auf einem Server installiert ist so müssen Sie im Servermanager unter Features die Remoteunterstützung hinzufügen.", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
            End If


            Exit For
        Next

    End Sub

    Private Sub rTxtBoxInfoComputer_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rTxtBoxInfoComputer.LinkClicked
        ' RunWorkerAsync throws on a worker that is still busy, so a click during a running query
        ' is ignored.
        If Not bgWorkerHardwareFuerAusgewaehlt.IsBusy Then
            bgWorkerHardwareFuerAusgewaehlt.RunWorkerAsync()
        End If


    End Sub

    Private Sub dataG1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dataG1.ColumnHeaderMouseClick

        'Einmal erkennen wenn die erste Spalte geklickt wird. Spalte1ist dirkt mit dem Reiter status gekoplelt darum suchen wir auch nach einem Status

        ' Erst Spalte sortieren
        If e.ColumnIndex = 0 Then


            ' Clicking column 0 toggles its sort: a descending or unset glyph (as on the first
            ' click) sorts ascending, an ascending glyph sorts descending; the sort runs on the
            ' DataTable view behind the grid.
            If dataG1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
                ComputerTabelle.DefaultView.Sort = "Computer DESC"
                dataG1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                ComputerTabelle.DefaultView.Sort = "Computer ASC"
                dataG1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If

        End If
        'Dann schauen ob der Text farblich geändert werden soll

        FormatiereDataGridSpalteStausFarbeUndIcon(True)

    End Sub

    Private Sub dataG1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataG1.CellContentDoubleClick

        ' Erst mal darf nur ein Computer selektiert sein, sonst wird auf Zeile 0 zugegriffen das selektierte Element

        ' Nur wenn eine Zeile markiert ist und einzig Markiert ist
        If dataG1.SelectedRows.Count = 1 Then

            ' The global setting chooses the double-click action; values without a Case here do
            ' nothing, as does a double-click while several rows are selected.
            Select Case gDoppelKlickAufComputer
                Case eMöglichkeitenDoppelklick.Ping
                    ClickPing()

                Case eMöglichkeitenDoppelklick.Remotedesktopverbindung
                    ClickRemoteDesktop()
                Case eMöglichkeitenDoppelklick.Softwareinformationen
                    ClickSoftwareRechner()
                Case eMöglichkeitenDoppelklick.Softwareinstallation
                    ClickSoftwareinstallieren()
                Case eMöglichkeitenDoppelklick.DateienKopieren
                    ClickDateienKopieren()
                Case eMöglichkeitenDoppelklick.Laufwerk_C
                    ClickRemoteExplorer()
            End Select

        End If
    End Sub

    Private Sub rtxBoxNotiz_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtxBoxNotiz.LinkClicked
        Dim frm As frmRichtextEditor
        Dim RüdckNotiz As String

        ' The note belongs to the first selected row, whose cComputer object is updated in memory
        ' and in the database when the note changes.
        Dim pcinf As cComputer = CType(dataG1.SelectedRows(0).Cells("Computer").Value, cComputer)

        frm = New frmRichtextEditor(pcinf.Notiz.NotizText, pcinf.Name)
        ' Cancel returns the old note, so only a changed note (an emptied one is "") is displayed
        ' and saved.
        RüdckNotiz = frm.ShowDialog

        'Wenn true die Datenübernehmen
        If RüdckNotiz <> pcinf.Notiz.NotizText Then
            rtxBoxNotiz.SuspendLayout()
            rtxBoxNotiz.Rtf = RüdckNotiz
            ToolTip1.SetToolTip(rtxBoxNotiz, rtxBoxNotiz.Text)
            ' The text is replaced by the RTF from the editor, so the "Notiz: " link prefix is
            ' inserted again and set to size 10; that link is what raises this handler on the next
            ' click.
            rtxBoxNotiz.InsertLink("Notiz: ", 0)
            rtxBoxNotiz.Find("Notiz: ")
            rtxBoxNotiz.SelectionFont = New Drawing.Font(rtxBoxNotiz.Font.FontFamily, 10)
            rtxBoxNotiz.SelectionStart = 0
            rtxBoxNotiz.ResumeLayout()
            pcinf.Notiz.NotizText = RüdckNotiz
            SchreibeNotizInDB(pcinf.Name, RüdckNotiz)
            dataG1.Focus()
        End If
    End Sub
    Public Function TBGetLinesCount(ByVal txtCtl As System.Windows.Forms.TextBoxBase) As Integer
        ' EM_GETLINECOUNT returns the number of lines the edit control currently shows, counting
        ' wrapped lines as separate lines.
        Return SendMessage1(txtCtl.Handle.ToInt32, EM_GETLINECOUNT, -1, Nothing)
    End Function

    Public Function TBGetLines(ByVal oTextBox As System.Windows.Forms.TextBoxBase) As String()
        ' With EM_FMTLINES on, the control inserts soft breaks (CR CR LF) at wrap points, so
        ' removing every CR leaves one LF per visual line; e.g. "ab" wrapped before "cd" becomes
        ' "ab", "cd" after the split, and the flag is switched off again before returning.
        SendMessage2(oTextBox.Handle, EM_FMTLINES, 1, 0)
        Dim sstr As String = oTextBox.Text
        sstr = sstr.Replace(vbCr, "")
        SendMessage2(oTextBox.Handle, EM_FMTLINES, 0, 0)
        Return sstr.Split(CType(vbLf, Char))
    End Function

    Private Sub KürzeTextBoxZeilen(richTextBoxNew As RichTextBoxNew, zeilen As Integer)
        Dim found As Integer
        Dim wo As String()
        Dim readOnlyStatus As Boolean

        wo = TBGetLines(richTextBoxNew)
        ' ReadOnly is lifted for the edits and restored to its former value afterwards.
        readOnlyStatus = richTextBoxNew.ReadOnly

        If zeilen < wo.Count Then
            richTextBoxNew.SuspendLayout()
            richTextBoxNew.ReadOnly = False

            For l As Integer = zeilen To wo.Count - 1
                found = richTextBoxNew.Find(wo(l), Math.Max(0, richTextBoxNew.GetFirstCharIndexFromLine(zeilen)), RichTextBoxFinds.None)
                ' Only matches after position 0 are removed, and a selection running past the end
                ' is swallowed by the empty Catch.
                If found > 0 Then
                    Try
                        richTextBoxNew.Select(found, wo(l).Length + 1)
                        richTextBoxNew.SelectedText = ""
                    Catch

                    End Try

                End If
            Next
            richTextBoxNew.Select(richTextBoxNew.Text.Length - 3, 3)
            richTextBoxNew.SelectedText = ""
            richTextBoxNew.AppendText("...")
            richTextBoxNew.ReadOnly = readOnlyStatus
            richTextBoxNew.ResumeLayout()
        End If
    End Sub

    Private Sub ClickTaskmanager()
        ' Unlike most dialogs here the task manager opens modeless with Show, for the first
        ' selected computer only.
        Dim frmTaskManager = New frmTasks

        If dataG1.SelectedRows.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", MsgBoxStyle.Exclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        For Each zeile As DataGridViewRow In dataG1.SelectedRows
            frmTaskManager.Computer = CType(zeile.Cells("Computer").Value, cComputer).Name
            frmTaskManager.Show()

            Exit For
        Next

    End Sub

    Private Sub ClickAppLogDatei()
        ' Opens the program's log file in Notepad from the log folder.
        AufrufProgrammInSystemVerzeichnis("notepad", logfilePfad & "\logComputermanager.txt", eProgrommAufruf.System32)
    End Sub

    Private Sub ClickAufwecken()
        Dim AlleZuWeckendeComputer As New List(Of cComputer)
        Dim rtnwert As Integer


        'Alle markierten Computer auflisten und aufwecken, dafür in Liste übertragen um die gleichbehandlung aller Computer zu ermöglichen und einen Workerarray einfacher zu übergeben
        For Each zeile As DataGridViewRow In dataG1.SelectedRows
            ' The selected computers are copied into a list so the worker gets one argument and
            ' does not touch the grid from its own thread.
            AlleZuWeckendeComputer.Add(CType(zeile.Cells("Computer").Value, cComputer))
        Next

        rtnwert = 0

        ' rtnwert serves as the index into the twenty-worker array: it stops at the first idle
        ' worker, and a value of 20 means all workers are busy.
        Do While rtnwert <= 19
            If Not BgArrayWorkerAufwecken(rtnwert).IsBusy Then
                Exit Do
            Else
                rtnwert = rtnwert + 1
            End If
        Loop

        If rtnwert = 20 Then
            'Alle Worker sind schon in Bearbeitung
            MsgBox(gtxtHintergrundAktion, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        Else
            BgArrayWorkerAufwecken(rtnwert).RunWorkerAsync(AlleZuWeckendeComputer)
        End If

    End Sub

    Private Sub ClickAusschalten()
        ' Shutdown and restart share one routine and differ only in the action passed.
        HerunterfahrenAbmeldenRestarten(EComputerAktion.Shutdown)
    End Sub

    Private Sub ClickRestart()
        HerunterfahrenAbmeldenRestarten(EComputerAktion.Reboot)
    End Sub

    Private Sub ClickErweitertHerunter()

        ' The list is cleared first so names from an earlier opening do not remain, then filled
        ' with every selected computer.
        frmEweitertesHerunterfahren.lstComputer.Items.Clear()

        For Each Zeile As DataGridViewRow In dataG1.SelectedRows
            Dim pc = CType(Zeile.Cells("Computer").Value, cComputer)
            frmEweitertesHerunterfahren.lstComputer.Items.Add(pc.Name)
        Next

        frmEweitertesHerunterfahren.ShowDialog()

    End Sub
End Class
