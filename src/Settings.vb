' Keeps the application's user preferences (window and dialog placement, pane widths, fonts,
' folders, zoom levels and several groups of flags) and saves and loads them as one XML file in
' the application data folder. ApplicationSettings owns instances of the small holder classes
' below. Its WriteProperties opens the file, writes a root element, and passes one XmlTextWriter
' to XmlUtilities for its own values and then to each holder's WriteProperties, each under a named
' prefix. ReadProperties loads the same file, moves an XPath iterator onto that root element, and
' sends it through the same chain in the same order, so each prefix used on save has to match the
' one used on load. Field initializers supply the values that remain when the file is missing or
' cannot be parsed. MySuperTooltip presets a DotNetBar tooltip.
Option Explicit On

Imports System.Xml
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports DevComponents.DotNetBar
Imports Keyoti.RapidSpell

''' <summary>
''' Root settings object. Besides its own simple values it holds the nested holder objects that are
''' saved beside it, and it implements IDisposable so the two OptionsExpansion instances and the
''' recent-document collection it owns get released.
''' </summary>
Public Class ApplicationSettings
    Implements IDisposable

    ''' <summary>
    ''' The nested placement and dialog holders are created with their fields, so the save and load
    ''' chains can call into them right after construction without any setup step.
    ''' </summary>
    Private _appWindowLocationSize As New WindowLocationSize()
    Private _pictureEditorLocationSize As New EditorLocationSize()
    Private _helpWindowLocationSize As New EditorLocationSize()
    Private _spellCheckerLocation As New WindowLocation()
    Private _searchDialog As New SearchDialogSettings()

    ''' <summary>
    ''' Both strings start empty rather than Nothing, so code that reads them before any settings
    ''' file is loaded gets a usable string.
    ''' </summary>
    Private _appScreen As String = String.Empty
    Private _quickAccessLayout As String = String.Empty
    ''' <summary>
    ''' Default interface style name, kept until a loaded file or a caller replaces it.
    ''' </summary>
    Private _interfaceStyle As String = "Office 2010 Blue"
    Private _initialActivation As Boolean = True

    ''' <summary>
    ''' Starting widths for the side panes. A value read from the settings file replaces these, and
    ''' a missing file leaves them as they are.
    ''' </summary>
    Private _leftDesignPaneWidth As Integer = 160
    Private _rightDesignPaneWidth As Integer = 250
    Private _rightDocumentPaneWidth As Integer = 200
    Private _rightAnswerSheetPaneWidth As Integer = 200

    ''' <summary>
    ''' Default dictionary name used for spell checking until a saved name is loaded.
    ''' </summary>
    Private _spellingDictionaryName As String = "English (U.S.)"
    Private _autoSpellCheck As Boolean
    Private _saveReminder As Integer = 2

    ''' <summary>
    ''' The three fonts have no initializer. The constructor fills all of them, so they are Nothing
    ''' only until the constructor body runs.
    ''' </summary>
    Private _defaultControlFont As Font
    Private _defaultTextFont As Font
    Private _defaultDataGridFont As Font

    ''' <summary>
    ''' One expansion-state holder each for the card sheet and call sheet options. Both are released
    ''' in Dispose.
    ''' </summary>
    Private _cardSheetOptionsExpansion As New OptionsExpansion()
    Private _callSheetOptionsExpansion As New OptionsExpansion()
    Private _dataOptionsWidth As Integer = 300
    Private _cardSheetOptionsWidth As Integer = 300
    Private _callSheetOptionsWidth As Integer = 300
    Private _generatorsListWidth As Integer = 240

    ''' <summary>
    ''' Expansion flags for the activity folder tree. Note that this object is saved and loaded
    ''' under the prefix DesignItemsFolders, not under its property name.
    ''' </summary>
    Private _activityFolders As New TreeViewFolders()
    Private _bingoFolder As String = String.Empty
    Private _gamesFolder As String = String.Empty
    Private _clipartFolder As String = String.Empty
    Private _importFolder As String = String.Empty

    ''' <summary>
    ''' Default script is the 26 lowercase letters a through z, in order, held as a single string.
    ''' </summary>
    Private _langScript As String = "abcdefghijklmnopqrstuvwxyz"

    ''' <summary>
    ''' No initializer, so this stays Nothing until the Operators setter is called. Neither
    ''' WriteProperties nor ReadProperties in this class touches it.
    ''' </summary>
    Private _operators As Operators
    ''' <summary>
    ''' Created here and exposed only through a ReadOnly property, so callers change its contents
    ''' but cannot swap the instance. Dispose releases it.
    ''' </summary>
    Private _recentDocuments As New RecentDocumentCollection

    ''' <summary>
    ''' Both sheets open at a zoom value of 70 until saved values are loaded.
    ''' </summary>
    Private _zoomCardSheet As Integer = 70
    Private _zoomCallSheet As Integer = 70
    ''' <summary>
    ''' No initializer, so the delimiter setting starts at 0.
    ''' </summary>
    Private _importDelimiter As Integer
    ''' <summary>
    ''' The three save-options flags start True.
    ''' </summary>
    Private _dataViewSaveOptions As Boolean = True
    Private _cardSheetSaveOptions As Boolean = True
    Private _callSheetSaveOptions As Boolean = True
    Private _defaultImageImportSize As Integer = 150
    Private _selectedBackground As Integer = 10
    Private _selectedTheme As Integer
    Private _myInfoPops As New InfoPops()

    ''' <summary>
    ''' Fills the font fields through their properties. FontUtilities builds the control font at
    ''' size 9 and the data grid and text fonts at size 10. All other defaults come from the field
    ''' initializers, which run before this body.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DefaultControlFont = FontUtilities.GetFullStyleSansSerifControlFont(9)
        DefaultDataGridFont = FontUtilities.GetFullStyleSansSerifControlFont(10)
        DefaultTextFont = FontUtilities.GetFullStyleSansSerifFont(10)

    End Sub

    ''' <summary>
    ''' The nested-object properties return the stored instance itself, so callers that change its
    ''' members change what gets saved. The setter swaps in a new instance wholesale.
    ''' </summary>
    Public Property AppWindowLocationSize() As WindowLocationSize
        Get
            Return _appWindowLocationSize
        End Get
        Set(ByVal value As WindowLocationSize)
            _appWindowLocationSize = value
        End Set
    End Property
    Public Property PictureEditorLocationSize() As EditorLocationSize
        Get
            Return _pictureEditorLocationSize
        End Get
        Set(ByVal value As EditorLocationSize)
            _pictureEditorLocationSize = value
        End Set
    End Property
    Public Property HelpWindowLocationSize() As EditorLocationSize
        Get
            Return _helpWindowLocationSize
        End Get
        Set(ByVal value As EditorLocationSize)
            _helpWindowLocationSize = value
        End Set
    End Property
    Public Property SpellCheckerLocation() As WindowLocation
        Get
            Return _spellCheckerLocation
        End Get
        Set(ByVal value As WindowLocation)
            _spellCheckerLocation = value
        End Set
    End Property
    Public Property SearchDialog() As SearchDialogSettings
        Get
            Return _searchDialog
        End Get
        Set(ByVal value As SearchDialogSettings)
            _searchDialog = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the nested-object properties above, the simple-value properties from here on carry
    ''' Browsable(True). The nested objects are written through their own WriteProperties calls
    ''' instead.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property AppScreen() As String
        Get
            Return _appScreen
        End Get
        Set(ByVal value As String)
            _appScreen = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property QuickAccessLayout() As String
        Get
            Return _quickAccessLayout
        End Get
        Set(ByVal value As String)
            _quickAccessLayout = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property InterfaceStyle() As String
        Get
            Return _interfaceStyle
        End Get
        Set(ByVal value As String)
            _interfaceStyle = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property InitialActivation() As Boolean
        Get
            Return _initialActivation
        End Get
        Set(ByVal value As Boolean)
            _initialActivation = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property LeftDesignPaneWidth() As Integer
        Get
            Return _leftDesignPaneWidth
        End Get
        Set(ByVal value As Integer)
            _leftDesignPaneWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property RightDesignPaneWidth() As Integer
        Get
            Return _rightDesignPaneWidth
        End Get
        Set(ByVal value As Integer)
            _rightDesignPaneWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property RightDocumentPaneWidth() As Integer
        Get
            Return _rightDocumentPaneWidth
        End Get
        Set(ByVal value As Integer)
            _rightDocumentPaneWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property RightAnswerSheetPaneWidth() As Integer
        Get
            Return _rightAnswerSheetPaneWidth
        End Get
        Set(ByVal value As Integer)
            _rightAnswerSheetPaneWidth = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property SpellingDictionaryName() As String
        Get
            Return _spellingDictionaryName
        End Get
        Set(ByVal value As String)
            _spellingDictionaryName = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property AutoSpellCheck() As Boolean
        Get
            Return _autoSpellCheck
        End Get
        Set(ByVal value As Boolean)
            _autoSpellCheck = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 2 from its field initializer and is persisted like the other integer settings.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property SaveReminder() As Integer
        Get
            Return _saveReminder
        End Get
        Set(ByVal value As Integer)
            _saveReminder = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands back the stored Font reference itself. Replacing it through the setter does
    ''' not dispose the font that was there before.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property DefaultControlFont() As Font
        Get
            Return _defaultControlFont
        End Get
        Set(ByVal value As Font)
            _defaultControlFont = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property DefaultTextFont() As Font
        Get
            Return _defaultTextFont
        End Get
        Set(ByVal value As Font)
            _defaultTextFont = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property DefaultDataGridFont() As Font
        Get
            Return _defaultDataGridFont
        End Get
        Set(ByVal value As Font)
            _defaultDataGridFont = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the held instance. Dispose later releases whichever instance is held at
    ''' that time.
    ''' </summary>
    Public Property CardSheetOptionsExpansion() As OptionsExpansion
        Get
            Return _cardSheetOptionsExpansion
        End Get
        Set(ByVal value As OptionsExpansion)
            _cardSheetOptionsExpansion = value
        End Set
    End Property
    Public Property CallSheetOptionsExpansion() As OptionsExpansion
        Get
            Return _callSheetOptionsExpansion
        End Get
        Set(ByVal value As OptionsExpansion)
            _callSheetOptionsExpansion = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property DataOptionsWidth() As Integer
        Get
            Return _dataOptionsWidth
        End Get
        Set(ByVal value As Integer)
            _dataOptionsWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property CardSheetOptionsWidth() As Integer
        Get
            Return _cardSheetOptionsWidth
        End Get
        Set(ByVal value As Integer)
            _cardSheetOptionsWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property CallSheetOptionsWidth() As Integer
        Get
            Return _callSheetOptionsWidth
        End Get
        Set(ByVal value As Integer)
            _callSheetOptionsWidth = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property GeneratorsListWidth() As Integer
        Get
            Return _generatorsListWidth
        End Get
        Set(ByVal value As Integer)
            _generatorsListWidth = value
        End Set
    End Property
    ''' <summary>
    ''' This holder is written and read under the prefix DesignItemsFolders. Renaming the prefix on
    ''' only one side would stop the flags from loading.
    ''' </summary>
    Public Property ActivityFolders() As TreeViewFolders
        Get
            Return _activityFolders
        End Get
        Set(ByVal value As TreeViewFolders)
            _activityFolders = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property BingoFolder() As String
        Get
            Return _bingoFolder
        End Get
        Set(ByVal value As String)
            _bingoFolder = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property GamesFolder() As String
        Get
            Return _gamesFolder
        End Get
        Set(ByVal value As String)
            _gamesFolder = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property ClipartFolder() As String
        Get
            Return _clipartFolder
        End Get
        Set(ByVal value As String)
            _clipartFolder = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property ImportFolder() As String
        Get
            Return _importFolder
        End Get
        Set(ByVal value As String)
            _importFolder = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property LangScript() As String
        Get
            Return _langScript
        End Get
        Set(ByVal value As String)
            _langScript = value
        End Set
    End Property
    ''' <summary>
    ''' Carries no Browsable attribute and has no save or load call in this class, so its value
    ''' lives only for the current session.
    ''' </summary>
    Public Property Operators() As Operators
        Get
            Return _operators
        End Get
        Set(ByVal value As Operators)
            _operators = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only, so the collection is fixed for the lifetime of this settings object.
    ''' WriteProperties and ReadProperties call its own methods, which take no prefix.
    ''' </summary>
    Public ReadOnly Property RecentDocuments() As RecentDocumentCollection
        Get
            Return _recentDocuments
        End Get
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property ZoomCardSheet() As Integer
        Get
            Return _zoomCardSheet
        End Get
        Set(ByVal value As Integer)
            _zoomCardSheet = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property ZoomCallSheet() As Integer
        Get
            Return _zoomCallSheet
        End Get
        Set(ByVal value As Integer)
            _zoomCallSheet = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property ImportDelimiter() As Integer
        Get
            Return _importDelimiter
        End Get
        Set(ByVal value As Integer)
            _importDelimiter = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property DataViewSaveOptions() As Boolean
        Get
            Return _dataViewSaveOptions
        End Get
        Set(ByVal value As Boolean)
            _dataViewSaveOptions = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property CardSheetSaveOptions() As Boolean
        Get
            Return _cardSheetSaveOptions
        End Get
        Set(ByVal value As Boolean)
            _cardSheetSaveOptions = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property CallSheetSaveOptions() As Boolean
        Get
            Return _callSheetSaveOptions
        End Get
        Set(ByVal value As Boolean)
            _callSheetSaveOptions = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property DefaultImageImportSize() As Integer
        Get
            Return _defaultImageImportSize
        End Get
        Set(ByVal value As Integer)
            _defaultImageImportSize = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property SelectedBackground() As Integer
        Get
            Return _selectedBackground
        End Get
        Set(ByVal value As Integer)
            _selectedBackground = value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property SelectedTheme() As Integer
        Get
            Return _selectedTheme
        End Get
        Set(ByVal value As Integer)
            _selectedTheme = value
        End Set
    End Property

    ''' <summary>
    ''' The InfoPops holder picks its own prefix when saved, so unlike the placement holders it is
    ''' written and read without a prefix argument.
    ''' </summary>
    Public Property MyInfoPops() As InfoPops
        Get
            Return _myInfoPops
        End Get
        Set(ByVal value As InfoPops)
            _myInfoPops = value
        End Set
    End Property

    ''' <summary>
    ''' Saves every setting to appsettings.xml under the application data path. It exits without
    ''' writing if no stream can be opened or no writer can be built over it. The order of the
    ''' holder writes below matches the order of the reads in ReadProperties.
    ''' </summary>
    Public Sub WriteProperties()
        Dim strPath As String
        Dim fs As IO.FileStream

        ' The file name is appended to whatever the helper returns. For example, a data path of
        ' C:\Data gives C:\Data\appsettings.xml.
        strPath = FileUtilities.AcquireApplicationDataPath & "\appsettings.xml"
        If strPath = String.Empty Then
            Exit Sub
        End If

        ' The helper signals failure by returning Nothing, which the next check turns into an
        ' early exit with nothing written.
        fs = FileUtilities.OpenFileStreamWrite(strPath, String.Empty)
        If fs Is Nothing = True Then
            Exit Sub
        End If

        ' Declared outside the Try so it stays in scope for the writing steps that follow the
        ' constructor call.
        Dim writer As XmlTextWriter = Nothing

        ' The XmlTextWriter constructor throws ArgumentNullException for a missing stream and
        ' ArgumentException for an unusable one. Each case closes the stream and gives up.
        Try
            ' Unicode here is UTF-16, so the file is written in that encoding rather than UTF-8.
            writer = New XmlTextWriter(fs, System.Text.Encoding.Unicode)

        Catch exc As ArgumentNullException
            fs.Close()
            Exit Sub
        Catch exc As ArgumentException
            fs.Close()
            Exit Sub
        End Try

        ' Indentation of 4 spaces per level keeps the file readable. It has no effect on how it
        ' loads.
        writer.Formatting = Formatting.Indented
        writer.Indentation = 4
        ' Emits the XML declaration before anything else. It has to come first, because later
        ' calls add content after it.
        writer.WriteStartDocument()
        ' Three comment nodes are written ahead of the root element. The loader navigates by
        ' element name, so these comments do not affect reading.
        writer.WriteComment("Company Website: http://www.zallalor.com")
        writer.WriteComment("Company E-mail: support@zallalor.com")
        writer.WriteComment("Modifying this generated file will probably render it invalid.")

        'Write the application node.
        writer.WriteStartElement("ApplicationSettings", "http://www.zallalor.com")

        'Write the application info.
        writer = XmlUtilities.WriteApplicationInfo(writer)

        'Write the settings properties.
        writer = XmlUtilities.WriteProperties(writer, Me, "Settings")

        'Write the class properties.
        writer = AppWindowLocationSize.WriteProperties(writer, "AppWindowLocationSize")
        ' Each holder returns the writer it received, or whatever XmlUtilities returns for it.
        ' Reassigning writer after every call keeps the chain on that returned instance.
        writer = PictureEditorLocationSize.WriteProperties(writer, "PictureEditorLocationSize")
        writer = HelpWindowLocationSize.WriteProperties(writer, "HelpWindowLocationSize")
        writer = SearchDialog.WriteProperties(writer, "SearchDialog")

        ' The two OptionsExpansion holders use prefixes that match their property names, and
        ' ReadProperties uses the same two strings.
        writer = CardSheetOptionsExpansion.WriteProperties(writer, "CardSheetOptionsExpansion")
        writer = CallSheetOptionsExpansion.WriteProperties(writer, "CallSheetOptionsExpansion")

        ' Uses the prefix DesignItemsFolders, the same string that ReadProperties passes when it
        ' reads ActivityFolders.
        writer = ActivityFolders.WriteProperties(writer, "DesignItemsFolders")

        ' InfoPops and the recent documents supply their own prefixes internally, so these two
        ' calls pass only the writer.
        writer = MyInfoPops.WriteProperties(writer)

        writer = RecentDocuments.WriteProperties(writer)

        ' Closes the ApplicationSettings root element that was opened before the holder writes.
        writer.WriteEndElement()

        ' WriteEndDocument closes any element still open and ends the document.
        writer.WriteEndDocument()
        ' Flushing before Close pushes any buffered output into the file stream before the stream
        ' is closed.
        writer.Flush()
        writer.Close()
        fs.Close()


    End Sub
    ''' <summary>
    ''' Loads appsettings.xml, if present, into this object and its holders. When the path is empty,
    ''' the file does not exist, the stream cannot be opened or the XML is malformed, it returns
    ''' early and the current values, the initializer defaults on a fresh object, stay in place.
    ''' </summary>
    Public Sub ReadProperties()
        Dim strPath As String

        strPath = FileUtilities.AcquireApplicationDataPath & "\appsettings.xml"
        If strPath = String.Empty Then
            Exit Sub
        End If

        ' A first run has no settings file. Leaving here keeps every default untouched.
        If IO.File.Exists(strPath) = False Then
            Exit Sub
        End If

        Dim fs As IO.FileStream
        fs = FileUtilities.OpenFileStreamReadOnly(strPath, True)
        If fs Is Nothing = True Then
            Exit Sub
        End If

        ' Must equal the namespace URI that WriteProperties passes to WriteStartElement. If they
        ' differ, SelectChildren finds no root element and nothing is read.
        Const strNameSpace As String = "http://www.zallalor.com"

        Dim doc As New XmlDocument()
        ' Clearing the resolver stops XmlDocument from fetching external DTDs or entities while
        ' loading the file.
        doc.XmlResolver = Nothing
        Try
            ' The whole file is parsed before any property is assigned, so a parse failure leaves
            ' every setting unchanged.
            doc.Load(fs)

        Catch exc As XmlException
            ' Catches only XmlException. Other exceptions raised during the load propagate to the
            ' caller.
            fs.Close()
            Exit Sub

        End Try

        Dim navigator As XPathNavigator
        ' Navigation starts at the document node, whose element children include the
        ' ApplicationSettings root.
        navigator = doc.CreateNavigator()
        If navigator Is Nothing = True Then
            Exit Sub
        End If
        Dim iterator As XPathNodeIterator
        ' Selects the root element by both local name and namespace. A root written without the
        ' namespace would not match.
        iterator = navigator.SelectChildren("ApplicationSettings", strNameSpace)
        ' The iterator starts before its first match. MoveNext moves it onto the root element, so
        ' Current refers to the root when each holder reads from it.
        iterator.MoveNext()

        ' Reads this object's own values under the prefix Settings, the same prefix
        ' WriteProperties uses.
        XmlUtilities.ReadProperties(iterator, Me, "Settings")

        ' The holders are read in the same order and with the same prefixes they were written
        ' with, all from the one root-positioned iterator.
        AppWindowLocationSize.ReadProperties(iterator, "AppWindowLocationSize")
        PictureEditorLocationSize.ReadProperties(iterator, "PictureEditorLocationSize")
        HelpWindowLocationSize.ReadProperties(iterator, "HelpWindowLocationSize")
        SearchDialog.ReadProperties(iterator, "SearchDialog")

        CardSheetOptionsExpansion.ReadProperties(iterator, "CardSheetOptionsExpansion")
        CallSheetOptionsExpansion.ReadProperties(iterator, "CallSheetOptionsExpansion")

        ' The prefix here must stay DesignItemsFolders to match the write side.
        ActivityFolders.ReadProperties(iterator, "DesignItemsFolders")

        MyInfoPops.ReadProperties(iterator)

        RecentDocuments.ReadProperties(iterator)

        ' The stream is closed only after every holder has finished reading from the loaded
        ' document.
        fs.Close()

    End Sub

#Region " IDisposable Support "
    ''' <summary>
    ''' Set after the first Dispose so that later calls skip releasing the owned objects a second
    ''' time.
    ''' </summary>
    Private disposedValue As Boolean    ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Releases the owned disposables once. When disposing is False, the owned objects are left
        ' alone and only the flag is set.
        If Not Me.disposedValue Then
            If disposing Then
                ' Each owned object is checked for Nothing first, because the public setters can
                ' replace the expansion holders with Nothing.
                If Not _cardSheetOptionsExpansion Is Nothing Then
                    _cardSheetOptionsExpansion.Dispose()
                End If
                If Not _callSheetOptionsExpansion Is Nothing Then
                    _callSheetOptionsExpansion.Dispose()
                End If
                If Not _recentDocuments Is Nothing Then
                    _recentDocuments.Dispose()
                End If
            End If

        End If
        ' Set outside both If blocks, so even a call with disposing False marks the object as
        ' disposed.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the managed cleanup path with disposing True.
        Dispose(True)
        ' Tells the garbage collector to skip finalization for this object, since cleanup has
        ' already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class

''' <summary>
''' Size, position, state and splitter distance of the main window. It defaults to a 780 by 580
''' window at left 100, top 100, with the splitter at 450.
''' </summary>
Public Class WindowLocationSize
    Private _width As Integer = 780
    Private _height As Integer = 580
    Private _left As Integer = 100
    Private _top As Integer = 100
    ''' <summary>
    ''' Held as a plain Integer rather than an enum, and starts at 2.
    ''' </summary>
    Private _windowState As Integer = 2
    Private _splitterDistance As Integer = 450

    <System.ComponentModel.Browsable(True)> _
    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Value As Integer)
            _width = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal Value As Integer)
            _height = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property WindowState() As Integer
        Get
            Return _windowState
        End Get
        Set(ByVal Value As Integer)
            _windowState = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property SplitterDistance() As Integer
        Get
            Return _splitterDistance
        End Get
        Set(ByVal Value As Integer)
            _splitterDistance = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the writer unchanged when given Nothing. Otherwise it writes this object's
    ''' properties under the caller's prefix and returns whatever XmlUtilities gives back.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Does nothing when the iterator is Nothing. Otherwise it reads values found under the given
    ''' prefix into this instance's properties.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class
''' <summary>
''' Same shape as WindowLocationSize but with smaller defaults: 750 by 500, with the splitter at
''' 250. ApplicationSettings uses one instance for the picture editor and one for the help window.
''' </summary>
Public Class EditorLocationSize
    Private _width As Integer = 750
    Private _height As Integer = 500
    Private _left As Integer = 100
    Private _top As Integer = 100
    Private _windowState As Integer = 2
    Private _splitterDistance As Integer = 250

    <System.ComponentModel.Browsable(True)> _
    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Value As Integer)
            _width = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal Value As Integer)
            _height = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property WindowState() As Integer
        Get
            Return _windowState
        End Get
        Set(ByVal Value As Integer)
            _windowState = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property SplitterDistance() As Integer
        Get
            Return _splitterDistance
        End Get
        Set(ByVal Value As Integer)
            _splitterDistance = Value
        End Set
    End Property

    ''' <summary>
    ''' Same guard-and-delegate pattern as the other holders. A Nothing writer passes straight
    ''' through.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' The prefix must match the one used when writing, or no values for this editor are picked up.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class
''' <summary>
''' Position only, with no size. It defaults to left 100, top 100, and ApplicationSettings holds one
''' instance for the spell checker location.
''' </summary>
Public Class WindowLocation
    Private _left As Integer = 100
    Private _top As Integer = 100

    <System.ComponentModel.Browsable(True)> _
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property

    ''' <summary>
    ''' Delegates to XmlUtilities under the caller's prefix when a writer is supplied, and otherwise
    ''' returns Nothing back.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Reads left and top under the caller's prefix. A Nothing iterator is ignored.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class
''' <summary>
''' Search dialog placement and options. It starts at left 100, top 100, with both match flags False
''' and a lookup index of 3.
''' </summary>
Public Class SearchDialogSettings
    Private _left As Integer = 100
    Private _top As Integer = 100
    Private _matchCase As Boolean
    Private _matchWord As Boolean
    Private _lookWhereIndex As Integer = 3

    <System.ComponentModel.Browsable(True)> _
    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MatchCase() As Boolean
        Get
            Return _matchCase
        End Get
        Set(ByVal Value As Boolean)
            _matchCase = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MatchWord() As Boolean
        Get
            Return _matchWord
        End Get
        Set(ByVal Value As Boolean)
            _matchWord = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property LookWhereIndex() As Integer
        Get
            Return _lookWhereIndex
        End Get
        Set(ByVal Value As Integer)
            _lookWhereIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by ApplicationSettings under the prefix SearchDialog.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Read back under the same SearchDialog prefix.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class
''' <summary>
''' Fifteen expansion flags, seven for level 1 and eight for level 2, and every one starts True.
''' Adding a flag means adding both a field and a property.
''' </summary>
Public Class TreeViewFolders
    Private _level1Node1Expanded As Boolean = True
    Private _level1Node2Expanded As Boolean = True
    Private _level1Node3Expanded As Boolean = True
    Private _level1Node4Expanded As Boolean = True
    Private _level1Node5Expanded As Boolean = True
    Private _level1Node6Expanded As Boolean = True
    Private _level1Node7Expanded As Boolean = True
    Private _level2Node1Expanded As Boolean = True
    Private _level2Node2Expanded As Boolean = True
    Private _level2Node3Expanded As Boolean = True
    Private _level2Node4Expanded As Boolean = True
    Private _level2Node5Expanded As Boolean = True
    Private _level2Node6Expanded As Boolean = True
    Private _level2Node7Expanded As Boolean = True
    Private _level2Node8Expanded As Boolean = True

    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node1Expanded() As Boolean
        Get
            Return _level1Node1Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node1Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node2Expanded() As Boolean
        Get
            Return _level1Node2Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node2Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node3Expanded() As Boolean
        Get
            Return _level1Node3Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node3Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node4Expanded() As Boolean
        Get
            Return _level1Node4Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node4Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node5Expanded() As Boolean
        Get
            Return _level1Node5Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node5Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node6Expanded() As Boolean
        Get
            Return _level1Node6Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node6Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level1Node7Expanded() As Boolean
        Get
            Return _level1Node7Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level1Node7Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node1Expanded() As Boolean
        Get
            Return _level2Node1Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node1Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node2Expanded() As Boolean
        Get
            Return _level2Node2Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node2Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node3Expanded() As Boolean
        Get
            Return _level2Node3Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node3Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node4Expanded() As Boolean
        Get
            Return _level2Node4Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node4Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node5Expanded() As Boolean
        Get
            Return _level2Node5Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node5Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node6Expanded() As Boolean
        Get
            Return _level2Node6Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node6Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node7Expanded() As Boolean
        Get
            Return _level2Node7Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node7Expanded = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Level2Node8Expanded() As Boolean
        Get
            Return _level2Node8Expanded
        End Get
        Set(ByVal Value As Boolean)
            _level2Node8Expanded = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by ApplicationSettings under the prefix DesignItemsFolders.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Read back under the same DesignItemsFolders prefix.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class

''' <summary>
''' Pairs a font with a color. The font starts as Nothing and the color as black.
''' </summary>
Public Class DefaultFont
    Private _font As Font
    Private _color As Color = Color.Black

    <System.ComponentModel.Browsable(True)> _
    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal Value As Font)
            _font = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal Value As Color)
            _color = Value
        End Set
    End Property

    ''' <summary>
    ''' Same guard-and-delegate save as the other holders, under the caller's prefix.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal prefix As String) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Reads the font and color under the caller's prefix, and skips the read when the iterator is
    ''' Nothing.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal prefix As String)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, prefix)
        End If

    End Sub
End Class
''' <summary>
''' Four operator strings, each starting empty. The class has no save or load methods of its own.
''' </summary>
Public Class Operators
    Private _strAddition As String = String.Empty
    Private _strSubtraction As String = String.Empty
    Private _strMultiplication As String = String.Empty
    Private _strDivision As String = String.Empty

    Public Property Addition() As String
        Get
            Return _strAddition
        End Get
        Set(ByVal Value As String)
            _strAddition = Value
        End Set
    End Property
    Public Property Subtraction() As String
        Get
            Return _strSubtraction
        End Get
        Set(ByVal Value As String)
            _strSubtraction = Value
        End Set
    End Property
    Public Property Multiplication() As String
        Get
            Return _strMultiplication
        End Get
        Set(ByVal Value As String)
            _strMultiplication = Value
        End Set
    End Property
    Public Property Division() As String
        Get
            Return _strDivision
        End Get
        Set(ByVal Value As String)
            _strDivision = Value
        End Set
    End Property
