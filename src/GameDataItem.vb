' Holds one game entry (answer, answer picture, clue, tag, picture, chosen column and active flag)
' and a list of such entries, with XML save and load built on XmlUtilities. Writing nests
' elements: a GameDataCollection element holds the list's own Properties, then one GameData
' element with a DataItem element per entry in list order. Reading walks the same layout back, so
' the two must change together. Clone gives a shallow copy of one entry.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath

Public Class GameDataItem
    Implements ICloneable

    Private _index As Integer
    Private _answer As String = String.Empty
    Private _answerPic As Image
    Private _clue As String = String.Empty
    Private _tag As String = String.Empty
    Private _picture As Image
    ''' <summary>
    ''' This is the default column choice; ReadProperties restores it when the loaded value is
    ''' blank.
    ''' </summary>
    Private _selectedColumn As String = "Any"
    Private _active As Boolean

    <Browsable(True)> _
    Property Index() As Integer
        Get
            Return Me._index
        End Get
        Set(ByVal Value As Integer)
            Me._index = Value
        End Set
    End Property

    <Browsable(True)> _
    Property Answer() As String
        Get
            Return Me._answer
        End Get
        Set(ByVal Value As String)
            Me._answer = Value
        End Set
    End Property

    <Browsable(True)> _
    Property AnswerPic() As Image
        Get
            Return Me._answerPic
        End Get
        Set(ByVal Value As Image)
            Me._answerPic = Value
        End Set
    End Property

    <Browsable(True)> _
    Property Clue() As String
        Get
            Return Me._clue
        End Get
        Set(ByVal Value As String)
            Me._clue = Value
        End Set
    End Property

    <Browsable(True)> _
    Property Tag() As String
        Get
            Return Me._tag
        End Get
        Set(ByVal Value As String)
            Me._tag = Value
        End Set
    End Property

    <Browsable(True)> _
    Property Picture() As Image
        Get
            Return Me._picture
        End Get
        Set(ByVal Value As Image)
            Me._picture = Value
        End Set
    End Property

    <Browsable(True)> _
    Property SelectedColumn() As String
        Get
            Return Me._selectedColumn
        End Get
        Set(ByVal Value As String)
            Me._selectedColumn = Value
        End Set
    End Property

    <Browsable(True)> _
    Property Active() As Boolean
        Get
            Return Me._active
        End Get
        Set(ByVal Value As Boolean)

            Me._active = Value
        End Set
    End Property

    ''' <summary>
    ''' Appends one DataItem element wrapping a Properties block and returns the same writer for
    ''' chaining. When the writer is Nothing, nothing is written and Nothing comes back.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

        If writer IsNot Nothing Then
            writer.WriteStartElement("DataItem", "http://www.zallalor.com")

            writer = XmlUtilities.WriteProperties(writer, Me, "Properties")

            writer.WriteEndElement()
        End If

        Return writer

    End Function

    Public Sub ReadProperties(ByVal navigator As XPath.XPathNavigator)

        If navigator IsNot Nothing Then

            Dim iterator As XPathNodeIterator
            Dim objNav As XPathNavigator

            ' matchSelf is True so that a navigator already positioned on a DataItem element reads
            ' that element, which is how GameDataCollection passes it. Otherwise the first
            ' DataItem below the navigator is used.
            iterator = navigator.SelectDescendants("DataItem", "http://www.zallalor.com", True)
            iterator.MoveNext()
            objNav = iterator.Current

            XmlUtilities.ReadProperties(objNav, Me, "Properties")

            ' A value made only of spaces counts as empty too, so "  " becomes "Any".
            If Me.SelectedColumn.Trim = String.Empty Then Me.SelectedColumn = "Any"

        End If

    End Sub

    ''' <summary>
    ''' MemberwiseClone copies fields one by one, so the copy shares the same Image objects for
    ''' Picture and AnswerPic. Strings can't be changed in place, so new text on the copy leaves the
    ''' original's text alone.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Dim objItem As GameDataItem

        objItem = DirectCast(Me.MemberwiseClone(), GameDataItem)

        Return objItem

    End Function
End Class

Public Class GameDataCollection
    Inherits ObjectModel.Collection(Of GameDataItem)
    Implements IDisposable

    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

        If writer IsNot Nothing Then
            writer.WriteStartElement("GameDataCollection", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, "Properties")

            ' Entries go in a GameData wrapper after the collection's own Properties block.
            ' ReadProperties finds that wrapper by name, so renaming it here stops saved files
            ' from loading.
            writer.WriteStartElement("GameData", "http://www.zallalor.com")
            Dim intItem As Integer
            For Each item As GameDataItem In Me
                item.WriteProperties(writer)
                intItem += 1
            Next
            writer.WriteEndElement()

            writer.WriteEndElement()
        End If

        Return writer

    End Function

    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        Dim item As GameDataItem

        Dim objNav As XPathNavigator
        Dim searchIterator As XPathNodeIterator
        Dim documentIterator As XPathNodeIterator

        ' matchSelf is False, so the node under the iterator is never itself taken as the
        ' GameDataCollection element; the first matching descendant is used.
        searchIterator = iterator.Current.SelectDescendants("GameDataCollection", "http://www.zallalor.com", False)
        searchIterator.MoveNext()
        objNav = searchIterator.Current

        XmlUtilities.ReadProperties(objNav, Me, "Properties")

        documentIterator = objNav.SelectChildren("GameData", "http://www.zallalor.com")
        documentIterator.MoveNext()

        Dim innerIterator As XPathNodeIterator

        ' Every element child becomes an entry whatever its name. Items are appended to what the
        ' list already holds rather than replacing it.
        innerIterator = documentIterator.Current.SelectChildren(XPathNodeType.Element)
        Do While innerIterator.MoveNext
            objNav = innerIterator.Current
            item = New GameDataItem
            item.ReadProperties(objNav)
            Me.Add(item)
        Loop

    End Sub

#Region " IDisposable Support "
    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only empties the list; the items have no disposal of their own.
                Me.Clear()

            End If

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
