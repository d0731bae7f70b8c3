Imports QUAMERELCommon.MKlassen

Public Class frmAngebmeldeterBenutzer

    ''' <summary>
    ''' The computers to list; set before ShowDialog.
    ''' </summary>
    Public Property computer As List(Of cComputer)

    ''' <summary>
    ''' Lists every computer at once, then asks each one over WMI in turn off the UI thread and
    ''' fills in its user as the answer arrives.
    ''' </summary>
    Private Async Sub frmAngebmeldeterBenutzer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For Each Rechner As cComputer In computer
            lvBenutzer.Items.Add(New ListViewItem({Rechner.Name, "wird ermittelt ..."}))
        Next
        For Each Zeile As ListViewItem In lvBenutzer.Items
            Dim Name As String = Zeile.Text
            Zeile.SubItems(1).Text = Await Task.Run(Function() ErmittleAnzeige(Name))
        Next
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
