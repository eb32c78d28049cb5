' Exposes the settings for an expanded-notation worksheet and turns them into question data.
' GetProperties puts Task, the two range ends, Distribution and DecimalPlaces on a property grid
' bound to this instance, so grid edits land directly in the backing fields. AcquireData calls
' GenerateData, which draws random numbers within the range, scales each by a randomly picked
' decimal multiplier, avoids repeats where it can, and has each value set compute its solution for
' the current Task. WriteProperties and ReadProperties save and restore the same settings under
' the element name ExpandedNotationOptions.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

Public Class ExpandedNotationGame
    Inherits Game

#Region " Properties "

    ''' <summary>
    ''' The grid offers only the three strings in the attribute below as radio buttons; the value is
    ''' copied onto every generated item before its CalculateSolution runs.
    ''' </summary>
    Private _task As String = "Words"
    <Browsable(True), PropertyValueDisplayedAs("Words", "Expanded", "Place Value")> _
    Public Property Task() As String
        Get
            Return Me._task
        End Get
        Set(ByVal Value As String)
            Me._task = Value
        End Set
    End Property

#Region " Number Properties  "

    ''' <summary>
    ''' Both range ends share the validator bounds 1 to 9999999999999, and the setters do not keep
    ''' RangeLow below RangeHigh; GenerateData passes both through CheckMinValue before use.
    ''' </summary>
    Private _rangeHigh As Long = 9999
    <Browsable(True), PropertyValidator(GetType(PropertyValidatorMinMax), 1L, 9999999999999L)> _
    Public Property RangeHigh() As Long
        Get
            Return Me._rangeHigh
        End Get
        Set(ByVal Value As Long)
            Me._rangeHigh = Value
        End Set
    End Property

    Private _rangeLow As Long = 10
    <Browsable(True), PropertyValidator(GetType(PropertyValidatorMinMax), 1L, 9999999999999L)> _
    Public Property RangeLow() As Long
        Get
            Return Me._rangeLow
        End Get
        Set(ByVal Value As Long)
            Me._rangeLow = Value
        End Set
    End Property

    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Normal
    <Browsable(True), PropertyValueDisplayedAs("Normal", "Balanced")> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return Me._distribution
        End Get
        Set(ByVal Value As Enumerations.DistributionEnumeration)
            Me._distribution = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string and handed unchanged to AcquireDecimalMultipliers in GenerateData; the
    ''' custom editor and converter handle it in the grid.
    ''' </summary>
    Private _decimalPlaces As String = CStr(0)
    <Browsable(True), Editor(GetType(PropertyEditors.EditorDecimalPlaces), GetType(Drawing.Design.UITypeEditor)), _
   TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
    Public Property DecimalPlaces() As String
        Get
            Return Me._decimalPlaces
        End Get
        Set(ByVal Value As String)
            Me._decimalPlaces = Value
        End Set
    End Property

#End Region

#End Region

