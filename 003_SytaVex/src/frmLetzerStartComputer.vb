' Lists the domain's computer accounts with the latest lastLogon found across its domain
' controllers, in a grid that can be filtered, sorted and exported. On load the form locks its
' controls and starts BackgroundWorker1, whose DoWork fills the shared list liste through
' findeLetztesStartenFuerComputer while progress text goes to the UI thread by BeginInvoke.
' RunWorkerCompleted then unlocks the form and binds liste through WeiseDatenGridZu, which header
' clicks and filter edits call again after changing the sort order or filter text.
Imports System.DirectoryServices
Imports System.DirectoryServices.ActiveDirectory
Imports System.IO
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports QUAMERELCommon
Public Class frmLetzerStartComputer
    ''' <summary>
    ''' One grid row: computer name, latest logon time, the domain controller that reported it and
    ''' the upper-cased distinguished name held in Ou.
    ''' </summary>
    Public Class cLetzterStartEintrag
        Public Property Computer As String
        Public Property Zeit As Date

        Public Property DC As String
        Public Property Ou As String
    End Class
    ''' <summary>
    ''' Filled by the worker thread, then sorted, filtered, exported and bound by UI handlers once
    ''' the worker has finished.
    ''' </summary>
    ReadOnly liste As New List(Of cLetzterStartEintrag)
    ''' <summary>
    ''' Rebuilt on each search before any controller is queried.
    ''' </summary>
    ReadOnly dcnamen As New List(Of String)

    Private Sub frmLetzerStartComputer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        ' Close and filter stay disabled until RunWorkerCompleted, so neither acts on a list the
        ' worker is still filling.
        cmdSchließen.Enabled = False
        txtFilter.Enabled = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
        Close()
    End Sub


    Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
        llExport.LinkColor = LinkFarbe
    End Sub

    ''' <summary>
    ''' Returns 1 when every DC was searched and 0 after the first logged failure; strDomäne is not
    ''' read, as the domain comes from Domain.GetCurrentDomain. It runs on the worker thread, so
    ''' label and status updates go through BeginInvoke.
    ''' </summary>
    Function findeLetztesStartenFuerComputer(strDomäne As String, ByRef Liste As List(Of cLetzterStartEintrag)) As Integer
        Dim sFilter = ""
        Try
            Dim statusAnzeige As New Action(Of String)(AddressOf StatusleisteAnzeigen)
            BeginInvoke(statusAnzeige, "Ermittle DCs")
            dcnamen.Clear()
            Dim lableErgänzen As New Action(Of String)(AddressOf ErgänzeLable)
            For Each dc As DomainController In Domain.GetCurrentDomain.DomainControllers

                BeginInvoke(lableErgänzen, dc.Name)
                dcnamen.Add(dc.Name)
            Next
            For Each DcName In dcnamen

                BeginInvoke(statusAnzeige, "Ermittle Einträge auf " & DcName)
                Using DE As New DirectoryEntry
                    DE.Path = "LDAP://" & DcName

                    DE.AuthenticationType = AuthenticationTypes.Delegation

                    Try
                        Using search As New DirectorySearcher(DE)
                            search.PropertiesToLoad.Clear()

                            search.PropertiesToLoad.Add("Name")
                            search.PropertiesToLoad.Add("distinguishedName")
                            search.PropertiesToLoad.Add("subtree")
                            search.PropertiesToLoad.Add("lastLogon")

                            ' A nonzero page size makes FindAll fetch results in pages of that
                            ' size.
                            search.PageSize = gmaxAnzahlDerComputer
                            sFilter = "(cn=*)"

                            ' Combines objectClass=computer with the cn condition held in sFilter.
                            search.Filter = "(&(objectClass=computer)(" & sFilter & "))"
                            Using ergebnisse As SearchResultCollection = search.FindAll()
                                For Each result As SearchResult In ergebnisse
                                    Dim eintrag As New cLetzterStartEintrag() With {.Computer = result.Properties("Name")(0).ToString().ToUpper(),
                                                                                    .Ou = result.Properties("distinguishedName")(0).ToString().ToUpper()}
                                    Try
                                        ' lastLogon is a FILETIME count that FromFileTime turns
                                        ' into local time; an absent attribute makes the index (0)
                                        ' throw, so such computers get Date.MinValue and sort as
                                        ' oldest.
                                        eintrag.Zeit = Date.FromFileTime(CLng(result.Properties("lastLogon")(0)))
                                    Catch
                                        eintrag.Zeit = Date.MinValue
                                    End Try
                                    eintrag.DC = DcName

                                    ' lastLogon is kept per domain controller, so a computer shows
                                    ' up once per DC and the later time wins. Example: PC01 at
                                    ' 08:00 on DC1 and 10:30 on DC2 keeps the DC2 entry, which
                                    ' moves to the list's end; equal times keep the first.
                                    Dim vorhandenEintrag = Liste.Find(Function(c) c.Computer.ToUpper.Equals(eintrag.Computer.ToUpper))

                                    If vorhandenEintrag IsNot Nothing Then
                                        If vorhandenEintrag.Zeit < eintrag.Zeit Then
                                            Liste.Remove(vorhandenEintrag)
                                            Liste.Add(eintrag)
                                        End If
                                    Else
                                        Liste.Add(eintrag)
                                    End If

                                Next
                            End Using
                        End Using

                    Catch ex As Exception
                        SchreibeLogDatei("'findeLetztesStartenFuerComputer': " & ex.Message, ELogÜberschrift.Fehler)
                        ' A failing DC ends the whole search with 0, so later DCs are not queried
                        ' and entries already gathered are never shown.
                        Return 0
                    End Try
                End Using
            Next

        Catch ex As Exception
            SchreibeLogDatei("'findeLetztesStartenFuerComputer': " & ex.Message, ELogÜberschrift.Fehler)
            Return 0
        End Try
        Return 1
    End Function

    Private Sub StatusleisteAnzeigen(meinText As String)
        StatusLabel1.Text = meinText
    End Sub

    ''' <summary>
    ''' Appends each DC name plus a space, so the label grows into a space-separated list.
    ''' </summary>
    Private Sub ErgänzeLable(meinText As String)
        lblDCs.Text &= meinText & " "
    End Sub

    Private Sub llExport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llExport.LinkClicked
        sfDlg.Title = "Dateiname ?"
        If sfDlg.ShowDialog() = DialogResult.OK Then

            Dim Fileinfo As New IO.FileInfo(sfDlg.FileName)
            Dim sw As StreamWriter = Fileinfo.CreateText()
            For Each eintrag In liste
                ' Writes Computer;Zeit;Ou;DC, because the format puts argument 3 (Ou) before
                ' argument 2 (DC); Zeit uses the current culture's default date text. The
                ' unfiltered list is written in its current sort order.
                sw.WriteLine("{0};{1};{3};{2}", eintrag.Computer, eintrag.Zeit, eintrag.DC, eintrag.Ou)

            Next
            sw.Close()

        End If
    End Sub
    ''' <summary>
    ''' Names without Up mean descending and names ending in Up ascending, as sortiere applies them.
    ''' </summary>
    Enum eEreignisSortierung
        ComputerUp
        Computer
        ZeitUp
        Zeit
        OUUp
        OU
        DC
        DCUP

    End Enum

    ''' <summary>
    ''' Starts as Zeit (descending), so the first click on the Zeit column sorts ascending, though
    ''' the list is not time-sorted before any click.
    ''' </summary>
    Dim aktuelleSortierreienfolge As eEreignisSortierung = eEreignisSortierung.Zeit
    Private Sub dgV1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgV1.ColumnHeaderMouseClick

        ' Clears every glyph first so that only the clicked column shows one.
        dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.None
        dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.None
        dgV1.Columns("DC").HeaderCell.SortGlyphDirection = SortOrder.None
        dgV1.Columns("Ou").HeaderCell.SortGlyphDirection = SortOrder.None

        ' Indices 0 to 3 are read as Computer, Zeit, DC and Ou; a click on the column already
        ' sorted descending switches to ascending, any other click sorts that column descending.
        If e.ColumnIndex = 0 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.Computer Then
                sortiere(eEreignisSortierung.ComputerUp)
                dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.Computer)
                dgV1.Columns("Computer").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If


        If e.ColumnIndex = 1 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.Zeit Then
                sortiere(eEreignisSortierung.ZeitUp)
                dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.Zeit)
                dgV1.Columns("Zeit").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If
        If e.ColumnIndex = 2 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.DC Then
                sortiere(eEreignisSortierung.DCUP)
                dgV1.Columns("DC").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.DC)
                dgV1.Columns("DC").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If

        If e.ColumnIndex = 3 Then
            If aktuelleSortierreienfolge = eEreignisSortierung.OU Then
                sortiere(eEreignisSortierung.OUUp)
                dgV1.Columns("Ou").HeaderCell.SortGlyphDirection = SortOrder.Ascending
            Else
                sortiere(eEreignisSortierung.OU)
                dgV1.Columns("Ou").HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End If
        ' Rebinding is needed so a filtered copy picks up the new order of liste.
        WeiseDatenGridZu()

    End Sub
    ''' <summary>
    ''' Stores the mode before sorting so the next header click can toggle it; descending cases
    ''' negate CompareTo. List.Sort is not stable, so rows with equal keys may swap places.
    ''' </summary>
    Private Sub sortiere(Optional richtung As eEreignisSortierung = eEreignisSortierung.Zeit)
        aktuelleSortierreienfolge = richtung
        Select Case richtung
            Case eEreignisSortierung.Computer
                liste.Sort(Function(x, y) 0 - x.Computer.CompareTo(y.Computer))
            Case eEreignisSortierung.ComputerUp
                liste.Sort(Function(x, y) x.Computer.CompareTo(y.Computer))
            Case eEreignisSortierung.Zeit
                liste.Sort(Function(x, y) 0 - x.Zeit.CompareTo(y.Zeit))
            Case eEreignisSortierung.ZeitUp
                liste.Sort(Function(x, y) x.Zeit.CompareTo(y.Zeit))
            Case eEreignisSortierung.OU
                liste.Sort(Function(x, y) 0 - x.Ou.CompareTo(y.Ou))
            Case eEreignisSortierung.OUUp
                liste.Sort(Function(x, y) x.Ou.CompareTo(y.Ou))
            Case eEreignisSortierung.DC
                liste.Sort(Function(x, y) 0 - x.DC.CompareTo(y.DC))
            Case eEreignisSortierung.DCUP
                liste.Sort(Function(x, y) x.DC.CompareTo(y.DC))
        End Select

    End Sub



    Private Sub WeiseDatenGridZu()
        If txtFilter.Text <> "" Then
            ' A filter binds a new list of case-insensitive substring matches on Computer, in
            ' liste's current order; "srv" matches SRV01 and FILESRV. With no filter, liste itself
            ' is bound.
            dgV1.DataSource = liste.FindAll(Function(c) c.Computer.ToUpper.Contains(txtFilter.Text.ToUpper))
        Else
            dgV1.DataSource = liste
        End If
        ' Errors while renaming or styling headers are swallowed, for example when a named column
        ' does not exist.
        Try
            dgV1.Columns("OU").HeaderText = "Organisationseinheit"
            dgV1.Columns("DC").HeaderText = "angemeldet an"

            For Each col In dgV1.Columns
                ' Bold header font a tenth of a point larger than the form's font.
                col.HeaderCell.Style.Font = New Font(Font.FontFamily, Font.Size + 0.1F, FontStyle.Bold)

            Next
            dgV1.Refresh()
        Catch
        End Try
    End Sub

    Public alleAnzeigen As Boolean = False

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on the worker thread; the returned integer becomes e.Result for RunWorkerCompleted.
        e.Result = findeLetztesStartenFuerComputer(gdomäne.DCSchreibweise, liste)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        cmdSchließen.Enabled = True
        ' A result of 0 means the search failed: the error is shown, the filter stays disabled and
        ' the grid stays unbound.
        If e.Result < 1 Then

            MsgBox("Die Daten konnten nicht ermittelt werden", MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
        Else
            txtFilter.Enabled = True
            WeiseDatenGridZu()
        End If
        ' Clears status text set during the search, including any dots added by TimerPunkte.
        StatusLabel1.Text = ""
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        WeiseDatenGridZu()
    End Sub

    Private Sub TimerPunkte_Tick(sender As Object, e As EventArgs) Handles TimerPunkte.Tick
        ' Cycles trailing dots: "Ermittle DCs" gains one dot per tick up to "Ermittle DCs...",
        ' then the next tick trims all dots and the cycle starts over.
        If Not StatusLabel1.Text.EndsWith(".") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "2" And Not StatusLabel1.Text.EndsWith("..") Then
            StatusLabel1.Text &= "."
        ElseIf StatusLabel1.Text.Length > "3" And Not StatusLabel1.Text.EndsWith("...") Then
            StatusLabel1.Text &= "."
        Else
            StatusLabel1.Text = StatusLabel1.Text.Trim("."c)

        End If
    End Sub
End Class
