' One rounding question: a random whole number, its scaled decimal value, the digit place chosen
' to round to, and the rounded result. The owning game fills it in stages: Number first, then
' DecimalValue, DecimalPlaces and IsCurrency, then DigitizedNumber from GetFormattedValue, then
' SetRoundToPoint, RoundingMethod and RoundValue. SetRoundToPoint stores RoundTo and
' RoundingDecimals through CanRoundToSelection, and RoundValue reads them. GetFormattedValue and
' GetFormattedAnswer render the question and answer in the current culture.
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports System.Globalization

Public Class RoundingValueSet
    Implements ICloneable
    Implements IDisposable

    Private _number As Long
    Public Property Number() As Long
        Get
            Return Me._number
        End Get
        Set(ByVal value As Long)
            Me._number = value
        End Set
    End Property

    Private _decimalPlaces As Integer
    Public Property DecimalPlaces() As Integer
        Get
            Return Me._decimalPlaces
        End Get
        Set(ByVal value As Integer)
            Me._decimalPlaces = value
        End Set
    End Property

    Private _isCurrency As Boolean
    Public Property IsCurrency() As Boolean
        Get
            Return Me._isCurrency
        End Get
        Set(ByVal value As Boolean)
            Me._isCurrency = value
        End Set
    End Property

    ''' <summary>
    ''' Number of decimal places to round to, copied from the matching digit and passed as the
    ''' second argument to the MyMath rounding helpers.
    ''' </summary>
    Private _roundingDecimals As Integer
    Public Property RoundingDecimals() As Integer
        Get
            Return Me._roundingDecimals
        End Get
        Set(ByVal value As Integer)
            Me._roundingDecimals = value
        End Set
    End Property

    Private _decimalValue As Decimal
    Public Property DecimalValue() As Decimal
        Get
            Return Me._decimalValue
        End Get
        Set(ByVal value As Decimal)
            Me._decimalValue = value
        End Set
    End Property

    Private _roundTo As String = String.Empty
    Public Property RoundTo() As String
        Get
            Return Me._roundTo
        End Get
        Set(ByVal value As String)
            Me._roundTo = value
        End Set
    End Property

    Private _roundToValue As String = String.Empty
    Public Property RoundToValue() As String
        Get
            Return Me._roundToValue
        End Get
        Set(ByVal value As String)
            Me._roundToValue = value
        End Set
    End Property

    ''' <summary>
    ''' Set only after a digit matches the chosen label; when it is False, RoundValue keeps the
    ''' unrounded value.
    ''' </summary>
    Private _canBeRounded As Boolean
    Public Property CanBeRounded() As Boolean
        Get
            Return Me._canBeRounded
        End Get
        Set(ByVal value As Boolean)
            Me._canBeRounded = value
        End Set
    End Property

    Private _roundedValue As Decimal
    Public Property RoundedValue() As Decimal
        Get
            Return Me._roundedValue
        End Get
        Set(ByVal value As Decimal)
            Me._roundedValue = value
        End Set
    End Property

    Private _digitizedNumber As New DigitizedNumber
    Public Property DigitizedNumber() As DigitizedNumber
        Get
            Return Me._digitizedNumber
        End Get
        Set(ByVal value As DigitizedNumber)
            Me._digitizedNumber = value
        End Set
    End Property

    Private _roundingMethod As String = String.Empty
    Public Property RoundingMethod() As String
        Get
            Return Me._roundingMethod
        End Get
        Set(ByVal value As String)
            Me._roundingMethod = value
        End Set
    End Property

    ''' <summary>
    ''' Draws a random label and scans the numeric digits for one whose place value equals it,
    ''' drawing again on a miss, up to 101 draws. If nothing matches, CanBeRounded stays False and
    ''' RoundTo keeps its earlier value, which starts empty.
    ''' </summary>
    Public Sub SetRoundToPoint(ByVal selectedRoundToCollection As ArrayList)
        Dim selectedRoundTo As String = String.Empty
        Dim attempts As Integer = 0
        Dim randomNumber As Integer
        Do
            randomNumber = MyMath.Utilities.GetRandomInteger(0, selectedRoundToCollection.Count)
            selectedRoundTo = selectedRoundToCollection(randomNumber).ToString


            Me.CanBeRounded = False
            Dim digitCounter As Integer
            For digitCounter = 0 To Me.DigitizedNumber.Digits.Count - 1
                If Me.DigitizedNumber.Digits(digitCounter).NumericValue Then
                    'get rounding point.
                    If Me.CanRoundToSelection(Me.DigitizedNumber.Digits(digitCounter), selectedRoundTo) Then
                        Me.CanBeRounded = True
                        Exit For
                    End If
                End If
            Next digitCounter

            If Me.CanBeRounded = True Then
                Exit Do
            Else
                attempts = attempts + 1
            End If


        Loop While attempts <= 100
    End Sub

    ''' <summary>
    ''' Runs the same digit search for one fixed label instead of a random draw.
    ''' </summary>
    Public Sub SetRoundToPoint(ByVal selectedRoundTo As String)
        Dim attempts As Integer = 0
        Do
            Me.CanBeRounded = False
            Dim digitCounter As Integer
            For digitCounter = 0 To Me.DigitizedNumber.Digits.Count - 1
                If Me.DigitizedNumber.Digits(digitCounter).NumericValue Then
                    'get rounding point.
                    If Me.CanRoundToSelection(Me.DigitizedNumber.Digits(digitCounter), selectedRoundTo) = True Then
                        Me.CanBeRounded = True
                        Exit For
                    End If
                End If
            Next digitCounter

            If Me.CanBeRounded = True Then
                Exit Do
            Else

                attempts = attempts + 1
            End If
        Loop While attempts <= 100
    End Sub

    ''' <summary>
    ''' Any method text other than Common goes to the to-even helper; a set that could not be
    ''' rounded returns its own DecimalValue as the answer.
    ''' </summary>
    Public Sub RoundValue()
        If Me.CanBeRounded = True Then
            If Me.RoundingMethod = "Common" Then
                Me.RoundedValue = MyMath.Utilities.RoundMidPointAwayFromZero(Me.DecimalValue, Me.RoundingDecimals)
            Else
                Me.RoundedValue = MyMath.Utilities.RoundMidPointToEven(Me.DecimalValue, Me.RoundingDecimals)
            End If
        Else 'cant round, place holder
            Me.RoundedValue = Me.DecimalValue
        End If
    End Sub

    ''' <summary>
    ''' Currency uses C2; otherwise the n format with DecimalPlaces is used, e.g. 1234.5 with one
    ''' place shows as 1,234.5 in en-US.
    ''' </summary>
    Public Function GetFormattedValue() As String
        If Me.IsCurrency = True Then
            Return Me.DecimalValue.ToString("C2", CultureInfo.CurrentCulture)
        Else
            Dim formatString As String = "n" & Me.DecimalPlaces
            Return Me.DecimalValue.ToString(formatString, CultureInfo.CurrentCulture)
        End If
    End Function

    Public Function GetFormattedAnswer() As String
        Dim answer As String = String.Empty

        If Me.IsCurrency = True Then
            answer = Me.RoundedValue.ToString("C2", CultureInfo.CurrentCulture)
        Else
            ' With decimal places, the answer is first written at the question's precision and
            ' then passed to the helper that strips trailing fractional zeros.
            If Me.DecimalPlaces = 0 Then
                answer = Me.RoundedValue.ToString("N0", CultureInfo.CurrentCulture)
            Else
                Dim format As String = "N" & Me.DecimalPlaces
                answer = Me.RoundedValue.ToString(format, CultureInfo.CurrentCulture)
                answer = MyMath.Utilities.RemoveTrailingDecimalZerosInString(answer)
            End If
        End If

        Return answer
    End Function

    ''' <summary>
    ''' Compares the place value and the label as whole strings. On a match it also marks the digit
    ''' as selected and records the label and its rounding decimals on this set, so the call changes
    ''' state as well as testing.
    ''' </summary>
    Private Function CanRoundToSelection(ByVal digit As Digit, ByVal selectedRoundTo As String) As Boolean
        If digit.PlaceValue = selectedRoundTo Then
            digit.Selected = True
            Me.RoundTo = selectedRoundTo
            Me.RoundingDecimals = digit.RoundingDecimals
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' MemberwiseClone copies fields only, so the clone shares the same DigitizedNumber object as
    ''' the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim rvs As RoundingValueSet
        rvs = Me.MemberwiseClone
        Return rvs
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean   ' To detect redundant calls

    ''' <summary>
    ''' Records that disposal ran; neither branch releases anything here.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
