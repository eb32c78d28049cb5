''' -----------------------------------------------------------------------------
''' <summary>
''' Stores Basic Subtraction LimitDifferencesProperties
''' </summary>
''' -----------------------------------------------------------------------------
Public Class LimitDifferencesProperties
    Implements System.ICloneable


#Region "Private Properties"

    ''' <summary>
    ''' Limiting starts off because a Boolean field defaults to False. MinimumDifference and
    ''' MaximumDifference are still stored and shown in the grid while limiting is off.
    ''' </summary>
    Private _limit As Boolean
    ''' <summary>
    ''' The default difference bounds of 1 to 9 match the default range of
    ''' BasicSubtractionSubtrahend. The minimum and maximum are kept independently, and nothing here
    ''' orders them.
    ''' </summary>
    Private _minimumDifference As Integer = 1
    Private _maximumDifference As Integer = 9

#End Region

#Region "Clone"

    ''' <summary>
    ''' Every field is a Boolean or an Integer, so the shallow copy from MemberwiseClone is fully
    ''' independent of the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim o As LimitDifferencesProperties
        o = CType(Me.MemberwiseClone(), LimitDifferencesProperties)

        Return o

    End Function

#End Region

#Region "Public Properties"

    <System.ComponentModel.Browsable(True), _
    VisualHint.SmartPropertyGrid.PropertyValueDisplayedAsAttribute("", "")> _
    Public Property Limit() As Boolean
        Get
            Return Me._limit
        End Get
        Set(ByVal Value As Boolean)
            Me._limit = Value
        End Set
    End Property

    ''' <summary>
    ''' The validator applies only to edits made in the grid. Assignments from code bypass it.
    ''' </summary>
    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
    Public Property MinimumDifference() As Integer
        Get
            Return Me._minimumDifference
        End Get
        Set(ByVal Value As Integer)
            Me._minimumDifference = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 0, 9999)> _
    Public Property MaximumDifference() As Integer
        Get
            Return Me._maximumDifference
        End Get
        Set(ByVal Value As Integer)
            Me._maximumDifference = Value
        End Set
    End Property


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' GetProperties adds a subcategory under categoryEnum with a checkbox row followed by the
    ''' minimum and maximum rows. All three rows are bound by name to this instance, and a null grid
    ''' throws ArgumentNullException.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator, ByVal subcategoryName As String)

        If propGrid Is Nothing Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim sSubCategoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing
        Dim pEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        sSubCategoryEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        ' Unlike the two integer rows below, this row is added with 2 as its second argument. The
        ' checkbox feel and look are then set on it.
        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 2, "Apply Limits", Me, "Limit", "")
        pEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        pEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook()
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        ' This comment text describes overriding the subtrahend, but nothing in this class changes
        ' any subtrahend setting.
        pEnum.Property.Comment = "Specifies whether differences are limited based on the selected minimum and maximum. If the settings for the minuend and subtrahend do not allow for the limited differences the setting for the subtrahend will be overridden to ensure the limited differences."


        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 1, "Minimum Difference", Me, "MinimumDifference", "")
        ' The minimum and maximum rows carry the same override note as the checkbox row.
        pEnum.Property.Comment = "Limits differences to the selected minimum. If the settings for the minuend and subtrahend do not allow for the limited differences the setting for the subtrahend will be overridden to ensure the limited differences."
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

        pEnum = propGrid.AppendProperty(sSubCategoryEnum, 1, "Maximum Difference", Me, "MaximumDifference", "")
        pEnum.Property.Comment = "Limits differences to the selected maximum. If the settings for the minuend and subtrahend do not allow for the limited differences the setting for the subtrahend will be overridden to ensure the limited differences."
        pEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate

    End Sub

    ''' <summary>
    ''' The element name written here is "LimitDifferences", not the LimitDifferencesProperties name
    ''' in the marker comments. When writer is Nothing, it is returned unchanged.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        '<LimitDifferencesProperties>
        If Not writer Is Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "LimitDifferences")
            '</LimitDifferencesProperties>
        End If

        Return writer

    End Function

    ''' <summary>
    ''' ReadProperties looks for "LimitDifferences", the same name WriteProperties uses, so the two
    ''' names must change together. It always returns True.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "LimitDifferences")
        Return True
    End Function

#End Region

End Class
