' Lists the stored schedule plans (CZeittask objects) from the registry area
' gRegistryPfad\Zeitplan and shows the selected one as formatted text. The form lets the user
' create, edit, delete, rename, activate and deactivate plans. Creating and editing step through a
' chain of four wizard dialogs, ask for credentials, write the task to the computers and save it
' back to the registry. The list box holds the plan objects themselves, and each change of
' selection redraws the details and the button states. On load, once per application major.minor
' version, it parses the schtasks task list and deletes tasks whose names start with "CM" and that
' have no activated plan in the list.
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon

Public Class frmZeitplanUebrblick

    ''' <summary>
    ''' When set to True before the form is shown, Load opens the new-plan wizard once after the
    ''' plans are loaded, then resets the flag.
    ''' </summary>
    Public StarteMitNeuemZeitplan As Boolean = False

    ''' <summary>
    ''' Builds a new plan through the four wizard dialogs. Cancelling any of the first three leaves
    ''' nothing stored, and the plan reaches the list only after the summary dialog returns OK and
    ''' credentials are given.
    ''' </summary>
    Private Sub cmdNeu_Click(sender As Object, e As EventArgs) Handles cmdNeu.Click
        Dim CZeit As New CZeittask
        Dim WZeit As New frmAssistenZeitplan

        If WZeit.ShowDialog() = DialogResult.Cancel Then Exit Sub
        CZeit.KlartextName = WZeit.txtName.Text

        ' Anything other than the two radio buttons checked here yields the Update action.
        If WZeit.radAus.Checked = True Then
            CZeit.Aktion = eZeitAktion.Shutdown
        ElseIf WZeit.radEin.Checked = True Then
            CZeit.Aktion = eZeitAktion.WakeUp
        Else
            CZeit.Aktion = eZeitAktion.Update
        End If

        Dim WZeitPc As New frmAssistenZeitplan1

        If WZeitPc.ShowDialog() = DialogResult.Cancel Then Exit Sub

        'Die Computer einfügen
        For Each s As String In WZeitPc.lstComputer.Items
            CZeit.AddComputer(s)
        Next

        Dim WZeitH As New frmAssistenZeitplan2

        ' Presets the first frequency entry and a date two days ahead, e.g. opening the wizard on
        ' a Monday at 10:00 suggests Wednesday at 10:00.
        WZeitH.cmbXHaufigkeit.SelectedIndex = 0
        WZeitH.datepicker.Value = DateAdd(DateInterval.Day, 2, Now)

        If WZeitH.ShowDialog() = DialogResult.Cancel Then Exit Sub

        ' Compares the selected entry's text, so an entry other than these three captions leaves
        ' Häufigkeit and Interval at the plan's initial values.
        Select Case WZeitH.cmbXHaufigkeit.SelectedItem
            Case "Täglich"
                CZeit.Häufigkeit = EHäufigkeit.Täglich
                CZeit.Interval = WZeitH.cmbxTen.Value
            Case "Wöchentlich"
                CZeit.Häufigkeit = EHäufigkeit.Wöchentlich
                CZeit.Interval = WZeitH.cmbxTen.Value

                ' Every checked box adds its day, and with no box checked no weekday is added.
                If WZeitH.chkMo.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Montag)
                End If
                If WZeitH.chkDi.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Dienstag)
                End If
                If WZeitH.chkMi.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Mittwoch)
                End If
                If WZeitH.chkDo.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Donnerstag)
                End If

                If WZeitH.chkFr.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Freitag)
                End If
                If WZeitH.chkSa.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Samstag)
                End If
                If WZeitH.chkSo.Checked = True Then
                    CZeit.AddWochentag(EWochentag.Sonntag)
                End If

            ' Only the one-off case takes the date from the picker; daily and weekly plans keep
            ' their initial Datum.
            Case "Einmal"
                CZeit.Häufigkeit = EHäufigkeit.einmal
                CZeit.Datum = WZeitH.datepicker.Value
        End Select

        ' The time of day applies to every frequency.
        CZeit.Uhrzeit = WZeitH.timepicker.Value

        Dim WZeitF As New frmAssistenZeitplan3
        ' The summary dialog gets the finished plan object to show it.
        WZeitF.Zeitplan = CZeit
        If WZeitF.ShowDialog = DialogResult.OK Then
            Dim credis As New CCredentials
            If FrageBenutzerNamenUndKennwortAb("Bitte geben Sie einen Benutzernamen an, unter dem der Zeitplan ausgeführt wird.", credis) = True Then
                ' The plan is listed and selected whether or not writing it to the computers
                ' works; the status saved with it records the outcome.
                lstPlaene.Items.Add(CZeit)
                lstPlaene.SelectedItem = CZeit
                If CZeit.ZeittaskInComputerSchreiben(credis) = True Then
                    CZeit.Status = EStatus.Aktiviert
                    CZeit.SaveToRegistry(gRegistryPfad & "\Zeitplan")
                Else
                    CZeit.Status = EStatus.Deaktiviert
                    CZeit.SaveToRegistry(gRegistryPfad & "\Zeitplan")
                    MsgBox("Beim Erstellen des Zeitplans ist ein Fehler aufgetreten", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected plan from the registry, from the computers and from the list after a
    ''' Yes answer.
    ''' </summary>
    Private Sub cmdLöschen_Click(sender As Object, e As EventArgs) Handles cmdLöschen.Click

        If lstPlaene.SelectedIndex < 0 Then Exit Sub
        Dim i As DialogResult = MsgBox("Wolen Sie den Plan wirklich löschen ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gtxtÜberschriftMsgBox)
        ' MsgBoxResult.Yes and DialogResult.Yes share the numeric value 6, so this comparison
        ' matches a Yes answer.
        If i <> DialogResult.Yes Then Exit Sub

        Dim CZeit As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)
        CZeit.DeleteRegistry(gRegistryPfad & "\Zeitplan")

        CZeit.ZeittaskVonComputerLöschen()

        lstPlaene.Items.RemoveAt(lstPlaene.SelectedIndex)
        ' Setting index 0 fires the selection handler again, which redraws the details for the new
        ' first plan.
        If lstPlaene.Items.Count > 0 Then
            lstPlaene.SelectedIndex = 0
        Else
            rtfBox1.Text = ""
        End If



    End Sub

    ''' <summary>
    ''' Fills the rich text box with the plan's Display() text and then bolds known label words in
    ''' it.
    ''' </summary>
    Private Sub lstPlaene_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPlaene.SelectedIndexChanged
        ' Each entry is located with Find, which selects only its first occurrence in the text.
        Dim fomratierteTexte() As String = {"um", "Häufigkeit:", "aufgeweckt:", "heruntergefahren:", "upgedatet:"}

        If lstPlaene.SelectedIndex >= 0 Then

            Dim CZeit As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)

            rtfBox1.Clear()
            ' The font is captured after Clear and before the new text, so the bold labels keep
            ' the box's base font family and size.
            Dim f As Font = rtfBox1.SelectionFont
            rtfBox1.Text = CZeit.Display()
            ' The fifth entry is replaced by the plan name, so the name is bolded and "upgedatet:"
            ' is not.
            fomratierteTexte(4) = CZeit.KlartextName

            'Stati formatieren
            If CZeit.Status = EStatus.Aktiviert Then
                ' The status heading is drawn bold at size 10, green when activated and red
                ' otherwise.
                rtfBox1.Find("Akivierter Zeitplan")
                rtfBox1.SelectionFont = New Font(rtfBox1.SelectionFont.FontFamily, 10, FontStyle.Bold)
                rtfBox1.SelectionColor = Color.Green
            Else
                rtfBox1.Find("Deaktivierter Zeitplan")
                rtfBox1.SelectionFont = New Font(rtfBox1.SelectionFont.FontFamily, 10, FontStyle.Bold)
                rtfBox1.SelectionColor = Color.Red
            End If

            'die Restliche Texte formatieren
            For Each Formatierung As String In fomratierteTexte
                rtfBox1.Find(Formatierung)
                rtfBox1.SelectionFont = New Font(f.FontFamily, f.Size, FontStyle.Bold)
            Next
        End If

        ' Runs even when nothing is selected, so the buttons are disabled after the list empties.
        UeberpruefeEingeschalteteButtons()

    End Sub

    ''' <summary>
    ''' Enables the four plan buttons only while a plan is selected, and sets the toggle button's
    ''' caption to the opposite of the plan's current status.
    ''' </summary>
    Public Sub UeberpruefeEingeschalteteButtons()
        If lstPlaene.SelectedIndex < 0 Then
            cmdLöschen.Enabled = False
            cmdDeaktivieren.Enabled = False
            cmdBearbeiten.Enabled = False
            cmdUmbennen.Enabled = False
        Else
            Dim CPlan As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)
            If CPlan.Status = EStatus.Aktiviert Then
                cmdDeaktivieren.Text = "&Deakivieren"
            Else
                cmdDeaktivieren.Text = "&Aktivieren"
            End If

            cmdLöschen.Enabled = True
            cmdDeaktivieren.Enabled = True
            cmdBearbeiten.Enabled = True
            cmdUmbennen.Enabled = True
        End If

    End Sub

    Private Sub frmZeitplanUebrblick_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstPlaene.Items.Clear()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        Dim RegPfad As String = gRegistryPfad & "\Zeitplan"
        ' One plan per subkey: the key name goes to the constructor and LoadFromRegistry fills in
        ' the rest; with no subkeys the list stays empty.
        Dim AlleKeys() As String = ListAlleLokalSubkeysKeyHKLM(RegPfad)
        If Not AlleKeys Is Nothing Then
            For Each sKey As String In AlleKeys
                Dim zeit As New CZeittask(sKey)
                zeit.LoadFromRegistry(RegPfad)
                lstPlaene.Items.Add(zeit)
            Next
            If lstPlaene.Items.Count > 0 Then
                lstPlaene.SelectedIndex = 0
            End If
        End If
        'Prüfen und löschen von alten Aufgaben
        If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("Suche nach Einträgen von nichtmigrieten Vorgängerversionen in Aufgaben", ELogÜberschrift.Info)
        ' The stored stamp and the current version are both "MM.mm" strings; zero-padding keeps
        ' string order equal to numeric order, e.g. "02.10" >= "02.09" holds, whereas "2.10" <
        ' "2.9".
        Dim letzterScreen As String = CType(LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "ÜberprüfteGeplanteTasks"), String)
        Dim aktuelleVersion As String = My.Application.Info.Version.Major.ToString("00") & "." & My.Application.Info.Version.Minor.ToString("00")
        Dim SuchSchritt As Boolean = True
        ' Evaluates as Not ((letzterScreen Is Nothing) = True), so the version check applies only
        ' when a stamp exists; with no stamp the scan always runs.
        If Not letzterScreen Is Nothing = True Then
            If letzterScreen >= aktuelleVersion Then SuchSchritt = False
        End If

        If SuchSchritt Then
            SchreibeLogDatei("Überprüfe alle Zeitpläne in der Aufgabenplanung", ELogÜberschrift.Info)

            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = "schtasks"
            startInfo.Arguments = "/query"
            startInfo.WindowStyle = ProcessWindowStyle.Minimized
            startInfo.RedirectStandardOutput = True
            startInfo.UseShellExecute = False
            startInfo.CreateNoWindow = True
            ' Runs "schtasks /query" without a window and reads its whole standard output before
            ' the process object is disposed.
            Dim proc As Process = Process.Start(startInfo)
            Dim strOutput As String = proc.StandardOutput.ReadToEnd
            proc.Dispose()
            If strOutput.Length > 0 Then

                If gLogLevel = eLoglevel.Ausführlich Then
                    ' The replacement also feeds the parsing below, but it only adds a space,
                    ' which yields an extra empty token.
                    strOutput = strOutput.Replace("Nicht gestartet", "Nicht gestartet ")
                    SchreibeLogDatei("Zeitpläne Gefundene Aufgaben: " & strOutput, ELogÜberschrift.Info)
                End If
                ' Keeps only the text before the first "\Microsoft". If that text is absent,
                ' IndexOf gives -1 and Math.Max makes the length 1, so no task name can be found.
                strOutput = strOutput.Substring(0, Math.Max(strOutput.IndexOf("\Microsoft"), 1))
                ' Splitting on spaces leaves a task name that begins a new line attached to the
                ' preceding CR LF. Trimming "=" keeps that true when the name follows a line of
                ' "=" characters.
                Dim zeilen() As String = strOutput.Split(" "c)

                Dim gelöscheteTasks As New List(Of String)
                For n As Integer = 0 To zeilen.Count - 1
                    zeilen(n) = zeilen(n).Trim("="c)
                Next

                For Each a As String In zeilen
                    ' A token made of CR, LF, "CM" and further characters yields the name from
                    ' "CM" onward after Substring(2) drops the line break.
                    If a.StartsWith(Chr(13) & Chr(10) & "CM") Then
                        gelöscheteTasks.Add(a.Substring(2))
                    End If
                Next

                ' Matched names are removed and the same index is checked again; only unmatched
                ' names advance it. E.g. with two names where only the first matches an activated
                ' plan, the first is removed, index 0 then fails and becomes 1, and only the
                ' second name remains for deletion.
                Dim index As Integer = 0
                While index < gelöscheteTasks.Count
                    Dim TaskGefunden As Boolean = False
                    For Each z As CZeittask In lstPlaene.Items
                        ' A name counts as referenced only if it equals a listed plan's UID text
                        ' and that plan is activated; deactivated plans do not protect their task.
                        If z.UID.ToString = gelöscheteTasks.Item(index) And z.Status = EStatus.Aktiviert Then
                            TaskGefunden = True
                            If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("Zeitplan OK: " & z.UID, ELogÜberschrift.Info)
                            gelöscheteTasks.RemoveAt(index)
                            Exit For
                        End If
                    Next
                    If TaskGefunden <> True Then
                        If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("Problem alte Zeitpläne:" & gelöscheteTasks.Item(index), ELogÜberschrift.Warnung)
                        index += 1
                    End If
                End While

                If gelöscheteTasks.Count > 0 Then
                    ' Each remaining name is deleted with "/f" so no confirmation is asked. Quotes
                    ' are stripped so the name stays inside its quoted argument, and the process
                    ' is not waited for.
                    For Each Task1 As String In gelöscheteTasks
                        SchreibeLogDatei("Es wurde ein nicht referenzierter Zeitplan einer alten Installation gefunden - dieser wird gelöscht: " & Task1, ELogÜberschrift.Info)
                        startInfo = New ProcessStartInfo
                        startInfo.FileName = "schtasks"
                        startInfo.Arguments = "/delete /tn """ & Task1.Replace("""", "") & """ /f "
                        startInfo.WindowStyle = ProcessWindowStyle.Hidden
                        proc = Process.Start(startInfo)
                        If proc IsNot Nothing Then proc.Dispose()
                    Next
                End If
            Else
                ' An empty task list is only logged; the version stamp is still written below, so
                ' the scan does not repeat until the version changes.
                SchreibeLogDatei("Es konnte keine Taskliste abgerufen werden", ELogÜberschrift.Warnung)
            End If

            ' Records the current version so later loads skip the scan.
            SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "ÜberprüfteGeplanteTasks", My.Application.Info.Version.Major.ToString("00") & "." & My.Application.Info.Version.Minor.ToString("00"))
        End If
        'Wenn nötig eine Neue Aufgabe anlegen
        If StarteMitNeuemZeitplan = True Then
            ' Reset before the call, so the wizard opens only once per setting of the flag.
            StarteMitNeuemZeitplan = False
            cmdNeu_Click(sender, e)
        End If
    End Sub

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the selected plan. Deactivating removes the computer task and resaves the plan as
    ''' Deaktiviert. Activating needs credentials and changes the status and registry entry only if
    ''' writing the task succeeds.
    ''' </summary>
    Private Sub cmdDeaktivieren_Click(sender As Object, e As EventArgs) Handles cmdDeaktivieren.Click

        If lstPlaene.SelectedIndex < 0 Then Exit Sub

        Dim CPlan As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)

        If CPlan.Status = EStatus.Aktiviert Then
            CPlan.Status = EStatus.Deaktiviert
            CPlan.ZeittaskVonComputerLöschen()
            ' The old registry entry is deleted before saving, so the saved plan replaces it.
            CPlan.DeleteRegistry(gRegistryPfad & "\Zeitplan")
            CPlan.SaveToRegistry(gRegistryPfad & "\Zeitplan")
        Else
            Dim credis As New CCredentials
            If FrageBenutzerNamenUndKennwortAb("Bitte geben Sie einen Benutzernamen an, unter dem der Zeitplan ausgeführt wird.", credis) = True Then
                If CPlan.ZeittaskInComputerSchreiben(credis) = True Then
                    CPlan.Status = EStatus.Aktiviert
                    CPlan.DeleteRegistry(gRegistryPfad & "\Zeitplan")
                    CPlan.SaveToRegistry(gRegistryPfad & "\Zeitplan")
                Else
                    MsgBox("Beim Erstellen des Zeitplans ist ein Fehler aufgetreten", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
                End If
            Else
                Exit Sub
            End If

        End If

        ' Redraws the details and the toggle button caption for the new status.
        lstPlaene_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Edits the selected plan in place through the same four dialogs. The button is enabled only
    ''' while a plan is selected (see UeberpruefeEingeschalteteButtons). Cancelling a later dialog
    ''' reloads the plan from the registry to undo the in-memory changes.
    ''' </summary>
    Private Sub cmdBearbeiten_Click(sender As Object, e As EventArgs) Handles cmdBearbeiten.Click
        Dim CPlan As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)
        Dim WZeit As New frmAssistenZeitplan
        WZeit.txtName.Text = CPlan.KlartextName
        If CPlan.Aktion = eZeitAktion.Shutdown Then
            WZeit.radAus.Checked = True
        ElseIf CPlan.Aktion = eZeitAktion.WakeUp Then
            WZeit.radEin.Checked = True
        Else
            WZeit.radUpdates.Checked = True
        End If


        If WZeit.ShowDialog() = DialogResult.Cancel Then Exit Sub

        CPlan.KlartextName = WZeit.txtName.Text

        If WZeit.radAus.Checked = True Then
            CPlan.Aktion = eZeitAktion.Shutdown
        ElseIf WZeit.radEin.Checked = True Then
            CPlan.Aktion = eZeitAktion.WakeUp
        Else
            CPlan.Aktion = eZeitAktion.Update
        End If


        Dim WZeitPc As New frmAssistenZeitplan1
        ' Stored computers are kept only if a known computer's upper-cased name equals the stored
        ' text exactly. E.g. stored "PC1;PC2" with only PC1 known shows PC1 in the list and
        ' reports PC2 as removed.
        Dim CompCSV() As String = Split(CPlan.ComputerToCSV, ";")
        WZeitPc.lstComputer.Items.Clear()

        Dim DeletedComputer As New List(Of String)


        'Computer wieder einfügen
        For Each s As String In CompCSV
            If ImeineComputer.Find(Function(x As cComputer) x.Name.ToUpper = s) IsNot Nothing Then
                WZeitPc.lstComputer.Items.Add(s)
            Else
                DeletedComputer.Add(s)
            End If
        Next

        If DeletedComputer.Count > 0 Then
            Dim tmpText As String = "Folgende Computer sind im Zeitplan, wurden aber in der Domäne nicht gefunden: " & vbCrLf
            For Each tmp As String In DeletedComputer
                tmpText = tmpText & tmp & vbCrLf
            Next
            tmpText = tmpText & vbCrLf & "Diese Computer werden aus dem Zeitplan entfernt."
            Dim FCI As New frmMeldungAnzeigen(gtxtÜberschriftMsgBox, "Computer nicht mehr vorhanden", tmpText, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
            FCI.ShowDialog()
        End If

        ' Cancel restores the stored plan: the edited computer list is cleared and the registry
        ' values are reloaded, undoing the name, action and computer changes.
        If WZeitPc.ShowDialog() = DialogResult.Cancel Then
            'Wiederherstellen des originalen
            CPlan.ClearComputer()
            CPlan.LoadFromRegistry(gRegistryPfad & "\Zeitplan")
            lstPlaene_SelectedIndexChanged(sender, e)
            Exit Sub
        End If

        'Die Computer einfügen
        CPlan.ClearComputer()
        For Each s As String In WZeitPc.lstComputer.Items
            CPlan.AddComputer(s)
        Next


        Dim WZeitH As New frmAssistenZeitplan2

        ' Prefills the frequency dialog from the plan; for weekly plans only the included days are
        ' checked.
        Select Case CPlan.Häufigkeit
            Case EHäufigkeit.Täglich
                WZeitH.cmbXHaufigkeit.SelectedItem = "Täglich"
                WZeitH.cmbxTen.Value = CPlan.Interval
            Case EHäufigkeit.Wöchentlich
                WZeitH.cmbXHaufigkeit.SelectedItem = "Wöchentlich"
                WZeitH.cmbxTen.Value = CPlan.Interval

                ' The result of WochentagEnthalten is converted with CBool before the comparison.
                If CBool(CPlan.WochentagEnthalten(EWochentag.Sonntag)) = True Then
                    WZeitH.chkSo.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Samstag)) = True Then
                    WZeitH.chkSa.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Freitag)) = True Then
                    WZeitH.chkFr.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Donnerstag)) = True Then
                    WZeitH.chkDo.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Mittwoch)) = True Then
                    WZeitH.chkMi.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Dienstag)) = True Then
                    WZeitH.chkDi.Checked = True
                End If
                If CBool(CPlan.WochentagEnthalten(EWochentag.Montag)) = True Then
                    WZeitH.chkMo.Checked = True
                End If

            Case EHäufigkeit.einmal
                WZeitH.cmbXHaufigkeit.SelectedItem = "Einmal"
                WZeitH.datepicker.Value = CPlan.Datum
        End Select

        WZeitH.timepicker.Value = CPlan.Uhrzeit

        If WZeitH.ShowDialog() = DialogResult.Cancel Then
            'Wiederherstellen des originalen
            CPlan.ClearComputer()
            CPlan.LoadFromRegistry(gRegistryPfad & "\Zeitplan")
            lstPlaene_SelectedIndexChanged(sender, e)
            Exit Sub
        End If

        'Zeitplan in Object schreiben
        Select Case WZeitH.cmbXHaufigkeit.SelectedItem
            Case "Täglich"
                CPlan.Häufigkeit = EHäufigkeit.Täglich
                CPlan.Interval = CInt(WZeitH.cmbxTen.Value)
            Case "Wöchentlich"
                CPlan.Häufigkeit = EHäufigkeit.Wöchentlich
                CPlan.Interval = CInt(WZeitH.cmbxTen.Value)

                ' Existing days are cleared first so that days unchecked in the dialog are dropped
                ' from the plan.
                CPlan.ClearWochentag()
                If WZeitH.chkMo.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Montag)
                End If
                If WZeitH.chkDi.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Dienstag)
                End If
                If WZeitH.chkMi.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Mittwoch)
                End If
                If WZeitH.chkDo.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Donnerstag)
                End If
                If WZeitH.chkFr.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Freitag)
                End If
                If WZeitH.chkSa.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Samstag)
                End If
                If WZeitH.chkSo.Checked = True Then
                    CPlan.AddWochentag(EWochentag.Sonntag)
                End If
            Case "Einmal"
                CPlan.Häufigkeit = EHäufigkeit.einmal
                CPlan.Datum = WZeitH.datepicker.Value
        End Select

        CPlan.Uhrzeit = WZeitH.timepicker.Value

        Dim WZeitF As New frmAssistenZeitplan3
        WZeitF.Zeitplan = CPlan
        ' Any result other than OK restores the stored plan from the registry.
        If WZeitF.ShowDialog = DialogResult.OK Then
            Dim credis As New CCredentials
            If FrageBenutzerNamenUndKennwortAb("Bitte geben Sie einen Benutzernamen an, unter dem der Zeitplan ausgeführt wird.", credis) = True Then
                ' The old computer task and registry entry are removed first. Then an active plan
                ' is written again under a fresh UID, and the plan is stored.
                CPlan.ZeittaskVonComputerLöschen()
                CPlan.DeleteRegistry(gRegistryPfad & "\Zeitplan")
                CPlan.NewUID() 'Um das erstellen Fehler zu umgehen, wird eine neue UID gebildet
                ' AndAlso means the task is written only for a plan that was active. A failed
                ' write saves the plan as Deaktiviert, and an inactive plan is just saved under
                ' its new UID.
                If CPlan.Status = EStatus.Aktiviert AndAlso CPlan.ZeittaskInComputerSchreiben(credis) = False Then
                    CPlan.Status = EStatus.Deaktiviert
                    MsgBox("Beim Erstellen des Zeitplans ist ein Fehler aufgetreten", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
                End If
                CPlan.SaveToRegistry(gRegistryPfad & "\Zeitplan")
            Else
                Exit Sub
            End If
        Else
            'Wiederherstellen des originalen
            CPlan.ClearComputer()
            CPlan.LoadFromRegistry(gRegistryPfad & "\Zeitplan")
        End If
        lstPlaene_SelectedIndexChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Renames the selected plan. An empty answer, which InputBox also returns on Cancel, changes
    ''' nothing.
    ''' </summary>
    Private Sub cmdUmbennen_Click(sender As Object, e As EventArgs) Handles cmdUmbennen.Click
        If lstPlaene.SelectedIndex < 0 Then Exit Sub
        Dim CPlan As CZeittask = CType(lstPlaene.SelectedItem, CZeittask)
        Dim NewName As String = InputBox("Neuer Name?", gtxtÜberschriftMsgBox, CPlan.KlartextName)

        If NewName <> "" Then
            ' DeleteRegistry runs while the old name is still set, then the plan is saved with the
            ' new one.
            CPlan.DeleteRegistry(gRegistryPfad & "\Zeitplan")
            ' Removing and re-adding the item makes the list show the new name; the renamed plan
            ' moves to the end and is selected again.
            lstPlaene.Items.Remove(CPlan)
            CPlan.KlartextName = NewName
            CPlan.SaveToRegistry(gRegistryPfad & "\Zeitplan")
            lstPlaene.Items.Add(CPlan)
            lstPlaene.SelectedItem = CPlan
        End If

    End Sub

    ''' <summary>
    ''' Opens the schedule log dialog modally.
    ''' </summary>
    Private Sub llLog_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llLog.LinkClicked
        Dim F As New frmLogZeitplan
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the dialog for the time before shutdown modally.
    ''' </summary>
    Private Sub llZeitVormHerunterfahren_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llZeitVormHerunterfahren.LinkClicked
        Dim F As New frmZeitplanHerunterfahrenZeit
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applies the accent colour to the button panel and the link colour to both link labels.
    ''' </summary>
    Private Sub SetzeFormFarben(Akzentfarbe As Color, Linkfarbe As Color)
        FlowLayoutPanel1.BackColor = Akzentfarbe
        llLog.LinkColor = Linkfarbe
        llZeitVormHerunterfahren.LinkColor = Linkfarbe
    End Sub
End Class
