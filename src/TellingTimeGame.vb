Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Telling time game. Each item is a time drawn on a clock face: the data item's Tag holds
''' &lt;clock&gt;hour|minutes|style|options&lt;/clock&gt;, which the card cell draws, and Answer and
''' Clue hold the time as text, such as "4:35" or "4:35 PM".
''' </summary>
Public Class TellingTimeGame
    Inherits Game

    Private Shared ReadOnly MyRandom As New Random
    Private _clockStyle As TimeClockEnumeration = TimeClockEnumeration.Standard
    Private _interval As String = "Five Minutes"
    Private _showAmPm As Boolean

#Region "Properties"

    ''' <summary>
    ''' The clock faces to draw, as flags; each item gets one of the ticked faces at random. No face
    ''' ticked gives the standard face.
    ''' </summary>
    <Browsable(True), PropertyValueDisplayedAs("Standard", "Minimal", "Roman Numerals", "No Minute Marks")> _
    Public Property ClockStyle() As TimeClockEnumeration
        Get
            Return _clockStyle
        End Get
        Set(ByVal value As TimeClockEnumeration)
            _clockStyle = value
        End Set
    End Property

    ''' <summary>
    ''' The step between the minutes that can be drawn. Values must match the displayed strings.
    ''' </summary>
    <Browsable(True), PropertyValueDisplayedAs("Hour", "Half Hour", "Quarter Hour", "Five Minutes", "One Minute")> _
    Public Property Interval() As String
        Get
            Return _interval
        End Get
        Set(ByVal value As String)
            _interval = value
        End Set
    End Property

    ''' <summary>
    ''' When set, hours run over the whole day and both the clock and the text show AM or PM.
    ''' </summary>
    <Browsable(True), PropertyValueDisplayedAs("", "")> _
    Public Property ShowAmPm() As Boolean
        Get
            Return _showAmPm
        End Get
        Set(ByVal value As Boolean)
            _showAmPm = value
        End Set
    End Property

#End Region

#Region "Methods"

    Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim rootEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        rootEnum = propGrid.AppendRootCategory(1, "Telling Time Options")
        rootEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Category

        propGrid = GetInitialCommonProperties(propGrid, rootEnum)

        ' Several faces may be ticked together; their flags combine into one value.
        propEnum = propGrid.AppendProperty(rootEnum, 2, "Clock Style", Me, "ClockStyle", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum.Property.Value.Look = New PropertyCheckboxLook()
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues.Length
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Sets the clock faces. Each item gets one of the selected faces. NOTE: If no face is selected, the standard face is used."

        propEnum = propGrid.AppendProperty(rootEnum, 3, "Interval", Me, "Interval", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum.Property.Value.Look = New PropertyRadioButtonLook()
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues.Length
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Sets the interval of the minutes shown, from whole hours to single minutes."

        propEnum = propGrid.AppendProperty(rootEnum, 2, "Show AM/PM", Me, "ShowAmPm", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum.Property.Value.Look = New PropertyCheckboxLook()
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Determines whether times are shown as AM or PM on the clocks and in the text."
    End Sub

    Public Sub New()
        MyBase.New()
        HasOptions = True
        OptionsFileName = "tellingtime"
    End Sub

    Public Overrides Function AcquireData() As GameDataCollection
        Dim collection As New GameDataCollection
        For Each valueSet As TellingTimeValueSet In GenerateData(NumberOfQuestions)
            Dim data As New GameDataItem
            data.Answer = valueSet.Answer
            data.Clue = valueSet.Question
            data.Tag = valueSet.Tag
            collection.Add(data)
        Next
        Return collection
    End Function

    ''' <summary>
    ''' Draws distinct times where the interval allows; after 1001 draws a repeat is kept and
    ''' HasDuplicates is set. Hourly times without AM/PM give only 12 distinct items.
    ''' </summary>
    Private Function GenerateData(ByVal numberOfItems As Integer) As List(Of TellingTimeValueSet)
        Dim valueSets As New List(Of TellingTimeValueSet)
        Dim duplicates As Integer
        Dim step_ As Integer = GetIntervalMinutes()
        Dim hours As Integer = 12
        If ShowAmPm Then hours = 24

        ' The faces to choose from, in flag order.
        Dim faces As New List(Of TimeClockEnumeration)
        For Each face As TimeClockEnumeration In [Enum].GetValues(GetType(TimeClockEnumeration))
            If (ClockStyle And face) = face Then faces.Add(face)
        Next
        If faces.Count = 0 Then faces.Add(TimeClockEnumeration.Standard)

        For i As Integer = 0 To numberOfItems - 1
            Dim valueSet As New TellingTimeValueSet
            Dim attempts As Integer = 0
            Do
                ' NumericValue is minutes after midnight (or after twelve), which the duplicate
                ' check compares.
                valueSet.NumericValue = MyRandom.Next(hours) * 60 + MyRandom.Next(60 \ step_) * step_
                If Not valueSets.Exists(Function(v) v.NumericValue = valueSet.NumericValue) Then Exit Do
                If attempts = 1000 Then duplicates += 1
                attempts += 1
            Loop While attempts <= 1000

            valueSet.Hour = valueSet.NumericValue \ 60
            valueSet.Minutes = valueSet.NumericValue Mod 60
            ' Without AM/PM the hour 0 is shown as 12.
            If Not ShowAmPm AndAlso valueSet.Hour = 0 Then valueSet.Hour = 12
            valueSet.ClockType = faces(MyRandom.Next(faces.Count))
            valueSet.ClockFace = CInt(valueSet.ClockType)
            valueSet.Answer = FormatTime(valueSet.Hour, valueSet.Minutes)
            valueSet.Question = valueSet.Answer
            valueSet.Tag = "<clock>" & valueSet.Hour & "|" & valueSet.Minutes & "|" & valueSet.ClockFace & "|" & If(ShowAmPm, 1, 0) & "</clock>"
            valueSets.Add(valueSet)
        Next

        HasDuplicates = duplicates > 0
        Return valueSets
    End Function

    Private Function GetIntervalMinutes() As Integer
        Select Case Interval
            Case "Hour"
                Return 60
            Case "Half Hour"
                Return 30
            Case "Quarter Hour"
                Return 15
            Case "One Minute"
                Return 1
            Case Else
                Return 5
        End Select
    End Function

    ''' <summary>
    ''' "4:05", or with AM/PM "4:05 PM" for hour 16 and "12:05 AM" for hour 0.
    ''' </summary>
    Private Function FormatTime(ByVal hour As Integer, ByVal minutes As Integer) As String
        If Not ShowAmPm Then Return hour & ":" & minutes.ToString("00")
        Dim hour12 As Integer = hour Mod 12
        If hour12 = 0 Then hour12 = 12
        Return hour12 & ":" & minutes.ToString("00") & If(hour < 12, " AM", " PM")
    End Function

    ''' <summary>
    ''' Writes the options inside one TellingTimeOptions element. A Nothing writer writes nothing.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("TellingTimeOptions", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "TellingTimeOptions")
    End Sub

#End Region

End Class
