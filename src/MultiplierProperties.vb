' Holds the option values for a multiplier operand: a range, a distribution, a decimal setting and
' a rounding flag. GetProperties shows them as a property-grid subcategory, and WriteProperties
' and ReadProperties move them to and from XML under the name Multiplier. Its range limit is plus
' or minus 99999. GetProperties takes no currency flag, so unlike the multiplicand's, its Decimals
' row is never disabled.
Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

Public Class MultiplierProperties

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
    ''' MemberwiseClone copies fields one for one. Besides value types, only _decimals is a
    ''' reference, an immutable String, so a clone can be changed without affecting the original.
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
    <PropertyValidator(GetType(PropertyValidatorMinMax), -99999L, 99999L)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property
    ''' <summary>
    ''' Both range ends are limited to plus or minus 99999. That fits in an Integer, which is why
    ''' GetProperties builds its limit text with CInt.
    ''' </summary>
    <Browsable(True)> _
    <PropertyValidator(GetType(PropertyValidatorMinMax), -99999L, 99999L)> _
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
    ''' Decimals is text, edited through EditorDecimals and converted by ConverterGeneric; this
    ''' class only stores it.
    ''' </summary>
    <Browsable(True)> _
    <Editor(GetType(PropertyEditors.EditorDecimals), GetType(System.Drawing.Design.UITypeEditor))> _
    <TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
    Public Property Decimals() As String
        Get
            Return _decimals
        End Get
        Set(ByVal value As String)
            _decimals = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to False; only the flag is stored here.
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
    ''' Adds a subcategory named subcategoryName under categoryEnum and appends five rows, each
    ''' tagged Generate. A Nothing grid throws ArgumentNullException before anything is added.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)
        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Const multiplicity As Integer = 1
        Dim propEnum As PropertyEnumerator = Nothing
        Dim subcategoryEnum As PropertyEnumerator = Nothing
        'Add the subcategory
        propEnum = propGrid.AppendSubCategory(categoryEnum, multiplicity, subcategoryName)

        'Create the validation string
        Dim lowValidationValue As String = CInt(-99999).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        Dim toString As String = " to "
        Dim highValidationValue As String = CInt(99999).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        ' Under English settings the text reads "-99,999 to 99,999", matching the validator limits
        ' on both range properties.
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
        ' Sized to one row per displayed Distribution choice so that every radio button shows.
        subcategoryEnum.Property.HeightMultiplier = subcategoryEnum.Property.Value.GetDisplayedValues.Length
        subcategoryEnum.Property.Comment = "Determines whether numbers have a normal or " & _
                                "balanced distribution of values across the selected " & _
                                "range."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        ' Appended with 1 where the multiplicand and game Decimals rows use 8001, and it stays
        ' enabled in every case.
        subcategoryEnum = propGrid.AppendProperty(propEnum, 1, "Decimals", Me, "Decimals", "")
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum.Property.Comment = "Sets the number of decimal places in each number."
        subcategoryEnum = propGrid.AppendProperty(propEnum, 2, "Round", Me, "Round", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        subcategoryEnum.Property.Value.Look = New PropertyCheckboxLook()
        subcategoryEnum.Property.Comment = "Determines whether numbers are rounded down to " & _
                                "highest value. Example: 289 becomes 200."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
    End Sub
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        ' A Nothing writer is passed back unchanged, with nothing written.
        If Not writer Is Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Multiplier")
        Return writer
    End Function
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        ' Returns True whenever XmlUtilities.ReadProperties returns without throwing, whether or
        ' not a Multiplier entry was present.
        XmlUtilities.ReadProperties(iterator, Me, "Multiplier")
        Return True
    End Function

#End Region

End Class
