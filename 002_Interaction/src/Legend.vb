''' <summary>
''' Legend settings, serialized by field name the same way as Axis. Item(i) is the caption of
''' interaction line i; SetItemCount sizes the captions.
''' </summary>
<System.Serializable()> _
Public Class Legend
    ''' <summary>
    ''' Holds the legend's fonts, title, visibility, position and size as single values, plus an
    ''' array of item captions. The single-value properties are read and written as Object and
    ''' converted to the field's type on assignment. The captions are sized only through
    ''' SetItemCount and then set one by one through Item.
    ''' </summary>
    Private itemFont_ As Font
    Private titleFont_ As Font
    Private titleText_ As String
    Private visible_ As Boolean
    Private x_ As Integer
    Private y_ As Integer
    Private size_ As SizeF
    ''' <summary>
    ''' Starts empty, so ItemCount is 0 and Item throws IndexOutOfRangeException for any index until
    ''' SetItemCount runs.
    ''' </summary>
    Private item_() As String = New String(-1) {}

    Public Property ItemFont() As Object
        Get
            Return itemFont_
        End Get
        Set(ByVal Value As Object)
            itemFont_ = Value
        End Set
    End Property

    Public Property TitleFont() As Object
        Get
            Return titleFont_
        End Get
        Set(ByVal Value As Object)
            titleFont_ = Value
        End Set
    End Property

    Public Property TitleText() As Object
        Get
            Return titleText_
        End Get
        Set(ByVal Value As Object)
            titleText_ = Value
        End Set
    End Property

    Public Property Visible() As Object
        Get
            Return visible_
        End Get
        Set(ByVal Value As Object)
            visible_ = Value
        End Set
    End Property

    ''' <summary>
    ''' X and Y are whole numbers, so a fractional value assigned through Object is rounded by the
    ''' conversion to Integer.
    ''' </summary>
    Public Property X() As Object
        Get
            Return x_
        End Get
        Set(ByVal Value As Object)
            x_ = Value
        End Set
    End Property

    Public Property Y() As Object
        Get
            Return y_
        End Get
        Set(ByVal Value As Object)
            y_ = Value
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

    Public ReadOnly Property ItemCount() As Object
        Get
            Return item_.Length
        End Get
    End Property

    Default Public Property Item(ByVal Index As Integer) As Object
        Get
            Return item_(Index)
        End Get
        Set(ByVal Value As Object)
            item_(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives the legend NewSize captions, indexes 0 to NewSize - 1; earlier captions are discarded.
    ''' </summary>
    Public Sub SetItemCount(ByVal NewSize As Integer)
        ' SetItemCount(4) gives captions 0 to 3, each Nothing until assigned. SetItemCount(0)
        ' leaves no captions.
        item_ = New String(NewSize - 1) {}
    End Sub

End Class
