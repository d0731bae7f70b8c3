''' <summary>
''' A modal dialog for editing a note for one computer as rich text: the caller passes RTF, the user
''' formats it with toolbar buttons, and ShowDialog returns the edited RTF, an empty string, or the
''' original input. The constructor keeps the input twice, once as the working value and once as the
''' value Cancel restores. Load fills the rich text box from the working value. OK or Cancel sets
''' the working value before closing. ShowDialog reads it only after the modal window has closed.
''' </summary>
Public Class frmRichtextEditor
    Dim BoxText As String
    Dim BoxTextAlt As String
    Dim BoxUeberschrift As String
    Public Sub New(BoxText As String, Computername As String)
        InitializeComponent()
        Me.BoxText = BoxText
        BoxTextAlt = BoxText
        BoxUeberschrift = "Notiz für " + Computername + " bearbeiten"
        Me.Text = BoxUeberschrift
    End Sub
    ''' <summary>
    ''' Hides the base ShowDialog so the caller gets text instead of a DialogResult. Closing with
    ''' the window's close box leaves BoxText as it was passed in.
    ''' </summary>
    Public Function ShowDialog() As String
        MyBase.ShowDialog()
        Return BoxText
    End Function
    Private Sub frmRichtextEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rtxtBx1.SuspendLayout()
        rtxtBx1.Font = New Font(rtxtBx1.Font.FontFamily, 10)
        ' Non-empty input is loaded as RTF. If it holds no visible characters, the box is cleared
        ' and the 10-point font is set again.
        If BoxText <> "" Then
            rtxtBx1.Rtf = BoxText
            If rtxtBx1.TextLength = 0 Then
                rtxtBx1.Clear()
                rtxtBx1.Font = New Font(rtxtBx1.Font.FontFamily, 10)
            End If
        End If
        rtxtBx1.MaxLength = 1000
        rtxtBx1.ResumeLayout()
    End Sub

    Private Sub ToolStripButtonUndo_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUndo.Click
        rtxtBx1.Undo()

    End Sub

    Private Sub ToolStripButtonRedo_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRedo.Click
        rtxtBx1.Redo()
    End Sub

    Private Sub ToolStripButtonFont_Click(sender As Object, e As EventArgs) Handles ToolStripButtonFont.Click
        FontDialog1.Font = rtxtBx1.SelectionFont
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rtxtBx1.SelectionFont = FontDialog1.Font
        End If
    End Sub

    Private Sub ToolStripButtonFarbe_Click(sender As Object, e As EventArgs) Handles ToolStripButtonFarbe.Click
        ColorDialog1.Color = rtxtBx1.SelectionColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rtxtBx1.SelectionColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub ToolStripButtonBackcolor_Click(sender As Object, e As EventArgs) Handles ToolStripButtonBackcolor.Click
        ColorDialog1.Color = rtxtBx1.SelectionBackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rtxtBx1.SelectionBackColor = ColorDialog1.Color
        End If
    End Sub


    Private Sub AusschneidenToolStripButton_Click(sender As Object, e As EventArgs) Handles AusschneidenToolStripButton.Click
        rtxtBx1.Cut()
    End Sub

    Private Sub KopierenToolStripButton_Click(sender As Object, e As EventArgs) Handles KopierenToolStripButton.Click
        ' Puts only the plain selected text on the clipboard, without its formatting.
        If rtxtBx1.SelectedText <> "" Then
            My.Computer.Clipboard.SetText(rtxtBx1.SelectedText)
        End If
    End Sub

    Private Sub EinfügenToolStripButton_Click(sender As Object, e As EventArgs) Handles EinfügenToolStripButton.Click
        If rtxtBx1.CanPaste(DataFormats.GetFormat(DataFormats.Text)) Then
            rtxtBx1.Paste()
        End If
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' An empty box gives an empty string rather than the RTF markup of an empty document.
        If rtxtBx1.TextLength > 0 Then
            BoxText = rtxtBx1.Rtf
        Else
            BoxText = ""
        End If
        Me.Close()
    End Sub

    Private Sub cmdAbbrechen_Click(sender As Object, e As EventArgs) Handles cmdAbbrechen.Click
        BoxText = BoxTextAlt
        Me.Close()
    End Sub


End Class
