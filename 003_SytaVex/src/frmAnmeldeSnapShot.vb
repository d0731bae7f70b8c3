' Shows the login snapshot log in a grid and lets the user switch the periodic snapshot task on or
' off and choose which computers it watches. On load, the form reads the on/off flag from the
' registry and the watched-computer list from a text file in the common application data folder,
' then calls LogAnzeigen. LogAnzeigen parses the semicolon-separated log into liste, which is
' bound to dgV1 and re-sorted in place by header clicks. Switching the task on creates a Windows
' scheduled task through schtasks with optional credentials, and switching it off deletes that
' task; each switch also updates the registry flag.
Imports QUAMERELCommon

Public Class frmAnmeldeSnapShot
    ''' <summary>
    ''' False keeps only entries from the last 14 days; the two radio buttons set this and reload
    ''' the log.
    ''' </summary>
    Public alleAnzeigen As Boolean = False
    ''' <summary>
    ''' Doubles as the grid's DataSource, so sorting it reorders what the grid shows.
    ''' </summary>
    Public liste As New List(Of cAnmeldeSnapLogEintrag)
    ''' <summary>
    ''' Remembered so that a second click on the same header flips the direction instead of
    ''' repeating it.
    ''' </summary>
    Private aktuelleSortierreienfolge As eEreignisSortierung = eEreignisSortierung.Zeit

    Public ÜberwachungsComputer As QUAMERELCommon.mCommon.cArrayListMitSpeichern
    ''' <summary>
    ''' Also passed as a command-line argument to the scheduled task, so the task and this form use
    ''' the same list file.
    ''' </summary>
    Private Dateiname As String = "AnmeldSnapComputer.txt"


    Private Sub frmAnmeldeSnapShot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Inhalt = ""
        ' Farbgebung laden
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)

        ' Status der Überwachung lesen
        If mCommon.LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "AnmeldeSnapShots") = "Ein" Then
            ZeigeStatusAn(True)
        Else
            ZeigeStatusAn(False)
        End If

        ÜberwachungsComputer = New mCommon.cArrayListMitSpeichern


        If LeseTextFile(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & Dateiname, Inhalt) = eLeseTextFileErgebnis.AllesOK Then
            ÜberwachungsComputer.FromCSV(Inhalt.Trim())
            ' Entries are joined with spaces here, while the link handler below joins them with ",
            ' ".
            lblPC.Text = ÜberwachungsComputer.SaveToCSVMitDoppelUndLeerBereinigung.Replace(";", " ")
        Else
            lblPC.Text = "-"
        End If


        LogAnzeigen()
    End Sub

    Private Sub SetzeFormFarben(ByVal Akzentfarbe As Color, ByVal Linkfarbe As Color)
        llStatus.LinkColor = Linkfarbe
        llUeberwachtePC.LinkColor = Linkfarbe
    End Sub

    Private Sub ZeigeStatusAn(ein As Boolean)
        lblStatus.Text = "Die Anmelde-SnapShots sind zur Zeit " & IIf(ein, "eingeschaltet", "ausgeschaltet")
        llStatus.Text = IIf(ein, "Ausschalten", "Einschalten")
    End Sub

    Public Class cAnmeldeSnapLogEintrag
        Public Property Zeit As Date
        Public Property Computer As String
        Public Property Benutzer As String
    End Class

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds liste from the log file on every call, so earlier filtering or sorting is
    ''' discarded.
    ''' </summary>
    Public Sub LogAnzeigen()
        Dim Inhalt As String = ""
        liste.Clear()

        ' The log path is built from LogfilePfad by swapping one folder name for another, so the
        ' log sits beside the main program's log folder.
        Dim ergebnis As eLeseTextFileErgebnis = LeseTextFile(LogfilePfad.Replace("TJs Computermanager", "TJs AnmeldeSnapShot") & "\AnmeldeSnapShots.txt", Inhalt)
        Select Case ergebnis
            Case eLeseTextFileErgebnis.DateiNichtGefunden
                MsgBox("Das Log ist leer." & ChrW(13) & ChrW(10) & "Noch keine Zeitpläne ausgeführt", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
            Case eLeseTextFileErgebnis.AllesOK
                Dim s As String()
                ' Splitting on CR alone leaves any following LF at the start of the next piece.
                s = Inhalt.Split(ChrW(13))
                For Each a As String In s
                    Dim sS As String()
                    sS = a.Split(";")
                    ' Lines with fewer than three fields, such as an empty trailing line that
                    ' splits into one field, are skipped.
                    If sS.Count < 3 Then
                    Else
                        If sS(0) IsNot Nothing Then
                            If IsDate(sS(0)) Then
                                Dim k As New cAnmeldeSnapLogEintrag

                                ' Field 0 is the timestamp, field 1 the computer and field 2 the
                                ' user.
                                k.Zeit = sS(0)
                                If sS(1) IsNot Nothing Then
                                    k.Benutzer = sS(2)
                                End If
                                If sS(2) IsNot Nothing Then
                                    k.Computer = sS(1)
                                End If
                                ' Bei bedarf aufnehmen
                                If alleAnzeigen Then
                                    liste.Add(k)
                                Else
                                    ' DateDiff counts day boundaries, not 24-hour spans: an entry
                                    ' from the 1st is still shown on the 15th (14) but not on the
                                    ' 16th (15).
                                    If DateDiff(DateInterval.Day, k.Zeit, Now) <= 14 Then
                                        liste.Add(k)
                                    End If
                                End If
                            End If
                        End If

                    End If
                Next
                If liste.Count > 0 Then
                    WeiseDatenGridZu()
                Else
                    ' Tabelle ist leer: the rows of the last load go too.
                    dgV1.DataSource = Nothing
                End If
            ' For any other read result, only the numeric result code is logged and the grid keeps
            ' its previous rows.
            Case Else
                SchreibeLogDatei("Lesen von '" & LogfilePfad.Replace("TJs Computermanager", "TJs AnmeldeSnapShot") & "\AnmeldeSnapShots.txt' Fehler:" & CStr(CInt(ergebnis)), ELogÜberschrift.Fehler)
        End Select
    End Sub

    Private Sub optAlle_CheckedChanged(sender As Object, e As EventArgs) Handles optAlle.CheckedChanged
        ' Reloads only when the mode actually changes, even if both radio handlers fire for one
        ' switch.
        If Not alleAnzeigen Then
            alleAnzeigen = True
            LogAnzeigen()
        End If
    End Sub

    Private Sub rad2Wochen_CheckedChanged(sender As Object, e As EventArgs) Handles rad2Wochen.CheckedChanged
        If alleAnzeigen Then
            alleAnzeigen = False
            LogAnzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Zeit means newest first and ZeitUP oldest first, while for Benutzer and Computer the plain
    ''' value is ascending and UP is descending.
    ''' </summary>
    Enum eEreignisSortierung As Byte
        Zeit
        ZeitUP
        Benutzer
        BenutzerUP
        Computer
        ComputerUP
    End Enum

    Private Sub sortiere(Optional richtung As eEreignisSortierung = eEreignisSortierung.Zeit)
        aktuelleSortierreienfolge = richtung
        Select Case richtung
            Case eEreignisSortierung.Zeit
                ' Negating CompareTo reverses the order, so the latest login comes first.
                liste.Sort(Function(x, y) -x.Zeit.CompareTo(y.Zeit))
            Case eEreignisSortierung.ZeitUP
                liste.Sort(Function(x, y) x.Zeit.CompareTo(y.Zeit))
            Case eEreignisSortierung.Computer
                liste.Sort(Function(x, y) x.Computer.CompareTo(y.Computer))
            Case eEreignisSortierung.ComputerUP
                liste.Sort(Function(x, y) -x.Computer.CompareTo(y.Computer))
            Case eEreignisSortierung.Benutzer
                liste.Sort(Function(x, y) x.Benutzer.CompareTo(y.Benutzer))
            Case eEreignisSortierung.BenutzerUP
                liste.Sort(Function(x, y) -x.Benutzer.CompareTo(y.Benutzer))
        End Select
    End Sub

    Private Sub dgV1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgV1.ColumnHeaderMouseClick
        ' All three glyphs are cleared first so only the clicked column shows one afterwards.
        dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.None
        dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.None
        dgV1.Columns("Benutzer").HeaderCell.SortGlyphDirection = SortOrder.None

        ' Column indices 0, 1 and 2 are taken to be Zeit, Computer and Benutzer in that order.
        If e.ColumnIndex = 1 Then
            ' Computer soll sortiert werden
            If aktuelleSortierreienfolge = eEreignisSortierung.Computer Then
                sortiere(eEreignisSortierung.ComputerUP)
                dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere(eEreignisSortierung.Computer)
                dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If

        ' Zeit wurde angeklickt
        If e.ColumnIndex = 0 Then
            ' Zeit soll sortiert werden
            If aktuelleSortierreienfolge = eEreignisSortierung.Zeit Then
                sortiere(eEreignisSortierung.ZeitUP)
                ' Zeit is the only column whose glyph runs the other way, because its plain value
                ' sorts newest first and gets Descending.
                dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.Zeit)
                dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If

        ' Benutzer wurde angeklickt
        If e.ColumnIndex = 2 Then
            ' Benutzer soll sortiert werden
            If aktuelleSortierreienfolge = eEreignisSortierung.Benutzer Then
                sortiere(eEreignisSortierung.BenutzerUP)
                dgV1.Columns("Benutzer").HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                sortiere(eEreignisSortierung.Benutzer)
                dgV1.Columns("Benutzer").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If
        End If


        ' Liste wird neu gebunden und anzeigt neu gezeichnet
        dgV1.DataSource = liste
        dgV1.Refresh()
    End Sub

    Sub WeiseDatenGridZu()
        ' Clearing the DataSource first makes the grid bind the list again even though it is the
        ' same object.
        dgV1.DataSource = Nothing
        ' Daten zuweisen
        dgV1.DataSource = liste

        ' Spalte vorziehen auch wenn ich es bei mir nicht genau so sehe
        Try
            ' Moves the time column to the front, whatever column order the binding produced.
            dgV1.Columns("Zeit").DisplayIndex = 0
            For Each ss In dgV1.Columns
                ' Header fonts are set bold and one point larger than the form's font.
                ss.HeaderCell.Style.Font = New Font(Font.FontFamily, Font.Size + 1, FontStyle.Bold)
            Next
            ' With no argument this sorts newest first, which matches the default of
            ' aktuelleSortierreienfolge.
            sortiere()
            dgV1.Refresh()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Switching on needs credentials first; if the prompt is cancelled, neither the task, the
    ''' registry flag nor the label changes.
    ''' </summary>
    Private Sub llStatus_Click(sender As Object, e As EventArgs) Handles llStatus.Click
        ' As in Load, anything but "Ein" (a missing value too) counts as off, so a click switches on.
        If mCommon.LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "AnmeldeSnapShots") <> "Ein" Then
            Dim meinCc As New MKlassen.CCredentials
            Dim bErgebnis As Boolean

            bErgebnis = meinManagement.FrageBenutzerNamenUndKennwortAb("Bitte geben Sie einen Benutzernamen an, unter dem die Überwachung ausgeführt wird.", meinCc)

            If bErgebnis Then
                schreibeGeplaneAufgabeÜberwachung(meinCc)
                ' Status der Überwachung merken wird nicht mehr in der Tabelle verkuepft
                mCommon.SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "AnmeldeSnapShots", "Ein")
                ZeigeStatusAn(True)
            Else
                Exit Sub
            End If
        Else
            löscheGeplaneAufgabeÜberwachung()
            ' Status der Überwachung merken
            mCommon.SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "AnmeldeSnapShots", "Aus")
            ZeigeStatusAn(False)
        End If
    End Sub

    Private Sub llUeberwachtePC_Click(sender As Object, e As EventArgs) Handles llUeberwachtePC.Click
        Dim meinFormGeschützerPC As New frmAnmeldeSnapComputerAuswahl With {
            .computer = ÜberwachungsComputer
            }
        ' The label and the file below are rebuilt from ÜberwachungsComputer after the dialog
        ' closes.
        meinFormGeschützerPC.ShowDialog()
        lblPC.Text = ÜberwachungsComputer.SaveToCSVMitDoppelUndLeerBereinigung().Replace(";", ", ")


        '' Geänderte Datei in Pfad speichern
        Try
            ' The old file is deleted before it is written again, and a failed delete is ignored
            ' so the write is still attempted.
            My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & Dateiname)
        Catch
            ' Fehler beim Löschen unterdrücken -- ggf. Berechtigung zu gering
        End Try

        mCommon.speicherTextDatei(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & Dateiname, ÜberwachungsComputer.SaveToCSVMitDoppelUndLeerBereinigung, mCommon.ELogÜberschrift.Keine)

    End Sub

    ''' <summary>
    ''' The task runs the snapshot program with the list file every 20 minutes, starting at the
    ''' current hour and minute. Process.Start returns without waiting for schtasks to finish.
    ''' </summary>
    Sub schreibeGeplaneAufgabeÜberwachung(credentials As MKlassen.CCredentials)
        Dim psi As New System.Diagnostics.ProcessStartInfo()
        psi.FileName = "schtasks"
        ' The whole /tr value is quoted, and the exe path inside it uses escaped quotes so that a
        ' path with spaces stays one token.
        Dim parameter = "/create /tn CMAnmeldeSnap /tr ""\""" & My.Application.Info.DirectoryPath & "\TJsAnmeldeSnapShot.exe\"""
        ' The file name follows the exe path after a space inside the same /tr value, as an
        ' argument of its own (as CZeittask passes TJsStartManager its list file).
        parameter = parameter & " " & Dateiname
        parameter = parameter & """ /sc MINUTE /mo 20 "
        parameter = parameter & " /ST " & Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00")

        If credentials IsNot Nothing Then
            ' The user name is built as domain, a backslash and the user name, and both it and the
            ' password go through AlsArgument so a quote in them cannot end the argument early.
            parameter = parameter & " /ru " & AlsArgument(credentials.Domäne & "\" & credentials.BenutzerName) & " /RP " & AlsArgument(credentials.Kennwort)
        End If
        psi.Arguments = parameter
        psi.WindowStyle = ProcessWindowStyle.Hidden

        Dim p As Process = Process.Start(psi)
    End Sub

    ''' <summary>
    ''' Applies the usual Windows command-line quoting. A null value becomes an empty quoted string
    ''' "". For a\"b, the backslash before the quote is doubled and the quote escaped, giving
    ''' "a\\\"b". For dir\, the trailing backslash is doubled, giving "dir\\", so the closing quote
    ''' is not escaped.
    ''' </summary>
    Private Shared Function AlsArgument(wert As String) As String
        ' Wert in Anführungszeichen setzen, damit er die Befehlszeile nicht verändern kann
        Dim text As String = If(wert, "")
        text = System.Text.RegularExpressions.Regex.Replace(text, "(\\*)""", "$1$1\""")
        text = System.Text.RegularExpressions.Regex.Replace(text, "(\\+)$", "$1$1")
        Return """" & text & """"
    End Function

    Sub löscheGeplaneAufgabeÜberwachung()
        Try
            Dim psi As New System.Diagnostics.ProcessStartInfo()
            psi.FileName = "schtasks"
            ' /f deletes the task without a confirmation prompt, which matters because the window
            ' is hidden.
            Dim parameter = "/delete /tn CMAnmeldeSnap /f "
            psi.Arguments = parameter
            psi.WindowStyle = ProcessWindowStyle.Hidden

            Dim p As Process = Process.Start(psi)
        Catch ex As Exception
            ' Only a failure to start schtasks lands here; the log entry does not include the
            ' exception text.
            SchreibeLogDatei("Starten des Löschvorgangs für die geplante Aufgabe Überwachung", ELogÜberschrift.Fehler)
        End Try

    End Sub

End Class
