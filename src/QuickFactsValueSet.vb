''' <summary>
''' Holds one arithmetic fact: two operands, an operation, and the solution, question text and
''' answer text derived from them. Callers set Operation, FirstValue and SecondValue, then call
''' CalculateSolution before FormatQuestion, because FormatQuestion copies Solution into Answer.
''' GetOperand supplies the symbol placed between the operands in the question. Clone gives a
''' member-wise copy, and Dispose only marks the instance as disposed.
''' </summary>
Public Class QuickFactsValueSet
    Implements System.ICloneable, IDisposable

    Private _operation As QuickFactsOperationEnumeration
    Private _firstValue As Int32
    Private _secondValue As Int32
    Private _solution As Int32
    Private _question As String = String.Empty
    Private _answer As String = String.Empty

    Public Property Operation() As QuickFactsOperationEnumeration
        Get
            Return _operation
        End Get
        Set(value As QuickFactsOperationEnumeration)
            _operation = value
        End Set
    End Property

    Public Property FirstValue() As Integer
        Get
            Return _firstValue
        End Get
        Set(value As Integer)
            _firstValue = value
        End Set
    End Property

    Public Property SecondValue() As Integer
        Get
            Return _secondValue
        End Get
        Set(value As Integer)
            _secondValue = value
        End Set
    End Property

    Public Property Solution() As Integer
        Get
            Return _solution
        End Get
        Set(value As Integer)
            _solution = value
        End Set
    End Property

    Public Property Question() As String
        Get
            Return _question
        End Get
        Set(value As String)
            _question = value
        End Set
    End Property

    Public Property Answer() As String
        Get
            Return _answer
        End Get
        Set(value As String)
            _answer = value
        End Set
    End Property

    ''' <summary>
    ''' Solution depends on the current Operation and operands, so it must be recalculated after
    ''' changing any of them; an Operation outside the four cases leaves Solution unchanged.
    ''' </summary>
    Public Sub CalculateSolution()
        Select Case Me.Operation
            Case QuickFactsOperationEnumeration.Addition
                Me.Solution = Me.FirstValue + Me.SecondValue
            Case QuickFactsOperationEnumeration.Subtraction
                Me.Solution = Me.FirstValue - Me.SecondValue
            Case QuickFactsOperationEnumeration.Multiplication
                Me.Solution = Me.FirstValue * Me.SecondValue
            Case QuickFactsOperationEnumeration.Division
                ' If either operand is zero the result is 0 and no division happens; a zero
                ' divisor would otherwise throw.
                If Me.FirstValue = 0 Or Me.SecondValue = 0 Then
                    Me.Solution = 0
                Else
                    ' The \ operator is integer division and drops the remainder, so 17 and 5 give
                    ' 3.
                    Me.Solution = Me.FirstValue \ Me.SecondValue
                End If
        End Select
    End Sub

    Public Sub FormatQuestion()
        ' Uses Solution as it stands, so CalculateSolution must run first; for 12, 4 and Division,
        ' Question becomes "12", the division symbol and "4 =" joined by spaces, and Answer
        ' becomes "3".
        Me.Question = CStr(Me.FirstValue) & " " & Me.GetOperand() & " " & CStr(Me.SecondValue) & " ="
        Me.Answer = CStr(Me.Solution)
    End Sub

    Private Function GetOperand() As String
        Select Case Me.Operation
            Case QuickFactsOperationEnumeration.Addition
                Return "+"
            Case QuickFactsOperationEnumeration.Subtraction
                Return "-"
            Case QuickFactsOperationEnumeration.Multiplication
                ' The multiplication and division symbols come from the project resources, while
                ' plus and minus are literals.
                Return My.Resources.SymbolMultiplication
            Case QuickFactsOperationEnumeration.Division
                Return My.Resources.SymbolDivision
        End Select

        ' Reached only for an operation outside the four cases, which leaves an empty symbol
        ' between the two spaces in the question.
        Return String.Empty
    End Function

#Region "ICloneable Implementation"

    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' All fields are numbers, the enumeration or immutable strings, so the member-wise copy
        ' shares nothing that can change.
        Dim cClone As QuickFactsValueSet = CType(Me.MemberwiseClone(), QuickFactsValueSet)
        Return cClone
    End Function

#End Region

#Region "IDisposable Implementation"

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' No resources are held, so disposing only records the flag.
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
