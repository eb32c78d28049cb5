' Turns the user's addition settings into bingo data, one "a + b =" clue and its sum as the answer
' per item. GetProperties publishes the settings to a SmartPropertyGrid: the base class's common
' items, Currency, Decimals, and one subcategory each for Addend1Properties and Addend2Properties.
' AcquireData calls GenerateData, which fills a NumberSet with two-number groups, retrying each
' group against duplicates. It then formats each number and computes the solution. WriteProperties
' and ReadProperties save and restore the same settings as an AdvancedAdditionOptions XML element.
' The two addend objects are nested inside that element.
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.MyMath
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports System.Drawing.Design
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors

Public Class AdvancedAdditionGame
    Inherits Game

    ''' <summary>
    ''' The two addend settings objects are created with the instance, so GetProperties,
    ''' GenerateData and the XML methods can use them without a null check unless a caller assigns
    ''' Nothing.
    ''' </summary>
    Private _addend1 As New Addend1Properties
    Private _addend2 As New Addend2Properties
    ''' <summary>
    ''' Kept as a string and handed as-is to MyMath.Utilities.GetDecimalPlaces, which turns it into
    ''' the per-number decimal places.
    ''' </summary>
    Private _decimals As String = 0
    Private _currency As Boolean

#Region "Public Properties"

    'addend 1
    Public Property Addend1() As Addend1Properties
        Get
            Return _addend1
        End Get
        Set(ByVal value As Addend1Properties)
            _addend1 = value
        End Set
    End Property

    'addend 2 
    Public Property Addend2() As Addend2Properties
        Get
            Return _addend2
        End Get
        Set(ByVal value As Addend2Properties)
            _addend2 = value
        End Set
    End Property

    ''' <summary>
    ''' Edited in the grid through EditorDecimals; GetProperties greys it out when Currency is
    ''' already set, because FormatNumbers then forces two decimal places anyway.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.TypeConverter(GetType(TypeConverters.ConverterGeneric)), _
    System.ComponentModel.Editor(GetType(EditorDecimals), GetType(UITypeEditor))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property

    ''' <summary>
    ''' Copied onto every addend and onto each solution; a true value makes FormatNumbers override
    ''' the Decimals setting with two places.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
    VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("", "")> _
    Public Property Currency() As Boolean
        Get
            Return _currency
        End Get
        Set(ByVal value As Boolean)
            _currency = value
        End Set
    End Property

#End Region

#Region "Properties Publisher"

    ''' <summary>
    ''' Builds this game's grid page in a fixed order: the root category first, then the base
    ''' class's common items under it, then Currency and Decimals, then one subcategory per addend.
    ''' </summary>
    Public Overrides Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        'property enumerator
        Dim propEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

#Region " create categories "

        'game options category
        propEnum = propGrid.AppendRootCategory(1, "Advanced Addition Options")
        ' The root is tagged Category, while every editable item below is tagged Generate, which
        ' marks it apart from the category row.
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Category

        'publish initial common properties, and assign parent category
        propGrid = MyBase.GetInitialCommonProperties(propGrid, propEnum)

        'currency
        propEnum2 = propGrid.AppendProperty(propEnum, 8, "Currency", Me, "Currency", "")
        ' Shown as a checkbox rather than a true/false dropdown.
        propEnum2.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum2.Property.Comment = "Determines whether numbers are formatted as currency."

        'decimals
        propEnum2 = propGrid.AppendProperty(propEnum, 8001, "Decimals", Me, "Decimals", "")
        ' Decimals shows the text editor given by the attributes on the Decimals property, not a
        ' checkbox.
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum2.Property.Comment = "Sets the number of decimal places in each number."

        'enable/disable decimal property
        If Me.Currency = True Then
            ' This reads Currency only while the grid is being built; changing the checkbox later
            ' does not re-run this test unless GetProperties is called again.
            propGrid.EnableProperty(propEnum2, False)
        End If

#End Region

        'addition group properties
        Me.Addend1.GetProperties(propGrid, propEnum, "Addend 1")
        ' Both addends go under the same root category, each with its own subcategory name, so
        ' their Range High/Range Low labels do not clash.
        Me.Addend2.GetProperties(propGrid, propEnum, "Addend 2")

    End Sub

#End Region

    ''' <summary>
    ''' Differs from the base defaults only by switching HasOptions on and giving the options file
    ''' name used for this game's settings.
    ''' </summary>
    Sub New()

        MyBase.New()
        Me.HasOptions = True
        Me.OptionsFileName = "advancedAddition"

    End Sub

#Region "Overridden Methods"

    ''' <summary>
    ''' Produces exactly NumberOfQuestions items, one per NumberGroup and in the same order. With
    ''' formatted values "12" and "34", the clue is "12 + 34 =" and the answer is the solution's
    ''' formatted value.
    ''' </summary>
    Public Overrides Function AcquireData() As GameDataCollection
        'get numbers
        Dim nSet As MyMath.NumberSet = GenerateData(Me.NumberOfQuestions)

        'create data item collection
        Dim dc As New GameDataCollection
        Dim di As GameDataItem
        With nSet
            For x As Integer = 0 To .Groups.Count - 1

                di = New GameDataItem
                With nSet.Groups(x)
                    'answer (solution)
                    di.Answer = .Solution.FormattedValue

                    'clue (problem)
                    di.Clue = .Numbers(0).FormattedValue & " + " & .Numbers(1).FormattedValue & " ="

                End With

                'add to data item collection
                dc.Add(di)

            Next
        End With

        Return dc

    End Function

