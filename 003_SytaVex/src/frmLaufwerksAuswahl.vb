Imports QUAMERELCommon.MKlassen

Public Class frmLaufwerksAuswahl

    Private ReadOnly computerName As String

    ''' <summary>
    ''' Prepares the choice among the fixed drives of computerName; they are read over WMI when
    ''' showDialogMitErgebnis is called.
    ''' </summary>
    Public Sub New(computerName As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.computerName = computerName
        lblComputer.Text = "Laufwerke von " & computerName
    End Sub

    ''' <summary>
    ''' Returns the chosen drive letter without colon (e.g. "D", for the share \\PC\D$), or ""
    ''' when the dialog is cancelled or the drives cannot be read.
    ''' </summary>
    Public Function showDialogMitErgebnis() As String
        Return ZeigeLaufwerke(ErmittleHardware(computerName))
    End Function

    Private Function ZeigeLaufwerke(hardware As cHardwareInfo) As String
        If hardware Is Nothing OrElse hardware.HardDisks.Count = 0 Then
            MsgBox("Die Laufwerke von " & computerName & " konnten nicht ermittelt werden.", vbExclamation, gtxtÜberschriftMsgBox)
            Return ""
        End If
        For Each Platte As cHarddiskInfo In hardware.HardDisks
            lvLaufwerke.Items.Add(New ListViewItem({Platte.Buchstabe, Platte.DiskName, Platte.DiskTotalHDSpaceGB.ToString("0.0"), Platte.DiskAvaiableHDSpaceGB.ToString("0.0")}))
        Next
        lvLaufwerke.Items(0).Selected = True
        If ShowDialog() <> DialogResult.OK OrElse lvLaufwerke.SelectedItems.Count = 0 Then Return ""
        ' WMI gives the caption with colon, e.g. "D:".
        Return lvLaufwerke.SelectedItems(0).Text.TrimEnd(":"c)
    End Function

    Private Sub lvLaufwerke_DoubleClick(sender As Object, e As EventArgs) Handles lvLaufwerke.DoubleClick
        DialogResult = DialogResult.OK
    End Sub

End Class
