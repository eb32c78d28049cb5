' Pairs one Fraction with its decimal value and turns the pair into question and answer strings.
' Callers set Fraction, call CalculateSolution to fill DecimalValue, set FractionToDecimal, and
' only then call FormatQuestion, because that method reads both values. FractionToDecimal decides
' which side becomes the question.
Imports Microsoft.VisualBasic
Public Class FractionsDecimalsValueSet
  Implements ICloneable
  Implements IDisposable

#  Region "Declarations"
  Private _decimalValue As Decimal
  Private _fraction As Fraction
  Private _fractionToDecimal As Boolean
  Private _question As String = String.Empty
  Private _answer As String = String.Empty
#  End Region

#  Region "Public Enumerations"
#  End Region

#  Region "Public Properties"
  Public Property DecimalValue() As Decimal
    Get
      Return _decimalValue
    End Get
    Set(ByVal Value As Decimal)
      _decimalValue = Value
    End Set
  End Property
  Public Property Fraction() As Fraction
    Get
      Return _fraction
    End Get
    Set(ByVal Value As Fraction)
      _fraction = Value
    End Set
  End Property
  Public Property FractionToDecimal() As Boolean
    Get
      Return _fractionToDecimal
    End Get
    Set(ByVal Value As Boolean)
      _fractionToDecimal = Value
    End Set
  End Property
  Public Property Question() As String
    Get
      Return _question
    End Get
    Set(ByVal Value As String)
      _question = Value
    End Set
  End Property
  Public Property Answer() As String
    Get
      Return _answer
    End Get
    Set(ByVal Value As String)
      _answer = Value
    End Set
  End Property
#  End Region

#  Region "Construction and Destruction"
#  End Region

#  Region "Public Methods"

  Public Sub CalculateSolution()
    ' Throws if Fraction is still Nothing. The decimal is stored unrounded; only the text built by
    ' FormatQuestion is rounded.
    DecimalValue = Me.Fraction.ToDecimal
  End Sub
  Public Sub FormatQuestion(ByVal style As Enumerations.FractionStyleEnumeration)
    Dim fractionInMarkup As String = String.Empty

    ' Write the fraction as markup, ready for conversion
    If style = Enumerations.FractionStyleEnumeration.Horizontal Then
      fractionInMarkup = Me.Fraction.ToString
    Else
      ' The vertical style wraps the fraction text in f tags. The horizontal style keeps the plain
      ' text, such as 3/8 or 2/4, since generated fractions are not reduced.
      fractionInMarkup = "<f>" & Me.Fraction.ToString & "</f>"
    End If

    If FractionToDecimal Then
      Question = fractionInMarkup
      ' Rounding to three places keeps 7/8 as 0.875. Decimal.Round sends midpoints to the even
      ' digit, so 1/16 = 0.0625 would show as 0.062.
      Answer = MyMath.Utilities.NumberToCurrentCultureFormat(Decimal.Round(DecimalValue, 3))
    Else
      Question = MyMath.Utilities.NumberToCurrentCultureFormat(Decimal.Round(DecimalValue, 3))
      Answer = fractionInMarkup
    End If

  End Sub
  Public Function Clone() As Object Implements System.ICloneable.Clone

    Dim newClass As FractionsDecimalsValueSet

    ' Create a new instance of a FractionsDecimalsValueSet
    newClass = CType(Me.MemberwiseClone, FractionsDecimalsValueSet)

    ' Clone any objects within the newClass
    newClass.Fraction = CType(Me.Fraction.Clone, Fraction)

    ' Return the newClass
    Return newClass

  End Function
#  End Region

#  Region "Private Methods"

#  End Region

#  Region "Dispose Methods"
  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' This code added by Visual Basic to correctly implement the disposable pattern.
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    ' No resources are held; the flag only records that Dispose has run.
    Me.disposedValue = True

  End Sub
  Public Overloads Sub Dispose() Implements IDisposable.Dispose

    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)

  End Sub
#  End Region

End Class
