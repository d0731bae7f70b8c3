' Shows the System and then the Application event log of a remote computer, read over WMI, in a
' grid that can be filtered by entry type. Loading the form starts bgWorker, which reads the
' System log into the shared Liste; its completion handler sorts, binds the grid and then starts
' bgWorkerSchritt2 for the Application log, whose completion sorts and binds again. A timer
' animates the status label until the second step finishes or the first one fails. Checkbox
' changes and header clicks re-sort or re-filter Liste, and a double-click or the link label opens
' the selected entry in a detail window.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Management
Imports QUAMERELCommon.mCommon

Public Class frmRemoteLog
	''' <summary>
	''' Remote computer name, set before the form is shown; it is used for the WMI path, the
	''' captions and the log messages.
	''' </summary>
	Public PCName As String
	''' <summary>
	''' Collects the entries from both logs. Only one worker appends to it at a time, because step
	''' two starts in step one's completion handler.
	''' </summary>
	Public Liste As New List(Of EreignissEintrag)

	Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
		Me.llAnzeigen.LinkColor = LinkFarbe
	End Sub



	''' <summary>
	''' Returns -2 when the WMI namespace cannot be reached, 0 when the query or the enumeration
	''' throws, and 1 on success. Entries read before an exception stay in Liste. The connection is
	''' built from Me.PCName.
	''' </summary>
	Public Function ErmittleLogUeberWMI(machineName As String, LogFileType As eEventLogArt) As Integer


		' Impersonation makes the remote call run under the caller's Windows identity, and Packet
		' authentication checks each packet.
		Dim opt As New ConnectionOptions()
		opt.Impersonation = ImpersonationLevel.Impersonate
		opt.Authentication = AuthenticationLevel.Packet

		Dim scope As New ManagementScope(New ManagementPath("\\" & Me.PCName & "\root\cimv2"), opt)
		Try
			scope.Connect()
		Catch ex As Exception
			QUAMERELCommon.mCommon.SchreibeLogDatei("Ermitteln der Ereignisse " & Me.PCName & " " & ex.ToString, QUAMERELCommon.mCommon.ELogÜberschrift.Fehler)
			Return -2
		End Try


		If Not scope.IsConnected Then
			QUAMERELCommon.mCommon.SchreibeLogDatei("Ermitteln der Ereignisse " & Me.PCName & ": Kann keine Verbindung zum WMI Namespace aufnehmen", QUAMERELCommon.mCommon.ELogÜberschrift.Fehler)
			Return -2
		End If


		' The log name comes from the enum member name, so System becomes LogFile='System'.
		Dim query As New ManagementObjectSearcher(scope.Path.ToString(), "Select * from Win32_NTLogEvent where LogFile='" & LogFileType.ToString & "'")

		Dim res As ManagementObjectCollection

		Try
			res = query.Get()

			For Each LogEintrag As ManagementObject In res
				Dim Eintrag As New EreignissEintrag()
				' When reading a single property fails, the rest of that entry is skipped, but the
				' partly filled entry is still added below.
				Try

					Eintrag.EventCode = CStr(LogEintrag.GetPropertyValue("EventCode"))
					Eintrag.CategoryString = CStr(LogEintrag.GetPropertyValue("CategoryString"))
					Eintrag.EventIdentifier = CStr(LogEintrag.GetPropertyValue("EventIdentifier"))
					Eintrag.Message = CStr(LogEintrag.GetPropertyValue("Message"))
					Eintrag.SourceName = CStr(LogEintrag.GetPropertyValue("SourceName"))
					Eintrag.TimeGenerated = ErmittleDatum(CStr(LogEintrag.GetPropertyValue("TimeGenerated")))
					' Only the two exact strings are recognised; any other Type value, including
					' unexpected text, becomes Warnung.
					If LogEintrag.GetPropertyValue("Type") = "Informationen" Then
						Eintrag.Type = eEventlogEintragType.Informationen
					ElseIf LogEintrag.GetPropertyValue("Type") = "Fehler" Then
						Eintrag.Type = eEventlogEintragType.Fehler
					Else
						Eintrag.Type = eEventlogEintragType.Warnung
					End If

					Eintrag.User = CStr(LogEintrag.GetPropertyValue("User"))
					Eintrag.LogFile = LogFileType
				Catch
				End Try
				Liste.Add(Eintrag)
			Next
		Catch ex As Exception
			QUAMERELCommon.mCommon.SchreibeLogDatei("Ermitteln der Ereignisse von " & Me.PCName & ex.ToString, QUAMERELCommon.mCommon.ELogÜberschrift.Fehler)
			Return 0
		End Try


		Return 1

	End Function

	''' <summary>
	''' Parses a WMI/CIM datetime string of the form yyyymmddHHMMSS.mmmmmm±UUU by fixed positions.
	''' Index 14 is the dot, and 15–17 are the first three fractional digits, so ".123456" adds 123
	''' ms. The UTC offset is ignored. A string shorter than 18 characters throws, and the caller's
	''' per-entry Catch absorbs the exception.
	''' </summary>
	Private Function ErmittleDatum(s As String) As DateTime
		Dim d As Date
		d = DateSerial(CInt(s.Substring(0, 4)), CInt(s.Substring(4, 2)), CInt(s.Substring(6, 2)))
		d = d.AddHours(CDbl(s.Substring(8, 2)))
		d = d.AddMinutes(CDbl(s.Substring(10, 2)))
		d = d.AddSeconds(CDbl(s.Substring(12, 2)))
		d = d.AddMilliseconds(CDbl(s.Substring(15, 3)))
		Return d
	End Function

	Private Sub frmRemoteLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Me.tslbl.Text = "Rufe Ereignisse von PC " & Me.PCName & " ab"
		Me.Text = "Fehler auf " & Me.PCName
		Me.Timer1.Start()
		Me.cmdSchließen.Enabled = False
		Me.llAnzeigen.Enabled = False
		' Handlers are attached after the worker starts. chkFehler_CheckedChanged ignores changes
		' while a worker runs.
		Me.bgWorker.RunWorkerAsync()
		AddHandler chkFehler.CheckedChanged, AddressOf chkFehler_CheckedChanged
		AddHandler chkInformationen.CheckedChanged, AddressOf chkFehler_CheckedChanged
		AddHandler chkWarnung.CheckedChanged, AddressOf chkFehler_CheckedChanged
		Me.SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
	End Sub


	Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted
		' e.Result holds the Integer from ErmittleLogUeberWMI. Both -2 and 0 count as failure, so
		' the second step is never started and the link stays disabled.
		If e.Result <= 0 Then
			Me.tslbl.Text = "Fehler beim Abruf der Ereignisse von " & Me.PCName
			MsgBox("Computer " & Me.PCName & " kann zum Abrufen der Ereignisse nicht erreicht werden", MsgBoxStyle.Critical, QUAMERELCommon.MKlassen.gtxtÜberschriftMsgBox)
			Me.Timer1.Stop()
			Me.cmdSchließen.Enabled = True

			Exit Sub
		End If

		Me.tslbl.Text = "Teilergebnis erfolgreich abgerufen. Rufe weiter Ereignisse von PC " & Me.PCName & " ab"
		' Newest entries first before the first binding.
		sortiere(eEreignisSortierung.TimeGenerated)
		WeiseDatenGridZu()
		' The Application log is fetched only after the System entries have been added and shown.
		Me.bgWorkerSchritt2.RunWorkerAsync()
	End Sub

	''' <summary>
	''' Cycles the status text through one, two and three trailing dots and then back to none: "ab"
	''' → "ab." → "ab.." → "ab..." → "ab".
	''' </summary>
	Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
		If Not Me.tslbl.Text.EndsWith(".") Then
			Me.tslbl.Text &= "."
		Else
			If Me.tslbl.Text.Length > "2" And Not Me.tslbl.Text.EndsWith("..") Then
				Me.tslbl.Text &= "."
			ElseIf Me.tslbl.Text.Length > "3" And Not Me.tslbl.Text.EndsWith("...") Then
				Me.tslbl.Text &= "."
			Else
				Me.tslbl.Text = Me.tslbl.Text.Trim("."c)
			End If
		End If
	End Sub

	''' <summary>
	''' Binds the grid to the subset of Liste that matches the checked types. FindAll returns a new
	''' list, so every sort or new data needs another call here. When all three boxes are checked,
	''' the final Else binds Liste itself.
	''' </summary>
	Private Sub WeiseDatenGridZu()

		If Me.chkFehler.Checked And Not Me.chkWarnung.Checked And Not Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Fehler)
		ElseIf Me.chkFehler.Checked And Me.chkWarnung.Checked And Not Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Fehler Or c.Type = eEventlogEintragType.Warnung)
		ElseIf Me.chkFehler.Checked And Not Me.chkWarnung.Checked And Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Fehler Or c.Type = eEventlogEintragType.Informationen)
		ElseIf Not Me.chkFehler.Checked And Not Me.chkWarnung.Checked And Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Informationen)
		ElseIf Not Me.chkFehler.Checked And Me.chkWarnung.Checked And Not Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Warnung)
		ElseIf Not Me.chkFehler.Checked And Me.chkWarnung.Checked And Me.chkInformationen.Checked Then
			Me.DataGridView1.DataSource = Me.Liste.FindAll(Function(c) c.Type = eEventlogEintragType.Warnung Or c.Type = eEventlogEintragType.Informationen)
		ElseIf Not Me.chkFehler.Checked And Not Me.chkWarnung.Checked And Not Me.chkInformationen.Checked Then
			' With no box checked there are no columns, so the first column lookup below throws
			' and the Catch skips all header formatting.
			Me.DataGridView1.DataSource = Nothing
		Else
			Me.DataGridView1.DataSource = Me.Liste
		End If

		Try
			' Columns are looked up by the property names of EreignissEintrag; renaming a property
			' makes these lookups throw, and the Catch then skips the rest silently.
			Me.DataGridView1.Columns("User").Visible = False
			Me.DataGridView1.Columns("CategoryString").Visible = False
			Me.DataGridView1.Columns("EventCode").HeaderText = "Ereignis-ID"
			Me.DataGridView1.Columns("Message").HeaderText = "Meldung"
			Me.DataGridView1.Columns("TimeGenerated").HeaderText = "Datum/Uhrzeit"
			Me.DataGridView1.Columns("EventIdentifier").Visible = False
			Me.DataGridView1.Columns("SourceName").HeaderText = "Quelle"
			Me.DataGridView1.Columns("Type").HeaderText = "Art"
			' Moves date/time to the front of the display only; e.ColumnIndex in the header-click
			' handler still refers to the column's position in the collection.
			Me.DataGridView1.Columns("TimeGenerated").DisplayIndex = 0
			For Each kol In Me.DataGridView1.Columns
				kol.HeaderCell.Style.Font = New Font(Me.Font.FontFamily, Me.Font.Size + 1, FontStyle.Bold)
			Next
			Me.DataGridView1.Refresh()
		Catch
		End Try
	End Sub

	Private Sub chkFehler_CheckedChanged(sender As Object, e As EventArgs)
		' While a query still appends to Liste, its completion sorts and filters with the new choice.
		If Me.bgWorker.IsBusy Or Me.bgWorkerSchritt2.IsBusy Then Exit Sub
		sortiere(eEreignisSortierung.TimeGenerated)
		WeiseDatenGridZu()
	End Sub


	Private Sub frmRemoteLog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
		' Closing is refused only while the first worker runs; the close button is also disabled
		' until a worker finishes.
		If Me.bgWorker.IsBusy Then
			e.Cancel = True
		End If
	End Sub



    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
		AusgewaehltesAnzeigen()
	End Sub

	''' <summary>
	''' Acts only when a whole row is selected. It builds a caption from the Type cell and a text
	''' block from the date, event ID, source and message cells, then opens it in a non-modal
	''' window.
	''' </summary>
	Private Sub AusgewaehltesAnzeigen()
		If Me.DataGridView1.SelectedRows.Count > 0 Then
			Dim Zeile As DataGridViewRow = Me.DataGridView1.SelectedRows(0)
			Dim Überschrift As String
			If Zeile.Cells("Type").Value = eEventlogEintragType.Fehler Then
				Überschrift = "Fehler"
			ElseIf Zeile.Cells("Type").Value = eEventlogEintragType.Warnung Then
				Überschrift = "Warnung"
			Else
				Überschrift = "Information"
			End If

			Dim Meldung As String = "Datum/Uhrzeit: " & Zeile.Cells("TimeGenerated").Value & vbCrLf
			Meldung &= "Ereigins-ID: " & Zeile.Cells("EventCode").Value & vbCrLf
			Meldung &= "Quelle: " & Zeile.Cells("SourceName").Value & vbCrLf & vbCrLf
			Meldung &= "Meldung: " & Zeile.Cells("Message").Value & vbCrLf


			Dim f As New frmMeldungAnzeigen("Ereignis", Überschrift, Meldung, frmMeldungAnzeigen.eWarnbild.Info, 100, False)
			f.Width = 600
			f.Height = 300
			f.Show()
		End If
	End Sub

    Private Sub cmdSchließen_Click(sender As Object, e As EventArgs) Handles cmdSchließen.Click
		Me.Close()
	End Sub

	Public Enum eEventLogArt
		System
		Application
	End Enum

	Private Sub bgWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorker.DoWork

	e.Result = ErmittleLogUeberWMI(Me.PCName, eEventLogArt.System)

	End Sub
	Public Enum eEventlogEintragType
		Informationen
		Fehler
		Warnung
	End Enum
	Private Sub bgWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorkerSchritt2.DoWork
		e.Result = ErmittleLogUeberWMI(Me.PCName, eEventLogArt.Application)
	End Sub

	''' <summary>
	''' Final step: on success the link to show an entry is enabled. The timer stops and closing is
	''' allowed again either way.
	''' </summary>
	Private Sub bgWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgWorkerSchritt2.RunWorkerCompleted
		If e.Result <= 0 Then
			Me.tslbl.Text = "Fehler beim Abruf der Ereignisse von " & Me.PCName
			MsgBox("Computer " & Me.PCName & " kann zum Abrufen der Ereignisse nicht erreicht werden", MsgBoxStyle.Critical, QUAMERELCommon.MKlassen.gtxtÜberschriftMsgBox)
		Else
			Me.tslbl.Text = "Ereignisse von " & Me.PCName & " erfolgreich abgerufen"
			sortiere(eEreignisSortierung.TimeGenerated)
			WeiseDatenGridZu()
			Me.llAnzeigen.Enabled = True
		End If
		Me.Timer1.Stop()
		Me.cmdSchließen.Enabled = True
	End Sub
	''' <summary>
	''' Last order applied by sortiere; the header click uses it to decide whether to reverse. It
	''' starts as newest-first, so the first click on the date header switches to oldest-first.
	''' </summary>
	Private aktuelleSortierreienfolge As eEreignisSortierung = eEreignisSortierung.TimeGenerated
	''' <summary>
	''' Sorts Liste in place. The plain TimeGenerated case sorts newest first. For the other fields
	''' the plain case is ascending and the "UP" case is descending. EventCode is a string, so "100"
	''' sorts before "99". A value without a Case leaves the order unchanged but is still stored.
	''' </summary>
	Private Sub sortiere(Optional richtung As eEreignisSortierung = eEreignisSortierung.TimeGenerated)
		aktuelleSortierreienfolge = richtung
		Select Case richtung
			Case eEreignisSortierung.TimeGenerated
				Me.Liste.Sort(Function(x, y) -x.TimeGenerated.CompareTo(y.TimeGenerated))
			Case eEreignisSortierung.TimeGeneratedUP
				Me.Liste.Sort(Function(x, y) x.TimeGenerated.CompareTo(y.TimeGenerated))
			Case eEreignisSortierung.EventCode
				Me.Liste.Sort(Function(x, y) x.EventCode.CompareTo(y.EventCode))
			Case eEreignisSortierung.EventCodeUP
				Me.Liste.Sort(Function(x, y) -x.EventCode.CompareTo(y.EventCode))
			Case eEreignisSortierung.LogFile
				Me.Liste.Sort(Function(x, y) x.LogFile.CompareTo(y.LogFile))
			Case eEreignisSortierung.LogfileUP
				Me.Liste.Sort(Function(x, y) -x.LogFile.CompareTo(y.LogFile))
			Case eEreignisSortierung.Type
				Me.Liste.Sort(Function(x, y) x.Type.CompareTo(y.Type))
			Case eEreignisSortierung.TypeUp
				Me.Liste.Sort(Function(x, y) -x.Type.CompareTo(y.Type))
			Case eEreignisSortierung.SourceName
				Me.Liste.Sort(Function(x, y) x.SourceName.CompareTo(y.SourceName))
			Case eEreignisSortierung.SourceNameUp
				Me.Liste.Sort(Function(x, y) -x.SourceName.CompareTo(y.SourceName))
		End Select
	End Sub

	''' <summary>
	''' One log entry. Its public property names are also the grid column names that the rest of the
	''' form looks up by string.
	''' </summary>
	Public Class EreignissEintrag
        Public Property CategoryString As String
		Public Property EventCode As String
		Public Property EventIdentifier As String
		Public Property Message As String
		Public Property SourceName As String
		Public Property TimeGenerated As DateTime
		Public Property Type As eEventlogEintragType
		Public Property User As String
		Public Property LogFile As eEventLogArt


	End Class


    ''' <summary>
    ''' The column indices follow the declaration order of EreignissEintrag's properties: 1
    ''' EventCode, 4 SourceName, 5 TimeGenerated, 6 Type, 8 LogFile. A second click on the same
    ''' header reverses the order, and a click on any other column only clears the glyphs and
    ''' rebinds.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
		' Sorting is blocked while a worker may still append to Liste.
		If Me.bgWorker.IsBusy Or Me.bgWorkerSchritt2.IsBusy Then Exit Sub

		Me.DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None
		Me.DataGridView1.Columns("EventCode").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None
		Me.DataGridView1.Columns("LogFile").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None
		Me.DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None
		Me.DataGridView1.Columns("SourceName").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None

		If e.ColumnIndex = 5 Then
			If Me.aktuelleSortierreienfolge = eEreignisSortierung.TimeGenerated Then
				sortiere(eEreignisSortierung.TimeGeneratedUP)
				Me.DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = SortOrder.Ascending
			Else
				sortiere(eEreignisSortierung.TimeGenerated)
				Me.DataGridView1.Columns("TimeGenerated").HeaderCell.SortGlyphDirection = SortOrder.Descending
			End If
		End If

		If e.ColumnIndex = 1 Then
			If Me.aktuelleSortierreienfolge = eEreignisSortierung.EventCode Then
				sortiere(eEreignisSortierung.EventCodeUP)
				Me.DataGridView1.Columns("EventCode").HeaderCell.SortGlyphDirection = SortOrder.Descending
			Else
				sortiere(eEreignisSortierung.EventCode)
				Me.DataGridView1.Columns("EventCode").HeaderCell.SortGlyphDirection = SortOrder.Ascending
			End If
		End If

		If e.ColumnIndex = 8 Then
			If Me.aktuelleSortierreienfolge = eEreignisSortierung.LogFile Then
				sortiere(eEreignisSortierung.LogfileUP)
				Me.DataGridView1.Columns("LogFile").HeaderCell.SortGlyphDirection = SortOrder.Descending
			Else
				sortiere(eEreignisSortierung.LogFile)
				Me.DataGridView1.Columns("LogFile").HeaderCell.SortGlyphDirection = SortOrder.Ascending
			End If
		End If

		If e.ColumnIndex = 6 Then
			If Me.aktuelleSortierreienfolge = eEreignisSortierung.Type Then
				sortiere(eEreignisSortierung.TypeUp)
				Me.DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = SortOrder.Descending
			Else
				sortiere(eEreignisSortierung.Type)
				Me.DataGridView1.Columns("Type").HeaderCell.SortGlyphDirection = SortOrder.Ascending
			End If
		End If
		If e.ColumnIndex = 4 Then
			If Me.aktuelleSortierreienfolge = eEreignisSortierung.SourceName Then
				sortiere(eEreignisSortierung.SourceNameUp)
				Me.DataGridView1.Columns("SourceName").HeaderCell.SortGlyphDirection = SortOrder.Descending
			Else
				sortiere(eEreignisSortierung.SourceName)
				Me.DataGridView1.Columns("SourceName").HeaderCell.SortGlyphDirection = SortOrder.Ascending
			End If
		End If


		' Rebinding is needed because the grid may show a FindAll copy that does not reflect the
		' sort.
		Me.WeiseDatenGridZu()


	End Sub

    ''' <summary>
    ''' Sort keys for sortiere; only the members it has a Case for change the order.
    ''' </summary>
    Public Enum eEreignisSortierung
        CategoryString
        EventCode
        EventCodeUP
        EventIdentifier
        Message
        SourceName
        SourceNameUp
        TimeGenerated
        TimeGeneratedUP
        Type
        TypeUp
        User
        LogFile
        LogfileUP
	End Enum

    Private Sub llAnzeigen_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llAnzeigen.LinkClicked
        AusgewaehltesAnzeigen()
	End Sub
End Class
