Imports System.Drawing.Drawing2D


''' <summary>
''' Holds a label and a fill width set by callers, and on each repaint paints a yellow bar from the
''' left edge with the label drawn over it; the setters themselves trigger no repaint.
''' </summary>
Public Class Control_Progress
    Dim InPercent As Integer
    Dim InFilePosition As String

    Public WriteOnly Property FilePosition() As String
        Set(ByVal value As String)
            InFilePosition = value
        End Set
    End Property

    Public WriteOnly Property Percent() As Integer
        Set(ByVal value As Integer)
            InPercent = value
        End Set
    End Property

    Private Sub Control_FileProgress_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        With e.Graphics
            Dim SolidBrush1 As New SolidBrush(Color.FromArgb(248, 211, 110))
            ' Width is InPercent taken directly as pixels, not scaled to the control's width: 50
            ' fills 50 of the default 98 pixels.
            .FillRectangle(SolidBrush1, 0, 0, InPercent, 18)
            Dim Font1 As New Font("굴림", 9)
            .DrawString(InFilePosition, Font1, Brushes.Black, 1, 2)
            SolidBrush1.Dispose()
            Font1.Dispose()
        End With
    End Sub
End Class
