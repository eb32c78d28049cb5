Imports Microsoft.VisualBasic

''' <summary>
''' Mixed number held as whl plus num/den. Nothing reduces a value except Normalize; the
''' arithmetic operators return unreduced results.
''' </summary>
Public Class Fraction
  Implements ICloneable
  Implements IDisposable

#  Region "Declarations"
  ' Fraction
  Dim num As Integer   ' Numerator
  Dim den As Integer   ' Denominator

  ' Mixed Number
  Dim whl As Integer   ' Whole number portion
#  End Region

#  Region "Public Enumerations"
#  End Region

#  Region "Public Properties"
  Public Property Numerator() As Integer
    Get
      Return num
    End Get
    Set(ByVal Value As Integer)
      num = Value
    End Set
  End Property
  Public Property Denominator() As Integer
    Get
      Return den
    End Get
    Set(ByVal Value As Integer)
      den = Value
    End Set
  End Property
  Public Property WholeNumber() As Integer
    Get
      Return whl
    End Get
    Set(ByVal Value As Integer)
      whl = Value
    End Set
  End Property

  Private _hiddenNumerator As Boolean         '  Used to format the numerator in the build window
  Public Property HiddenNumerator() As Boolean
    Get
      Return _hiddenNumerator
    End Get
    Set(ByVal Value As Boolean)
      _hiddenNumerator = Value
    End Set
  End Property

  Private _hiddenDenominator As Boolean       '  Used to format the denominator in the build window
  Public Property HiddenDenominator() As Boolean
    Get
      Return _hiddenDenominator
    End Get
    Set(ByVal Value As Boolean)
      _hiddenDenominator = Value
    End Set
  End Property
#  End Region

#  Region "Construction and Destruction"
  Public Sub New(ByVal numerator As Integer, ByVal denominator As Integer, ByVal wholeNumber As Integer)
    num = numerator    ' Init the whole fraction
    den = denominator  ' Init the whole fraction
    ' No reduction or check happens here; a den of 0 is accepted.
    whl = wholeNumber  ' Init to 0
  End Sub
#  End Region

