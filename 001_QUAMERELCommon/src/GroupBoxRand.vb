''' <summary>
''' A GroupBox that draws its frame in BorderColor.
''' </summary>
Public Class GroupBoxRand
    Inherits GroupBox

    Public Property BorderColor As Color = Color.Black

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim textGröße As Size = TextRenderer.MeasureText(Text, Font)
        ' The frame's top edge runs through the middle of the caption; a caption 16 pixels high
        ' puts it at y 8.
        Dim oben As Integer = textGröße.Height \ 2
        Using stift As New Pen(BorderColor)
            e.Graphics.DrawRectangle(stift, 0, oben, Width - 1, Height - oben - 1)
        End Using
        Using pinsel As New SolidBrush(BackColor)
            ' Blanks the frame line behind the caption, which is then drawn at the same x of 6.
            e.Graphics.FillRectangle(pinsel, 6, 0, textGröße.Width, textGröße.Height)
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, New Point(6, 0), ForeColor)
    End Sub
End Class
