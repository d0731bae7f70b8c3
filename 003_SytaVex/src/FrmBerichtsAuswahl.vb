' Lets the user build a list of computers for a software, hardware or Windows version report and
' then starts that report in the background. The constructor sets the caption and seeds the list,
' the add and remove buttons edit it, and konsitenzprüfung runs after each change so OK is enabled
' only while the list holds a name. On OK, the list and options are copied into a
' cReportErstellen, which is handed to frmMain.BgWorkerReport before the form closes.
Imports QUAMERELCommon.MKlassen
Public Class frmBerichtsAuswahl
    ''' <summary>
    ''' Set once by the constructor, then read on load and when OK builds the report.
    ''' </summary>
    Private Berichtsart As EBerichtsart
    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        lstComputer.Items.Clear()
        Me.Close()
    End Sub


    Public Sub New(ByVal art As EBerichtsart, Optional ByVal liste As List(Of String) = Nothing)
        ' This call is required by the designer.
        InitializeComponent()
        ' Any type other than Software or Hardware gets the version caption.
        If art = EBerichtsart.Software Then
            Me.Text = "Software Bericht"
        ElseIf art = EBerichtsart.Hardware Then
            Me.Text = "Hardware Bericht"
        Else
            Me.Text = "Versions Bericht"
        End If
        Berichtsart = art
        ' Add any initialization after the InitializeComponent() call.
        If IsNothing(liste) = False Then
            For Each x In liste
                lstComputer.Items.Add(x)
            Next
        End If

        ' With liste Nothing or empty, OK starts disabled.
        konsitenzprüfung()
    End Sub
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim Bericht As New cReportErstellen
        For Each x As String In lstComputer.Items
            Bericht.ComputerListe.Add(x)
        Next
        ' bis receives the picker's displayed text, not a Date value.
        Bericht.bis = Me.DateTimePickerDatum.Text
        Bericht.Datenbak = Me.chkDatenbank.Checked
        Bericht.sofernNichtÄlterAls = Me.chkDatum.Checked
        Bericht.Berichtsart = Berichtsart
        Dim txt As String
        ' Any type other than Software or Version is worded as Hardware.
        If Berichtsart = EBerichtsart.Software Then
            txt = "Software"
        ElseIf Berichtsart = EBerichtsart.Version Then
            txt = "Windows Version"
        Else
            txt = "Hardware"
        End If
        MsgBox("Die " & txt & " der Computer wird im Hintergrund ermittelt. Dies kann je nach Anzahl und Netzwerk sehr lange dauern. Sobald die Ermittlung fertig ist, wird der Bericht angezeigt", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        lstComputer.Items.Clear()
        'run es mit bg worker
        frmMain.BgWorkerReport.RunWorkerAsync(Bericht)


        ' RunWorkerAsync returns at once, so the form closes while the report is still being
        ' gathered; if the worker is already busy it throws before this line.
        Me.Close()
    End Sub
    Private Sub cmdHinzu_Click(sender As Object, e As EventArgs) Handles cmdHinzu.Click
        ' Offers only names not yet listed: with ImeineComputer names A, B, C and B already
        ' listed, the dialog shows A and C.
        Dim computer As New ArrayList
        For Each x In ImeineComputer
            computer.Add(x.Name)
        Next
        For Each x As String In lstComputer.Items
            computer.Remove(x)
        Next
        Dim frm As New frmComputerAuswahl(computer, True, "Computer auswählen")
        computer = frm.showDialogMitErgebnis
        ' A Nothing result leaves the list unchanged.
        If IsNothing(computer) = False Then
            For Each x As String In computer
                lstComputer.Items.Add(x)
            Next
        End If
        konsitenzprüfung()
    End Sub
    Private Sub cmdLoe_Click(sender As Object, e As EventArgs) Handles cmdLoe.Click
        Dim n As Integer
        ' RemoveAt shifts later items down, so n advances only past kept items: with A, B, C and
        ' A, B selected, both removals happen at index 0.
        Do While n < lstComputer.Items.Count
            If lstComputer.GetSelected(n) Then
                lstComputer.Items.RemoveAt(n)
            Else
                n = n + 1
            End If
        Loop
        konsitenzprüfung()
    End Sub

    Sub konsitenzprüfung()
        If lstComputer.Items.Count > 0 Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If
    End Sub

    Private Sub frmHardwareBericht_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.Berichtsart = EBerichtsart.Hardware Then
            ' Both branches default the date to four months before now.
            DateTimePickerDatum.Text = DateAdd(DateInterval.Month, -4, Now())
        Else
            DateTimePickerDatum.Text = DateAdd(DateInterval.Month, -4, Now())
        End If
    End Sub

    Private Sub chkDatenbank_CheckedChanged(sender As Object, e As EventArgs) Handles chkDatenbank.CheckedChanged
        ' The date options are usable only while the database box is checked, but OK reads them
        ' either way.
        If chkDatenbank.Checked = False Then
            chkDatum.Enabled = False
            DateTimePickerDatum.Enabled = False
        Else
            chkDatum.Enabled = True
            DateTimePickerDatum.Enabled = True

        End If

    End Sub
End Class
