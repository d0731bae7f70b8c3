' Shows the processes running on the computer named in Computer in a grid and lets the user end
' one of them with pskill.exe. On load, ermittleProzesse fills ProzessListe, which is bound to
' dgV1 and sorted by name with Sortiere. Ending a task starts pskill for the first selected row,
' then the timer polls that process until it exits or a tick limit is reached. When pskill exits,
' the list is loaded again. Grid row i is read as ProzessListe(i), so the grid must show the list
' in its own order.
Imports QUAMERELCommon

Public Class frmTasks
  ''' <summary>
  ''' Must be set before the form loads, because Load, GetProcesses and the pskill argument
  ''' "\\Computer" all read it.
  ''' </summary>
  Public Computer As String     'Computername, oder IP; oder 'localhost'
  ''' <summary>
  ''' Kept as the same instance for the whole life of the form, so the grid binding stays valid
  ''' across reloads.
  ''' </summary>
  Public ProzessListe As New List(Of Process)
  ''' <summary>
  ''' Replaced on each kill request; the timer reads HasExited and ExitCode from the current
  ''' instance.
  ''' </summary>
  Private TaskPsKill As Process 'Wird in 'tmrChekProcessEnde' verwendet
  Private zaehler As Integer    'für die Überprüfung, ob der task pskill Ende erreicht hat

  ''' <summary>
  ''' Only the two link colors are applied here.
  ''' </summary>
  Public Sub SetzeFormFarben(akzentFarbe As Color, LinkFarbe As Color)
    llAktualisieren.LinkColor = LinkFarbe
    llBeenden.LinkColor = LinkFarbe
  End Sub

  Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub llBeenden_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llBeenden.LinkClicked
    Dim p As String
    Dim Pinfo As ProcessStartInfo

    Try
      ' Only the first selected row is used, because Exit For leaves the loop after one pskill
      ' start.
      For i As Integer = 0 To dgV1.RowCount - 1
        If dgV1.Rows(i).Selected = True Then
          p = CStr(ProzessListe(i).Id)
          'Ausführung des Sysinternals Utility 'pskill.exe'.
          Pinfo = New ProcessStartInfo
          Pinfo.FileName = My.Application.Info.DirectoryPath + "\pskill.exe"
          ' With Computer "PC01" and Id 1234, the arguments become: -t "\\PC01" 1234.
          Pinfo.Arguments = "-t ""\\" + Computer + """ " + p
          Pinfo.WindowStyle = ProcessWindowStyle.Hidden
          ' The previous pskill Process is disposed before the field points to the new one.
          If TaskPsKill IsNot Nothing Then TaskPsKill.Dispose()
          TaskPsKill = New Process
          TaskPsKill.StartInfo = Pinfo
          TaskPsKill.Start()
          dgV1.ClearSelection()
          ' Polling with the timer keeps the UI responsive; the timer tick resets the cursor.
          tmrChekProcessEnde.Start()
          Me.Cursor = Cursors.WaitCursor 'Damit der Anwender nicht versucht, den TaskManager zu ändern
          Exit For               'nur einen Process abbrechen --> raus aus der Schleife
        End If
      Next
    Catch ex As Exception
      MsgBox("Fehler beim beenden des Prozesses." + vbCrLf + ex.ToString, MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
      '*****Log*****
      mCommon.SchreibeLogDatei("Beenden des Prozesses: " + ex.ToString(), mCommon.ELogÜberschrift.Warnung)
      '*****Log*****
    End Try

  End Sub

  Private Sub frmTasks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    SuspendLayout()
    Me.Text = "Remote Taskmanager auf " + Computer
    SetzeFormFarben(MeineKlassenUNDGloableVariablen.gAkzentFarbe, MeineKlassenUNDGloableVariablen.gLinkFarbe)
    ' On failure ermittleProzesse has already shown a message, so the form only closes.
    If ermittleProzesse() Then
      dgV1.DataSource = ProzessListe
      dgV1.Columns("MaxWorkingSet").Visible = False
      dgV1.Columns("MinWorkingSet").Visible = False
      dgV1.Columns("WorkingSet").Visible = False
      dgV1.Columns("PeakWorkingSet").Visible = False
      dgV1.Columns("NonpagedSystemMemorySize").Visible = False
      dgV1.Columns("PagedMemorySize").Visible = False
      dgV1.Columns("PeakPagedMemorySize").Visible = False
      dgV1.Columns("PeakVirtualMemorySize").Visible = False
      dgV1.Columns("PrivateMemorySize").Visible = False
      dgV1.Columns("VirtualMemorySize").Visible = False
      dgV1.Columns("ProcessName").DisplayIndex = 0
      dgV1.Columns("ID").DisplayIndex = 1
      ' Programmatic mode stops the grid from sorting on its own. The header click handler sorts
      ' with Sortiere instead. The Ascending glyph matches the Sortiere(True) call in
      ' ermittleProzesse.
      dgV1.Columns("ProcessName").SortMode = DataGridViewColumnSortMode.Programmatic
      dgV1.Columns("ProcessName").HeaderCell.SortGlyphDirection = SortOrder.Ascending
      ResumeLayout()
    Else
      Me.Close()
    End If

    ResumeLayout()

  End Sub

  Private Function ermittleProzesse() As Boolean
    Dim e() As System.Diagnostics.Process
    Try
      ' Refresh repaints the form so the wait cursor shows before GetProcesses blocks.
      Me.Cursor = Cursors.WaitCursor
      Me.Refresh()
      ' An unreachable computer throws here; the Catch block then resets the cursor and returns
      ' False.
      e = Process.GetProcesses(Computer)

      ' Clear and AddRange keep the same list instance that is bound to the grid. The list raises
      ' no change events, so its CurrencyManager is refreshed to rebuild the grid rows.
      For Each alterProzess As Process In ProzessListe
        alterProzess.Dispose()
      Next
      ProzessListe.Clear()
      ProzessListe.AddRange(e)
      Sortiere(True)
      CType(Me.BindingContext(ProzessListe), CurrencyManager).Refresh()
      Me.Cursor = Cursors.Default
      Return True
    Catch ex As System.Exception
      Me.Cursor = Cursors.Default
      MsgBox("Die laufenden Prozesse konnten auf dem Computer " + Computer + " nicht ermittelt werden.", MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
      '*****Log*****
      mCommon.SchreibeLogDatei("'Ermittle Prozesse' konnte nicht ausgeführt werden " + ex.ToString(), mCommon.ELogÜberschrift.Warnung)
      '*****Log*****
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Exchange sort by ProcessName with String.CompareTo. For each i, it swaps with every later item
  ''' that is out of order. Example, ascending: b,a,c → compare b&gt;a, swap → a,b,c. Setting items
  ''' raises no list events, so callers refresh or invalidate the grid.
  ''' </summary>
  Private Sub Sortiere(aBisz As Boolean)
    Dim tmpProcess As Process
    If aBisz = True Then
      For i As Integer = 0 To ProzessListe.Count - 1
        For j As Integer = i + 1 To ProzessListe.Count - 1
          If ProzessListe.Item(i).ProcessName.ToString.CompareTo(ProzessListe.Item(j).ProcessName) > 0 Then
            tmpProcess = ProzessListe.Item(i)
            ProzessListe.Item(i) = ProzessListe.Item(j)
            ProzessListe.Item(j) = tmpProcess
          End If
        Next
      Next
    Else
      For i As Integer = 0 To ProzessListe.Count - 1
        For j As Integer = i + 1 To ProzessListe.Count - 1
          If ProzessListe.Item(i).ProcessName.ToString.CompareTo(ProzessListe.Item(j).ProcessName) < 0 Then
            tmpProcess = ProzessListe.Item(i)
            ProzessListe.Item(i) = ProzessListe.Item(j)
            ProzessListe.Item(j) = tmpProcess
          End If
        Next
      Next
    End If
  End Sub

  Private Sub dgV1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgV1.DataError
    ' Cancel suppresses the grid's default error dialog when a bound cell value cannot be read.
    e.Cancel = True
  End Sub

  Private Sub llAktualisieren_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llAktualisieren.LinkClicked
    ' Clearing first disables llBeenden, so a row index cannot refer to a different process after
    ' the reload.
    dgV1.ClearSelection()
    ermittleProzesse()
    dgV1.Invalidate()
    dgV1.FirstDisplayedScrollingRowIndex = 0
  End Sub

  Private Sub dgV1_SelectionChanged(sender As Object, e As EventArgs) Handles dgV1.SelectionChanged
    If dgV1.SelectedRows.Count > 0 Then
      llBeenden.Enabled = True
    Else
      llBeenden.Enabled = False
    End If
  End Sub

  Private Sub tmrChekProcessEnde_Tick(sender As Object, e As EventArgs) Handles tmrChekProcessEnde.Tick

    ' After more than 100 ticks without pskill exiting, the timer gives up. The actual wait
    ' depends on the timer's Interval.
    If zaehler > 100 Then
      tmrChekProcessEnde.Stop()
      zaehler = 0
      MsgBox("Der Task  konnte nicht beendet werden.", MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
      Me.Cursor = Cursors.Default
    Else
      If TaskPsKill.HasExited = False Then
        zaehler += 1
      Else
        tmrChekProcessEnde.Stop()
        zaehler = 0
        Me.Cursor = Cursors.Default
        ' Exit code 0 counts as success. In either case the list is reloaded so that the grid
        ' shows the current state.
        If TaskPsKill.ExitCode = 0 Then
          MsgBox("Der Task wurde beendet.", MsgBoxStyle.Information, MKlassen.gtxtÜberschriftMsgBox)
          ermittleProzesse()
        Else
          MsgBox("Der Task  konnte nicht beendet werden.", MsgBoxStyle.Critical, MKlassen.gtxtÜberschriftMsgBox)
        End If
        ermittleProzesse()     'Damit der gekillte Task gelöscht wird.
      End If

    End If

  End Sub

  Private Sub dgV1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgV1.ColumnHeaderMouseClick
    If e.ColumnIndex = 24 Then
      If dgV1.Columns("ProcessName").HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
        Sortiere(False)
        dgV1.Columns("ProcessName").HeaderCell.SortGlyphDirection = SortOrder.Descending
      Else
        Sortiere(True)
        dgV1.Columns("ProcessName").HeaderCell.SortGlyphDirection = SortOrder.Ascending
      End If
      dgV1.Invalidate()
    End If
  End Sub

End Class
