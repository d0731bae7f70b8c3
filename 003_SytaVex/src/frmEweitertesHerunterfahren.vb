' Lets the user pick computers, set a delay and a message, and then either start a shutdown job on
' a free background worker or send shutdown aborts to the listed machines. cmdPlus fills
' lstComputer through a selection dialog and cmdMinus removes the selected entries. cmdOK
' validates the list and asks for confirmation unless gKeineFrageBeiShutdown is set. It then
' builds a CUebergabeParameterHerunterfahern and passes it to the first idle worker in
' frmMain.BgArrayWorkerShutDownRestart. On load, gZeitKonstanteFuerShutdown is split into the
' minute and second controls.
Imports QUAMERELCommon.MKlassen

Public Class frmEweitertesHerunterfahren

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub

    Private Sub cmdPlus_Click(sender As Object, e As EventArgs) Handles cmdPlus.Click
        Dim clAnzeigeListe As New ArrayList
        Dim zeigeComputer As frmComputerAuswahl
        Dim ctmp As cComputer

        For Each ctmp In ImeineComputer
            clAnzeigeListe.Add(ctmp.Name)
        Next

        ' Drops names that are already listed, so the selection dialog only offers computers not
        ' yet added.
        For Each i As String In lstComputer.Items
            clAnzeigeListe.Remove(i)
        Next

        zeigeComputer = New frmComputerAuswahl(clAnzeigeListe, True, "Computer auswählen")
        clAnzeigeListe = zeigeComputer.showDialogMitErgebnis
        ' A Nothing result from the dialog leaves the list unchanged.
        If Not clAnzeigeListe Is Nothing Then
            For Each s As String In clAnzeigeListe
                lstComputer.Items.Add(s)
            Next
        End If
    End Sub

    Private Sub cmdMinus_Click(sender As Object, e As EventArgs) Handles cmdMinus.Click
        Dim Zeiger As Integer

        ' Takes the selected computers out of the list. Zeiger only advances past kept items,
        ' because RemoveAt shifts the next item into the same index.
        While Zeiger < lstComputer.Items.Count
            If lstComputer.GetSelected(Zeiger) = True Then
                lstComputer.Items.RemoveAt(Zeiger)
            Else
                Zeiger = Zeiger + 1
            End If
        End While
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim parameter As New CUebergabeParameterHerunterfahern(gZeitKonstanteFuerShutdown)
        parameter.aktionStr = "herunterfahren"
        parameter.aktionVerb = "heruntergefahren"
        parameter.aktion = EComputerAktion.Shutdown
        Dim found As Integer
        Dim PlMz As String
        Dim antwort As MsgBoxResult

        If lstComputer.Items.Count = 0 Then
            MsgBox("Wählen Sie bitte einen Computer aus", MsgBoxStyle.Exclamation, gtxtÜberschriftMsgBox)
            Exit Sub
        End If
        If lstComputer.Items.Count = 1 Then
            PlMz = "diesen"
        Else
            PlMz = "diese"
        End If
        If gKeineFrageBeiShutdown = True Then
            antwort = MsgBoxResult.Yes
        Else
            antwort = MsgBox("Sind Sie sicher, dass sie " & PlMz & " Computer " & parameter.aktionStr & " wollen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gtxtÜberschriftMsgBox)
        End If
        If antwort <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' An empty message box falls back to the global default shutdown message.
        If txtMeldung.Text <> "" Then
            parameter.Meldung = txtMeldung.Text
        Else
            parameter.Meldung = gStandardMelungHerunterfahern
        End If
        ' The delay is sent in seconds, so 2 minutes and 30 seconds give 150.
        parameter.Zeit = lstSekunden.Value + lstMinuten.Value * 60
        ' Only the first twenty workers are checked. If none is idle, the loop finishes with found
        ' at 20, which the next test catches.
        For found = 0 To 19
            If frmMain.BgArrayWorkerShutDownRestart(found).IsBusy = False Then Exit For
        Next
        If found = 20 Then
            MsgBox(gtxtHintergrundAktion, MsgBoxStyle.Critical, gtxtÜberschriftMsgBox)
            Exit Sub
        End If

        For Each s As String In lstComputer.Items
            parameter.Computer.Add(s)
        Next

        ' The worker gets every listed computer in one parameter, and the form closes without
        ' waiting for the job to finish.
        frmMain.BgArrayWorkerShutDownRestart(found).RunWorkerAsync(parameter)
        Me.Close()
    End Sub

    Private Sub frmEweitertesHerunterfahren_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        SetzeFormFarben(gAkzentFarbe, gLinkFarbe)
        Me.ResumeLayout()

        ' Fix truncates the quotient, so a constant of 150 shows 2 minutes and 30 seconds.
        lstSekunden.Value = gZeitKonstanteFuerShutdown Mod 60
        lstMinuten.Value = Fix(gZeitKonstanteFuerShutdown / 60)

    End Sub

    Public Sub SetzeFormFarben(ByVal akzentFarbe As System.Drawing.Color, ByVal LinkFarbe As System.Drawing.Color)
        llAbbrechen.LinkColor = LinkFarbe

    End Sub

    Private Sub cmdHerunterfahrenAbbrechen_Click(sender As Object, e As EventArgs) Handles llAbbrechen.Click
        Dim psi As New System.Diagnostics.ProcessStartInfo
        Dim shutdown As System.Diagnostics.Process
        Dim parameter As String
        Dim rcode As Integer

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        For Each s As String In lstComputer.Items
            ' Runs shutdown /a against each listed computer in turn, waiting for each process to
            ' exit before moving to the next.
            psi.FileName = System.Environment.ExpandEnvironmentVariables("%windir%") & "\system32\Shutdown"
            parameter = " /a"
            ' Double quotes are removed from the name so it stays inside the single quoted \\name
            ' argument.
            psi.Arguments = parameter & " /m ""\\" & s.Replace("""", "") & """"
            psi.WindowStyle = ProcessWindowStyle.Hidden
            Try ' now execute..
                shutdown = System.Diagnostics.Process.Start(psi)
                shutdown.WaitForExit()
                rcode = shutdown.ExitCode
            Catch ex As Exception
                rcode = -1
            End Try

            ' A start failure of the full-path executable is marked as -1, and the call is retried
            ' with the bare name "Shutdown", which is resolved through the search path. A second
            ' failure sets rcode to 99.
            If rcode = -1 Then
                psi.FileName = "Shutdown"
                Try ' now execute..
                    shutdown = System.Diagnostics.Process.Start(psi)
                    shutdown.WaitForExit()
                    rcode = shutdown.ExitCode
                Catch ex As Exception
                    rcode = 99
                End Try

            End If
        Next
        Me.Cursor = Cursors.Default

        ' This message appears once all computers have been tried, whatever exit codes were
        ' returned.
        MsgBox("Befehle zum Abbrechen des Herunterfahrens wurden gesendet", MsgBoxStyle.Information, gtxtÜberschriftMsgBox)
        Me.Close()
    End Sub
End Class
