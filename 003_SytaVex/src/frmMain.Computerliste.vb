' Shows the program's computers in a grid, keeps their status colours and icons current, and fills
' the info panels for the selected computer. FügeComputerZuDatagrid builds ComputerTabelle from
' ImeineComputer and binds it to dataG1; the search and room handlers then only change the table's
' RowFilter, so the table must exist before either filter method runs. Two timers work as a pair:
' one starts ping threads over IpingListe, round-robin from IPingListenZeiger when the list is
' large, and the other repaints rows whose status flag changed. Background workers fill in missing
' MAC and IP addresses on ImeineComputer and write MACs to the database, while
' AnzeigeÄndernungRichtextBoxGesperrt stops selection events from loading a computer while the
' filter is changing.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.ComponentModel
'Nicht entfernen wird beim Build Reset gebraucht
Imports System.Threading
Imports QUAMERELCommon.mCommon

Imports QUAMERELCommon.MKlassen
Imports QUAMERELDatenbank

Partial Public Class frmMain
    Inherits Form

#Region "Drop Down Menü"

    ''' <summary>
    ''' Puts the name of each selected row's cComputer into the dialog's list, then shows the dialog
    ''' modally; with no rows selected the list is empty.
    ''' </summary>
    Private Sub ClickAlleProfileLoeschen()
        Dim frmLoeschProfil As New frmMehrereProfileLöschen
        Dim meinComputer As cComputer
        For Each DataGridRow As DataGridViewRow In dataG1.SelectedRows
            meinComputer = CType(DataGridRow.Cells("Computer").Value, cComputer)
            frmLoeschProfil.lstComputer.Items.Add(meinComputer.Name)
        Next
        frmLoeschProfil.ShowDialog()
    End Sub
    ''' <summary>
    ''' GewaehlterPC is assigned on each pass, so with several rows selected the dialog receives
    ''' only the last row enumerated.
    ''' </summary>
    Private Sub ClickDefaultProfilVerkleinern()
        Dim frmProfilVerkleinern As New frmProfilVerkleinernvb
        Dim meinComputer As cComputer
        For Each DataGridRow As DataGridViewRow In dataG1.SelectedRows
            meinComputer = CType(DataGridRow.Cells("Computer").Value, cComputer)
            frmProfilVerkleinern.GewaehlterPC = meinComputer.Name
        Next
        frmProfilVerkleinern.ShowDialog()
    End Sub
    Private Sub ToolStrip_WakeUP_Click(sender As Object, e As EventArgs) Handles contMenüDatGrid_ItemStarten.Click
        ClickAufwecken()
    End Sub
#End Region ' Drop Down Menü

    ''' <summary>
    ''' Runs on the worker thread. Computers without a known MAC are looked up, and a found MAC
    ''' moves a nochNieKontaktiert computer to zurZeitKeineInfos and is written with
    ''' SchreibeMACinDB. Computers whose MAC is already known are only written back when marked
    ''' dirty.
    ''' </summary>
    Private Sub BGWorkerMACAddress_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWorkerMACAddress.DoWork
        For Each meinPC As cComputer In ImeineComputer 'erstmal alle Rechner bei denen noch die MAC Adresse fehlt ermitteln
            If Not meinPC.NetzwerkInfo.IstMACBekannt Then
                ' lblStatus belongs to the UI thread, so status text is posted with BeginInvoke;
                ' an exception from posting is swallowed so the MAC loop keeps going.
                Dim ZeigeZuMACActioni As New Action(Of String)(AddressOf ZeigeInStatusleisteAn)
                Try
                    StatusStrip1.BeginInvoke(ZeigeZuMACActioni, "Ermittle MAC Adresse von " & meinPC.Name)
                Catch ex As Exception
                End Try

                ' The lookup may return nothing, so IstMACBekannt is tested again after the result
                ' has been merged through gMACAddressFilter.
                meinPC.NetzwerkInfo.AddMACsAlsCsv(meinManagement.ErmittleMACAdress(meinPC, True), gMACAddressFilter)
                If meinPC.NetzwerkInfo.IstMACBekannt Then
                    If meinPC.Status = EComputerStatus.nochNieKontaktiert Then
                        meinPC.Status = EComputerStatus.zurZeitKeineInfos
                    End If
                    mDatenbank.SchreibeMACinDB(meinPC.Name, meinPC.NetzwerkInfo.GetMACsAlsCsvAlle)
                End If
                Try
                    ' Clears the status text after each computer; the empty string is wrapped in
                    ' an Object array because BeginInvoke takes its arguments as one.
                    StatusStrip1.BeginInvoke(ZeigeZuMACActioni, New Object() {""})
                Catch ex As Exception
                End Try

            Else
                ' Known MACs skip the lookup and use UpdateMACinDB instead of SchreibeMACinDB;
                ' clearing the flag keeps later rounds from rewriting an unchanged value.
                If meinPC.NetzwerkInfo.MACIsDirty Then
                    mDatenbank.UpdateMACinDB(meinPC.Name, meinPC.NetzwerkInfo.GetMACsAlsCsvAlle)
                    meinPC.NetzwerkInfo.MACIsDirty = False
                End If

            End If
        Next
    End Sub

