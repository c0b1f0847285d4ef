' Stand-in for the outside SmoothProgressBar control library that the new graph wizard uses:
' a plain control with Minimum, Maximum, Value and ProgressBarColor that paints the filled share.
Imports System.Drawing
Imports System.Windows.Forms

Public Class SmoothProgressBar
    Inherits UserControl

    Private min_ As Integer = 0
    Private max_ As Integer = 100
    Private value_ As Integer = 0
    Private progressBarColor_ As Color = Color.Blue

    Public Property Minimum() As Integer
        Get
            Return min_
        End Get
        Set(ByVal Value As Integer)
            min_ = Value
            Invalidate()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return max_
        End Get
        Set(ByVal Value As Integer)
            max_ = Value
            Invalidate()
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return value_
        End Get
        Set(ByVal Value As Integer)
            value_ = Math.Max(min_, Math.Min(max_, Value))
            Invalidate()
        End Set
    End Property

    Public Property ProgressBarColor() As Color
        Get
            Return progressBarColor_
        End Get
        Set(ByVal Value As Color)
            progressBarColor_ = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim share As Single = 0
        If max_ > min_ Then share = CSng(value_ - min_) / (max_ - min_)
        Using b As New SolidBrush(progressBarColor_)
            e.Graphics.FillRectangle(b, 0, 0, ClientRectangle.Width * share, ClientRectangle.Height)
        End Using
        ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Black, ButtonBorderStyle.Solid)
    End Sub
End Class
