' Holds the answer for a NumberGroup as a Decimal along with its display settings. Unlike
' Number.SetDecimalFormatting, SetFormatting turns DecimalValue straight into FormattedValue with
' no scaling. DecimalValue must therefore already hold the final answer, and DecimalPlaces,
' DecimalPadding and Currency must be set before formatting. Clone returns an independent copy,
' since every field is a value type or an immutable string.
Imports ZallaLor.SchoolhouseBingo3.MyMath.Utilities

Namespace MyMath
    Public Class Solution
        Implements ICloneable

#Region "Declarations"
        Private _decimalValue As Decimal
        Private _decimalPlaces As Integer
        Private _decimalPadding As Boolean
        Private _rounded As Boolean
        Private _currency As Boolean
        ''' <summary>
        ''' Starts empty so FormattedValue is an empty string rather than Nothing before
        ''' SetFormatting runs.
        ''' </summary>
        Private _formattedValue As String = String.Empty

#End Region

#Region " Public Properties "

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

        Public Sub SetFormatting()
            ' Currency formatting receives only DecimalValue, so DecimalPlaces and DecimalPadding
            ' change the text only on the plain number path.
            If Currency Then
                FormattedValue = Utilities.NumberToCurrentCurrency(DecimalValue)
            Else
                FormattedValue = Utilities.FormatNumber(DecimalValue, DecimalPlaces, DecimalPadding)
            End If
        End Sub
#End Region

#Region " Cloning "
        'Clone method
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim mySolution As Solution = CType(Me.MemberwiseClone(), Solution)
            Return mySolution
        End Function
#End Region

    End Class
End Namespace
