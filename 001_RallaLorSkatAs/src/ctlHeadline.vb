''' <summary>
''' Section headline: the caption in bold, followed by a line to the right edge of the control.
''' </summary>
Public Class ctlHeadline
    Inherits System.Windows.Forms.UserControl

    Private mCaption As String = ""

    Public Sub New()
        MyBase.New()
        ' UserPaint with AllPaintingInWmPaint and double buffering draws everything in OnPaint
        ' without flicker. ResizeRedraw repaints the whole control on resize, so the line follows
        ' the right edge.
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            mCaption = Value
            ' Repaints so the new caption and the line's start are drawn.
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Using CaptionFont As New Font(Me.Font, FontStyle.Bold), Brush As New SolidBrush(Me.ForeColor)
            Dim TextSize As SizeF = e.Graphics.MeasureString(mCaption, CaptionFont)
            Dim LineY As Integer = Me.Height \ 2

            ' Centers the caption vertically: a height of 20 and a text height of 14 put it at y =
            ' 3.
            e.Graphics.DrawString(mCaption, CaptionFont, Brush, 0, (Me.Height - TextSize.Height) / 2)
            ' The line starts 4 pixels right of the measured caption.
            e.Graphics.DrawLine(SystemPens.ControlDark, TextSize.Width + 4, LineY, Me.Width, LineY)
        End Using
    End Sub

End Class
