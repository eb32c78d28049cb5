' Serves as the base game: it holds the settings shared by every game and offers overridable hooks
' for data generation, grid publishing and XML options. Derived games override AcquireData to fill
' a GameDataCollection, and GetProperties to build their grid page. That page normally calls
' GetInitialCommonProperties first. WriteProperties and ReadProperties are the save and restore
' hooks for the same settings.
Imports System.Xml.XPath
Imports System.Xml

Public Class Game
    ''' <summary>
    ''' Defaults to 30 items, inside the 10 to 100 range enforced by the grid validator on
    ''' NumberOfQuestions.
    ''' </summary>
    Private _numberOfQuestions As Integer = 30
    Private _lockActive As Boolean
    Private _hasOptions As Boolean
    Private _name As String = String.Empty
    Private _optionsFileName As String = String.Empty
    Private _gameOptionsExpansion As New OptionsExpansion
    ''' <summary>
    ''' Set by derived games after generation, so callers can tell that some items could not be made
    ''' unique.
    ''' </summary>
    Private _hasDuplicates As Boolean

#Region "Public Properties"

    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValidator(GetType(VisualHint.SmartPropertyGrid.PropertyValidatorMinMax), 10, 100)> _
    Public Property NumberOfQuestions() As Integer
        Get
            Return _numberOfQuestions
        End Get
        Set(ByVal value As Integer)
            _numberOfQuestions = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), VisualHint.SmartPropertyGrid.PropertyValueDisplayedAs("", "")> _
    Public Property LockActive() As Boolean
        Get
            Return _lockActive
        End Get
        Set(ByVal value As Boolean)
            _lockActive = value
        End Set
    End Property

    ''' <summary>
    ''' False here; derived games that offer a settings page turn it on in their constructors.
    ''' </summary>
    Public Property HasOptions() As Boolean
        Get
            Return _hasOptions
        End Get
        Set(ByVal value As Boolean)
            _hasOptions = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    ''' <summary>
    ''' Empty by default; a derived game that has options sets its own name.
    ''' </summary>
    Public Property OptionsFileName() As String
        Get
            Return _optionsFileName
        End Get
        Set(ByVal value As String)
            _optionsFileName = value
        End Set
    End Property

    Public Property GameOptionsExpansion() As OptionsExpansion
        Get
            Return _gameOptionsExpansion
        End Get
        Set(ByVal value As OptionsExpansion)
            _gameOptionsExpansion = value
        End Set
    End Property

    Public Property HasDuplicates() As Boolean
        Get
            Return _hasDuplicates
        End Get
        Set(ByVal value As Boolean)
            _hasDuplicates = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' The default returns an empty collection whatever gameName is, so a game that does not
    ''' override it yields no items.
    ''' </summary>
    Public Overridable Function AcquireData(ByVal gameName As String) As GameDataCollection
        Dim doc As New GameDataCollection

        Return doc

    End Function

    ''' <summary>
    ''' The default yields an empty collection; derived games override this overload to build their
    ''' items.
    ''' </summary>
    Public Overridable Function AcquireData() As GameDataCollection
        Dim doc As New GameDataCollection

        Return doc

    End Function

#Region " Properties Publisher"

    ''' <summary>
    ''' Does nothing unless a derived game overrides it.
    ''' </summary>
    Public Overridable Sub OnEdit()

    End Sub

    ''' <summary>
    ''' Does nothing by default, so a game without options adds nothing to the grid.
    ''' </summary>
    Public Overridable Sub GetProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid)

    End Sub

    ''' <summary>
    ''' Assign initial category/properties common to all games.
    ''' </summary>
    ''' <param name="propGrid">Active SmartPropertyGrid.</param>
    ''' <param name="categoryEnum">Root category enumerator.</param>
    ''' <returns>Reference to SmartPropertyGrid.</returns>
    Public Function GetInitialCommonProperties(ByVal propGrid As VisualHint.SmartPropertyGrid.PropertyGrid, ByVal categoryEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator) As VisualHint.SmartPropertyGrid.PropertyGrid

        'property enumerator
        Dim propEnum As VisualHint.SmartPropertyGrid.PropertyEnumerator = Nothing

        'number of data items
        propEnum = propGrid.AppendProperty(categoryEnum, 4, "Number of Data Items", Me, "NumberOfQuestions", "")
        ' An up/down editor fits the integer count, whose limits come from the NumberOfQuestions
        ' validator.
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("editupdown")
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Sets the number of generated data items. Range 10 to 100."

        'lock active data item
        propEnum = propGrid.AppendProperty(categoryEnum, 2, "Active Data Item Lock", Me, "LockActive", "")
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum.Property.Value.Look = New VisualHint.SmartPropertyGrid.PropertyCheckboxLook
        propEnum.Property.Tag = Enumerations.PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Determines whether the number of active data items is locked to (matches) the number of generated data items."

        ' The grid passed in is returned, so the caller can reassign its variable and keep
        ' appending.
        Return propGrid
    End Function

#End Region

#End Region

#Region " XML Publisher "

    ''' <summary>
    ''' The default writes nothing and returns the writer unchanged; overriding games write their
    ''' own element and keep the chain going.
    ''' </summary>
    Public Overridable Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

        Return writer
    End Function

    ''' <summary>
    ''' The default reads nothing, leaving all properties at their current values.
    ''' </summary>
    Public Overridable Sub ReadProperties(ByVal iterator As XPathNodeIterator)

    End Sub

#End Region

End Class
