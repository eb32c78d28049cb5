Option Explicit On
Option Strict On
Imports System.Globalization

''' <summary>
''' One expanded notation item: a number and its solution written in the form that Task names,
''' "Words", "Expanded" or "Place Value". Set Number and Task, then call CalculateSolution.
''' </summary>
Public Class ExpandedNotationValueSet

    Private Shared ReadOnly Ones() As String = {"zero", "one", "two", "three", "four", "five", "six", "seven", "eight", "nine", "ten", _
        "eleven", "twelve", "thirteen", "fourteen", "fifteen", "sixteen", "seventeen", "eighteen", "nineteen"}
    Private Shared ReadOnly Tens() As String = {"", "", "twenty", "thirty", "forty", "fifty", "sixty", "seventy", "eighty", "ninety"}
    Private Shared ReadOnly Scales() As String = {"", " thousand", " million", " billion", " trillion"}
    ''' <summary>
    ''' Place names from the ones upward; index 0 is ones. Names of the decimal places follow in
    ''' DecimalPlaceNames, index 0 being tenths.
    ''' </summary>
    Private Shared ReadOnly PlaceNames() As String = {"one", "ten", "hundred", "thousand", "ten thousand", "hundred thousand", _
        "million", "ten million", "hundred million", "billion", "ten billion", "hundred billion", "trillion"}
    Private Shared ReadOnly DecimalPlaceNames() As String = {"tenth", "hundredth", "thousandth", "ten-thousandth", "hundred-thousandth", _
        "millionth"}

    Private _number As Decimal
    Private _task As String = "Words"
    Private _expandedSolution As String = String.Empty
    Private _numberSolution As String = String.Empty

#Region " Properties "

    Public Property Number() As Decimal
        Get
            Return _number
        End Get
        Set(ByVal value As Decimal)
            _number = value
        End Set
    End Property

    Public Property Task() As String
        Get
            Return _task
        End Get
        Set(ByVal value As String)
            _task = value
        End Set
    End Property

    ''' <summary>
    ''' The number in the form Task names, e.g. "4,000 + 500 + 6 + 0.2" for "Expanded".
    ''' </summary>
    Public Property ExpandedSolution() As String
        Get
            Return _expandedSolution
        End Get
        Set(ByVal value As String)
            _expandedSolution = value
        End Set
    End Property

    ''' <summary>
    ''' The number written with the current culture's digits and separators, e.g. "4,506.2".
    ''' </summary>
    Public Property NumberSolution() As String
        Get
            Return _numberSolution
        End Get
        Set(ByVal value As String)
            _numberSolution = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Fills NumberSolution and ExpandedSolution. Trailing decimal zeros are dropped, so 45.10 is
    ''' written as 45.1. A Task other than the three names gives the words.
    ''' </summary>
    Public Sub CalculateSolution()
        Dim text As String = Math.Abs(Number).ToString(CultureInfo.InvariantCulture)
        Dim integerDigits As String = text
        Dim decimalDigits As String = String.Empty
        If text.Contains(".") Then
            integerDigits = text.Substring(0, text.IndexOf("."c))
            decimalDigits = text.Substring(text.IndexOf("."c) + 1).TrimEnd("0"c)
        End If

        Dim sign As String = String.Empty
        If Number < 0 Then sign = CultureInfo.CurrentCulture.NumberFormat.NegativeSign
        NumberSolution = sign & Decimal.Parse(integerDigits & "." & decimalDigits & "0", CultureInfo.InvariantCulture) _
            .ToString("N" & decimalDigits.Length.ToString(CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)

        Select Case Task
            Case "Expanded", "Place Value"
                Dim parts As New List(Of String)
                Dim digit As Integer
                Dim place As Integer
                For i As Integer = 0 To integerDigits.Length - 1
                    digit = CInt(integerDigits.Substring(i, 1))
                    place = integerDigits.Length - 1 - i
                    If digit <> 0 Then parts.Add(GetPart(digit, place, False))
                Next
                For i As Integer = 0 To decimalDigits.Length - 1
                    digit = CInt(decimalDigits.Substring(i, 1))
                    If digit <> 0 Then parts.Add(GetPart(digit, i, True))
                Next
                If parts.Count = 0 Then parts.Add(GetPart(0, 0, False))
                ExpandedSolution = sign & String.Join(" + ", parts.ToArray())
            Case Else
                Dim words As String = GetWords(CLng(integerDigits))
                If decimalDigits.Length > 0 Then
                    Dim fraction As Long = CLng(decimalDigits)
                    Dim placeName As String = DecimalPlaceNames(decimalDigits.Length - 1)
                    If fraction <> 1 Then placeName &= "s"
                    If CLng(integerDigits) = 0 Then
                        words = GetWords(fraction) & " " & placeName
                    Else
                        words &= " and " & GetWords(fraction) & " " & placeName
                    End If
                End If
                If Number < 0 Then words = "negative " & words
                ExpandedSolution = words
        End Select
    End Sub

    ''' <summary>
    ''' One term of the expanded form: "500" or "0.07" for Expanded, "5 hundreds" or "7 hundredths"
    ''' for Place Value. For a decimal place, place 0 is the tenths.
    ''' </summary>
    Private Function GetPart(ByVal digit As Integer, ByVal place As Integer, ByVal isDecimal As Boolean) As String
        If Task = "Place Value" Then
            Dim name As String
            If isDecimal Then name = DecimalPlaceNames(place) Else name = PlaceNames(place)
            If digit <> 1 Then name &= "s"
            Return digit.ToString(CultureInfo.CurrentCulture) & " " & name
        End If
        If isDecimal Then
            Dim value As Decimal = digit
            For i As Integer = 0 To place
                value /= 10D
            Next
            Return value.ToString("N" & (place + 1).ToString(CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
        End If
        Dim whole As Decimal = digit
        For i As Integer = 1 To place
            whole *= 10D
        Next
        Return whole.ToString("N0", CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' A whole number in words, e.g. 4506 gives "four thousand five hundred six".
    ''' </summary>
    Private Shared Function GetWords(ByVal value As Long) As String
        If value = 0 Then Return Ones(0)
        Dim groups As New List(Of String)
        Dim scale As Integer
        While value > 0
            Dim group As Integer = CInt(value Mod 1000)
            If group > 0 Then groups.Insert(0, GetGroupWords(group) & Scales(scale))
            value \= 1000
            scale += 1
        End While
        Return String.Join(" ", groups.ToArray())
    End Function

    ''' <summary>
    ''' A number from 1 to 999 in words, e.g. 275 gives "two hundred seventy-five".
    ''' </summary>
    Private Shared Function GetGroupWords(ByVal value As Integer) As String
        Dim words As String = String.Empty
        If value >= 100 Then
            words = Ones(value \ 100) & " hundred"
            value = value Mod 100
            If value > 0 Then words &= " "
        End If
        If value >= 20 Then
            words &= Tens(value \ 10)
            If value Mod 10 > 0 Then words &= "-" & Ones(value Mod 10)
        ElseIf value > 0 Then
            words &= Ones(value)
        End If
        Return words
    End Function

#End Region

End Class
