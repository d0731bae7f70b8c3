Public Class frmComputerAuswahl

    ''' <summary>
    ''' Offers the computer names in liste in their given order. mehrfachAuswahl allows several
    ''' names at once (Ctrl/Shift); titel is the window caption.
    ''' </summary>
    Public Sub New(liste As ArrayList, mehrfachAuswahl As Boolean, titel As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Text = titel
        lstComputer.Items.AddRange(liste.ToArray)
        If Not mehrfachAuswahl Then lstComputer.SelectionMode = SelectionMode.One
    End Sub

    ''' <summary>
    ''' Shows the dialog and returns the chosen names, or Nothing when it was cancelled. OK with
    ''' nothing chosen gives an empty list.
    ''' </summary>
    Public Function showDialogMitErgebnis() As ArrayList
        If ShowDialog() <> DialogResult.OK Then Return Nothing
        Return New ArrayList(lstComputer.SelectedItems)
    End Function

    Private Sub lstComputer_DoubleClick(sender As Object, e As EventArgs) Handles lstComputer.DoubleClick
        ' A double click chooses like OK; setting DialogResult closes the modal dialog.
        DialogResult = DialogResult.OK
    End Sub

End Class
