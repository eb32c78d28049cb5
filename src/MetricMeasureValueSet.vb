''' <summary>
''' Holds one metric conversion: an original unit with its value, a target unit, and the formatted
''' question and answer text. CalculateSolution scales the original value by a power of ten taken
''' from the difference in unit levels, writes the result into ConvertedUnit.Value, then builds both
''' strings through FormatValues; an original unit with no abbreviation short-circuits to "No Unit"
''' text instead.
''' </summary>
Public Class MetricMeasureValueSet
    Implements ICloneable, IDisposable

#Region " Properties "

    ''' <summary>
    ''' Each instance starts with its own fresh unit objects, so both units are non-Nothing until a
    ''' caller assigns otherwise.
    ''' </summary>
    Private _originalUnit As MetricMeasuresUnit = New MetricMeasuresUnit()
    Public Property OriginalUnit() As MetricMeasuresUnit
        Get
            Return Me._originalUnit
        End Get
        Set(ByVal Value As MetricMeasuresUnit)
            Me._originalUnit = Value
        End Set
    End Property

    Private _convertedUnit As MetricMeasuresUnit = New MetricMeasuresUnit()
    Public Property ConvertedUnit() As MetricMeasuresUnit
        Get
            Return Me._convertedUnit
        End Get
        Set(ByVal Value As MetricMeasuresUnit)
            Me._convertedUnit = Value
        End Set
    End Property

    Private _formattedSolution As String
    Public Property FormattedSolution() As String
        Get
            Return Me._formattedSolution
        End Get
        Set(ByVal Value As String)
            Me._formattedSolution = Value
        End Set
    End Property

    Private _formattedQuestion As String
    Public Property FormattedQuestion() As String
        Get
            Return Me._formattedQuestion
        End Get
        Set(ByVal Value As String)
            Me._formattedQuestion = Value
        End Set
    End Property

#End Region

#Region " Methods and Functions "

    ''' <summary>
    ''' Example: original level 3 and converted level 0 give 3 steps and a multiplier of 1000, so
    ''' 2.5 becomes 2500; with the levels swapped the multiplier is 0.001 and 2.5 becomes 0.0025.
    ''' </summary>
    Public Sub CalculateSolution()
        ' Only the original abbreviation is checked, and in this branch ConvertedUnit.Value keeps
        ' whatever it held before.
        If Me.OriginalUnit.Abbreviation = String.Empty Then
            Me.FormattedSolution = "No Unit"
            Me.FormattedQuestion = "No Unit"
        Else
            Dim myMultiplier As Decimal
            Dim mySteps As Integer = Me.OriginalUnit.Level - Me.ConvertedUnit.Level
            myMultiplier = GetMultiplier(mySteps)
            Me.ConvertedUnit.Value = Me.OriginalUnit.Value * myMultiplier
            Me.FormatValues()
        End If
    End Sub

    ''' <summary>
    ''' The question shows the original value as stored, while only the converted value goes through
    ''' RemoveTrailingZerosInDecimal before culture formatting; each text ends with a space and the
    ''' unit abbreviation.
    ''' </summary>
    Public Sub FormatValues()
        Me.FormattedQuestion = MyMath.Utilities.NumberToCurrentCultureFormat(Me.OriginalUnit.Value) & " " & Me.OriginalUnit.Abbreviation
        Dim myValue As Decimal = MyMath.Utilities.RemoveTrailingZerosInDecimal(Me.ConvertedUnit.Value)
        Me.FormattedSolution = MyMath.Utilities.NumberToCurrentCultureFormat(myValue) & " " & Me.ConvertedUnit.Abbreviation
    End Sub

    ''' <summary>
    ''' Steps -9 to 9 are mapped (a tonne is level 9, so tonne to centigram is 8 steps). Any other
    ''' count returns 1, so the value stays unconverted.
    ''' </summary>
    Private Shared Function GetMultiplier(ByVal steps As Integer) As Decimal
        Select Case steps
            Case -9
                Return 0.000000001D
            Case -8
                Return 0.00000001D
            Case -7
                Return 0.0000001D
            Case -6
                Return 0.000001D
            Case -5
                Return 0.00001D
            Case -4
                Return 0.0001D
            Case -3
                Return 0.001D
            Case -2
                Return 0.01D
            Case -1
                Return 0.1D
            Case 0
                Return 1D
            Case 1
                Return 10D
            Case 2
                Return 100D
            Case 3
                Return 1000D
            Case 4
                Return 10000D
            Case 5
                Return 100000D
            Case 6
                Return 1000000D
            Case 7
                Return 10000000D
            Case 8
                Return 100000000D
            Case 9
                Return 1000000000D
            Case Else
                Return 1D
        End Select
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies references, so the clone shares the same OriginalUnit and
        ' ConvertedUnit objects, and CalculateSolution on either instance changes the converted
        ' value both see.
        Dim myClone As MetricMeasureValueSet = CType(Me.MemberwiseClone(), MetricMeasureValueSet)
        Return myClone
    End Function

#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' Set even when already True, so repeated Dispose calls do nothing further.
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
