Imports System.ComponentModel
Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Settings for the subtrahend in the advanced subtraction round: range, distribution and
''' rounding. It has no Decimals; the game holds one Decimals value for both operands.
''' </summary>
Public Class SubtrahendProperties

    Implements ICloneable

#Region "Datamembers"

    ''' <summary>
    ''' Defaults give one-digit subtrahends, 1 through 9, below the minuend's default 10 through
    ''' 99; the setters allow RangeLow above RangeHigh.
    ''' </summary>
    Private _rangeHigh As Long = 9
    Private _rangeLow As Long = 1
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Normal
    Private _round As Boolean

#End Region

#Region "Cloning"

    ''' <summary>
    ''' A shallow copy is independent: every field is a Long, enumeration or Boolean.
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
    <PropertyValidator(GetType(PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L)> _
    <Browsable(True)> _
    Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal value As Long)
            _rangeHigh = value
        End Set
    End Property
    ''' <summary>
    ''' The validator allows up to plus or minus 9,999,999,999,999,999, but
    ''' AdvancedSubtractionGame converts both bounds with CInt, which throws OverflowException
    ''' outside plus or minus 2,147,483,647.
    ''' </summary>
    <PropertyValidator(GetType(PropertyValidatorMinMax), -9999999999999999L, 9999999999999999L)> _
    <Browsable(True)> _
    Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal value As Long)
            _rangeLow = value
        End Set
    End Property
    <PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
    <Browsable(True)> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal value As Enumerations.DistributionEnumeration)
            _distribution = value
        End Set
    End Property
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
    ''' Throws ArgumentNullException for a Nothing grid. Rows bind to this instance by property
    ''' name, so a rename must be matched in the AppendProperty strings.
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
        Dim lowValidationValue As String = CLng(-9999999999999999L).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        Dim toString As String = " to "
        Dim highValidationValue As String = CLng(9999999999999999L).ToString("N0", _
                                            System.Globalization.CultureInfo.CurrentCulture)
        ' Bounds repeat the validator attributes and must change with them; in an en-US
        ' culture the text reads "-9,999,999,999,999,999 to 9,999,999,999,999,999".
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
        ' Height equals the two displayed values, Normal and Balanced, so both radio buttons
        ' fit.
        subcategoryEnum.Property.HeightMultiplier = subcategoryEnum.Property.Value.GetDisplayedValues.Length
        subcategoryEnum.Property.Comment = "Determines whether numbers have a normal or " & _
                                "balanced distribution of values across the selected " & _
                                "range."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        subcategoryEnum = propGrid.AppendProperty(propEnum, 2, "Round", Me, "Round", "")
        subcategoryEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        subcategoryEnum.Property.Value.Look = New PropertyCheckboxLook()
        subcategoryEnum.Property.Comment = "Determines whether numbers are rounded down to " & _
                                "highest value. Example: 289 becomes 200."
        subcategoryEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
    End Sub
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        ' A Nothing writer is returned as is, and nothing is written.
        If Not writer Is Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Subtrahend")
        Return writer
    End Function
    ''' <summary>
    ''' Always returns True, whether or not a Subtrahend element was read.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Subtrahend")
        Return True
    End Function

#End Region

End Class
