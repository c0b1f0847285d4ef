''' <summary>
''' The interaction lines, serialized by field name the same way as Axis. Each line runs from
''' (XMin, YMin) to (XMax, YMax); XMin(i) is the default member. SetLineCount sizes every array.
''' </summary>
<System.Serializable()> _
Public Class InteractionLines
    ''' <summary>
    ''' Keeps the endpoints and drawing style of a variable number of lines in seven parallel
    ''' arrays, so entry i of every array describes the same line. Callers size all arrays at once
    ''' with SetLineCount, then fill entries by index through the indexed properties. LineCount
    ''' reports the shared length. The properties take and return Object and convert to each array's
    ''' element type on assignment.
    ''' </summary>
    Private antiAlias_ As Boolean
    ''' <summary>
    ''' All arrays start with length 0, so LineCount is 0 and any index throws until SetLineCount
    ''' has run.
    ''' </summary>
    Private xMin_() As Double = New Double(-1) {}
    Private xMax_() As Double = New Double(-1) {}
    Private yMin_() As Double = New Double(-1) {}
    Private yMax_() As Double = New Double(-1) {}
    Private lineWidth_() As Integer = New Integer(-1) {}
    Private lineColor_() As Color = New Color(-1) {}
    Private lineStyle_() As Integer = New Integer(-1) {}

    Public Property AntiAlias() As Object
        Get
            Return antiAlias_
        End Get
        Set(ByVal Value As Object)
            antiAlias_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Only xMin_ is measured. It equals the other lengths because SetLineCount is the only code
    ''' here that replaces the arrays.
    ''' </summary>
    Public ReadOnly Property LineCount() As Object
        Get
            Return xMin_.Length
        End Get
    End Property

    Default Public Property XMin(ByVal Index As Integer) As Object
        Get
            Return xMin_(Index)
        End Get
        Set(ByVal Value As Object)
            ' The Object value is converted to Double on assignment. A value that cannot convert
            ' throws InvalidCastException, and an index outside 0 to LineCount - 1 throws
            ' IndexOutOfRangeException; the same holds for the other indexed properties.
            xMin_(Index) = Value
        End Set
    End Property

    Public Property XMax(ByVal Index As Integer) As Object
        Get
            Return xMax_(Index)
        End Get
        Set(ByVal Value As Object)
            xMax_(Index) = Value
        End Set
    End Property

    Public Property YMin(ByVal Index As Integer) As Object
        Get
            Return yMin_(Index)
        End Get
        Set(ByVal Value As Object)
            yMin_(Index) = Value
        End Set
    End Property

    Public Property YMax(ByVal Index As Integer) As Object
        Get
            Return yMax_(Index)
        End Get
        Set(ByVal Value As Object)
            yMax_(Index) = Value
        End Set
    End Property

    Public Property LineWidth(ByVal Index As Integer) As Object
        Get
            Return lineWidth_(Index)
        End Get
        Set(ByVal Value As Object)
            lineWidth_(Index) = Value
        End Set
    End Property

    Public Property LineColor(ByVal Index As Integer) As Object
        Get
            Return lineColor_(Index)
        End Get
        Set(ByVal Value As Object)
            lineColor_(Index) = Value
        End Set
    End Property

    Public Property LineStyle(ByVal Index As Integer) As Object
        Get
            Return lineStyle_(Index)
        End Get
        Set(ByVal Value As Object)
            lineStyle_(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives every per-line array NewSize entries, indexes 0 to NewSize - 1; earlier values are
    ''' discarded.
    ''' </summary>
    Public Sub SetLineCount(ByVal NewSize As Integer)
        ' SetLineCount(3) gives each array indexes 0 to 2, holding default values (0, or an empty
        ' Color). SetLineCount(0) makes them all empty again.
        xMin_ = New Double(NewSize - 1) {}
        xMax_ = New Double(NewSize - 1) {}
        yMin_ = New Double(NewSize - 1) {}
        yMax_ = New Double(NewSize - 1) {}
        lineWidth_ = New Integer(NewSize - 1) {}
        lineColor_ = New Color(NewSize - 1) {}
        lineStyle_ = New Integer(NewSize - 1) {}
    End Sub

End Class
