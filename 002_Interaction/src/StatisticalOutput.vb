''' <summary>
''' Serializable holder for one piece of statistical output text.
''' </summary>
<Serializable()> Public Class StatisticalOutput
    Dim text_ As String

    Public Property Text()
        Get
            Text = text_
        End Get
        Set(ByVal Value)
            text_ = Value
        End Set
    End Property
End Class