#End Region

#Region "numbers"

    'generate numbers
    Private Function GenerateData(ByVal numberOfItems As Integer) As MyMath.NumberSet

        ' Returns a set of numberOfItems groups, each holding two numbers (index 0 for addend 1,
        ' index 1 for addend 2) and a solution. It also sets HasDuplicates as a side effect.
        Dim numSet As New MyMath.NumberSet

        'create groups
        For ct As Integer = 0 To numberOfItems - 1
            ' All groups and their empty numbers are created first, so the later loop can check a
            ' group against the whole set's groups.
            Dim ng As New MyMath.NumberGroup

            'addend 1
            Dim n1 As New MyMath.Number
            ng.Numbers.Add(n1)

            'addend 2
            Dim n2 As New MyMath.Number
            ng.Numbers.Add(n2)

            'add to set
            numSet.Groups.Add(ng)
        Next

        'get range values
        Dim rangeLowAddend1 As Long = Me.Addend1.RangeLow
        ' Ranges and distributions are read once into locals, so every group in this call uses the
        ' same settings.
        Dim rangeLowAddend2 As Long = Me.Addend2.RangeLow
        Dim rangeHighAddend1 As Long = Me.Addend1.RangeHigh
        Dim rangeHighAddend2 As Long = Me.Addend2.RangeHigh

        'get distributions
        Dim distAddend1 As Enumerations.DistributionEnumeration = Me.Addend1.Distribution
        Dim distAddend2 As Enumerations.DistributionEnumeration = Me.Addend2.Distribution

        'get random number generator
        Dim rand As New Random

        ' Counts groups that were still duplicates after the last retry; it feeds HasDuplicates at
        ' the end.
        Dim duplicateCount As Integer 'number of duplicate entries

        With numSet

            'check range low values to
            'ensure they are less than high values
            'and swap if necessary
            rangeLowAddend1 = NumberSet.CheckMinValue(rangeLowAddend1, rangeHighAddend1)
            ' Only the low bound is replaced with CheckMinValue's result; the high bounds stay as
            ' read.
            rangeLowAddend2 = NumberSet.CheckMinValue(rangeLowAddend2, rangeHighAddend2)


            'create new number ranges
            Dim a1Ranges As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(rangeLowAddend1, rangeHighAddend1)
            ' The digit ranges are built once per addend from the checked bounds, and the same
            ' bounds go to every GetRandomLong call below.
            Dim a2Ranges As TCollection(Of DigitRange) = MyMath.Utilities.SetRanges(rangeLowAddend2, rangeHighAddend2)


            'get decimal places for group items
            Dim decimals() As Integer = MyMath.Utilities.GetDecimalPlaces(Me.Decimals, 100)

            'add data to each group
            Dim counter As Integer
            ' Position of the current group in the set, passed to CheckForDuplicates; it advances
            ' once per group, after its final values are kept.
            Dim numIndex As Integer 'counter
            Dim a1 As Number
            Dim a2 As Number
            For Each grp As NumberGroup In .Groups
                a1 = grp.Numbers(0)      'addend 1
                a2 = grp.Numbers(1)     'addend 2

                'generate solution values, and ensure no duplicates
                counter = 0      'set counter
                ' Retries a group until CheckForDuplicates reports no match, at most 1001 times.
                ' counter runs 0 to 1000 and the loop ends once it passes 1000.
                Do
                    'calculate addends
                    'generate random number within range (integer value)
                    a1.GeneratedValue = MyMath.Utilities.GetRandomLong(rangeLowAddend1, rangeHighAddend1, distAddend1, a1Ranges)
                    a2.GeneratedValue = MyMath.Utilities.GetRandomLong(rangeLowAddend2, rangeHighAddend2, distAddend2, a2Ranges)

                    'set decimal places
                    a1.DecimalPlaces = decimals(MyMath.Utilities.GetDecimalCounter)
                    ' Each addend takes its own entry from the decimals array, at whatever index
                    ' GetDecimalCounter returns on that call.
                    a2.DecimalPlaces = decimals(MyMath.Utilities.GetDecimalCounter)

                    'set rounding
                    a1.Rounded = Me.Addend1.Round
                    ' Rounding is only recorded here; FormatNumbers applies it when it derives
                    ' ModifiedValue.
                    a2.Rounded = Me.Addend2.Round

                    'set currency
                    a1.Currency = Me.Currency
                    ' Both addends share the game-wide Currency flag, so a group never mixes
                    ' currency and plain numbers.
                    a2.Currency = Me.Currency

                    'check for duplicates in set
                    If .CheckForDuplicates(numIndex, grp) = False Then
                        ' A unique group leaves the loop at once and keeps the values just
                        ' generated.
                        Exit Do
                    Else
                        'record duplicate value entry
                        If counter = 1000 Then
                            ' Only the last allowed attempt (counter = 1000) counts a duplicate.
                            ' After it counter becomes 1001, the loop ends, and the duplicate
                            ' values are kept, so each group adds at most one to duplicateCount.
                            duplicateCount += 1
                        End If
                    End If

                    'increment counters
                    counter += 1

                Loop Until counter > 1000


                'format numbers
                Me.FormatNumbers(grp)

                'calculate solution
                Me.CalculateSolution(grp)

                ' Formatting and the solution above use the values that survived the duplicate
                ' loop.
                numIndex += 1

            Next


        End With

        ' HasDuplicates is set on every call, so a clean run clears a flag left by an earlier run.
        If duplicateCount > 0 Then
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If


        Return numSet
    End Function

    'format numbers
    Private Sub FormatNumbers(ByVal numberGroup As MyMath.NumberGroup)
        'clean up numbers
        For Each num As MyMath.Number In numberGroup.Numbers

            ' Currency always uses two decimal places, replacing the value taken from the decimals
            ' array.
            If num.Currency = True Then
                num.DecimalPlaces = 2
            End If

            If num.Rounded = True Then
                ' Rounded numbers keep the raw GeneratedValue and show the RoundToHighestValue
                ' result as ModifiedValue.
                num.ModifiedValue = MyMath.Utilities.RoundToHighestValue(num.GeneratedValue)
            Else
                ' Without rounding, ModifiedValue is the generated value unchanged.
                num.ModifiedValue = num.GeneratedValue
            End If

            'set padding
            num.DecimalPadding = True

            'format numbers
            num.SetDecimalFormatting()

        Next

    End Sub

    'Calculate solution
    Private Sub CalculateSolution(ByVal numberGroup As MyMath.NumberGroup)
        ' Sums the addends' DecimalValue, which the formatting step derives, so FormatNumbers must
        ' run first, as GenerateData does.
        With numberGroup
            .Solution.DecimalValue = .Numbers(0).DecimalValue + .Numbers(1).DecimalValue
            ' The solution's decimal places come from the sum itself rather than from the addends,
            ' and with padding off, unlike the addends.
            .Solution.DecimalPlaces = MyMath.Utilities.GetNumberOfDecimalPlaces(.Solution.DecimalValue)
            .Solution.DecimalPadding = False
            ' The solution follows the game's Currency flag, like the addends.
            .Solution.Currency = Me.Currency

            'format number
            .Solution.SetFormatting()
        End With

    End Sub

