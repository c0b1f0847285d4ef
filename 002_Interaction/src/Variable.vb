''' <summary>
''' Holds one data column: its name, type and measure codes, a numeric value and a z slot for each
''' case, a string for each case, and summary figures that other code sets (mean, standard
''' deviation, min, max). The constructor sizes the case arrays, and the resize methods replace
''' them. Case and variable counts are shared by all instances. GetVariableIndexFromName turns a
''' name into a position in Var.
''' </summary>
Public Class Variable
#Region "public properties"
    Public Enum Types
        Numeric
        Text
    End Enum

    Public Enum Measures
        Dichotomous
        Scale
        Continuous
    End Enum

    ''' <summary>
    ''' Each member's value is the signed number of standard deviations in its name, for example
    ''' MinusTwoStandardDeviations is -2.
    ''' </summary>
    Public Enum Levels
        PlusThreeStandardDeviations = 3
        PlusTwoStandardDeviations = 2
        PlusOneStandardDeviation = 1
        Mean = 0
        MinusOneStandardDeviation = -1
        MinusTwoStandardDeviations = -2
        MinusThreeStandardDeviations = -3
    End Enum

    ''' <summary>
    ''' TypeIn is a raw Byte code, not a Types value. A size of 0 gives empty arrays.
    ''' </summary>
    Sub New(NameIn As String, TypeIn As Byte, CaseNumericArraySize As Integer, CaseStringArraySize As Integer)
        Name = NameIn
        Type = TypeIn
        SetCaseNumericArraySize(CaseNumericArraySize)
        SetCaseStringArraySize(CaseStringArraySize)
    End Sub

    Public Property Name()
        Get
            Name = name_
        End Get
        Set(ByVal Value)
            name_ = Value
        End Set
    End Property

    Public Property Type()
        Get
            Type = type_
        End Get
        Set(ByVal Value)
            type_ = Value
        End Set
    End Property

    Public Property Measure()
        Get
            Measure = measure_
        End Get
        Set(ByVal Value)
            measure_ = Value
        End Set
    End Property

    Public Property UniqueValues()
        Get
            UniqueValues = uniqueValues_
        End Get
        Set(ByVal Value)
            uniqueValues_ = Value
        End Set
    End Property

    Public Property RegressionLevelValues()
        Get
            RegressionLevelValues = regressionLevelValues_
        End Get
        Set(ByVal Value)
            regressionLevelValues_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so v(i) reads or writes case i's numeric value. An index outside the
    ''' allocated size throws IndexOutOfRangeException.
    ''' </summary>
    Default Public Property CaseNumeric(ByVal Index As Integer)
        Get
            CaseNumeric = caseNumeric_(Index)
        End Get
        Set(ByVal Value)
            caseNumeric_(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Same length as CaseNumeric, because SetCaseNumericArraySize allocates both together.
    ''' </summary>
    Public Property CaseZ(ByVal Index As Integer)
        Get
            CaseZ = caseZ_(Index)
        End Get
        Set(ByVal Value)
            caseZ_(Index) = Value
        End Set
    End Property

    Public Property CaseString(ByVal Index As Integer)
        Get
            CaseString = caseString_(Index)
        End Get
        Set(ByVal Value)
            caseString_(Index) = Value
        End Set
    End Property

    Public Property Mean()
        Get
            Mean = mean_
        End Get
        Set(ByVal Value)
            mean_ = Value
        End Set
    End Property

    Public Property StandardDeviation()
        Get
            StandardDeviation = standardDeviation_
        End Get
        Set(ByVal Value)
            standardDeviation_ = Value
        End Set
    End Property

    Public Property Min()
        Get
            Min = min_
        End Get
        Set(ByVal Value)
            min_ = Value
        End Set
    End Property

    Public Property Max()
        Get
            Max = max_
        End Get
        Set(ByVal Value)
            max_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so every Variable instance sees the same count.
    ''' </summary>
    Public Shared Property NumberOfCases()
        Get
            NumberOfCases = numberOfCases_
        End Get
        Set(ByVal Value)
            numberOfCases_ = Value
        End Set
    End Property

    Public Shared Property NumberOfVariables()
        Get
            NumberOfVariables = numberOfVariables_
        End Get
        Set(ByVal Value)
            numberOfVariables_ = Value
        End Set
    End Property
#End Region

#Region "public methods"
    ''' <summary>
    ''' Linear search that returns the first match, so with duplicate names later entries are never
    ''' found.
    ''' </summary>
    Public Shared Function GetVariableIndexFromName(ByVal NameIn As String) As Integer
        Dim Index As Integer

        ' An empty Var skips the loop and falls through to -1.
        For Index = 0 To Var.Length - 1
            If Var(Index).Name = NameIn Then
                Return Index
            End If
        Next

        Return -1 'not found
    End Function

    ''' <summary>
    ''' VB array bounds are inclusive, so NewSize - 1 gives exactly NewSize slots: 100 gives indices
    ''' 0 to 99. Values stored earlier are discarded.
    ''' </summary>
    Public Sub SetCaseNumericArraySize(ByVal NewSize As Integer)
        caseNumeric_ = New Double(NewSize - 1) {}
        ' Reallocated here as well, so the z slots stay aligned one-to-one with the numeric cases.
        caseZ_ = New Double(NewSize - 1) {}
    End Sub

    Public Sub SetCaseStringArraySize(ByVal NewSize As Integer)
        ' New slots start as Nothing until a value is assigned.
        caseString_ = New String(NewSize - 1) {}
    End Sub
#End Region

#Region "private properties"
    Private name_ As String
    Private type_ As Byte
    ''' <summary>
    ''' Holds a Byte code, not a Measures value.
    ''' </summary>
    Private measure_ As Byte
    Private uniqueValues_() As Double 'variable values sorted in ascending numeric order (also for categorical variable)
    Private regressionLevelValues_() As Double
    Private caseNumeric_() As Double 'case is being used in a numbering context, not in a SPSS DATA EDITOR context
    Private caseZ_() As Double
    Private caseString_() As String
    Private mean_ As Double
    Private standardDeviation_ As Double
    Private min_ As Double
    Private max_ As Double
    ''' <summary>
    ''' Class-wide storage behind the shared NumberOfCases and NumberOfVariables properties.
    ''' </summary>
    Private Shared numberOfCases_ As Integer
    Private Shared numberOfVariables_ As Integer
#End Region
End Class
