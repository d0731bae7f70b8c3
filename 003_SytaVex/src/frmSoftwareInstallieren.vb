' A form for remote software installation: the user picks a package file, optional switches, an
' optional folder of extra files and a list of target computers. A background worker then copies
' the files to each computer's c$\temp share and starts the install command that matches the file
' extension. The Schritt field gates which controls are enabled, and Schritttest applies it.
' Schritt is 1 after a file is chosen and 0 at load and after each run. DoWork reads the dialog,
' text box, folder Tag and list, and returns a CMeldungen that RunWorkerCompleted shows as a
' report.
Imports QUAMERELCommon
Imports QUAMERELCommon.MKlassen
Public Class frmSoftwareInstallieren
    Public Schritt As Integer = 0
    Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
        llAuswählen.LinkColor = LinkFarbe
        lllOrdner.LinkColor = LinkFarbe
    End Sub
    ''' <summary>
    ''' At step 0 the switch box is disabled, but at step 1 it is left alone, so its enabled state
    ''' stays whatever the file selection handler set for that extension.
    ''' </summary>
    Public Sub Schritttest()
        If Schritt = 0 Then
            lblgewaehlteSoftware.Visible = False
            txtSchalter.Enabled = False
            lstComputer.Enabled = False
            lllOrdner.Enabled = False
            cmdInstallieren.Enabled = False
            cmdPlus.Enabled = True
            cmdMinus.Enabled = True
        Else
            lblgewaehlteSoftware.Visible = True
            lstComputer.Enabled = True
            lllOrdner.Enabled = True
            cmdInstallieren.Enabled = True
            cmdPlus.Enabled = True
            cmdMinus.Enabled = True
        End If

    End Sub
    Private Sub cmdAuswaehlen_Click(sender As Object, e As EventArgs) Handles llAuswählen.Click
        Dim Ergebnis As DialogResult = ofDLG1.ShowDialog()

        If Ergebnis = DialogResult.OK Then
            lblgewaehlteSoftware.Text = "Softwarepaket: " & ofDLG1.SafeFileName
            Schritt = 1
            ' An .msi gets "/q" as its default switch, while .msu and .cab take no switches. Any
            ' other file keeps the previous switch text but stays editable.
            If ofDLG1.FileName.EndsWith(".msi") Then
                txtSchalter.Text = "/q"
                txtSchalter.Enabled = True

            ElseIf ofDLG1.FileName.EndsWith(".msu") Or ofDLG1.FileName.EndsWith(".cab") Then
                txtSchalter.Enabled = False
            Else
                txtSchalter.Enabled = True
            End If

            Schritttest()
        End If
    End Sub
    Private Sub cmdInstallieren_Click(sender As Object, e As EventArgs) Handles cmdInstallieren.Click
        If bgWorkerInstall.IsBusy Then
            MsgBox(gtxtHintergrundAktion, vbCritical, gtxtÜberschriftMsgBox)
        Else
            bgWorkerInstall.RunWorkerAsync()
            MsgBox("Installtion wurde gestartet, Sie werden über die Ergebnisse benachrichtigt", vbInformation, gtxtÜberschriftMsgBox)
            ' The button stays disabled after a run, because RunWorkerCompleted resets Schritt to
            ' 0 and a new file must be chosen to enable it again.
            cmdInstallieren.Enabled = False
        End If

    End Sub

    Private Sub frmSoftwareInstallieren_Load(sender As Object, e As EventArgs) Handles Me.Load
        Schritttest()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
    End Sub


    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.Close()

    End Sub

    Private Sub cmdPlus_Click(sender As Object, e As EventArgs) Handles cmdPlus.Click
        ' The offered names are all computers in ImeineComputer minus those already listed, so the
        ' same computer is not added twice. ArrayList.Remove drops only the first match of each
        ' name.
        Dim AliasListe As New ArrayList
        For Each MeinComputer As cComputer In ImeineComputer
            AliasListe.Add(MeinComputer.Name)
        Next
        For Each mucomputer As String In lstComputer.Items
            AliasListe.Remove(mucomputer)
        Next
        Dim MeinfrmComputerauswahl As New frmComputerAuswahl(AliasListe, True, "Computer auswählen")
        AliasListe = MeinfrmComputerauswahl.showDialogMitErgebnis()
        ' When the selection dialog returns Nothing, no computers are added.
        If Not AliasListe Is Nothing Then
            For Each MeinComputer As String In AliasListe
                lstComputer.Items.Add(MeinComputer)
            Next
        End If
    End Sub

    Private Sub cmdMinus_Click(sender As Object, e As EventArgs) Handles cmdMinus.Click
        Dim i As Integer = 0

        ' The index only advances when nothing is removed, because RemoveAt shifts the later items
        ' down. For example, with A and B selected out of A, B, C, index 0 removes A and then B,
        ' and C is kept.
        While i < lstComputer.Items.Count
            If lstComputer.GetSelected(i) Then
                lstComputer.Items.RemoveAt(i)
            Else
                i += 1
            End If
        End While

    End Sub

    Private Sub lnkLabelOrdner_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lllOrdner.LinkClicked
        ' The browse dialog starts from the chosen package's path.
        fldrBrowsDLG.SelectedPath = ofDLG1.FileName

        If fldrBrowsDLG.ShowDialog = DialogResult.OK Then
            ' The Tag holds the chosen folder, or "" after a cancel, and DoWork reads it as the
            ' source folder. If the Tag was never set, CStr gives Nothing, and VB treats Nothing
            ' <> "" as False, so no folder is copied.
            lllOrdner.Tag = fldrBrowsDLG.SelectedPath
            lllOrdner.Text = "Optional: Ordner für zusätzlich für die Installation benötigte Dateien: " & fldrBrowsDLG.SelectedPath
        Else
            lllOrdner.Text = "Ordner für zusätzlich für die Installation benötigte Dateien"
            lllOrdner.Tag = ""
        End If

    End Sub
    Public Sub ZeigeInStatusleisteAn(meinText As String)
        Statuslabel1.Text = meinText
    End Sub

    Private Sub bgWorkerInstall_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkerInstall.DoWork
        Dim Computer As New List(Of String)
        ' One GUID folder name is shared by every computer in this run, so the extra files and the
        ' package land in the same temp folder on each target.
        Dim OrdnerName As String = Guid.NewGuid.ToString
        Dim ComputerErfolg As String = ""
        Dim ComputerNichtErfolgreich As String = ""
        Dim Dateiname As String = ofDLG1.FileName
        Dim DateiSafeName As String = ofDLG1.SafeFileName
        Dim SchalterAnDieDatei As String = txtSchalter.Text
        Dim QuellOrdner As String = CStr(lllOrdner.Tag)
        Dim ErfolgreichCount As Integer = 0
        Dim FehlerCount As Integer = 0

        Dim mComputer As String

        Dim Meldungen As mCommon.CMeldungen

        For Each mComputer In lstComputer.Items
            Computer.Add(mComputer)
        Next

        For Each MeinComputer As String In Computer
            Try   'Einfachheitshalber wird immer das ganze Archiv verteilt
                Dim MeineAction As Action(Of String) = AddressOf ZeigeInStatusleisteAn
                Try
                    StatusStrip1.BeginInvoke(MeineAction, "Bereite Software auf Zielrechner " & MeinComputer & " vor")
                Catch ex As Exception

                End Try
                ' The extra folder is copied before the package, with overwrite, so the package
                ' file ends up alongside those files in the GUID folder.
                If QuellOrdner <> "" Then
                    My.Computer.FileSystem.CopyDirectory(QuellOrdner, "\\" & MeinComputer & "\c$\temp\" & OrdnerName, True)

                End If
                My.Computer.FileSystem.CopyFile(Dateiname, "\\" & MeinComputer & "\c$\temp\" & OrdnerName & "\" & DateiSafeName, True)
                If Dateiname.EndsWith(".msu", StringComparison.OrdinalIgnoreCase) Then 'Extrahieren

                    ' The remote paths use C:\temp because the commands run on the target, while
                    ' the copies went through the \\computer\c$ admin share.
                    MRemoteStart.RemoteStart("expand.exe -f:* """ & "C:\temp\" & OrdnerName & "\" & DateiSafeName & """ C:\temp\" & OrdnerName & "\", MeinComputer, -1)
                    Dim Inf As New System.IO.DirectoryInfo("\\" & MeinComputer & "\C$\temp\" & OrdnerName)
                    Dim DateiMitpfad As String = ""

                    'Mehrfaches Suchen nach Datei im Extraktionsordner, bis Datei gefunden wurde
                    For i As Integer = 1 To 30
                        ' The search looks for a .cab whose name starts with the first five
                        ' characters of the .msu name. A name shorter than five characters makes
                        ' Substring throw, and that computer is then counted as failed.
                        Dim query = From x In Inf.GetFiles(DateiSafeName.Substring(0, 5) & "*.cab", System.IO.SearchOption.AllDirectories)
                                    Select x.FullName
                        DateiMitpfad = query.FirstOrDefault()

                        ' FirstOrDefault gives Nothing when no file matches, and VB compares
                        ' Nothing as equal to "", so the loop polls about once a second for up to
                        ' 30 tries.
                        If DateiMitpfad <> "" Then Exit For
                        Threading.Thread.Sleep(1000)
                    Next
                    ' If nothing was found after 30 tries, DateiMitpfad is still Nothing and
                    ' Replace throws, so the computer lands in the failure list. Otherwise the
                    ' share path is turned back into a local C: path for dism.
                    DateiMitpfad = DateiMitpfad.Replace("\\" & MeinComputer & "\C$", "C:")
                    Threading.Thread.Sleep(5000) 'Auf alle Dateien warten.

                    MRemoteStart.RemoteStart("dism /online /add-package /PackagePath:" & DateiMitpfad & "", MeinComputer, -1)
                Else
                    If Dateiname.EndsWith(".msi", StringComparison.OrdinalIgnoreCase) Then 'Msi Installer
                        MRemoteStart.RemoteStart("msiexec /i ""C:\temp\" & OrdnerName & "\" & DateiSafeName & """" & " " & SchalterAnDieDatei, MeinComputer, -1)

                    ElseIf Dateiname.EndsWith(".cab", StringComparison.OrdinalIgnoreCase) Then
                        MRemoteStart.RemoteStart("dism /online /add-package /PackagePath:""C:\temp\" & OrdnerName & "\" & DateiSafeName & "", MeinComputer, -1)

                    Else
                        MRemoteStart.RemoteStart("""C:\temp\" & OrdnerName & "\" & DateiSafeName & """" & " " & SchalterAnDieDatei, MeinComputer, -1)
                    End If

                End If

                ' Success only means the copy and the remote start call returned without an
                ' exception, which is why the report says the installation was started.
                ComputerErfolg = ComputerErfolg & MeinComputer & vbCrLf
                ErfolgreichCount = ErfolgreichCount + 1
            Catch ex As Exception
                ComputerNichtErfolgreich = ComputerNichtErfolgreich & MeinComputer & vbCrLf
                FehlerCount = FehlerCount + 1
                ' Each failure is logged with its full exception, and the loop goes on to the next
                ' computer.
                mCommon.SchreibeLogDatei("Installieren der Software  auf " & MeinComputer & " :" & ex.ToString, mCommon.ELogÜberschrift.Fehler)
            End Try
        Next

        Meldungen = New mCommon.CMeldungen
        ' Each category is set only when its count is above zero, and singular or plural wording
        ' is picked from the count.
        If ErfolgreichCount > 0 Then
            If ErfolgreichCount = 1 Then
                Meldungen.Positiv = "Der Installationsvorgang wurde auf diesen Computer gestartet: " & vbCrLf & ComputerErfolg
            Else
                Meldungen.Positiv = "Der Installationsvorgang wurde auf folgenden Computern gestartet: " & vbCrLf & ComputerErfolg
            End If
        End If
        If FehlerCount > 0 Then
            If FehlerCount = 1 Then
                Meldungen.Critical = "Bei folgendem Computern trat bei der Installation ein Fehler auf:" & vbCrLf & ComputerNichtErfolgreich
            Else
                Meldungen.Critical = "Bei folgenden Computern traten bei der Installation Fehler auf:" & vbCrLf & ComputerNichtErfolgreich
            End If


        End If
        e.Result = Meldungen
    End Sub

    Private Sub bgWorkerInstall_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorkerInstall.RunWorkerCompleted

        Statuslabel1.Text = ""
        ' Resetting to step 0 hides the package label and disables the list and the install button
        ' until a new file is chosen.
        Schritt = 0
        Schritttest()
        Dim Bericht As String

        Dim Ergebnis As mCommon.CMeldungen
        Ergebnis = CType(e.Result, mCommon.CMeldungen)
        ' Both message parts are joined, and a part that was never set simply adds nothing before
        ' or after the line break.
        Bericht = Ergebnis.Positiv & vbCrLf & Ergebnis.Critical

        Dim meinfrmCMeldung As New frmMeldungAnzeigen(gtxtÜberschriftMsgBox, "Installieren von Software", Bericht, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
        meinfrmCMeldung.Show()


    End Sub
End Class
