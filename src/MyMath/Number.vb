' Holds one generated number in several forms: the raw Long drawn by the NumberSet generators, a
' Decimal ModifiedValue, the DecimalValue derived from it, and the display text.
' SetDecimalFormatting is the only code here that derives anything. It reads ModifiedValue,
' DecimalPlaces, DecimalPadding and Currency, so those must be set before it runs, and nothing
' here copies GeneratedValue into ModifiedValue. Clone gives an independent copy because every
' field is a value type or an immutable string.
Imports ZallaLor.SchoolhouseBingo3.Enumerations

Namespace MyMath
    Public Class Number
        Implements ICloneable
#Region "Declarations"
        ''' <summary>
        ''' Written by NumberSet.GenerateNewValues and GenerateNumberPairs2, and compared across
        ''' groups by NumberSet.CheckForDuplicates.
        ''' </summary>
        Private _generatedValue As Long
        Private _modifiedValue As Decimal 'This is used to represent the CurrentValue multiplied by 10 to the Shift-th power (for showing shifted decimals)
        Private _decimalValue As Decimal
        Private _decimalPlaces As Integer
        Private _decimalPadding As Boolean
        Private _rounded As Boolean 'Dont think this needs to be saved, one less property in the WCF
        Private _currency As Boolean
        ''' <summary>
        ''' Starts empty so FormattedValue reads as an empty string, not Nothing, until
        ''' SetDecimalFormatting runs.
        ''' </summary>
        Private _formattedValue As String = String.Empty
#End Region

#Region " Public Properties "

        Public Property GeneratedValue() As Long
            Get
                Return _generatedValue
            End Get
            Set(ByVal value As Long)
                _generatedValue = value
            End Set
        End Property

        Public Property ModifiedValue() As Decimal
            Get
                Return _modifiedValue
            End Get
            Set(ByVal value As Decimal)
                _modifiedValue = value
            End Set
        End Property

        Public Property DecimalValue() As Decimal
            Get
                Return _decimalValue
            End Get
            Set(ByVal value As Decimal)
                _decimalValue = value
            End Set
        End Property

        Public Property DecimalPlaces() As Integer
            Get
                Return _decimalPlaces
            End Get
            Set(ByVal value As Integer)
                _decimalPlaces = value
            End Set
        End Property

        Public Property DecimalPadding() As Boolean
            Get
                Return _decimalPadding
            End Get
            Set(ByVal value As Boolean)
                _decimalPadding = value
            End Set
        End Property

        Public Property Rounded() As Boolean
            Get
                Return _rounded
            End Get
            Set(ByVal value As Boolean)
                _rounded = value
            End Set
        End Property

        Public Property Currency() As Boolean
            Get
                Return _currency
            End Get
            Set(ByVal value As Boolean)
                _currency = value
            End Set
        End Property

        Public Property FormattedValue() As String
            Get
                Return _formattedValue
            End Get
            Set(ByVal value As String)
                _formattedValue = value
            End Set
        End Property

        Public Sub SetDecimalFormatting()
            ' 0.1 ^ DecimalPlaces is computed as a Double and then converted to Decimal. With
            ' DecimalPlaces 2 the factor is 0.01, so a ModifiedValue of 1234 becomes 12.34; with
            ' DecimalPlaces 0 the value is unchanged.
            Dim shiftFactor As Decimal = CDec(0.1 ^ DecimalPlaces)
            ' Both branches scale the same way and only the formatter differs; the currency
            ' formatter is given neither DecimalPlaces nor DecimalPadding.
            If Currency Then
                DecimalValue = ModifiedValue * shiftFactor
                FormattedValue = Utilities.NumberToCurrentCurrency(DecimalValue)
            Else
                DecimalValue = ModifiedValue * shiftFactor
                FormattedValue = Utilities.FormatNumber(DecimalValue, DecimalPlaces, DecimalPadding)
            End If
        End Sub

#End Region

#Region "Cloning"
        'Clone method
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim myNumber As Number = CType(Me.MemberwiseClone(), Number)
            Return myNumber
        End Function
#End Region


    End Class
End Namespace
