Imports QUAMERELCommon.MKlassen

Public Class frmAngebmeldeterBenutzer

    ''' <summary>
    ''' The computers to list; set before ShowDialog.
    ''' </summary>
    Public Property computer As List(Of cComputer)

    ''' <summary>
    ''' Lists every computer at once, then asks each one over WMI in turn in the background worker
    ''' and fills in its user as the answer arrives.
    ''' </summary>
    Private Sub frmAngebmeldeterBenutzer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For Each Rechner As cComputer In computer
            lvBenutzer.Items.Add(New ListViewItem({Rechner.Name, "wird ermittelt ..."}))
        Next
        bgWorker.RunWorkerAsync(computer.Select(Function(c) c.Name).ToList())
    End Sub

    ''' <summary>
    ''' Reports each answer with the computer's row number as its progress value.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Dim Namen As List(Of String) = CType(e.Argument, List(Of String))
        For i As Integer = 0 To Namen.Count - 1
            bgWorker.ReportProgress(i, ErmittleAnzeige(Namen(i)))
        Next
    End Sub

    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        lvBenutzer.Items(e.ProgressPercentage).SubItems(1).Text = CStr(e.UserState)
    End Sub

    Private Shared Function ErmittleAnzeige(pc As String) As String
        Try
            Dim Ergebnis As cErgebnisEingeloggterUser = ErmittleEingeloggtenUser(pc)
            Select Case Ergebnis.PCStatus
                Case cErgebnisEingeloggterUser.EAntwortSnapStatus.Ausgeschaltet
                    Return "nicht erreichbar"
                Case cErgebnisEingeloggterUser.EAntwortSnapStatus.EinNiemandAngemeldet
                    Return "niemand angemeldet"
                Case Else
                    Return Ergebnis.Username
            End Select
        Catch ex As Exception
            ' ErmittleEingeloggtenUser does not catch errors of the query itself.
            Return "Fehler: " & ex.Message
        End Try
    End Function

End Class
