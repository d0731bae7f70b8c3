' Copies either one folder or a set of files to the administrative drive shares of several chosen
' computers. The source and the target are picked through dialogs and shown as trees. The target
' drive and folder are picked on the first listed computer and then used for every computer. On OK
' the computers are spread round-robin over a fixed pool of background workers, and each worker
' copies to its own computers. Each finished worker adds its counts and texts to a shared result
' object; when its counter reaches zero, a summary is shown and the form is reset. While the
' source and target dialogs are open, Explorer's settings for hidden and protected files can be
' switched on and are restored afterwards.
Imports System.ComponentModel
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports QUAMERELCommon
Public Class frmOrdnerKopieren
    ''' <summary>
    ''' Selects folder mode or file mode; Load, the source link and the workers all read it, so it
    ''' must be set before the form is shown.
    ''' </summary>
    Public OrdnerOderDatei As eArt
    ''' <summary>
    ''' Chosen once on the first computer and applied to every computer as its "X$" share; an empty
    ''' value means no drive was picked, and it is cleared after all jobs finish.
    ''' </summary>
    Public ZielLaufwerksbuchstabe As String
    Enum eArt As Byte
        Ordner = &HFF
        Datei = &H0
    End Enum
    ''' <summary>
    ''' Called from Load with the global colors so all four links match the theme.
    ''' </summary>
    Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
        llEntfernen.LinkColor = LinkFarbe
        llhinzu.LinkColor = LinkFarbe
        llQuellordner.LinkColor = LinkFarbe
        llZielOrdner.LinkColor = LinkFarbe
    End Sub

    Private Sub llQuellordner_Click(sender As Object, e As EventArgs) Handles llQuellordner.Click
        Dim ergebnis As DialogResult
        ' The depth is appended to each node key, so the same folder name at different levels gets
        ' a distinct key in the tree.
        Dim ordnertiefe As Integer = 0 ' Wird zum durchzählen der Pfadtiefe benutzt
        Dim statusStystemdateienAnzeigenGeändert As Boolean = False
        Dim statusVersteckteDateienAnzeigenGeändert As Boolean = False

        ' The registry is switched before any dialog opens and is set back at the end of this
        ' method, whatever the dialog result.
        SchalteSystemUndVersteckteDateinImExplorerSichtBar(statusStystemdateienAnzeigenGeändert, statusVersteckteDateienAnzeigenGeändert)
        FolderBrowserDlgQuelle.Description = "Bitte wählen Sie einen Quellodner aus"
        FolderBrowserDlgQuelle.ShowNewFolderButton = False
        If OrdnerOderDatei = eArt.Ordner Then
            ergebnis = FolderBrowserDlgQuelle.ShowDialog()
            If ergebnis = DialogResult.OK Then
                tvQuelle.Nodes.Clear()
                Dim aktuellPfad As String
                Dim compElement As String() = Split(FolderBrowserDlgQuelle.SelectedPath, "\")
                Dim partNNpfad As String
                Dim aktNode As TreeNode
                aktNode = tvQuelle.Nodes.Add("Computer", My.Computer.Name, 1, 1)
                aktuellPfad = "Computer"
                ' Example: for C:\Daten\Projekt the nodes keyed C:0, Daten1 and Projekt2 are
                ' chained below the Computer root; each Find locates the parent node that was just
                ' added by its key.
                For Each part As String In compElement
                    partNNpfad = part & ordnertiefe
                    aktNode = tvQuelle.Nodes.Find(aktuellPfad, True)(0).Nodes.Add(partNNpfad, part)
                    aktuellPfad = part & ordnertiefe
                    aktNode.EnsureVisible()
                    ordnertiefe += 1
                    ' After the loop the Tag holds the last path segment (Projekt in the example),
                    ' which DoWork uses as the folder name created under each target.
                    FolderBrowserDlgQuelle.Tag = part
                Next
            End If
        Else
            ergebnis = OpenFileDialogQuelle.ShowDialog
            If ergebnis = DialogResult.OK Then
                'Vorerst die Treeview leeren
                tvQuelle.Nodes.Clear()
                Dim aktNode As TreeNode
                Dim aktuellPfad As String
                Dim partNNpfad As String
                Dim compElement As String()

                aktNode = tvQuelle.Nodes.Add("Computer", My.Computer.Name, 1, 1)
                ' Several files may share leading folders, so existing nodes are reused and only
                ' missing ones are added.
                For Each item In OpenFileDialogQuelle.FileNames
                    compElement = Split(item, "\")
                    aktuellPfad = "Computer"
                    For partlen = 0 To compElement.Length - 1
                        partNNpfad = compElement(partlen)
                        Try
                            ' Find returns an empty array when no node has the key, so the index
                            ' (0) throws and the Catch adds the node; on success the found node
                            ' becomes the parent. Example: after C:\A\x.txt, the file C:\A\y.txt
                            ' finds C:0 and A1 and only adds y.txt2.
                            Dim dateiname As String = tvQuelle.Nodes.Find(partNNpfad & ordnertiefe, True)(0).Name.ToString
                            aktuellPfad = partNNpfad & ordnertiefe
                            ordnertiefe = ordnertiefe + 1
                        Catch ex As Exception
                            ' Folder segments get image index 0; the last segment is the file
                            ' itself and gets image index 2.
                            If Not (partlen = compElement.Length - 1) Then
                                aktNode = tvQuelle.Nodes.Find(aktuellPfad, True)(0).Nodes.Add(partNNpfad & ordnertiefe, partNNpfad, 0)
                            Else
                                aktNode = tvQuelle.Nodes.Find(aktuellPfad, True)(0).Nodes.Add(partNNpfad & ordnertiefe, partNNpfad, 2)
                            End If
                            aktuellPfad = partNNpfad & ordnertiefe
                            aktNode.EnsureVisible()
                            ordnertiefe += 1
                        End Try
                    Next
                    ' The depth restarts for each file so its keys line up with the nodes already
                    ' built.
                    ordnertiefe = 0
                Next
            End If
        End If
        SchalteSystemUndVerstecktIndenUrsprünglichenZustand(statusStystemdateienAnzeigenGeändert, statusVersteckteDateienAnzeigenGeändert)
        konsistenzprüfung()
    End Sub

    ''' <summary>
    ''' Writes back only the values whose change was recorded, using the values that were found
    ''' before: ShowSuperHidden 0 and Hidden 2.
    ''' </summary>
    Private Shared Sub SchalteSystemUndVerstecktIndenUrsprünglichenZustand(ByVal statusStystemdateienAnzeigenGeändert As Boolean, statusVersteckteDateienAnzeigenGeändert As Boolean)
        If statusStystemdateienAnzeigenGeändert Then
            Dim re As New QUAMERELCommon.MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ShowSuperHidden", "0",
                                 Microsoft.Win32.RegistryValueKind.DWord)
            SchreibeLokalenKeyHKCU(re)
        End If
        If statusVersteckteDateienAnzeigenGeändert Then
            Dim re As New QUAMERELCommon.MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "Hidden", "2",
                                 Microsoft.Win32.RegistryValueKind.DWord)
            SchreibeLokalenKeyHKCU(re)
        End If
    End Sub
    ''' <summary>
    ''' Acts only when chkVersteckt is checked, so the dialogs can show hidden and protected system
    ''' files; the ByRef flags report which value was changed so the restore undoes exactly those.
    ''' </summary>
    Private Sub SchalteSystemUndVersteckteDateinImExplorerSichtBar(ByRef statusStystemdateienAnzeigenGeändert As Boolean, ByRef statusVersteckteDateienAnzeigenGeändert As Boolean)
        If chkVersteckt.Checked Then
            'Checken ob der Nutzer die geschützten Systemdateien sehen darf
            Dim ergebnis As String = LeseLokalenKeyHKCU("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ShowSuperHidden")
            ' A value of 0 means protected system files are hidden; it is switched to 1 and the
            ' change is recorded.
            If ergebnis = 0 Then
                Dim re As New QUAMERELCommon.MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "ShowSuperHidden", "1",
                                         Microsoft.Win32.RegistryValueKind.DWord)
                SchreibeLokalenKeyHKCU(re)
                statusStystemdateienAnzeigenGeändert = True
            End If
            ergebnis = LeseLokalenKeyHKCU("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "Hidden")
            ' A value of 2 means hidden files are not shown; it is switched to 1 and the change is
            ' recorded.
            If ergebnis = 2 Then
                Dim re As New QUAMERELCommon.MKlassen.CRegistryEintrag("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "Hidden", "1",
                                         Microsoft.Win32.RegistryValueKind.DWord)
                SchreibeLokalenKeyHKCU(re)
                statusVersteckteDateienAnzeigenGeändert = True
            End If
        End If
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The drive is chosen on the first listed computer. konsistenzprüfung enables this link only
    ''' when the list has at least one entry, so Items(0) exists.
    ''' </summary>
    Private Sub LLZiel_Click(sender As Object, e As EventArgs) Handles llZielOrdner.Click
        Dim statusStystemdateienAnzeigenGeändert As Boolean = False
        Dim statusVersteckteDateienAnzeigenGeändert As Boolean = False
        SchalteSystemUndVersteckteDateinImExplorerSichtBar(statusStystemdateienAnzeigenGeändert, statusVersteckteDateienAnzeigenGeändert)
        Cursor = Cursors.WaitCursor
        Update()
        Dim UILaufwerksauswahl As New frmLaufwerksAuswahl(CStr(lstComputer.Items(0)))
        ZielLaufwerksbuchstabe = UILaufwerksauswahl.showDialogMitErgebnis()
        Cursor = Cursors.Default
        Update()
        If ZielLaufwerksbuchstabe <> "" Then
            FolderBrowserDlgZiel.Description = "Bitte wählen Sie den Zielordner am " & lstComputer.Items(0) & " aus"
            ' The dialog starts at the admin share of the first computer, e.g. \\PC1\D$.
            FolderBrowserDlgZiel.SelectedPath = "\\" & lstComputer.Items(0) & "\" & ZielLaufwerksbuchstabe & "$"
            Dim ergebnis As DialogResult = FolderBrowserDlgZiel.ShowDialog()
            If ergebnis = DialogResult.OK Then
                tvZiel.Nodes.Clear()
                Dim aktNode As TreeNode
                Dim compElement As String()
                aktNode = tvZiel.Nodes.Add("Computer", CStr(lstComputer.Items(0)), 1, 1)
                ' The target tree runs computer, then drive, then the folder parts; unlike the
                ' source tree, its keys are the plain names without depth.
                aktNode = tvZiel.Nodes.Find("Computer", True)(0).Nodes.Add("Laufwerk", ZielLaufwerksbuchstabe, 0)
                ' Only the part below the share root is added as nodes, so picking the share root
                ' itself leaves just the drive node.
                If EleminiereComputerUndLaufwerkAusPfad(FolderBrowserDlgZiel.SelectedPath) <> "" Then
                    compElement = Split((EleminiereComputerUndLaufwerkAusPfad(FolderBrowserDlgZiel.SelectedPath)), "\")
                    Dim aktuellPfad As String = "Laufwerk"
                    For Each part As String In compElement
                        aktNode = tvZiel.Nodes.Find(aktuellPfad, True)(0).Nodes.Add(part, part)
                        aktuellPfad = part
                        aktNode.EnsureVisible()
                    Next
                End If

            End If
            konsistenzprüfung()
        End If
        ' Runs even when no drive was chosen, so the registry is always returned to its prior
        ' state.
        SchalteSystemUndVerstecktIndenUrsprünglichenZustand(statusStystemdateienAnzeigenGeändert, statusVersteckteDateienAnzeigenGeändert)
    End Sub

    ''' <summary>
    ''' The target link needs a source (folder path or file name) and at least one computer; OK
    ''' needs a target folder as well. This is called after every change to these inputs.
    ''' </summary>
    Public Sub konsistenzprüfung()
        If FolderBrowserDlgQuelle.SelectedPath <> "" And lstComputer.Items.Count >= 1 Then
            llZielOrdner.Enabled = True
        ElseIf OpenFileDialogQuelle.FileName <> "" And lstComputer.Items.Count >= 1 Then
            llZielOrdner.Enabled = True
        Else
            llZielOrdner.Enabled = False
        End If

        If (FolderBrowserDlgQuelle.SelectedPath <> "" And lstComputer.Items.Count >= 1 And FolderBrowserDlgZiel.SelectedPath <> "") Then
            cmdOK.Enabled = True
        ElseIf (OpenFileDialogQuelle.FileName <> "" And lstComputer.Items.Count >= 1 And FolderBrowserDlgZiel.SelectedPath <> "") Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Offers only the known computers that are not in the list yet, so no name is added twice.
    ''' </summary>
    Private Sub cmdComputerHinzu_Click(sender As Object, e As EventArgs) Handles llhinzu.Click
        Dim arrAllCompNames As New ArrayList
        For Each item In ImeineComputer
            arrAllCompNames.Add(item.Name)
        Next
        For Each klassenItem As String In lstComputer.Items
            arrAllCompNames.Remove(klassenItem)
        Next
        Dim ComputerAuswahl As New frmComputerAuswahl(arrAllCompNames, True, "Computer auswählen")
        arrAllCompNames = ComputerAuswahl.showDialogMitErgebnis
        ' Nothing means the selection dialog returned no choice, and the list stays as it is.
        If Not (arrAllCompNames Is Nothing) Then
            For Each lsboxItem As String In arrAllCompNames
                lstComputer.Items.Add(lsboxItem)
            Next
        End If
        konsistenzprüfung()
    End Sub

    ''' <summary>
    ''' The worker pool is created here, so cmdOK depends on Load having run; the overwrite checkbox
    ''' is visible only in file mode because only CopyFile uses it.
    ''' </summary>
    Private Sub frmOrdnerKopieren_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        For i = 0 To gMaximaleBackgroundKopierJobs - 1
            backgroundWorkers(i) = New BackgroundWorker
            AddHandler backgroundWorkers(i).DoWork, AddressOf BackgroundWorkers_DoWork
            AddHandler backgroundWorkers(i).RunWorkerCompleted, AddressOf BackgroundWorkers_RunWorkerCompleted
        Next
        If OrdnerOderDatei = eArt.Datei Then
            lblQuelle.Text = "Quell Dateien"
            lblZiel.Text = "Ziel"
            Me.Text = "Datei kopieren"
            llQuellordner.Text = "Quelldateien auswählen"
            llZielOrdner.Text = "Ziel auswählen"
            chkÜberschreiben.Visible = True
        Else
            lblQuelle.Text = "Quell Ordner"
            lblZiel.Text = "Ziel Ordner"
            Me.Text = "Ordner kopieren"
            llQuellordner.Text = "Quellordner auswählen"
            llZielOrdner.Text = "Zielordner auswählen"
            chkÜberschreiben.Visible = False
        End If
        FolderBrowserDlgQuelle.SelectedPath = ""
        FolderBrowserDlgZiel.SelectedPath = ""
        tvQuelle.Nodes.Clear()
        tvZiel.Nodes.Clear()
        konsistenzprüfung()
        ÜberprüfungLöschbar()
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Computer p goes to worker p Mod N. Example: 5 computers and 3 workers give worker 0
    ''' computers 0 and 3, worker 1 computers 1 and 4, and worker 2 computer 2.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim zielpfadOhneComputerUndLaufwerk As String = EleminiereComputerUndLaufwerkAusPfad(FolderBrowserDlgZiel.SelectedPath)
        ' This counter starts at the number of computers and counts down as workers complete; zero
        ' marks the end of the whole run.
        gesamtMeldung.Anzahl = lstComputer.Items.Count
        gesamtMeldung.ErfolgreichComputerText = ""
        gesamtMeldung.FehlerComputerText = ""
        ' All controls stay disabled until the last worker reports back.
        schalte(False)
        Cursor = Cursors.WaitCursor
        For i = 0 To gMaximaleBackgroundKopierJobs - 1
            Dim arrComputer As New List(Of String)
            For p = 0 To lstComputer.Items.Count - 1
                If p Mod gMaximaleBackgroundKopierJobs = i Then
                    ' Each entry is a full target path, e.g. \\PC1\D$\Daten\Neu.
                    arrComputer.Add("\\" & lstComputer.Items(p) & "\" & ZielLaufwerksbuchstabe & "$" & "\" & zielpfadOhneComputerUndLaufwerk)
                End If
            Next
            ' Workers with no computers are not started, e.g. with 2 computers and 3 workers the
            ' third stays idle; the counter only covers the computers, so it still reaches zero.
            If arrComputer.Count > 0 Then
                backgroundWorkers(i).RunWorkerAsync(arrComputer)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Strips the server name and the share from a path. Example: \\PC1\C$\Daten\Neu loses \\ and
    ''' PC1\, leaving C$\Daten\Neu, then loses C$\, giving Daten\Neu. \\PC1\C$ gives "", and a local
    ''' C:\Daten gives Daten.
    ''' </summary>
    Public Function EleminiereComputerUndLaufwerkAusPfad(pfad As String) As String
        If pfad.StartsWith("\\") Then
            pfad = pfad.Substring(2)
            Do Until CStr(pfad(0)) = "\"
                pfad = pfad.Substring(1)
            Loop
            pfad = pfad.Substring(1)
        End If
        If pfad.Contains("\") Then
            Do Until CStr(pfad(0)) = "\"
                pfad = pfad.Substring(1)
            Loop
            pfad = pfad.Substring(1)
            Return pfad
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Runs on a worker thread for the list of target paths assigned by cmdOK, and collects its own
    ''' result object instead of touching the shared one.
    ''' </summary>
    Private Sub BackgroundWorkers_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim computerNamen As List(Of String) = CType(e.Argument, List(Of String))
        Dim i As Integer
        Dim ergebnisSingleJob As New cErgebnis
        For Each compName In computerNamen
            ergebnisSingleJob.Anzahl += 1
            If OrdnerOderDatei = eArt.Ordner Then
                Dim ordnerName As String = FolderBrowserDlgQuelle.Tag.ToString
                Try
                    ' AllDialogs shows the Windows copy dialogs; a cancel there throws, so it is
                    ' counted as a failure for that computer.
                    My.Computer.FileSystem.CopyDirectory(FolderBrowserDlgQuelle.SelectedPath, compName & "\" & ordnerName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)
                    ergebnisSingleJob.ErfolgreichComputerText = ergebnisSingleJob.ErfolgreichComputerText & compName & vbNewLine
                Catch ex As Exception
                    ergebnisSingleJob.FehlerComputerText = ergebnisSingleJob.FehlerComputerText & compName & vbNewLine
                End Try
            Else
                Dim fehlerfrei As Boolean = True
                For i = 0 To OpenFileDialogQuelle.FileNames.Count - 1
                    Try
                        My.Computer.FileSystem.CopyFile(OpenFileDialogQuelle.FileNames(i), compName & "\" & OpenFileDialogQuelle.SafeFileNames(i), chkÜberschreiben.Checked)
                    Catch ex As Exception
                        fehlerfrei = False
                        ' A message containing "vorhanden" is treated as an already existing file
                        ' and listed per file; any other error lists the computer once, whatever
                        ' the number of failed files.
                        If ex.Message.Contains("vorhanden") Then
                            ergebnisSingleJob.FehlerComputerText = ergebnisSingleJob.FehlerComputerText & compName & "\" & OpenFileDialogQuelle.SafeFileNames(i) & " (Datei vorhanden) " & vbNewLine
                        Else
                            If Not ergebnisSingleJob.FehlerComputerText.Contains(compName) Then
                                ergebnisSingleJob.FehlerComputerText = ergebnisSingleJob.FehlerComputerText & compName & vbNewLine
                            End If
                        End If
                    End Try
                Next
                ' A computer counts as successful only when every file was copied.
                If fehlerfrei Then ergebnisSingleJob.ErfolgreichComputerText = ergebnisSingleJob.ErfolgreichComputerText & compName & vbNewLine
            End If
        Next
        ' The result reaches RunWorkerCompleted through e.Result.
        e.Result = ergebnisSingleJob
    End Sub
    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, so the shared result is merged
    ''' on the UI thread. When the count reaches zero every worker has finished.
    ''' </summary>
    Private Sub BackgroundWorkers_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim ergb As cErgebnis = CType(e.Result, cErgebnis)
        gesamtMeldung.Anzahl -= ergb.Anzahl
        gesamtMeldung.ErfolgreichComputerText &= ergb.ErfolgreichComputerText
        gesamtMeldung.FehlerComputerText &= ergb.FehlerComputerText
        If gesamtMeldung.Anzahl = 0 Then
            Dim text As String = "Elemente wurden kopiert:" & vbNewLine & gesamtMeldung.ErfolgreichComputerText & vbNewLine
            If gesamtMeldung.FehlerComputerText <> "" Then
                text &= vbNewLine & "Fehler bei: " &
                    gesamtMeldung.FehlerComputerText
            End If
            Dim popup As New frmMeldungAnzeigen("Kopieren von Elementen", "Der Vorgang ist beendet", text, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
            popup.ShowDialog()
            ' Clears all choices and trees so the next run starts empty, then konsistenzprüfung
            ' sets the links and OK button from that state.
            ZielLaufwerksbuchstabe = ""
            schalte(True)
            tvQuelle.Nodes.Clear()
            lstComputer.Items.Clear()
            tvZiel.Nodes.Clear()
            OpenFileDialogQuelle.FileName = ""
            FolderBrowserDlgQuelle.SelectedPath = ""
            FolderBrowserDlgZiel.SelectedPath = ""
            konsistenzprüfung()
            Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' schalte(True) enables everything, including OK; konsistenzprüfung narrows this down
    ''' afterwards.
    ''' </summary>
    Public Sub schalte(ein As Boolean)
        cmdAbbrechen.Enabled = ein
        cmdOK.Enabled = ein
        llhinzu.Enabled = ein
        llQuellordner.Enabled = ein
        llZielOrdner.Enabled = ein
        llEntfernen.Enabled = ein
    End Sub
    ''' <summary>
    ''' The index advances only when nothing was removed, because RemoveAt shifts later items down.
    ''' Example: if items 1 and 2 are selected, removing 1 moves the old item 2 to index 1, which is
    ''' checked again.
    ''' </summary>
    Private Sub cmdComputerLöschen_Click(sender As Object, e As EventArgs) Handles llEntfernen.Click

        Dim i As Integer
        While i < lstComputer.Items.Count
            If lstComputer.GetSelected(i) Then
                lstComputer.Items.RemoveAt(i)
            Else
                i += 1
            End If
        End While
        konsistenzprüfung()
    End Sub

    ''' <summary>
    ''' The remove link is enabled only while at least one computer is selected.
    ''' </summary>
    Public Sub ÜberprüfungLöschbar()
        If lstComputer.SelectedItems.Count > 0 Then
            llEntfernen.Enabled = True
        Else
            llEntfernen.Enabled = False
        End If
    End Sub

    Private Sub lstComputer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstComputer.SelectedIndexChanged
        ÜberprüfungLöschbar()
    End Sub

    ''' <summary>
    ''' Fills columns 3 to 4 of rows 1 to 4 with the accent color.
    ''' </summary>
    Private Sub TableLayoutPanel1_CellPaint(sender As Object, e As TableLayoutCellPaintEventArgs) Handles TableLayoutPanel1.CellPaint
        If e.Column >= 3 And e.Column <= 4 Then
            If e.Row >= 1 And e.Row <= 4 Then
                e.Graphics.FillRectangle(New SolidBrush(gAkzentFarbe), e.CellBounds)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Used both for one worker's result and, as gesamtMeldung, for the total; the texts are
    ''' newline-separated lists of computers or files.
    ''' </summary>
    Public Class cErgebnis
        Sub New()
            Me.Anzahl = 0
        End Sub
        Public Property ErfolgreichComputerText As String = ""
        Public Property FehlerComputerText As String = ""
        Public Property Anzahl As Integer
    End Class
    ''' <summary>
    ''' One worker per concurrent copy job; the array size comes from the global maximum, and Load
    ''' creates its elements.
    ''' </summary>
    Friend backgroundWorkers(gMaximaleBackgroundKopierJobs - 1) As BackgroundWorker
    ''' <summary>
    ''' The total over all workers; cmdOK resets it and RunWorkerCompleted counts it down to zero.
    ''' </summary>
    Dim gesamtMeldung As New cErgebnis
End Class