#End Region

#Region "Xml Features"

    ''' <summary>
    ''' Writes one AdvancedAdditionOptions element in the game's namespace. It holds this object's
    ''' own properties, then the Addend1 and Addend2 properties, in that order, and returns the
    ''' writer for chaining.
    ''' </summary>
    Public Overrides Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        ' A null writer writes nothing and Nothing is returned.
        If writer Is Nothing Then
            'do nothing. return null

        Else

            'start element
            writer.WriteStartElement("AdvancedAdditionOptions", "http://www.zallalor.com")

            'write own properties
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            'write addend properties
            writer = Me.Addend1.WriteProperties(writer)
            ' The addend writers return the same writer they are given, so reassigning it keeps
            ' the chain intact.
            writer = Me.Addend2.WriteProperties(writer)

            'end element
            writer.WriteEndElement()

        End If

        Return writer

    End Function

    ''' <summary>
    ''' Reads this object's own properties from the AdvancedAdditionOptions element, then moves to
    ''' that child element and lets each addend read its properties from there.
    ''' </summary>
    Public Overrides Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator)

        'read own properties
        XmlUtilities.ReadProperties(iterator, Me, "AdvancedAdditionOptions")

        'read children elements
        Dim iterSub As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren("AdvancedAdditionOptions", "http://www.zallalor.com")
        ' MoveNext positions the iterator on the first matching child. Both addends then read from
        ' the same cloned iterator and pick their values by the names "Addend1" and "Addend2".
        iterSub.MoveNext()

        'clone iterator
        Dim iter2 As System.Xml.XPath.XPathNodeIterator = iterSub.Clone

        'read properties in Addend 1
        Me.Addend1.ReadProperties(iter2)

        'read properties in Addend 2
        Me.Addend2.ReadProperties(iter2)

    End Sub

#End Region

End Class

#Region "Addend Property Classes"
    'ADDEND 1
Public Class Addend1Properties
    Implements ICloneable

    ''' <summary>
    ''' Defaults give two-digit addends, 10 to 99.
    ''' </summary>
    Private _rangeHigh As Long = 99     'highest value possible
    Private _rangeLow As Long = 10      'lowest value possible
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal
    Private _round As Boolean

    ''' <summary>
    ''' MemberwiseClone copies every field. All four are value types, so the copy's settings are
    ''' independent of the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim obj As Addend1Properties = Me.MemberwiseClone

        Return obj
    End Function

    ''' <summary>
    ''' The grid validator limits both range bounds to plus or minus 9999999999999999, the same
    ''' limits quoted in the grid comments below.
    ''' </summary>
    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property

    <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L), _
    System.ComponentModel.Browsable(True)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows the two distribution values as "Normal" and "Balanced".
    ''' </summary>
    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("Normal", "Balanced")> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("", "")> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property

    ''' <summary>
    ''' Adds a subcategory named by the caller under the given root category and fills it with this
    ''' addend's four settings, each tagged Generate.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        'property enumerator
        Dim propEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        'create subcategory
        propEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        '=====================================================
        'create addend 1 properties
        Dim minNumStr As String = (-9999999999999999L).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim conjunction As String = " to "
        ' Both limits are formatted in the current culture with group separators and no decimals,
        ' so the comment text matches the user's locale.
        Dim maxNumStr As String = (9999999999999999L).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        'range high
        propEnum2 = propGrid.AppendProperty(propEnum, 1, "Range High", Me, "RangeHigh", "")
        propEnum2.Property.Comment = "Sets the high end of the value range. Valid values: " & minNumStr & conjunction & maxNumStr
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'range low
        propEnum2 = propGrid.AppendProperty(propEnum, 1, "Range Low", Me, "RangeLow", "")
        propEnum2.Property.Comment = "Sets the low end of the value range. Valid values: " & minNumStr & conjunction & maxNumStr
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'distribution
        propEnum2 = propGrid.AppendProperty(propEnum, 3, "Distribution", Me, "Distribution", "")
        propEnum2.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
        ' One grid row per displayed value, so every radio button is visible without scrolling.
        propEnum2.Property.HeightMultiplier = propEnum2.Property.Value.GetDisplayedValues.Length
        propEnum2.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'round
        propEnum2 = propGrid.AppendProperty(propEnum, 2, "Round", Me, "Round", "")
        propEnum2.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        propEnum2.Property.Comment = "Determines whether numbers are rounded down to highest value. Example: 289 becomes 200."
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

    End Sub

#Region " Xml "

    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If writer Is Nothing Then
            'do nothing. return null
        Else
            ' "Addend1" is passed as the name these properties are grouped under, so
            ' ReadProperties must pass the same name to find them.
            writer = XmlUtilities.WriteProperties(writer, Me, "Addend1")
        End If

        Return writer
    End Function

    ''' <summary>
    ''' Always returns True; nothing here reports whether any value was found.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Addend1")

        Return True
    End Function

#End Region

End Class

'ADDEND 2
Public Class Addend2Properties
    Implements ICloneable
    ''' <summary>
    ''' The same defaults as addend 1, so both addends start in the 10 to 99 range.
    ''' </summary>
    Private _rangeHigh As Long = 99     'highest value possible
    Private _rangeLow As Long = 10      'lowest value possible
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal
    Private _round As Boolean


    ''' <summary>
    ''' Shallow copy, like Addend1Properties.Clone; all fields are value types.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim obj As Addend2Properties = Me.MemberwiseClone

        Return obj

    End Function

    <VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L), _
    System.ComponentModel.Browsable(True)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property

    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("Normal", "Balanced"), System.ComponentModel.Browsable(True)> _
    Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As DistributionEnumeration)
            _distribution = value
        End Set
    End Property

    <VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("", ""), System.ComponentModel.Browsable(True)> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the same four grid items as Addend1Properties.GetProperties, bound to this object.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        'property enumerator
        Dim propEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim propEnum2 As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        'create subcategory
        propEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        'create addend 2 properties
        Dim minNumStr As String = (-9999999999999999L).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)
        Dim conjunction As String = " to "
        Dim maxNumStr As String = (9999999999999999L).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        'range high
        propEnum2 = propGrid.AppendProperty(propEnum, 1, "Range High", Me, "RangeHigh", "")
        propEnum2.Property.Comment = "Sets the high end of the value range. Valid values: " & minNumStr & conjunction & maxNumStr
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'range low
        propEnum2 = propGrid.AppendProperty(propEnum, 1, "Range Low", Me, "RangeLow", "")
        propEnum2.Property.Comment = "Sets the low end of the value range. Valid values: " & minNumStr & conjunction & maxNumStr
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'distribution
        propEnum2 = propGrid.AppendProperty(propEnum, 3, "Distribution", Me, "Distribution", "")
        propEnum2.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook
        ' Row height again matches the number of radio options.
        propEnum2.Property.HeightMultiplier = propEnum2.Property.Value.GetDisplayedValues.Length
        propEnum2.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'round
        propEnum2 = propGrid.AppendProperty(propEnum, 2, "Round", Me, "Round", "")
        propEnum2.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum2.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        propEnum2.Property.Comment = "Determines whether numbers are rounded down to highest value. Example: 289 becomes 200."
        propEnum2.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

    End Sub

#Region " Xml "

    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If writer Is Nothing Then
            'do nothing. return null
        Else
            ' Uses "Addend2" as its group name, which keeps the two addends apart inside one XML
            ' element.
            writer = XmlUtilities.WriteProperties(writer, Me, "Addend2")
        End If

        Return writer

    End Function

    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        ' Reads by the name "Addend2", matching WriteProperties; always returns True.
        XmlUtilities.ReadProperties(iterator, Me, "Addend2")

        Return True
    End Function

#End Region

End Class

#End Region
