' Two serializable holders of chart layout settings: Axis keeps an axis's fonts, scale range,
' increment, decimal count, scale end positions, label text, size and visibility, and ChartArea
' keeps a plot area's back color, border flag, size and position. Every property is declared As
' Object and writes straight into a strongly typed private field, so the conversion happens on
' assignment and a value of the wrong kind fails at run time. The getters return the stored field
' as an Object, so callers must cast it back. No member relates one field to another; nothing
' checks, for instance, that ScaleMin is below ScaleMax.
#Region " Imports "

#End Region

#Region " Axis "

''' <summary>
''' Formatters that copy private fields save these fields as they stand, so renaming or retyping one
''' changes what is stored.
''' </summary>
<System.Serializable()> _
Public Class Axis
    Private font_ As Font
    Private scaleMax_ As Double
    Private scaleMin_ As Double
    Private scaleIncrement_ As Double
    Private scaleNumberOfDecimals_ As Integer
    Private scaleFont_ As Font
    ''' <summary>
    ''' These end positions are Integers, so a fractional value assigned through ScaleMinLoc or
    ''' ScaleMaxLoc is rounded when stored.
    ''' </summary>
    Private scaleMinLoc_ As Integer
    Private scaleMaxLoc_ As Integer
    Private text_ As String
    Private size_ As SizeF
    Private visibile_ As Boolean

    Public Property Font() As Object
        Get
            Return font_
        End Get
        Set(ByVal Value As Object)
            font_ = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter converts the Object to Double, so a numeric string such as "10" is accepted,
    ''' while a non-numeric string throws InvalidCastException.
    ''' </summary>
    Public Property ScaleMax() As Object
        Get
            Return scaleMax_
        End Get
        Set(ByVal Value As Object)
            scaleMax_ = Value
        End Set
    End Property

    Public Property ScaleMin() As Object
        Get
            Return scaleMin_
        End Get
        Set(ByVal Value As Object)
            scaleMin_ = Value
        End Set
    End Property

    Public Property ScaleIncrement() As Object
        Get
            Return scaleIncrement_
        End Get
        Set(ByVal Value As Object)
            scaleIncrement_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Conversion to Integer uses banker's rounding: 2.6 is stored as 3, and 2.5 is stored as 2.
    ''' </summary>
    Public Property ScaleNumberOfDecimals() As Object
        Get
            Return scaleNumberOfDecimals_
        End Get
        Set(ByVal Value As Object)
            scaleNumberOfDecimals_ = Value
        End Set
    End Property

    Public Property ScaleFont() As Object
        Get
            Return scaleFont_
        End Get
        Set(ByVal Value As Object)
            scaleFont_ = Value
        End Set
    End Property

    Public Property ScaleMinLoc() As Object
        Get
            Return scaleMinLoc_
        End Get
        Set(ByVal Value As Object)
            scaleMinLoc_ = Value
        End Set
    End Property

    Public Property ScaleMaxLoc() As Object
        Get
            Return scaleMaxLoc_
        End Get
        Set(ByVal Value As Object)
            scaleMaxLoc_ = Value
        End Set
    End Property

    Public Property Text() As Object
        Get
            Return text_
        End Get
        Set(ByVal Value As Object)
            text_ = Value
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

    ''' <summary>
    ''' The value is converted to Boolean, so a numeric 0 becomes False and any other number becomes
    ''' True.
    ''' </summary>
    Public Property Visible() As Object
        Get
            Return visibile_
        End Get
        Set(ByVal Value As Object)
            visibile_ = Value
        End Set
    End Property

End Class

#End Region

#Region " ChartArea "

<System.Serializable()> _
Public Class ChartArea
    Private backColor_ As Color
    Private border_ As Boolean
    Private size_ As SizeF
    Private x_ As Integer
    Private y_ As Integer

    ''' <summary>
    ''' Only a Color converts to the Color field; assigning any other type throws when the setter
    ''' runs.
    ''' </summary>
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

End Class

#End Region
