''' <summary>
''' Sets up one step of a scheduling wizard. Picking a frequency shows the matching inputs: an
''' interval with a day or week unit, weekday check boxes, or a single date. Ticking or clearing a
''' weekday box in flwPan2 runs Konsistenzprüfung, which in weekly mode hides Weiter until at least
''' one weekday is ticked. Weiter and Abbrechen set DialogResult and hide the form, so its controls
''' keep their values.
''' </summary>
Public Class frmAssistenZeitplan2

    Private Sub frmAssistenZeitplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmbXHaufigkeit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbXHaufigkeit.KeyPress
        ' Every keystroke is swallowed, so the user can only pick an item from the list and no
        ' typed text reaches the frequency comparisons below.
        e.Handled = True
    End Sub

    Private Sub cmbXHaufigkeit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbXHaufigkeit.SelectedIndexChanged
        ' Daily and weekly both show the interval controls; they differ only in the unit label and
        ' in whether the weekday boxes are shown.
        If cmbXHaufigkeit.SelectedItem = "Täglich" Then
            lbljeden.Visible = True
            cmbxTen.Visible = True
            lblTagWoche.Visible = True
            lblTagWoche.Text = "Tag"
            lblAm.Visible = False
            datepicker.Visible = False
            lblWochentage.Visible = False

            For Each C As Control In flwPan2.Controls
                If TypeOf (C) Is CheckBox Then
                    C.Visible = False
                End If
            Next
        ElseIf cmbXHaufigkeit.SelectedItem = "Wöchentlich" Then
            lbljeden.Visible = True
            cmbxTen.Visible = True
            lblTagWoche.Visible = True
            lblTagWoche.Text = "Woche"
            lblWochentage.Visible = True
            lblAm.Visible = False
            datepicker.Visible = False

            For Each C As Control In flwPan2.Controls
                If TypeOf (C) Is CheckBox Then
                    C.Visible = True
                End If
            Next
        Else
            lblAm.Visible = True
            datepicker.Visible = True
            lbljeden.Visible = False
            cmbxTen.Visible = False
            lblTagWoche.Visible = False
            lblWochentage.Visible = False

            For Each C As Control In flwPan2.Controls
                If TypeOf (C) Is CheckBox Then
                    C.Visible = False
                End If
            Next

        End If
    End Sub

    Private Sub cmdWeiter_Click(sender As Object, e As EventArgs) Handles cmdWeiter.Click
        ' Hide keeps the form alive, so its selections can still be read after the dialog returns.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' All seven weekday boxes share this handler, so Weiter's visibility follows every tick or
    ''' untick.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkMo.CheckedChanged, chkDo.CheckedChanged, chkDi.CheckedChanged, chkMi.CheckedChanged, chkFr.CheckedChanged, chkSa.CheckedChanged, chkSo.CheckedChanged
        Konsistenzprüfung()
    End Sub

    Public Sub Konsistenzprüfung()
        Dim boWochenTagChecked As Boolean = False
        ' Every mode but weekly always shows Weiter, whatever the weekday boxes hold.
        If cmbXHaufigkeit.SelectedItem <> "Wöchentlich" Then
            cmdWeiter.Visible = True
            Exit Sub
        End If
        ' Only CheckBox children of flwPan2 count; one ticked box is enough, so the loop stops at
        ' the first one it finds.
        For Each C As Control In flwPan2.Controls
            If TypeOf (C) Is CheckBox Then
                If CType(C, CheckBox).Checked = True Then
                    boWochenTagChecked = True
                    Exit For
                End If
            End If
        Next
        If boWochenTagChecked = True Then
            cmdWeiter.Visible = True
        Else
            cmdWeiter.Visible = False
        End If
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
