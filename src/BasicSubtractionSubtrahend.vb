''' -----------------------------------------------------------------------------
''' <summary>
''' Stores Basic Subtraction Subtrahend Properties
''' </summary>
''' -----------------------------------------------------------------------------
Public Class BasicSubtractionSubtrahend
    Implements System.ICloneable


    ''' <summary>
    ''' New instances start with a range of 1 to 9. RangeLow and RangeHigh are stored independently
    ''' of each other.
    ''' </summary>
    Private _rangeHigh As Integer = 9
    Private _rangeLow As Integer = 1
    ''' <summary>
    ''' New instances start with the Normal distribution. This field and the two range fields are
    ''' all value types.
    ''' </summary>
    Private _distribution As Enumerations.DistributionEnumeration = Enumerations.DistributionEnumeration.Normal

#Region "Clone"

    ''' <summary>
    ''' Clone relies on MemberwiseClone. Because every field is an Integer or an enum, the copy
    ''' shares no state with the original, and changing one does not affect the other.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim o As BasicSubtractionSubtrahend
        o = CType(Me.MemberwiseClone(), BasicSubtractionSubtrahend)

        Return o

    End Function

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The grid validator keeps edits between 0 and 9999. The setter itself accepts any Integer
    ''' assigned from code.
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
    VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
    Public Property RangeHigh() As Integer
        Get
            Return Me._rangeHigh
        End Get
        Set(ByVal Value As Integer)
            Me._rangeHigh = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
    Public Property RangeLow() As Integer
        Get
            Return Me._rangeLow
        End Get
        Set(ByVal Value As Integer)
            Me._rangeLow = Value
        End Set
    End Property

    ''' <summary>
    ''' In the grid, the enum's values are shown as the labels "Normal" and "Balanced".
    ''' </summary>
    <System.ComponentModel.Browsable(True), _
    VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("Normal", "Balanced")> _
    Public Property Distribution() As Enumerations.DistributionEnumeration
        Get
            Return Me._distribution
        End Get
        Set(ByVal Value As Enumerations.DistributionEnumeration)
            Me._distribution = Value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' GetProperties adds a subcategory under categoryEnum with three rows: Range High, Range Low
    ''' and Distribution. Each row is bound by property name to this instance, so edits in the grid
    ''' go straight to these properties. A null grid throws ArgumentNullException.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)

        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim sSubCategoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim pEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        sSubCategoryEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)
        ' The hint text uses the same 0 and 9999 bounds as the validator attributes, so the two
        ' must be changed together. It is formatted with group separators in the current culture,
        ' for example "0 to 9,999" under en-US.
        Dim sRange As String = (0).ToString("N0", System.Globalization.CultureInfo.CurrentCulture) + " to " + (9999).ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        'RangeHigh
        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 1, "Range High", Me, "RangeHigh", "")
        pEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & sRange
        ' Each row added here is tagged with PropertyTagEnumeration.Generate.
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'RangeLow
        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 1, "Range Low", Me, "RangeLow", "")
        pEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & sRange
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        'Distribution
        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 3, "Distribution", Me, "Distribution", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyRadioButtonLook()
        ' The row is made as tall as the number of displayed values so that every radio button is
        ' visible. With the two labels above, the row is two lines high.
        pEnum.Property.HeightMultiplier = pEnum.Property.Value.GetDisplayedValues().Length
        pEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

    End Sub

    ''' <summary>
    ''' WriteProperties writes this object under an element named "Subtrahend". When writer is
    ''' Nothing it writes nothing and returns Nothing.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        '<Subtrahend>
        If Not writer Is Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Subtrahend")
            '</Subtrahend>
        End If

        Return writer

    End Function

    ''' <summary>
    ''' ReadProperties looks for the same "Subtrahend" name that WriteProperties uses. It returns
    ''' True every time, whatever XmlUtilities.ReadProperties does.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Subtrahend")
        Return True
    End Function

#End Region

End Class
