''' <summary>
''' Serializable bundle of a title's font, text, measured size and visibility flag. Each property
''' only reads or writes its backing field, with no checks. The properties are declared without a
''' type, so they take and return Object and are converted when stored.
''' </summary>
<Serializable()> Public Class Title
    Dim font_ As Drawing.Font
    Dim text_ As String
    Dim size_ As Drawing.SizeF
    Dim visibile_ As Boolean

    Public Property Font()
        Get
            Font = font_
        End Get
        Set(ByVal Value)
            font_ = Value
        End Set
    End Property

    Public Property Text()
        Get
            Text = text_
        End Get
        Set(ByVal Value)
            text_ = Value
        End Set
    End Property

    Public Property Size()
        Get
            Size = size_
        End Get
        Set(ByVal Value)
            size_ = Value
        End Set
    End Property

    Public Property Visible()
        Get
            Visible = visibile_
        End Get
        Set(ByVal Value)
            visibile_ = Value
        End Set
    End Property
End Class
