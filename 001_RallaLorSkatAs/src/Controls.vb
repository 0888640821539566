' Draws progress bars inside status bar panels. ProgressPanel sets its style to OwnerDraw, so the
' status bar calls OnDrawItem for it. ProgressStatusBar then paints a fill in proportion to Value
' over Maximum, with bold text centred on top. Setting Value refreshes the parent bar, so a panel
' must belong to a status bar before Value is assigned.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class ProgressStatusBar
    Inherits StatusBar

    Public Sub New()
        Me.SizingGrip = False
        Me.ShowPanels = True
    End Sub
    Protected Overrides Sub OnDrawItem(ByVal StatusBarDrawItemEventArgs As System.Windows.Forms.StatusBarDrawItemEventArgs)
        ' Only panels whose type matches this namespace-qualified name get custom drawing; all
        ' others fall through to base drawing.
        If StatusBarDrawItemEventArgs.Panel.GetType Is Type.GetType("RallaLor.SkatAs.ProgressPanel") Then
            Dim rec As Rectangle
            Dim boldFont As Font
            Dim Panel As ProgressPanel
            Dim Brush As SolidBrush
            Dim FillWidth As Integer
            FillWidth = 0
            Panel = CType(StatusBarDrawItemEventArgs.Panel, ProgressPanel)
            ' Custom drawing runs when there is progress above Minimum, auto text is on, or text
            ' is set; otherwise the base drawing is used. An unset PanelText is Nothing, which
            ' compares equal to "" here.
            If Panel.Value > Panel.Minimum Or Panel.AutoShowTextValue = True Or Panel.PanelText <> "" Then
                If Panel.Value > Panel.Minimum Then
                    ' Uses the panel's Width and floating division, so Value 50, Maximum 100 and
                    ' Width 200 give FillWidth 100. Minimum only decides whether the fill is
                    ' drawn.
                    FillWidth = CInt((Panel.Value / Panel.Maximum) * Panel.Width)
                End If
                rec = StatusBarDrawItemEventArgs.Bounds
                Brush = New SolidBrush(Panel.ForeColor)
                ' rec keeps the bounds' origin and height but takes the fill width; it is reused
                ' below as the clip for the white text.
                rec.Width = FillWidth
                StatusBarDrawItemEventArgs.Graphics.FillRectangle(Brush, rec)
                boldFont = New Font(StatusBarDrawItemEventArgs.Font, FontStyle.Bold)

                If Panel.AutoShowTextValue = True Then
                    ' Overwrites any caller text with a percentage: Value 37 and Maximum 100 give
                    ' "37".
                    Panel.PanelText = CInt((Panel.Value / Panel.Maximum) * 100).ToString
                End If
                If Panel.PanelText <> "" Then
                    Dim strBrush As New SolidBrush(Color.Black)
                    Dim rectStr As New RectangleF(StatusBarDrawItemEventArgs.Bounds.X, StatusBarDrawItemEventArgs.Bounds.Y, StatusBarDrawItemEventArgs.Graphics.MeasureString(Panel.PanelText, boldFont).Width, StatusBarDrawItemEventArgs.Bounds.Height)
                    ' Centres the text horizontally in the bounds; the vertical offset is zero
                    ' because rectStr already has the bounds' height.
                    rectStr.X = StatusBarDrawItemEventArgs.Bounds.X + (StatusBarDrawItemEventArgs.Bounds.Width - rectStr.Width) / 2
                    rectStr.Y = StatusBarDrawItemEventArgs.Bounds.Y + (StatusBarDrawItemEventArgs.Bounds.Height - rectStr.Height) / 2
                    ' Black text is drawn across the whole panel first; the white pass below
                    ' repaints only the part over the fill, so the text stays readable on both
                    ' sides.
                    StatusBarDrawItemEventArgs.Graphics.DrawString(Panel.PanelText, boldFont, strBrush, rectStr)
                    strBrush.Color = Color.White
                    ' The white text is clipped to the fill, not laid out in a narrower rectangle.
                    Dim State As GraphicsState = StatusBarDrawItemEventArgs.Graphics.Save()
                    StatusBarDrawItemEventArgs.Graphics.SetClip(rec, CombineMode.Intersect)
                    StatusBarDrawItemEventArgs.Graphics.DrawString(Panel.PanelText, boldFont, strBrush, rectStr)
                    ' Restoring the saved state removes the clip before later drawing.
                    StatusBarDrawItemEventArgs.Graphics.Restore(State)
                    strBrush.Dispose()

                End If
                Brush.Dispose()
                boldFont.Dispose()
            Else
                MyBase.OnDrawItem(StatusBarDrawItemEventArgs)
            End If
        Else
            MyBase.OnDrawItem(StatusBarDrawItemEventArgs)
        End If

    End Sub

End Class
Public Class ProgressPanel
    Inherits StatusBarPanel


    ''' <summary>
    ''' A default Minimum of 1 with Value 0 means a new panel draws no fill.
    ''' </summary>
    Private m_Minimum As Integer = 1
    Private m_Maximum As Integer = 100
    Private m_Value As Integer = 0
    Private m_Step As Integer = 1
    Private m_Text As String
    Private m_AutoShowValue As Boolean = False
    Private m_Color As Color = Color.Black
    Public Sub New()
        ' Owner-draw style makes the status bar route this panel's painting to OnDrawItem.
        MyBase.Style = StatusBarPanelStyle.OwnerDraw
    End Sub
    Public Sub PerformStep()
        ' Goes through the Value setter, so every step repaints; nothing limits Value to Maximum.
        Value += [Step]
    End Sub
    Public Sub Increment(ByVal Amount As Integer)
        Value += Amount
    End Sub
    Public Property PanelText() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
        End Set
    End Property
    Public Property AutoShowTextValue() As Boolean
        Get
            Return m_AutoShowValue
        End Get
        Set(ByVal Value As Boolean)
            m_AutoShowValue = Value
        End Set
    End Property
    Public Property [Step]() As Integer
        Get
            Return m_Step
        End Get
        Set(ByVal Value As Integer)
            m_Step = Value
        End Set
    End Property
    Public Property Minimum() As Integer
        Get
            Return m_Minimum
        End Get
        Set(ByVal Value As Integer)
            m_Minimum = Value
        End Set
    End Property
    Public Property Maximum() As Integer
        Get
            Return m_Maximum
        End Get
        Set(ByVal Value As Integer)
            m_Maximum = Value
        End Set
    End Property
    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Integer)
            m_Value = Value
            ' Only Value repaints the bar; other property changes appear at the next repaint.
            Parent.Refresh()
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return m_Color
        End Get
        Set(ByVal Value As Color)
            m_Color = Value
        End Set
    End Property

End Class