End Class
''' <summary>
''' Holds whether the evaluation info pop is hidden. It starts False.
''' </summary>
Public Class InfoPops
    Private _hideEvaluation As Boolean

    ''' <summary>
    ''' Sets the flag back to False through the property, returning the holder to its starting
    ''' value.
    ''' </summary>
    Public Sub ResetInfoPops()
        HideEvaluation = False
    End Sub

    <System.ComponentModel.Browsable(True)> _
    Public Property HideEvaluation() As Boolean
        Get
            Return _hideEvaluation
        End Get
        Set(ByVal Value As Boolean)
            _hideEvaluation = Value
        End Set
    End Property

    ''' <summary>
    ''' The prefix is fixed as InfoPops, so the caller supplies only the writer. ReadProperties uses
    ''' the same string.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "InfoPops")
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Reads under the InfoPops prefix that WriteProperties uses, and does nothing for a Nothing
    ''' iterator.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator Is Nothing = False Then
            XmlUtilities.ReadProperties(iterator, Me, "InfoPops")
        End If
    End Sub
End Class
''' <summary>
''' Page setup values. HasValues starts False, paper is 850 by 1100, all four margins are 50, paper
''' name and source are empty, and the duplex and landscape flags start False.
''' </summary>
Public Class MyPageSettings
    Private _hasValues As Boolean
    Private _paperName As String = String.Empty
    Private _paperWidth As Integer = 850
    Private _paperHeight As Integer = 1100
    Private _paperSource As String = String.Empty
    Private _isDuplex As Boolean
    Private _landscape As Boolean
    Private _marginLeft As Integer = 50
    Private _marginTop As Integer = 50
    Private _marginBottom As Integer = 50
    Private _marginRight As Integer = 50

    <System.ComponentModel.Browsable(True)> _
    Public Property HasValues() As Boolean
        Get
            Return _hasValues
        End Get
        Set(ByVal Value As Boolean)
            _hasValues = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property PaperName() As String
        Get
            Return _paperName
        End Get
        Set(ByVal Value As String)
            _paperName = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property PaperWidth() As Integer
        Get
            Return _paperWidth
        End Get
        Set(ByVal Value As Integer)
            _paperWidth = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property PaperHeight() As Integer
        Get
            Return _paperHeight
        End Get
        Set(ByVal Value As Integer)
            _paperHeight = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property PaperSource() As String
        Get
            Return _paperSource
        End Get
        Set(ByVal Value As String)
            _paperSource = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property IsDuplex() As Boolean
        Get
            Return _isDuplex
        End Get
        Set(ByVal Value As Boolean)
            _isDuplex = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property Landscape() As Boolean
        Get
            Return _landscape
        End Get
        Set(ByVal Value As Boolean)
            _landscape = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MarginLeft() As Integer
        Get
            Return _marginLeft
        End Get
        Set(ByVal Value As Integer)
            _marginLeft = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MarginTop() As Integer
        Get
            Return _marginTop
        End Get
        Set(ByVal Value As Integer)
            _marginTop = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MarginBottom() As Integer
        Get
            Return _marginBottom
        End Get
        Set(ByVal Value As Integer)
            _marginBottom = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property MarginRight() As Integer
        Get
            Return _marginRight
        End Get
        Set(ByVal Value As Integer)
            _marginRight = Value
        End Set
    End Property

    ''' <summary>
    ''' Saves under the fixed prefix PageSettings and returns the writer as the other holders do.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing = False Then
            writer = XmlUtilities.WriteProperties(writer, Me, "PageSettings")
        End If

        Return writer
    End Function
    ''' <summary>
    ''' Reads under the fixed prefix PageSettings. The result is True on every path through this
    ''' method.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "PageSettings")

        Return True
    End Function

End Class

''' <summary>
''' A DotNetBar SuperTooltip whose constructor presets the default tooltip look and behavior, so
''' forms that use it get the same settings.
''' </summary>
Public Class MySuperTooltip
    Inherits DevComponents.DotNetBar.SuperTooltip

    Public Sub New()
        ' The color is set by casting an integer to eTooltipColor.
        Me.DefaultTooltipSettings.Color = CType(18, eTooltipColor)
        ' The footer text contains a markup anchor whose href value is Header, followed by a help
        ' prompt.
        Me.DefaultTooltipSettings.FooterText = "<a href=""Header"">Click here </a>for more help."
        ' The footer image comes from the project's resources.
        Me.DefaultTooltipSettings.FooterImage = My.Resources.Help_3
        ' Both positioning flags are turned off, and the hide delay is set to 500.
        Me.PositionBelowControl = False
        Me.CheckTooltipPosition = False
        Me.DelayTooltipHideDuration = 500
    End Sub

    Private Sub InitializeComponent()
        Me.MinimumTooltipSize = New System.Drawing.Size(250, 55)
    End Sub

End Class
