''' <summary>
''' Settings of the whole graph canvas, serialized by field name the same way as Axis.
''' </summary>
<System.Serializable()> _
Public Class InteractionGraph
    Private backColor_ As Color
    Private border_ As Boolean
    Private size_ As SizeF

    Public Property BackColor() As Object
        Get
            Return backColor_
        End Get
        Set(ByVal Value As Object)
            backColor_ = Value
        End Set
    End Property

    Public Property Border() As Object
        Get
            Return border_
        End Get
        Set(ByVal Value As Object)
            border_ = Value
        End Set
    End Property

    Public Property Size() As Object
        Get
            Return size_
        End Get
        Set(ByVal Value As Object)
            size_ = Value
        End Set
    End Property

End Class