#Region "Zeig alle Button"
    ''' <summary>
    ''' An empty search gives the filter LIKE '%%', which matches every row. The ping list is
    ''' rebuilt from all computers and its pointer is reset to 0 before the ping round is restarted.
    ''' </summary>
    Private Sub cmdAlleAnzeigen_Click(sender As Object, e As EventArgs) Handles llAlleAnzeigen.Click
        lstRäume.ClearSelected()
        ZeigeComputerInListeAn("")
        richtextBoxenFürComputerInfosLöschen()
        IpingListe.Clear()
        IPingListenZeiger = 0
        IpingListe.AddRange(ImeineComputer)
        StartePingFürListe()

    End Sub

    Public Sub StartePingFürListe()
        'Hier wird der Pingupdate gestartet. Falls der Timer schon aktiv ist. hat sich die List geändert
        '  und es soll mit der neuen liste gepingt werden

        tmrFürPingStatusErmitteln.Stop()
        ' Calling the tick handler directly with e = Nothing takes its immediate branch, which
        ' repaints all rows, starts pings at once and waits longer before the next round.
        tmrFürPingStatusUpdate_Tick(Me, Nothing)

    End Sub


#End Region ' Zeig alle Button

#Region "Anzeige Computer im Datagrid"

    ''' <summary>
    ''' Rebuilds the table and binding from scratch; it must run before either
    ''' ZeigeComputerInListeAn overload, which only set RowFilter on this table.
    ''' </summary>
    Public Sub FügeComputerZuDatagrid()
        ''' <summary>
        ''' Entfernt alle objekte im Listfeld und holt die Computer aus
        ''' Collection. der liste
        ''' </summary>
        Dim xx As Integer
        Dim bindungsQuelle As New BindingSource

        dataG1.SuspendLayout()
        dataG1.Rows.Clear()
        ComputerTabelle = New DataTable("MeineComputer")

        Dim meinCom As New cComputer
        'Setup i der Tabellen Spalten
        ComputerTabelle.Columns.Add("Computer", meinCom.GetType)
        ComputerTabelle.Columns.Add("Status", System.Type.GetType("System.String"))
        Dim DatenSpalteStatusIcon As New DataColumn
        With DatenSpalteStatusIcon
            .ColumnName = "StatusIcon"
            .Caption = "S"
            .DataType = GetType(Drawing.Icon) ' declare type of data contained in column.
        End With
        ComputerTabelle.Columns.Add(DatenSpalteStatusIcon)
        For Each thisComputer As cComputer In ImeineComputer
            Dim DatenZeile As DataRow = ComputerTabelle.NewRow
            ' Indexes 0 and 1 rely on the column order Computer, Status, StatusIcon; the icon cell
            ' stays empty until FormatiereDataGridSpalteStausFarbeUndIcon sets it.
            DatenZeile(0) = thisComputer
            DatenZeile(1) = thisComputer.DisplayStatus
            ComputerTabelle.Rows.Add(DatenZeile)
            xx += 1
        Next
        ' A filter of null matches no row, so the grid starts empty until a search or room filter
        ' replaces it.
        ComputerTabelle.DefaultView.RowFilter = "null"
        ' Clearing the columns lets the grid generate new ones from the new table when DataSource
        ' is set; the settings below address those generated columns, so they must follow the
        ' binding.
        dataG1.Columns.Clear()
        bindungsQuelle.DataSource = ComputerTabelle
        dataG1.DataSource = bindungsQuelle
        dataG1.Columns("StatusIcon").HeaderText = "S"
        dataG1.Columns("StatusIcon").Width = 25
        dataG1.Columns("StatusIcon").Resizable = DataGridViewTriState.False
        dataG1.Columns("Status").Width = 50
        dataG1.Columns("Status").MinimumWidth = 30
        dataG1.Columns("Status").FillWeight = 10
        dataG1.Columns("Status").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dataG1.Columns("Computer").FillWeight = 40
        dataG1.Columns("Computer").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' With programmatic sorting a header click does not sort; the filter methods only set the
        ' ascending glyph.
        dataG1.Columns("Computer").SortMode = DataGridViewColumnSortMode.Programmatic


        dataG1.ResumeLayout()
    End Sub
    ''' <summary>
    ''' The lock flag is held while the filter changes, so selection events raised by rows
    ''' disappearing only clear the info boxes. For input pc the filter becomes ... LIKE '%pc%'.
    ''' </summary>
    Public Sub ZeigeComputerInListeAn(suche As String)
        '' Liste kommt vom TextBox suche
        'Prüfe ob der Computer als Txtname enthalten ist.

        Dim xx As Integer
        dataG1.SuspendLayout()
        AnzeigeÄndernungRichtextBoxGesperrt = True
        ' Single quotes are doubled so the text stays one filter literal. %, * and brackets typed
        ' by the user are matched literally. The Computer column is compared by its string form,
        ' and DataTable comparisons ignore case by default.
        ComputerTabelle.DefaultView.RowFilter = "Convert(Computer,'System.String') LIKE '%" & MaskiereLikeText(suche) & "%'"

        dataG1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending

        dataG1.ClearSelection() 'Damit nix selektiert ist.

        dataG1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        AnzeigeÄndernungRichtextBoxGesperrt = False
        dataG1.ResumeLayout()

        ' dataG1.Rows.Count is the filtered count, so the text reads, for example, 12 Computer von
        ' 300 angezeigt.
        ZeigeInStatusleisteBereich2An(dataG1.Rows.Count & " Computer von " & ImeineComputer.Count & " angezeigt")
    End Sub
    ''' <summary>
    ''' Wraps each LIKE wildcard or bracket in brackets and doubles quotes. For example, a'b[1]%
    ''' becomes a''b[[]1[]][%].
    ''' </summary>
    Private Shared Function MaskiereLikeText(text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In text
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("["c).Append(c).Append("]"c)
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Room variant: the names are matched exactly with IN, so only quotes are doubled and
    ''' wildcards need no escaping.
    ''' </summary>
    Public Sub ZeigeComputerInListeAn(sucheListe As List(Of String))
        '' Liste kommt vom TextBox suche
        'Prüfe ob der Computer als Txtname enthalten ist.

        Dim xx As Integer
        dataG1.SuspendLayout()
        ' Starts with the empty name, which no computer has, because an empty IN list is a
        ' syntax error (a room without computers).
        Dim liste As String = "'', "
        For Each item As String In sucheListe
            liste &= "'" & Replace(item, "'", "''") & "', "
        Next
        ' For {"PC1","O'Neil"} the list is "'', 'PC1', 'O''Neil', ", and Trim drops the trailing
        ' comma and space to give "'', 'PC1', 'O''Neil'".
        liste = liste.Trim(","c, " "c)
        AnzeigeÄndernungRichtextBoxGesperrt = True
        ComputerTabelle.DefaultView.RowFilter = "Convert(Computer,'System.String') IN (" & liste & ")"

        dataG1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending

        dataG1.ClearSelection() 'Damit nix selektiert ist.

        dataG1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        AnzeigeÄndernungRichtextBoxGesperrt = False
        dataG1.ResumeLayout()

        ZeigeInStatusleisteBereich2An(dataG1.Rows.Count & " Computer von " & ImeineComputer.Count & " angezeigt")
    End Sub
    ''' <summary>
    ''' Walks only the rows the filter shows, reading the cComputer from column 0. A row is
    ''' repainted only if its status flag is set or the caller forces it with True. The new status
    ''' text goes into the bound Status cell.
    ''' </summary>
    Public Sub FormatiereDataGridSpalteStausFarbeUndIcon(Optional ByVal ErsterAufrufNachKlickAufSuche As Boolean = False)
        'Stellt den status farblich und mit icons dar
        Dim xx As Integer
        dataG1.SuspendLayout()
        Dim meinComputer As cComputer
        For xx = 0 To dataG1.Rows.Count - 1
            meinComputer = CType(dataG1.Item(0, xx).Value, cComputer)

            'Hier wird die Farbe und der correkt angezeigte Status gesetzt

            If meinComputer.StatusHatSichGeändert Or ErsterAufrufNachKlickAufSuche Then
                ' The flag is cleared before painting, so later timer ticks skip this row until
                ' its status is marked changed again.
                meinComputer.StatusHatSichGeändert = False
                dataG1.Item(1, xx).Value = meinComputer.DisplayStatus
                ' Status values other than these four leave the row's colours and icon as they
                ' were.
                If meinComputer.Status = EComputerStatus.eingeschaltet Then
                    dataG1.Rows(xx).Cells("Computer").Style.ForeColor = Color.Green
                    dataG1.Rows(xx).Cells("Status").Style.ForeColor = Color.Green
                    dataG1.Rows(xx).Cells("StatusIcon").Value = My.Resources.ein
                    dataG1.Rows(xx).Cells("StatusIcon").Style.SelectionBackColor = Color.Green
                ElseIf meinComputer.Status = EComputerStatus.ausgeschaltet Then
                    dataG1.Rows(xx).Cells("Computer").Style.ForeColor = Color.Red
                    dataG1.Rows(xx).Cells("Status").Style.ForeColor = Color.Red
                    dataG1.Rows(xx).Cells("StatusIcon").Value = My.Resources.aus
                    dataG1.Rows(xx).Cells("StatusIcon").Style.SelectionBackColor = Color.Red
                ElseIf meinComputer.Status = EComputerStatus.nochNieKontaktiert Then
                    dataG1.Rows(xx).Cells("Computer").Style.ForeColor = Color.Gray
                    dataG1.Rows(xx).Cells("Status").Style.ForeColor = Color.Gray
                    dataG1.Rows(xx).Cells("StatusIcon").Value = My.Resources.niochnie
                    dataG1.Rows(xx).Cells("StatusIcon").Style.SelectionBackColor = SystemColors.Highlight
                ElseIf meinComputer.Status = EComputerStatus.zurZeitKeineInfos Then
                    dataG1.Rows(xx).Cells("Computer").Style.ForeColor = Color.Black
                    dataG1.Rows(xx).Cells("Status").Style.ForeColor = Color.Black
                    dataG1.Rows(xx).Cells("StatusIcon").Value = My.Resources.keineInfos
                    dataG1.Rows(xx).Cells("StatusIcon").Style.SelectionBackColor = SystemColors.Highlight
                End If

            End If
        Next

        dataG1.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Enables or disables all four search controls together.
    ''' </summary>
    Public Sub schalteCommandButtonsEinAus(einschalten As Boolean)
        CmdSuche.Enabled = einschalten
        llAlleAnzeigen.Enabled = einschalten
        txtSucheName.Enabled = einschalten
        llErweiterteSuche.Enabled = einschalten
    End Sub
#End Region ' Anzeige Computer im Datagrid

#Region "Anzeige von Computerinfos"

    ''' <summary>
    ''' One selected row loads its details, several show a count, and none clears the boxes. The
    ''' menu is told whether anything is selected.
    ''' </summary>
    Private Sub dataG1_SelectionChanged(sender As Object, e As EventArgs) Handles dataG1.SelectionChanged
        'Zeigt infos zum Gewählten PC
        If AnzeigeÄndernungRichtextBoxGesperrt Then 'Beim ändern der RichtextTexte wird richtextbox Leeren ausgelöst.
            richtextBoxenFürComputerInfosLöschen()
            Exit Sub
        End If

        If dataG1.SelectedRows.Count = 1 Then
            Dim CPC As cComputer = CType(dataG1.SelectedRows(0).Cells("Computer").Value, cComputer)
            If CPC Is Nothing = False Then

                ZeigeInfosZuPCAn(CPC)
                If CPC.Status = EComputerStatus.eingeschaltet Then
                    ' Or evaluates all three tests. For example, hardware read 40 days ago with
                    ' gZeugAlteHardware set to 30 gives 40 > 30, and a refresh is started.
                    If DateDiff(DateInterval.Day, CPC.Hardware.Datum, Now) > gZuAlteHardware _
                    Or CPC.Hardware.CompModel = "" Or CPC.Betriebssystem.KlartextName = "" _
                    Then
                        ' RunWorkerAsync throws on a busy worker, so a selection made while a
                        ' refresh is running starts no second one; no argument is passed.
                        If Not bgWorkerHardwareFuerAusgewaehlt.IsBusy Then
                            bgWorkerHardwareFuerAusgewaehlt.RunWorkerAsync()
                        End If
                    End If
                End If
            End If
            CtlMenue1.MindestenEinComputerAusgewählt()
        ElseIf dataG1.SelectedRows.Count > 1 Then
            rTxtComputerName.SuspendLayout()
            richtextBoxenFürComputerInfosLöschen()
            rTxtComputerName.Text = dataG1.SelectedRows.Count & " Computer ausgewählt"
            rTxtComputerName.SelectAll()
            rTxtComputerName.SelectionColor = Color.Black
            rTxtComputerName.SelectionFont = New Font("Segoe UI", 10, FontStyle.Regular)
            rTxtComputerName.ResumeLayout()
            CtlMenue1.MindestenEinComputerAusgewählt()
        Else
            richtextBoxenFürComputerInfosLöschen()
            CtlMenue1.NichtsAusgewählt()

        End If


    End Sub

    ''' <summary>
    ''' Colours the name by status, loads the note, writes the basic info, bolds the headings and
    ''' colours the disk lines. Any exception is logged and not rethrown, and layout is resumed
    ''' after the Try.
    ''' </summary>
    Public Sub ZeigeInfosZuPCAn(meinPC As cComputer)
        ''' <summary>
        ''' Zeigt die Infos zum Ausgewählten computer an
        ''' </summary>
        Const überschriften As String = "Modell:;Hersteller:;Bios Hersteller:;BIOS Info:;BIOS Seriennummer;RAM:;IP-Adresse:;MAC-Adresse:;Prozessor Name:;Anzahl der Prozessoren:;Kerne:;Max Speed:;Festplatten:"
        ' The current font is captured before Clear, so the headings keep the box's family and
        ' size and only become bold.
        Dim letzteFont As Font = rTxtBoxInfoComputer.SelectionFont
        Dim liste() As String = Split(überschriften, ";")
        Dim StartPos As Integer = 1
        Dim EndPos As Integer = 1

        Try
            rTxtComputerName.SuspendLayout()
            rTxtComputerName.Clear()
            rTxtComputerName.Text = meinPC.Name
            rTxtComputerName.SelectAll()
            If meinPC.Status = EComputerStatus.eingeschaltet Then
                rTxtComputerName.SelectionColor = Color.Green
            ElseIf meinPC.Status = EComputerStatus.ausgeschaltet Then
                rTxtComputerName.SelectionColor = Color.Red
            ElseIf meinPC.Status = EComputerStatus.nochNieKontaktiert Then
                rTxtComputerName.SelectionColor = Color.Gray
            ElseIf meinPC.Status = EComputerStatus.zurZeitKeineInfos Then
                rTxtComputerName.SelectionColor = Color.Black
            End If
            rTxtComputerName.SelectionFont = New Font("Segoe UI", 11, FontStyle.Bold)
            rTxtComputerName.ResumeLayout()

            ' If the note is not loaded yet and the worker is idle, the worker loads it. If the
            ' worker is already busy, the note is read from the database synchronously on the UI
            ' thread.
            If Not meinPC.Notiz.ausDatenbankAbgerufen Then 'notizen stammen noch nicht ausder Datenbank
                If Not bgWorkerFürNotizAnzeigen.IsBusy Then 'wurde die Suche noch nicht gestartet
                    bgWorkerFürNotizAnzeigen.RunWorkerAsync(meinPC)
                    ZeigeNotizAn("", True)

                Else 'Es läuft schon eine Abfrage. mann läd die Daten selber aus der Datenbank

                    meinPC.Notiz.NotizText = mDatenbank.FrageInDatenbankNachNotizen(meinPC.Name)

                    ZeigeNotizAn(meinPC.Notiz.NotizText, False)
                End If
            Else
                ZeigeNotizAn(meinPC.Notiz.NotizText, False)
            End If


            rTxtBoxInfoComputer.SuspendLayout()
            rTxtBoxInfoComputer.Clear()

            Dim basisInfoString As String = meinPC.DisplayBasicInfoMitDatumOhneComputernamen

            ' Only info texts longer than 50 characters get an Aktualisieren link after a blank
            ' line.
            If basisInfoString.Length > 50 Then
                rTxtBoxInfoComputer.Text = basisInfoString & vbCrLf & vbCrLf
                rTxtBoxInfoComputer.InsertLink("Aktualisieren", rTxtBoxInfoComputer.TextLength)
                rTxtBoxInfoComputer.AppendText(vbCrLf)
            Else
                rTxtBoxInfoComputer.Text = basisInfoString
            End If
            rTxtBoxInfoComputer.SelectionFont = New Font("Verdana", 11, FontStyle.Bold)

            Dim ix As String

            ' Find selects only the first occurrence of each heading, and that selection is what
            ' gets the bold font.
            For Each ix In liste
                rTxtBoxInfoComputer.Find(ix)
                rTxtBoxInfoComputer.SelectionFont = New Font(letzteFont.FontFamily, letzteFont.Size, FontStyle.Bold)

            Next


            ' Each pass searches for the disk label from EndPos, the end of the previous disk
            ' line, and selects up to the next period. The disks must appear in the text in the
            ' same order as HardDisks. With thresholds 10 and 20, a disk with 15 % free is
            ' coloured orange.
            For i As Integer = 0 To meinPC.Hardware.HardDisks.Count - 1
                StartPos = rTxtBoxInfoComputer.Find("Lokale Festplatte:", EndPos, RichTextBoxFinds.None)
                StartPos = rTxtBoxInfoComputer.SelectionStart
                rTxtBoxInfoComputer.Find(".", StartPos, RichTextBoxFinds.None)
                EndPos = rTxtBoxInfoComputer.SelectionStart
                rTxtBoxInfoComputer.SelectionStart = StartPos
                rTxtBoxInfoComputer.SelectionLength = EndPos - StartPos


                If meinPC.Hardware.HardDisks(i).ErmittleFreiInProzent < gSchwelleDiskRot Then
                    rTxtBoxInfoComputer.SelectionColor = Color.Red
                ElseIf meinPC.Hardware.HardDisks(i).ErmittleFreiInProzent < gSchwellenDiskOrange Then
                    rTxtBoxInfoComputer.SelectionColor = Color.Orange
                Else
                    rTxtBoxInfoComputer.SelectionColor = Color.Green
                End If
            Next i

        Catch ex As Exception
            SchreibeLogDatei("Anzeigen der Infos zu PC: " & meinPC.Name & " :" & ex.ToString, eLogÜberschrift.Fehler)
        End Try
        rtxBoxNotiz.ResumeLayout()

        rTxtBoxInfoComputer.ResumeLayout()
        rTxtBoxInfoComputer.ResumeLayout()
        ' Returns focus to the grid so keyboard navigation continues after the boxes are filled.
        dataG1.Focus()
    End Sub

#End Region 'Anzeige von Computerinfos

#Region "Suche"

    ''' <summary>
    ''' The search text is uppercased before filtering. The ping list is then filled from the rows
    ''' the grid now shows, so only matching computers are pinged.
    ''' </summary>
    Private Sub CmdSuche_Click(sender As Object, e As EventArgs) Handles CmdSuche.Click

        lstRäume.ClearSelected()
        richtextBoxenFürComputerInfosLöschen()
        ZeigeComputerInListeAn(txtSucheName.Text.ToUpper)
        IpingListe.Clear()
        IPingListenZeiger = 0
        For zeile As Integer = 0 To dataG1.Rows.Count - 1
            IpingListe.Add(dataG1.Item(0, zeile).Value)
        Next
        StartePingFürListe()
    End Sub
#End Region


#Region "Worker Threads"

    ''' <summary>
    ''' With argument True every computer is resolved again; otherwise only those with an empty
    ''' IPAdress. If the argument cannot be converted, it stays False.
    ''' </summary>
    Private Sub BGWorkerIPAdresse_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BGWorkerIPAdresse.DoWork
        Dim alleNeuErmitteln As Boolean = False
        Try
            alleNeuErmitteln = Convert.ToBoolean(e.Argument)
        Catch ex As Exception
        End Try

        For Each meinPC As cComputer In ImeineComputer
            If meinPC.NetzwerkInfo.IPAdress = "" Or alleNeuErmitteln Then
                Dim ipAdresse As String = ""
                Dim mehrAlsEineIP As Boolean = False
                Dim weitereIPAdressen As New List(Of System.Net.IPAddress)
                meinManagement.ErmittleEineIPV4Adresse(meinPC.Name, ipAdresse, mehrAlsEineIP, weitereIPAdressen, gZeigeIPv6)
                ' A failed lookup leaves the previous address data unchanged.
                If ipAdresse <> String.Empty Then
                    meinPC.NetzwerkInfo.IPAdress = ipAdresse
                    meinPC.NetzwerkInfo.MehrAlsEineIPAdresse = mehrAlsEineIP
                    meinPC.NetzwerkInfo.WeitereIPAdressen = weitereIPAdressen
                End If
            End If
        Next
    End Sub

#End Region 'Worker Threads

#Region "Übrige"

    ''' <summary>
    ''' Also greys the note background, the state used while nothing is shown.
    ''' </summary>
    Public Sub richtextBoxenFürComputerInfosLöschen()
        rTxtBoxInfoComputer.Clear()
        rTxtComputerName.Clear()
        rtxBoxNotiz.Clear()
        rtxBoxNotiz.BackColor = SystemColors.ControlLight
    End Sub

#End Region 'Übrige

#Region "Timer"

    ''' <summary>
    ''' Thread body of the status ping loop: pings one computer and sets its status.
    ''' </summary>
    Private Sub PingThreadRun(computerName As String)
        meinManagement.ping(computerName, True)
    End Sub

    ''' <summary>
    ''' Restarts the repaint timer to fire gTimeOutFürPing + 800 ms later, after this round's pings
    ''' should be done; for a timeout of 1000 that is 1800 ms.
    ''' </summary>
    Private Sub tmrFürPingStatusUpdate_Tick(sender As Object, e As EventArgs) Handles tmrFürPingStatusErmitteln.Tick

        '' geändert. der Timer soll feueren bis anzug im Programm feueert. Dann bei adruck auf Aktualisieren Status wieder neu anfangen


        tmrFürPingStatusErmitteln.Stop()
        tmrFürAnzeigeDesComputerstatus.Stop()
        tmrFürAnzeigeDesComputerstatus.Interval = gTimeOutFürPing + 800
        tmrFürAnzeigeDesComputerstatus.Start()

        If e Is Nothing Then 'Aufgerufen durch starten des Timers keine wartezeit
            '2 sec warten
            FormatiereDataGridSpalteStausFarbeUndIcon(True)
            ' On a direct start the next round waits 2 s longer, for example 3800 ms with a
            ' timeout of 1000.
            tmrFürPingStatusErmitteln.Interval = gTimeOutFürPing + 800 + 2000
        Else
            'Timer wurde erreignot
            If IpingListe.Count < 50 Then
                ' On a timer tick the wait is gZeitKonstanteFürPing seconds, or half of it for
                ' lists of 50 or more; a value of 10 gives 10000 or 5000 ms.
                tmrFürPingStatusErmitteln.Interval = gZeitKonstanteFürPing * 1000
            Else
                tmrFürPingStatusErmitteln.Interval = gZeitKonstanteFürPing * 500
            End If

        End If

        ' Small lists give each computer the thread slot with its own index. A slot whose thread
        ' is still running is skipped for this round.
        If IpingListe.Count < 50 Then 'Bei kleinen Listen besser alle gleichzeitig
            For i As Integer = 0 To IpingListe.Count - 1
                Dim meinComputerName As String = CType(IpingListe.Item(i), cComputer).Name
                Try
                    If PingThreads(i).IsAlive Then
                        If gLogLevel = eLoglevel.Ausführlich Then
                            SchreibeLogDatei("tmrFürPingStatusUpdate_Tick:Normalping Thread " & i & " nicht bereit", eLogÜberschrift.Info)
                        End If

                    Else
                        ' meinComputerName is declared inside the loop, so each lambda captures
                        ' its own name.
                        PingThreads(i) = New Thread(Sub() PingThreadRun(meinComputerName))
                        PingThreads(i).Start()

                    End If
                Catch ex As Exception
                    ' Reached when the slot has never held a thread, since IsAlive on Nothing
                    ' throws.
                    PingThreads(i) = New Thread(Sub() PingThreadRun(meinComputerName))
                    PingThreads(i).Start()
                End Try

            Next
        Else 'pings umlaufend. Wenn ein pingthread frei ist starten.
            ' Large lists use 50 slots, starting at the saved pointer and wrapping with Mod. With
            ' 120 computers and pointer 100, names 100 to 119 and 0 to 29 are used, and 30 is
            ' saved.
            Dim zeiger As Integer = IPingListenZeiger
            For i As Integer = 0 To 50 - 1
                Dim meinComputerName As String = CType(IpingListe.Item(zeiger), cComputer).Name
                Try
                    If PingThreads(i).IsAlive Then
                        If gLogLevel = eLoglevel.Ausführlich Then
                            SchreibeLogDatei("tmrFürPingStatusUpdate_Tick: Umlaufping:Thread " & i & " nicht bereit", eLogÜberschrift.Info)
                        End If


                    Else
                        PingThreads(i) = New Thread(Sub() PingThreadRun(meinComputerName))
                        PingThreads(i).Start()


                    End If
                Catch ex As Exception
                    PingThreads(i) = New Thread(Sub() PingThreadRun(meinComputerName))
                    PingThreads(i).Start()
                End Try
                ' The pointer advances even when a slot was busy, so that computer waits for a
                ' later round.
                zeiger += 1
                zeiger = zeiger Mod IpingListe.Count
            Next
            IPingListenZeiger = zeiger
        End If


        tmrFürPingStatusErmitteln.Start()
    End Sub

    ''' <summary>
    ''' Repaints only changed rows. After the first short interval it fires every 5000 ms until the
    ''' ping tick resets it.
    ''' </summary>
    Private Sub tmrFürAnzeigeDesComputerstatus_Tick(sender As Object, e As EventArgs) Handles tmrFürAnzeigeDesComputerstatus.Tick
        FormatiereDataGridSpalteStausFarbeUndIcon()
        tmrFürAnzeigeDesComputerstatus.Interval = 5000
    End Sub

#End Region ' Timer


#Region "Menü Click"

    Private Sub ClickAppDatenbankReset()
        mDatenbank.datenBankReset(ImeineComputer)
    End Sub
    ''' <summary>
    ''' Percentages are rounded to whole numbers. For example, 30 on and 70 off out of 100 show as
    ''' 30 % and 70 %.
    ''' </summary>
    Private Sub ClickAppStatistik()
        Dim AusCount As Integer = meinManagement.ErmittleStatistik(EComputerStatus.ausgeschaltet)
        Dim einCount As Integer = meinManagement.ErmittleStatistik(EComputerStatus.eingeschaltet)
        Dim unbekn As Integer = meinManagement.ErmittleStatistik(EComputerStatus.nochNieKontaktiert)
        Dim KeineInfos As Integer = meinManagement.ErmittleStatistik(EComputerStatus.zurZeitKeineInfos)
        Dim Sum As Integer = AusCount + einCount + unbekn + KeineInfos
        MsgBox("eingeschaltet : " & einCount & " (" & Math.Round((einCount / Sum) * 100, 0) & "%)" & vbCrLf &
               "ausgeschaltet : " & AusCount & " (" & Math.Round((AusCount / Sum) * 100, 0) & "%)" & vbCrLf &
               "noch nie kontaktiert : " & unbekn & " (" & Math.Round((unbekn / Sum) * 100, 0) & "%)" & vbCrLf &
               "zur Zeit keine Infos : " & KeineInfos & " (" & Math.Round((KeineInfos / Sum) * 100, 0) & "%)" & vbCrLf &
               vbCrLf & "Summe : " & Sum, MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
    End Sub

#End Region ' Menü Click

#Region "Status In Statuslesite anzeigen"

    ''' <summary>
    ''' Sets the label directly, so it must run on the UI thread; the MAC worker reaches it through
    ''' BeginInvoke.
    ''' </summary>
    Public Sub ZeigeInStatusleisteAn(meinText As String)
        lblStatus.Text = meinText
    End Sub

    Public Sub ZeigeInStatusleisteBereich2An(meinText As String)
        lblStatus2.Text = meinText

    End Sub
#End Region


#Region "Nach dem MAC Ronde"
    'Wenn macadressen Ermittelt sind kommt ronde und neu starten mit timer
    Private Sub BGWorkerMACAddress_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGWorkerMACAddress.RunWorkerCompleted
        ' A cancelled round restarts the timer with its current interval. A finished round
        ' reschedules after gZeitKonstanteFürMAC seconds only while some computer is still
        ' nochNieKontaktiert; otherwise MAC rounds stop.
        If e.Cancelled Then
            tmrFürBackgroundworkerMACAdresse.Start()
        Else
            If meinManagement.ErmittleStatistik(EComputerStatus.nochNieKontaktiert) > 0 Then
                tmrFürBackgroundworkerMACAdresse.Interval = gZeitKonstanteFürMAC * 1000
                tmrFürBackgroundworkerMACAdresse.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped first, so each tick starts exactly one worker run.
    ''' </summary>
    Private Sub tmrFürBackgroundworkerMACAdresse_Tick(sender As Object, e As EventArgs) Handles tmrFürBackgroundworkerMACAdresse.Tick
        tmrFürBackgroundworkerMACAdresse.Stop()
        BGWorkerMACAddress.RunWorkerAsync()
    End Sub
#End Region

    '===================================================================================================================

#Region "Kontext Menüü"

    ''' <summary>
    ''' Shutdown and restart both go to the shared handler and differ only in the action passed.
    ''' </summary>
    Private Sub ToolStripUndContextMenü_ShutDown_Click(sender As Object, e As EventArgs) Handles contMenüDatGrid_ItemShutdown.Click
        HerunterfahrenAbmeldenRestarten(EComputerAktion.Shutdown)
    End Sub

    Private Sub ToolStripUndContextMenü_Restart_Click(sender As Object, e As EventArgs) Handles contMenüDatGrid_ItemNeuStarten.Click
        HerunterfahrenAbmeldenRestarten(EComputerAktion.Reboot)
    End Sub


#End Region 'Kontext Menüü

End Class
