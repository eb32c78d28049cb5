' Holds the option values for a multiplicand operand: a range, a distribution, its own decimal
' setting and a rounding flag. GetProperties lays them out as a property-grid subcategory and can
' grey out Decimals when the caller passes a currency flag. WriteProperties and ReadProperties
' move the values to and from XML under the name Multiplicand. The range limits here are plus or
' minus 9999999999999, narrower than those of the minuend class.
Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

Public Class MultiplicandProperties

    Implements ICloneable

#Region "Datamembers"

    ''' <summary>
    ''' Defaults give a range of 10 to 99 and a Decimals text of "0". Nothing in this class keeps
    ''' RangeLow at or below RangeHigh.
    ''' </summary>
    Private _rangeHigh As Long = 99
    Private _rangeLow As Long = 10
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Normal
    Private _decimals As String = CStr(0)
    Private _round As Boolean

#End Region

#Region "Cloning"

    ''' <summary>
    ''' MemberwiseClone copies fields one for one. The only reference field, _decimals, holds a
    ''' String, which is immutable, so assigning a new Decimals on the clone leaves the original
    ''' unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return MemberwiseClone()
    End Function

#End Region

#Region "Properties"

    '*****************************************************************
    '*                                                               *
    '*   Properties are alphabetized and must remain alphabetized.   *
    '*                                                               *
    '*****************************************************************
    <Browsable(True)> _
    <PropertyValidator(GetType(PropertyValidatorMinMax), -9999999999999L, 9999999999999L)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property
    ''' <summary>
    ''' PropertyValidatorMinMax bounds both range ends to plus or minus 9999999999999, matching the
    ''' text GetProperties puts in the row comments.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), -9999999999999L, 9999999999999L)> _
    <Browsable(True)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property
    <Browsable(True)> _
    <PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As Enumerations.DistributionEnumeration)
            _distribution = value
        End Set
    End Property
    ''' <summary>
    ''' Decimals is text, edited in the grid through EditorDecimals and converted by
    ''' ConverterGeneric; this class only stores it.
    ''' </summary>
    <TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
    <Editor(GetType(PropertyEditors.EditorDecimals), GetType(System.Drawing.Design.UITypeEditor))> _
    <Browsable(True)> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to False. This class only stores the flag and does no rounding itself.
    ''' </summary>
    <Browsable(True)> _
    <PropertyValueDisplayedAs(New String() {"", ""})> _
    Public Property Round() As Boolean
        Get
            Return _round
        End Get
        Set(ByVal value As Boolean)
            _round = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Appends the same rows as the other operand classes, with a Decimals row between Distribution
    ''' and Round. isCurrency only decides whether that row is enabled at the moment the grid is
    ''' built; a later change of currency is not reflected until the grid is rebuilt.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String, ByVal isCurrency As Boolean)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Const multiplicity As Integer = 1
        Dim propEnum As PropertyEnumerator = Nothing
        Dim subcategoryEnum As PropertyEnumerator = Nothing
        'Add the subcategory
        propEnum = propGrid.AppendSubCategory(categoryEnum, multiplicity, subcategoryName)

        'Create the validation string
        Dim lowValidationValue As String = CLng(-9999999999999L).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        Dim toString As String = " to "
        Dim highValidationValue As String = CLng(9999999999999L).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        ' Under English settings this reads "-9,999,999,999,999 to 9,999,999,999,999".
        Dim validationString As String = lowValidationValue & toString & highValidationValue

        subcategoryEnum = propGrid.AppendProperty(propEnum, 1, "Range High", Me, "RangeHigh", "")
        subcategoryEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & validationString
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum = propGrid.AppendProperty(propEnum, 1, "Range Low", Me, "RangeLow", "")
        subcategoryEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & validationString
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum = propGrid.AppendProperty(propEnum, 3, "Distribution", Me, "Distribution", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        subcategoryEnum.Property.Value.Look = New PropertyRadioButtonLook()
        ' One row of height per displayed Distribution choice, so every radio button is visible.
        subcategoryEnum.Property.HeightMultiplier = subcategoryEnum.Property.Value.GetDisplayedValues.Length
        subcategoryEnum.Property.Comment = "Determines whether numbers have a normal or " & _
                                "balanced distribution of values across the selected " & _
                                "range."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum = propGrid.AppendProperty(propEnum, 8001, "Decimals", Me, "Decimals", "")
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum.Property.Comment = "Sets the number of decimal places in each number."
        ' The row is disabled rather than left out, so its value is still shown and still kept on
        ' the object.
        If isCurrency = True Then propGrid.EnableProperty(subcategoryEnum, False)
        subcategoryEnum = propGrid.AppendProperty(propEnum, 2, "Round", Me, "Round", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        subcategoryEnum.Property.Value.Look = New PropertyCheckboxLook()
        subcategoryEnum.Property.Comment = "Determines whether numbers are rounded down to " & _
                                "highest value. Example: 289 becomes 200."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
    End Sub
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        ' A Nothing writer is passed back unchanged, with nothing written.
        If Not writer Is Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Multiplicand")
        Return writer
    End Function
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        ' Returns True whenever XmlUtilities.ReadProperties returns without throwing, whether or
        ' not a Multiplicand entry was present.
        XmlUtilities.ReadProperties(iterator, Me, "Multiplicand")
        Return True
    End Function

#End Region

End Class
