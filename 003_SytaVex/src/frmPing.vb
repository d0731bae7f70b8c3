' Lets the user choose ping options for the host in Computer, which the caller sets before
' loading, then runs ping in a console window. Each option control's change handler stores an
' argument fragment with a leading space in one of three fields, and the ping button joins them
' onto the command line.
Imports QUAMERELCommon

Public Class frmPing

    Public Computer As String
    Dim optionenDauer As String
    Dim optionIP As String
    Dim optionMTU As String

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click

        Me.Close()

    End Sub

    Private Sub cmdPing_Click(sender As Object, e As EventArgs) Handles cmdPing.Click

        ' Quotes are removed so the host stays one quoted argument, and /K keeps the console open;
        ' host srv01 with -t and IPv4 gives ping "srv01" -t -4 -l plus the chosen size.
        AufrufProgrammInSystemVerzeichnis("cmd", "/K ping """ + Replace(Computer, """", "") + """" + optionenDauer + optionIP + optionMTU, eProgrommAufruf.System32)

        Me.Close()

    End Sub

    Private Sub frmPing_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.lblComputer.Text = Computer
        ' Setting these indexes raises their change handlers, so optionIP and optionMTU get their
        ' first values here.
        cmBxIP.SelectedIndex = 0
        DomainUpDown1.SelectedIndex = 0

    End Sub

    Private Sub chkDauer_CheckedChanged(sender As Object, e As EventArgs) Handles chkDauer.CheckedChanged
        If chkDauer.Checked Then
            optionenDauer = " -t"
        Else
            optionenDauer = ""
        End If

    End Sub

    Private Sub cmBxIP_SelectIndexChanged(sender As Object, e As EventArgs) Handles cmBxIP.SelectedIndexChanged
        If cmBxIP.SelectedIndex = 1 Then
            optionIP = " -4"
        ElseIf cmBxIP.SelectedIndex = 2 Then
            optionIP = " -6"
        Else
            optionIP = ""
        End If

    End Sub

    Private Sub DomainUpDown1_SelectedItemChanged(sender As Object, e As EventArgs) Handles DomainUpDown1.SelectedItemChanged
        ' The size sent to ping is the spinner's displayed text.
        optionMTU = " -l " + DomainUpDown1.Text
    End Sub
End Class