#  Region "Public Methods"
  ''' <summary>
  ''' Reduces by the GCD, moves a minus sign from the denominator to the numerator and, when
  ''' asMixedNumber is True, carries whole units into whl. Example: 14/4 becomes 7/2, then 3 1/2.
  ''' </summary>
  Public Sub Normalize(ByVal asMixedNumber As Boolean)
    Dim i, n, d, w As Integer

    ' Get the complete fraction
    n = num
    d = den
    w = whl

    ' If numerator is zero then no need to normalize
    If n = 0 Then
      num = 0
      ' A zero numerator also zeroes den, which ToString and the + operator read as "whole
      ' number only".
      den = 0
      whl = w
      Exit Sub
    End If

    If d < 0 Then
      ' Invert the signs, since you can't have a
      ' negative denominator
      n = 0 - n
      d = 0 - d
    End If

    ' Get the GCD (Greatest Common Divisor)
    i = GCD(n, d)
    n = n \ i  ' VB uses \ to denote integer division
    d = d \ i

    ' See if numerator is a whole number multiple
    ' of denominator
    If asMixedNumber AndAlso n >= d Then
      w = w + n \ d  ' Some of whole numerator is the whole number part
      n = n Mod d    ' Remainder of whole numerator is the new numerator
    End If

    ' Store the normalized fraction
    num = n
    den = d
    whl = w

  End Sub
  Public Sub NormalizeNumerator()
    ' Reduce a fraction to its lowest common denominator
    ' i.e. 4/8 becomes 1/2

    ' The numerator is only reduced when it is greater than 1,
    ' for example, 4/16 + 3/8 must not be reduced to 1/4 + 3/8 (correct problem is 9/32)

    ' Iterate several times to get down the GCD
    ' as low as possible

    If num > 1 Then

      For j As Integer = 0 To 4
        For i As Integer = num To 2 Step -1
          If num Mod i = 0 AndAlso den Mod i = 0 Then
            num = num \ i
            den = den \ i
          End If
        Next
      Next

    End If

  End Sub
  ''' <summary>
  ''' Numerator and denominator print in invariant culture; the whole part goes through the
  ''' current culture format.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim strResult As String

    ' Returns a string representation of this fraction

    Try

      ' A zero numerator, or a denominator of 0, prints only whl; a denominator of 1 prints whl + num.
      If num = 0 Then

        ' fraction may not be initialized or just has whl value
        strResult = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                  "{0}", MyMath.Utilities.NumberToCurrentCultureFormat(New Decimal(whl)))
        Return strResult

      ElseIf den = 0 Or den = 1 Then

        ' den = 0 or 1.  have a whole number value
        strResult = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                  "{0}", MyMath.Utilities.NumberToCurrentCultureFormat(New Decimal(whl + If(den = 1, num, 0))))
        Return strResult

      ElseIf whl = 0 Then

        ' no whole number value
        strResult = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                  "{0}/{1}", num, den)
        Return strResult

      Else

        ' has whole number and fraction
        strResult = String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                                  "{0} {1}/{2}", MyMath.Utilities.NumberToCurrentCultureFormat(New Decimal(whl)), num, den)
        Return strResult

      End If

    Catch frmtEx As FormatException

      Exceptions.Handle(frmtEx)
      Return String.Empty

    Catch Ex As ArgumentNullException

      Exceptions.Handle(Ex)
      Return String.Empty

    End Try

  End Function
  ''' <summary>
  ''' Example: 3/8 with whl 2 gives 2.375. Integer "/" yields a Double, so results carry about 15
  ''' significant digits: 1/3 gives 0.333333333333333.
  ''' </summary>
  Public Function ToDecimal() As Decimal
    Try

      ' Returns a decimal representation of this fraction
      Dim decResult As Decimal

      ' Calculate the decimal value
      If num = 0 Then
        decResult = Decimal.Zero
      Else
        decResult = New Decimal(num / den)
      End If
      decResult = decResult + whl
      Return decResult

    Catch divZero As DivideByZeroException

      Exceptions.Handle(divZero)
      Return Decimal.Zero

    Catch arithEx As ArithmeticException

      Exceptions.Handle(arithEx)
      Return Decimal.Zero

    End Try
  End Function
  ''' <summary>
  ''' A side with num or den 0 counts as whole only, so just the whole parts add. Otherwise the
  ''' denominators are multiplied and nothing is reduced: 1 1/2 + 2 1/3 gives 3 5/6, and 1/4 + 1/4
  ''' gives 8/16.
  ''' </summary>
  Public Overloads Shared Operator +(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle a situation where one of the fractions
    ' is zero (just a whole number involved)
    If fraction1.num = 0 Or fraction1.den = 0 Then

      ' Return a fraction based on a whole number (fraction1),
      ' added to another fraction (fraction2)
      Return New Fraction(fraction2.num, _
                                 fraction2.den, _
                                 fraction1.whl + fraction2.whl)

    ElseIf fraction2.num = 0 Or fraction2.den = 0 Then

      ' Return a fraction based on a fraction (fraction1),
      ' added to a whole number (fraction2)
      Return New Fraction(fraction1.num, _
                                 fraction1.den, _
                                 fraction1.whl + fraction2.whl)

    Else

      ' Cross-multiply the numerators  
      ' and denominators of the fractions
      Return New Fraction(fraction1.num * fraction2.den + fraction2.num * fraction1.den, _
                                 fraction1.den * fraction2.den, _
                                 fraction1.whl + fraction2.whl)
    End If

  End Operator
  ''' <summary>
  ''' Same rules and results as the + operator.
  ''' </summary>
  Public Shared Function Add(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle a situation where one of the fractions
    ' is zero (just a whole number involved)
    If fraction1.num = 0 Or fraction1.den = 0 Then

      ' Return a fraction based on a whole number (fraction1),
      ' added to another fraction (fraction2)
      Return New Fraction(fraction2.num, _
                       fraction2.den, _
                       fraction1.whl + fraction2.whl)

    ElseIf fraction2.num = 0 Or fraction2.den = 0 Then

      ' Return a fraction based on a fraction (fraction1),
      ' added to a whole number (fraction2)
      Return New Fraction(fraction1.num, _
                       fraction1.den, _
                       fraction1.whl + fraction2.whl)

    Else

      ' Cross-multiply the numerators  
      ' and denominators of the fractions
      Return New Fraction(fraction1.num * fraction2.den + fraction2.num * fraction1.den, _
                                 fraction1.den * fraction2.den, _
                                 fraction1.whl + fraction2.whl)
    End If

  End Function
  ''' <summary>
  ''' Both sides become improper fractions over the product of their denominators, and the result
  ''' has whl 0 and is not reduced. Example: 1 1/2 - 1/3 gives 9/6 - 2/6 = 7/6. A zero denominator
  ''' counts as 1.
  ''' </summary>
  Public Overloads Shared Operator -(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim f1 As Fraction
    Dim f2 As Fraction
    Dim lcm As Integer
    Dim f1n As Integer
    Dim f2n As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Convert these mixed numbers to improper fractions
    f1 = MixedNumberToImproperFraction(fraction1)
    f2 = MixedNumberToImproperFraction(fraction2)

    ' Get the LCM (Least Common Multiple) of the two denominators
    lcm = f1.Denominator * f2.Denominator

    ' Convert each fraction to equivalent form using LCM
    f1n = (lcm \ f1.Denominator) * f1.Numerator
    f2n = (lcm \ f2.Denominator) * f2.Numerator

    ' Subtract the two fractions
    Return New Fraction(f1n - f2n, lcm, 0)

  End Operator
  ''' <summary>
  ''' Same rules and results as the - operator.
  ''' </summary>
  Public Shared Function Subtract(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim f1 As Fraction
    Dim f2 As Fraction
    Dim lcm As Integer
    Dim f1n As Integer
    Dim f2n As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Convert these mixed numbers to improper fractions
    f1 = MixedNumberToImproperFraction(fraction1)
    f2 = MixedNumberToImproperFraction(fraction2)

    ' Get the LCM (Least Common Multiple) of the two denominators
    lcm = f1.Denominator * f2.Denominator

    ' Convert each fraction to equivalent form using LCM
    f1n = (lcm \ f1.Denominator) * f1.Numerator
    f2n = (lcm \ f2.Denominator) * f2.Numerator

    ' Subtract the two fractions
    Return New Fraction(f1n - f2n, lcm, 0)

  End Function
  ''' <summary>
  ''' A den of 0 counts as 1, so a whole number acts as whl/1. Both sides become improper first: 2
  ''' 3/8 * 1/2 gives 19/8 * 1/2 = 19/16, unreduced.
  ''' </summary>
  Public Overloads Shared Operator *(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim den1, den2 As Integer
    Dim num1, num2 As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle situation where only one fraction
    ' is passed by (denominator = 0)
    den1 = fraction1.den
    If den1 = 0 Then den1 = 1
    den2 = fraction2.den
    If den2 = 0 Then den2 = 1

    ' Convert both fractions to numerator-based fractions
    ' for simplified multiplication.  For example,
    ' 2 3/8 becomes 19/8.

    num1 = fraction1.whl * den1 + fraction1.num
    num2 = fraction2.whl * den2 + fraction2.num
    Return New Fraction(num1 * num2, den1 * den2, 0)

  End Operator
  ''' <summary>
  ''' Same rules and results as the * operator.
  ''' </summary>
  Public Shared Function Multiply(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim den1, den2 As Integer
    Dim num1, num2 As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle situation where only one fraction
    ' is passed by (denominator = 0)
    den1 = fraction1.den
    If den1 = 0 Then den1 = 1
    den2 = fraction2.den
    If den2 = 0 Then den2 = 1

    ' Convert both fractions to numerator-based fractions
    ' for simplified multiplication.  For example,
    ' 2 3/8 becomes 19/8.

    num1 = fraction1.whl * den1 + fraction1.num
    num2 = fraction2.whl * den2 + fraction2.num
    Return New Fraction(num1 * num2, den1 * den2, 0)

  End Function
  ''' <summary>
  ''' Multiplies by the reciprocal of the second side: 1/2 / 3/4 gives 4/6. A zero divisor yields
  ''' a den of 0 rather than an exception.
  ''' </summary>
  Public Overloads Shared Operator /(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim den1, den2 As Integer
    Dim num1, num2 As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle situation where only one fraction
    ' is passed by (denominator = 0)
    den1 = fraction1.den
    If den1 = 0 Then den1 = 1
    den2 = fraction2.den
    If den2 = 0 Then den2 = 1

    ' Convert both fractions to numerator-based fractions
    ' for simplified division.  For example,
    ' 2 3/8 becomes 19/8.

    num1 = fraction1.whl * den1 + fraction1.num
    num2 = fraction2.whl * den2 + fraction2.num
    Return New Fraction(num1 * den2, den1 * num2, 0)

  End Operator
  ''' <summary>
  ''' Same rules and results as the / operator.
  ''' </summary>
  Public Shared Function Divide(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Fraction
    Dim den1, den2 As Integer
    Dim num1, num2 As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Handle situation where only one fraction
    ' is passed by (denominator = 0)
    den1 = fraction1.den
    If den1 = 0 Then den1 = 1
    den2 = fraction2.den
    If den2 = 0 Then den2 = 1

    ' Convert both fractions to numerator-based fractions
    ' for simplified division.  For example,
    ' 2 3/8 becomes 19/8.

    num1 = fraction1.whl * den1 + fraction1.num
    num2 = fraction2.whl * den2 + fraction2.num
    Return New Fraction(num1 * den2, den1 * num2, 0)

  End Function
  ''' <summary>
  ''' No normalizing here, so 1/2 = 2/4 is False even though Compare returns 0 for them.
  ''' </summary>
  Public Overloads Shared Operator =(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean

    ' Compares the whole number, numerator and denominator as they are

    If fraction1.whl = fraction2.whl And _
        fraction1.num = fraction2.num And _
        fraction1.den = fraction2.den Then
      Return True
    Else
      Return False
    End If

  End Operator
  Public Overloads Shared Function Equals(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Compares the whole number, numerator and denominator as they are

    If fraction1.whl = fraction2.whl And _
        fraction1.num = fraction2.num And _
        fraction1.den = fraction2.den Then
      Return True
    Else
      Return False
    End If

  End Function
  Public Overloads Shared Operator >(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean
    Dim lcm, f1n, f2n As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Copy numerators, denominators, and wholenumbers 
    ' i.e. don't change the original ones
    Dim f1 As New Fraction(fraction1.num, fraction1.den, fraction1.whl)
    Dim f2 As New Fraction(fraction2.num, fraction2.den, fraction2.whl)

    ' Must make sure we use a normalized fraction,
    ' since diff fraction, such as 3/9 and 1/3, must evaluate equal
    f1.Normalize(True)
    f2.Normalize(True)

    ' Quick check first:  If one of the whole numbers
    ' is greater than the other, then this fraction is bigger
    ' by itself,  i.e. 2 1/4 is bigger than 1.75

    If f1.whl > f2.whl Then Return True

    ' If it has a smaller whole number value, then it is
    ' not bigger, it is smaller,  i.e. 1 2/3 is smaller than 1.9
    If f1.whl < f2.whl Then Return False

    ' Whole numbers are equal, so compare
    ' fractional parts, after getting common denominators

    ' First get the LCM (Least Common Multiple) of the two denominators
    If f1.den <> f2.den AndAlso f1.num <> 0 AndAlso f2.num <> 0 Then

      ' Example: 1/4 against 1/6 uses 24 as the common denominator, giving 6 against 4.
      lcm = f1.den * f2.den

      ' Convert each fraction to equivalent form using LCM
      f1n = (lcm \ f1.den) * f1.num
      f2n = (lcm \ f2.den) * f2.num

    Else

      f1n = f1.num
      f2n = f2.num

    End If

    If f1n > f2n Then Return True
    Return False

  End Operator
  ''' <summary>
  ''' Returns 1, 0 or -1 for greater, equal or less, after reducing both sides the same way as the
  ''' &gt; and &lt; operators.
  ''' </summary>
  Public Overloads Shared Function Compare(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Integer
    Dim lcm, f1n, f2n As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Copy numerators, denominators, and wholenumbers 
    ' i.e. don't change the original ones
    Dim f1 As New Fraction(fraction1.num, fraction1.den, fraction1.whl)
    Dim f2 As New Fraction(fraction2.num, fraction2.den, fraction2.whl)

    ' Must make sure we use a normalized fraction,
    ' since diff fraction, such as 3/9 and 1/3, must evaluate equal
    f1.Normalize(True)
    f2.Normalize(True)

    ' Quick check first:  If one of the whole numbers
    ' is greater than the other, then this fraction is bigger
    ' by itself,  i.e. 2 1/4 is bigger than 1.75

    If f1.whl > f2.whl Then Return 1

    ' If it has a smaller whole number value, then it is
    ' not bigger, it is smaller,  i.e. 1 2/3 is smaller than 1.9
    If f1.whl < f2.whl Then Return -1

    ' Whole numbers are equal, so compare
    ' fractional parts, after getting common denominators

    ' First get the LCM (Least Common Multiple) of the two denominators
    If f1.den <> f2.den AndAlso f1.num <> 0 AndAlso f2.num <> 0 Then

      ' Example: 1/4 against 1/6 uses 24 as the common denominator, giving 6 against 4, so the
      ' result is 1.
      lcm = f1.den * f2.den

      ' Convert each fraction to equivalent form using LCM
      f1n = (lcm \ f1.den) * f1.num
      f2n = (lcm \ f2.den) * f2.num

    Else

      f1n = f1.num
      f2n = f2.num

    End If

    If f1n > f2n Then Return 1
    If f1n = f2n Then Return 0
    Return -1

  End Function
  Public Overloads Shared Operator <(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean
    Dim lcm, f1n, f2n As Integer

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    ' Copy numerators, denominators, and wholenumbers 
    ' i.e. don't change the original ones
    Dim f1 As New Fraction(fraction1.num, fraction1.den, fraction1.whl)
    Dim f2 As New Fraction(fraction2.num, fraction2.den, fraction2.whl)

    ' Must make sure we use a normalized fraction,
    ' since diff fraction, such as 3/9 and 1/3, must evaluate equal
    f1.Normalize(True)
    f2.Normalize(True)

    ' Quick check first:  If one of the whole numbers
    ' is smaller than the other, then this fraction is smaller
    ' by itself,  i.e. 1 3/4 is smaller than 2.00

    If f1.whl < f2.whl Then Return True

    ' If it has a larger whole number value, then it is
    ' not smaller, it is larger,  i.e. 1 2/3 is larger than 1.19

    If f1.whl > f2.whl Then Return False

    ' Whole numbers are equal, so compare
    ' fractional parts, after getting common denominators

    ' First get the LCM (Least Common Multiple) of the two denominators
    If f1.den <> f2.den AndAlso f1.num <> 0 AndAlso f2.num <> 0 Then

      ' Example: 1/6 against 1/4 uses 24 as the common denominator, giving 4 against 6, so 1/6
      ' is smaller.
      lcm = f1.den * f2.den

      ' Convert each fraction to equivalent form using LCM
      f1n = (lcm \ f1.den) * f1.num
      f2n = (lcm \ f2.den) * f2.num

    Else

      f1n = f1.num
      f2n = f2.num

    End If

    If f1n < f2n Then Return True
    Return False

  End Operator
  Public Overloads Shared Operator <=(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    If Compare(fraction1, fraction2) <= 0 Then
      Return True
    Else
      Return False
    End If

  End Operator
  Public Overloads Shared Operator >=(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean

    ' Handle nulls
    If fraction1 Is Nothing Then Throw New ArgumentNullException("fraction1")
    If fraction2 Is Nothing Then Throw New ArgumentNullException("fraction2")

    If Compare(fraction1, fraction2) >= 0 Then
      Return True
    Else
      Return False
    End If

  End Operator
  Public Overloads Shared Operator <>(ByVal fraction1 As Fraction, ByVal fraction2 As Fraction) As Boolean

    ' Compares the whole number, numerator and denominator as they are

    If fraction1.whl <> fraction2.whl Or _
        fraction1.num <> fraction2.num Or _
        fraction1.den <> fraction2.den Then
      Return True
    Else
      Return False
    End If

  End Operator
  ''' <summary>
  ''' Only a positive whole part is folded in, e.g. 2 3/8 gives 19/8; otherwise the numerator is
  ''' used alone and whl is dropped.
  ''' </summary>
  Private Shared Function MixedNumberToImproperFraction(ByVal frac As Fraction) As Fraction
    Dim numerator As Integer
    Dim denominator As Integer = frac.Denominator

    ' A denominator of 0 marks a whole number only
    If denominator = 0 Then denominator = 1

    If frac.WholeNumber > 0 Then
      numerator = frac.WholeNumber * denominator + frac.Numerator
    Else
      numerator = frac.Numerator
    End If

    Return New Fraction(numerator, denominator, 0)

  End Function
  ''' <summary>
  ''' Euclid's algorithm on absolute values; returns 1 when either value is 0. Example: 8 and 12
  ''' give 4.
  ''' </summary>
  Private Shared Function GCD(ByVal den1 As Integer, ByVal den2 As Integer) As Integer

    ' Get the Greatest Common Divisor of 
    ' den1 and den 2
    Dim t As Integer

    den1 = Math.Abs(den1)
    den2 = Math.Abs(den2)

    Do
      If den1 < den2 Then  ' is den1 less than den2?
        t = den1     ' Yes, then swap values
        den1 = den2
        den2 = t
      End If
      ' Stops before the Mod below could divide by zero.
      If den2 = 0 Then Return 1
      den1 = den1 Mod den2
    Loop Until den1 = 0

    ' Algorithm stores the divisor in den2
    Return den2

  End Function
#  End Region

#  Region "Private Methods"
#  End Region

#  Region "ICloneable"
  ''' <summary>
  ''' Every field is a value type, so the memberwise copy shares nothing with the original.
  ''' </summary>
  Public Function Clone() As Object Implements System.ICloneable.Clone

    Dim newClass As Fraction

    ' Create a new instance of a Fraction
    newClass = CType(Me.MemberwiseClone, Fraction)

    ' Return the newClass
    Return newClass

  End Function
#  End Region

#  Region "Dispose Methods"
  Private disposedValue As Boolean = False        ' To detect redundant calls

  ' This code added by Visual Basic to correctly implement the disposable pattern.
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    Me.disposedValue = True

  End Sub
  Public Overloads Sub Dispose() Implements IDisposable.Dispose

    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)

  End Sub
#  End Region

End Class