#Region " Methods and Functions "

    ''' <summary>
    ''' Rows are bound by property name through NameOf, so renaming a property keeps its row bound.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)

        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        Dim myRoot As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim myChild As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        myRoot = propGrid.AppendRootCategory(1, "Expanded Notation Options")
        myRoot.Property.Tag = Enumerations.PropertyTagEnumeration.Category
        ' The common game options go under the same root ahead of this game's own rows, and the
        ' returned grid replaces the argument.
        propGrid = Me.GetInitialCommonProperties(propGrid, myRoot)

        'Expanded Notation Options
        myChild = propGrid.AppendProperty( _
            myRoot, 3, "Task", Me, NameOf(Me.Task), "")
        myChild.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        myChild.Property.Value.Look = New PropertyRadioButtonLook
        ' One line per displayed choice: Task has three displayed values, so its row is three
        ' lines tall and each radio button gets its own line.
        myChild.Property.HeightMultiplier = myChild.Property.Value.GetDisplayedValues.Length
        myChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        myChild.Property.Comment = "Sets the activity task."

        Dim myRangeIntro As String = "Valid values: "
        ' Built from the same bounds as the validators on RangeHigh and RangeLow, with group
        ' separators from the current culture, e.g. "1 to 9,999,999,999,999" under an English
        ' culture.
        Dim myRangeString As String _
            = 1.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) _
            & " to " _
            & 9999999999999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        myChild = propGrid.AppendProperty( _
            myRoot, 1, "Range High", Me, NameOf(Me.RangeHigh), "")
        myChild.Property.Comment = "Sets the high end of the value range. " & myRangeIntro & myRangeString
        myChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        myChild = propGrid.AppendProperty( _
            myRoot, 1, "Range Low", Me, NameOf(Me.RangeLow), "")
        myChild.Property.Comment = "Sets the low end of the value range. " & myRangeIntro & myRangeString
        myChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        myChild = propGrid.AppendProperty( _
            myRoot, 3, "Distribution", Me, NameOf(Me.Distribution), "")
        myChild.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        myChild.Property.Value.Look = New PropertyRadioButtonLook
        ' Normal and Balanced give a row two lines tall.
        myChild.Property.HeightMultiplier = myChild.Property.Value.GetDisplayedValues.Length
        myChild.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        myChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate


        myChild = propGrid.AppendProperty( _
            myRoot, 8001, "Decimals", Me, NameOf(Me.DecimalPlaces), "")
        myChild.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        myChild.Property.Comment = "Sets the number of decimal places."

    End Sub

    Public Sub New()
        Me.HasOptions = True
        Me.OptionsFileName = "expandednotation"
    End Sub

    ''' <summary>
    ''' Order is kept: each value set becomes one item whose Answer is its ExpandedSolution and
    ''' whose Clue is its NumberSolution.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        Dim myData As ExpandedNotationValueSetCollection = Me.GenerateData(MyBase.NumberOfQuestions)
        Dim myGameData As New GameDataCollection()
        Dim myItem As GameDataItem
        Dim i As Integer
        For i = 0 To myData.Count - 1
            myItem = New GameDataItem()
            myItem.Answer = myData(i).ExpandedSolution
            myItem.Clue = myData(i).NumberSolution
            myGameData.Add(myItem)
        Next
        Return myGameData
    End Function

    Private Function GenerateData( _
        ByVal numberOfItems As Integer _
    ) As ExpandedNotationValueSetCollection

        Dim myCollection As ExpandedNotationValueSetCollection = New ExpandedNotationValueSetCollection()

        Dim myRangeLow As Long = Me.RangeLow
        Dim myRangeHigh As Long = Me.RangeHigh

        ' The returned array is indexed by GetRandomCounter100 below, so each drawn number is
        ' scaled by one randomly chosen entry.
        Dim myDecimalPlaces As Decimal() = MyMath.Utilities.AcquireDecimalMultipliers(Me.DecimalPlaces, 100)

        Dim myIsDupe As Boolean
        Dim myDuplicateCounter As Integer

        ' The low end is adjusted against the high end before the digit ranges are built, so
        ' SetRanges and GetRandomLong see the same bounds.
        myRangeLow = MyMath.Utilities.CheckMinValue(myRangeLow, myRangeHigh)
        Dim myRanges As MyCollections.TCollection(Of MyMath.DigitRange) _
            = MyMath.Utilities.SetRanges(myRangeLow, myRangeHigh)

        myCollection.Clear()
        Dim i As Integer
        Dim y As Integer
        Dim myItem As ExpandedNotationValueSet
        For i = 0 To NumberOfQuestions - 1    ' For each row...
            Dim myCounter As Integer = 0
            Dim myNumber As Decimal
            ' Each question gets at most 1001 draws, counter 0 through 1000. A draw matching no
            ' earlier number is kept at once; if the draw at counter 1000 still matches, it is
            ' added anyway and counted as a duplicate, and the counter then passes 1000 and ends
            ' the loop.
            Do
                myNumber = MyMath.Utilities.GetRandomLong( _
                    myRangeLow, myRangeHigh, Distribution, myRanges)
                myNumber *= myDecimalPlaces(MyMath.Utilities.GetRandomCounter100)
                ' Linear scan over numbers already kept, compared after scaling, so 5 and 0.5
                ' differ; for the first question the scan is empty and the flag keeps its initial
                ' False.
                For y = 0 To i - 1
                    If myNumber = myCollection.Item(y).Number Then
                        myIsDupe = True
                        Exit For
                    Else
                        myIsDupe = False
                    End If
                Next y
                If myIsDupe = False Then
                    myItem = New ExpandedNotationValueSet()
                    myItem.Number = myNumber
                    myCollection.Add(myItem)
                    Exit Do
                Else
                    If myCounter = 1000 Then
                        myItem = New ExpandedNotationValueSet()
                        myItem.Number = myNumber
                        myCollection.Add(myItem)
                        myDuplicateCounter += 1
                    End If
                End If
                myCounter += 1
            Loop Until myCounter > 1000
        Next i

        ' Task is applied only after all numbers are drawn, so every item computes its solution
        ' with the same Task.
        For Each myItem In myCollection
            myItem.Task = Me.Task
            myItem.CalculateSolution()
        Next
        ' Reset on each call, so the flag reports only the latest generation.
        If myDuplicateCounter > 0 Then
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If

        Return myCollection
    End Function

    Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        ' A missing writer is returned as Nothing with nothing written.
        If writer IsNot Nothing Then
            ' ReadProperties looks for this same element name, so the two must change together or
            ' saved options stop loading.
            writer.WriteStartElement("ExpandedNotationOptions", "http://www.worksheetmaker.example")

            'WriteProperties
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            writer.WriteEndElement()
        End If

        Return writer

    End Function

    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "ExpandedNotationOptions")
    End Sub

#End Region

End Class
