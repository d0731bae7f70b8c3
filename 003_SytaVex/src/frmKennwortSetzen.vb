' A Windows Forms dialog sets the password of a named local account on every computer listed in
' lstComputer, and can optionally create that account and enable or disable it. The click handler
' checks the input, locks the controls and starts bgWorker. DoWork then runs PowerShell against
' each computer: it pings the computer, checks whether the account exists, then sets the password
' or creates the account, and finally changes its flags. Status text goes to the UI thread through
' BeginInvoke, and per-computer results are collected into one string. RunWorkerCompleted shows
' that string, unlocks the controls and closes the form.
Imports QUAMERELCommon

Public Class frmKennwortSetzen
    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs) Handles gp1.Enter

    End Sub

    ''' <summary>
    ''' A checked box shows the password in plain text; otherwise each character is masked with '*'.
    ''' </summary>
    Private Sub chKAnzeigen_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkKlar.CheckedChanged
        Dim aktuellerZustand As CheckState
        aktuellerZustand = chkKlar.CheckState
        If aktuellerZustand = CheckState.Checked Then
            txtKennwort.PasswordChar = ""
        Else
            txtKennwort.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' The layout is suspended while the shared accent colour is applied, so the form redraws once
    ''' instead of once per change.
    ''' </summary>
    Private Sub frmKennwortSetzen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        SetzeFormFarben(MeineKlassenUNDGloableVariablen.gAkzentFarbe, MeineKlassenUNDGloableVariablen.gLinkFarbe)
        Me.ResumeLayout()
    End Sub

    Public Sub SetzeFormFarben(akzentFarbe As Color, ByVal LinkFarbe As Color)
        FlowLayoutPanel3.BackColor = akzentFarbe
    End Sub

    Private Sub cmdAbbrechen_Click(sender As System.Object, e As System.EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The buttons, the input group and the cursor stay in their busy state until
    ''' bgWorker_RunWorkerCompleted restores them, so the user cannot change the input or start a
    ''' second run meanwhile.
    ''' </summary>
    Private Sub cmdAusführen_Click(sender As System.Object, e As System.EventArgs) Handles cmdAusführen.Click
        ' Both fields are required, and nothing is started when either one is empty.
        If txtKennwort.Text = "" Or txtUser.Text = "" Then
            MsgBox("Bitte geben Sie einen Benutzer und ein Kennwort ein", MsgBoxStyle.Critical, QUAMERELCommon.MKlassen.gtxtÜberschriftMsgBox)
            Return
        End If

        cmdAbbrechen.Enabled = False
        cmdAusführen.Enabled = False
        tmrPunkte.Enabled = True
        gp1.Enabled = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        ' RunWorkerAsync throws if the worker is already running; disabling cmdAusführen above
        ' keeps a second click from reaching this line.
        bgWorker.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and handles each computer in turn, appending one or more result
    ''' texts per computer to txtMeldung, which becomes e.Result for RunWorkerCompleted.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Dim Runspace As System.Management.Automation.Runspaces.Runspace = Nothing
        Dim txtMeldung As String = ""
        ' The account name and password are read once, so every computer in the loop gets the same
        ' values.
        Dim User As String = txtUser.Text
        Dim Kennwort As String = txtKennwort.Text

        ' The delegate is passed to SchreibeStatusleiste, which marshals it to the UI thread to
        ' update the status label.
        Dim ZeigeInStatusleisteAction As Action(Of String) = AddressOf ZeigeInStatusleisteAn

        For Each comp As String In Me.lstComputer.Items
            ' Reset for each computer; only a successful password set or account creation turns it
            ' on, and only then is the enable/disable step run.
            Dim Kennwortgesetzt As Boolean = False

            Dim state As System.Management.Automation.Runspaces.InitialSessionState = System.Management.Automation.Runspaces.InitialSessionState.CreateDefault

            ' A new runspace is opened for each computer, and every pipeline created for that
            ' computer below runs in it.
            Runspace = System.Management.Automation.Runspaces.RunspaceFactory.CreateRunspace(state)
            Runspace.Open()

            'Überprüfung ob Computer eingeschaltet 
            Dim cmd As New System.Management.Automation.Runspaces.Command("Test-Connection")
            cmd.Parameters.Add("-ComputerName", comp)
            cmd.Parameters.Add("-Count", 2)
            cmd.Parameters.Add("-quiet")

            Dim ping As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
            ping.Runspace = Runspace
            ping.Commands.AddCommand(cmd)

            SchreibeStatusleiste(ZeigeInStatusleisteAction, "Teste Verbindung zu " & comp)
            Try

                ' A computer that does not answer adds "nicht eingeschaltet" to the result; an
                ' exception here is only logged, and that computer gets no entry in txtMeldung.
                Dim results = ping.Invoke()
                If results.item(0).ToString = "True" Then

                    'Prüfen ob Benutzer vorhanden ist
                    Dim Script1 As String = "$user = """ & PsText(User) & """" & vbNewLine &
                                        "$colusers = ([ADSI](""WinNT://" & PsText(comp) & ",computer"")).children | ? {$_.psbase.schemaClassName -eq ""User""} | Select -expand Name " & vbNewLine &
                                         "If ($colusers -contains $user) {return $True}" & vbNewLine &
                                         "Else {" & vbNewLine &
                                         "return $False" & vbNewLine &
                                         "}"

                    ' Script1 lists the names of all User-class children of the WinNT computer
                    ' object and returns True if the account name is among them; PowerShell's
                    ' -contains compares case-insensitively.
                    Dim Pipeline3 As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
                    Pipeline3.Runspace = Runspace
                    Pipeline3.Commands.AddScript(Script1)
                    SchreibeStatusleiste(ZeigeInStatusleisteAction, "Überprüfe ob Benutzer " & User & " auf " & comp & " existiert")
                    Try

                        Dim innerresults = Pipeline3.Invoke()
                        ' Only a first result of "True" leads to setting the password; any other
                        ' value is handled as a missing account.
                        If innerresults.item(0).ToString = "True" Then
                            Dim Script3 As String
                            ' Every value placed in the script passes through PsText, so quotes,
                            ' backticks and $ in a name or password stay literal text inside the
                            ' double-quoted strings. The script returns True on success and the
                            ' $error collection if it fails.
                            Script3 = "$c = """ & PsText(comp) & """" & vbNewLine &
                                             "$password = """ & PsText(Kennwort) & """" & vbNewLine &
                                             "$user = """ & PsText(User) & """" & vbNewLine &
                                             "$account = [ADSI](""WinNT://""+$c+""/$user, user"")" & vbNewLine &
                                             "Try {" & vbNewLine &
                                             "$account.psbase.invoke(""SetPassword"", $password)" & vbNewLine &
                                             "$account.psbase.CommitChanges() " & vbNewLine &
                                             "return $True" & vbNewLine &
                                             "}" & vbNewLine &
                                             "Catch {" & vbNewLine &
                                             "return $error" & vbNewLine &
                                             "}"


                            Dim Pipeline4 As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
                            Pipeline4.Runspace = Runspace
                            Pipeline4.Commands.AddScript(Script3)
                            SchreibeStatusleiste(ZeigeInStatusleisteAction, "Setzte Kennwort von " & User & " auf " & comp)

                            Dim FirmKennFehler As String = ""
                            Try
                                Dim Pipeline4Ergebnis = Pipeline4.Invoke()


                                ' The code expects two outputs on success: a null first item from
                                ' the SetPassword invoke, then the returned True. A non-null first
                                ' item, or a second item other than True, is treated as error text
                                ' and logged.
                                If Pipeline4Ergebnis.item(0) Is Nothing Then
                                    If Pipeline4Ergebnis.item(1).ToString = "True" Then
                                        txtMeldung &= comp & ": Kennwort erfolgreich gesetzt"
                                        Kennwortgesetzt = True
                                    Else
                                        txtMeldung &= comp & ": Fehler beim Setzen des Kennworts"
                                        FirmKennFehler = "Fehler: " & Pipeline4Ergebnis.item(1).ToString
                                    End If

                                Else
                                    txtMeldung &= comp & ": Fehler beim Setzen des Kennworts"
                                    FirmKennFehler = "Fehler: " & Pipeline4Ergebnis.item(0).ToString
                                End If
                                ' The log is written only when one of the branches above has
                                ' stored error text.
                                If FirmKennFehler <> "" Then mCommon.SchreibeLogDatei("'Kennwort setzen' (Kennwort setzen) " & comp & " Benutzer:" & User & vbNewLine & FirmKennFehler, mCommon.ELogÜberschrift.Fehler)


                            Catch ex As Exception
                                ' Invoke itself can throw, for example when the password is
                                ' rejected; the message then points the user to the password
                                ' rules.
                                txtMeldung &= comp & ": Fehler beim Setzen des Kennworts, bitte überprüfen ob das Kennwort den Anforderungen entspricht."
                                mCommon.SchreibeLogDatei("'Kennwort setzen' (Kennwort setzen) " & comp & " Benutzer:" & User & ex.ToString & vbNewLine & FirmKennFehler, mCommon.ELogÜberschrift.Fehler)
                            End Try
                        Else ' Benutzer anlegen
                            ' The missing account is always reported, whether or not it is then
                            ' created.
                            txtMeldung &= comp & ": der Benutzer war nicht vorhanden" & vbNewLine
                            ' An account is created only when chkAnlegen is checked; otherwise the
                            ' computer is left with just the message above.
                            If chkAnlegen.Checked Then
                            SchreibeStatusleiste(ZeigeInStatusleisteAction, "Lege Benutzer " & User & " auf " & comp & " an")

                            Dim BenutzerAnlegenScript As String
                            ' The script creates a User object under the WinNT computer, sets its
                            ' password and saves it with SetInfo. Its two method calls are the two
                            ' outputs checked below.
                            BenutzerAnlegenScript = "$c = """ & PsText(comp) & """" & vbNewLine &
                                             "$password = """ & PsText(Kennwort) & """" & vbNewLine &
                                             "$user = """ & PsText(User) & """" & vbNewLine &
                                             "[ADSI]$remcomp=""WinNT://$c""" & vbNewLine &
                                                "$account=$remcomp.create(""User"",$user)" & vbNewLine &
                                                "$account.SetPassword($password)" & vbNewLine &
                                                "$Account.SetInfo()"

                            Dim Pipeline As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
                            Pipeline.Runspace = Runspace
                            Pipeline.Commands.AddScript(BenutzerAnlegenScript)

                            Dim FirmKennFehler As String = ""
                            Try

                                Dim PipelineErgebnis = Pipeline.Invoke()
                                ' Success requires exactly two results that are both null. Any
                                ' other count is reported as a failure to create the account, and
                                ' the first item is logged if it is not null.
                                If PipelineErgebnis.Count = 2 Then
                                    If PipelineErgebnis.item(0) Is Nothing And PipelineErgebnis.item(1) Is Nothing Then 'Benutzer angeleget und Kennwort erfolgreich gesetzt
                                        txtMeldung &= comp & ": Benutzer angeleget und Kennwort erfolgreich gesetzt"
                                        Kennwortgesetzt = True
                                    Else
                                        If PipelineErgebnis.item(0) Is Nothing Then
                                            FirmKennFehler = "Fehler: " & PipelineErgebnis.item(1).ToString
                                        Else
                                            FirmKennFehler = "Fehler: " & PipelineErgebnis.item(0).ToString
                                        End If

                                    End If
                                Else 'Fehler beim User erstellen
                                    txtMeldung &= comp & ": Fehler beim Anlegen des Benutzers"
                                    If Not PipelineErgebnis.item(0) Is Nothing Then
                                        mCommon.SchreibeLogDatei("'Kennwort setzen' (Benutzer anlegen) " & comp & " Benutzer:" & PipelineErgebnis.item(0).ToString, mCommon.ELogÜberschrift.Fehler)
                                    End If
                                End If

                            Catch ex As Exception
                                txtMeldung &= comp & ": Fehler beim Anlegen des Benutzers, bitte überprüfen ob das Kennwort den Anforderungen entspricht."
                                mCommon.SchreibeLogDatei("'Kennwort setzen' (Benutzer anlegen) " & comp & " Benutzer:" & User & ex.ToString & vbNewLine & FirmKennFehler, mCommon.ELogÜberschrift.Fehler)
                            End Try
                            End If
                        End If
                    Catch ex As Exception
                        ' If checking the account fails, only the log records it. Kennwortgesetzt
                        ' is still False, so the enable/disable step below is skipped for this
                        ' computer.
                        mCommon.SchreibeLogDatei("'Kennwort setzen' (Überprüfung des Benutzers) " & comp & " Benutzer:" & User & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                    End Try


                    'Benutzer deaktivieren oder aktivieren?
                    If Kennwortgesetzt = True Then

                        ' When neither option is selected, the account flags are left unchanged.
                        If radAktivieren.Checked = True Or raddeaktivieren.Checked = True Then
                            Dim AktivDeaktvi As String

                            Dim ScriptAktivDeaktivi As String
                            ' The script reads the account's userflags and rewrites them,
                            ' combining the $enable and $disable values bitwise.
                            ScriptAktivDeaktivi = "$c = """ & PsText(comp) & """" & vbNewLine &
                                                        "$user = """ & PsText(User) & """" & vbNewLine &
                                                        "$enable = 512" & vbNewLine &
                                                        "$disable = 2" & vbNewLine &
                                                        "$account = [ADSI](""WinNT://""+$c+""/$user, user"")" & vbNewLine
                            If radAktivieren.Checked = True Then
                                ' The $enable bit is set and the $disable bit is cleared; for
                                ' example, flags of 514 become (514 -bor 512) -band -bnot 2 = 512.
                                ScriptAktivDeaktivi = ScriptAktivDeaktivi & "$account.userflags = ($account.userflags.value -bor $enable) -band -bnot $disable" & vbNewLine
                                AktivDeaktvi = "aktiviert"
                            Else
                                ' Only the $disable bit is added and all other bits are kept; for
                                ' example, 512 becomes 514.
                                ScriptAktivDeaktivi = ScriptAktivDeaktivi & "$account.userflags = $account.userflags.value -bor $disable" & vbNewLine
                                AktivDeaktvi = "deaktiviert"
                            End If
                            ' SetInfo writes the changed flags back to the account; without it the
                            ' assignment above would stay local to the script.
                            ScriptAktivDeaktivi = ScriptAktivDeaktivi & "$Account.SetInfo()"

                            Dim Pipeline5 As System.Management.Automation.PowerShell = System.Management.Automation.PowerShell.Create()
                            Pipeline5.Runspace = Runspace
                            Pipeline5.Commands.AddScript(ScriptAktivDeaktivi)
                            Dim FirmKennFehler As String = ""
                            Try

                                Dim PipelineErgebnisAktDeakt = Pipeline5.Invoke()
                                ' The success text is added only when the first output is null; a
                                ' non-null output adds nothing to the result and is not logged.
                                If PipelineErgebnisAktDeakt.item(0) Is Nothing Then 'Keine Fehlermeldung
                                    txtMeldung &= comp & ":Benutzer wurde " & AktivDeaktvi & "."

                                End If

                            Catch ex As Exception
                                mCommon.SchreibeLogDatei("'Kennwort setzen' (Benutzer deaktivieren/aktivieren) " & comp & " Benutzer:" & User & ex.ToString, mCommon.ELogÜberschrift.Fehler)
                                txtMeldung &= comp & ":Fehler beim Deaktivieren bzw. Aktivieren des Benutzers"
                            End Try
                        End If
                    End If


                Else
                    ' This entry ends with a line break, while most of the other entries do not.
                    txtMeldung &= comp & ": nicht eingeschaltet." & vbNewLine
                End If


            Catch ex As Exception
                mCommon.SchreibeLogDatei("'Kennwort setzen' (Überprüfung der Verbindung):" & comp & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            End Try
        Next
        ' The status label is emptied before the result string is handed to RunWorkerCompleted.
        SchreibeStatusleiste(ZeigeInStatusleisteAction, "")
        e.Result = txtMeldung

    End Sub

    'Maskiert einen Wert für eine PowerShell-Zeichenkette in doppelten Anführungszeichen
    Private Function PsText(ByVal Wert As String) As String
        ' Each backtick, straight double quote, $ and typographic double quote gets a backtick
        ' prefix, PowerShell's escape character, so the value cannot end the string or expand
        ' variables; Nothing yields an empty string.
        If Wert Is Nothing Then Return ""
        Dim Ergebnis As New System.Text.StringBuilder()
        For Each Zeichen As Char In Wert
            ' For example, a"b$c becomes a`"b`$c.
            If Zeichen = "`"c OrElse Zeichen = """"c OrElse Zeichen = "$"c OrElse Zeichen = ChrW(&H201C) OrElse Zeichen = ChrW(&H201D) OrElse Zeichen = ChrW(&H201E) Then
                Ergebnis.Append("`"c)
            End If
            Ergebnis.Append(Zeichen)
        Next
        Return Ergebnis.ToString()
    End Function

    Private Sub frmKennwortSetzen_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the worker runs, so the form cannot go away while the loop is
        ' still posting status updates to it.
        If bgWorker.IsBusy Then e.Cancel = True

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork has finished; the worker is no longer busy here, so the
    ''' Me.Close below is not cancelled by FormClosing.
    ''' </summary>
    Private Sub bgWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
        Me.Cursor = Windows.Forms.Cursors.Default
        tmrPunkte.Enabled = False
        statusLabel1.Text = ""

        ' The dialog is modal, so the form closes only after the user has dismissed the result.
        Dim Anzeige As frmMeldungAnzeigen = New frmMeldungAnzeigen("Kennwort setzen", "Ergebnis:", CStr(e.Result), frmMeldungAnzeigen.eWarnbild.Info, 100, False)
        Anzeige.ShowDialog()

        gp1.Enabled = True
        cmdAbbrechen.Enabled = True
        cmdAusführen.Enabled = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each tick adds one dot until the text ends with three, and the next tick strips them, so
    ''' "Teste" becomes "Teste.", "Teste..", "Teste..." and then "Teste" again.
    ''' </summary>
    Private Sub tmrPunkte_Tick(sender As System.Object, e As System.EventArgs) Handles tmrPunkte.Tick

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
    ''' Runs on the UI thread when it is invoked through SchreibeStatusleiste from the worker.
    ''' </summary>
    Public Sub ZeigeInStatusleisteAn(ByVal meinText As String)
        statusLabel1.Text = meinText
    End Sub


    Private Sub SchreibeStatusleiste(ByVal StatusAnzeigen As Action(Of String), ByVal Anzeigetext As String)
        Try
            ' BeginInvoke queues the delegate on the UI thread and returns at once. Any exception
            ' from it is ignored, so a failed status update never stops the loop in DoWork.
            Me.StatusStrip1.BeginInvoke(StatusAnzeigen, Anzeigetext)
        Catch ex As Exception

        End Try
    End Sub

End Class
