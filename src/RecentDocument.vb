Imports System.Xml
Imports System.Xml.XPath
Imports System.Collections.ObjectModel


''' <summary>
''' Holds one recent-document entry. All three fields start as empty strings rather than Nothing, so
''' an entry that is never filled in still returns string values.
''' </summary>
Public Class RecentDocument
	Implements IDisposable

#Region "Private Declarations"
	Private _filePath As String = String.Empty
    Private _fileName As String = String.Empty
    Private _fileFolder As String = String.Empty
#End Region

#Region "Public Object Methods"
	'
	' Methods that are associated with a single instance of an object.
	'
    <System.ComponentModel.Browsable(True)> _
    Public Property FilePath() As String
		Get
            Return _filePath
        End Get
        Set(value As String)
            _filePath = value
        End Set
	End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(value As String)
            _fileName = value
        End Set
    End Property


    <System.ComponentModel.Browsable(True)> _
    Public Property FileFolder() As String
        Get
            Return _fileFolder
        End Get
        Set(value As String)
            _fileFolder = value
        End Set
    End Property


#End Region

#Region "Public Class Methods"
	'
	' Methods that are associated with the class definition.
	'

	''' <summary>
	''' Write the object properties to the XmlTextWriter.
	''' </summary>
	''' <param name="writer">XmlTextWriter</param>
	Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
		' Each entry gets its own RecentDocument element, and the collection reader treats every
		' child element of RecentDocuments as one entry.
		writer.WriteStartElement("RecentDocument")
		writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
		writer.WriteEndElement()
		Return writer
	End Function

	''' <summary>
	''' Retrieve the object properties.
	''' </summary>
	''' <param name="iterator">XPathNodeIterator</param>
	Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
		' With a Nothing iterator the properties stay as they were, which is empty for a new
		' object.
		If iterator IsNot Nothing Then
			Call XmlUtilities.ReadProperties(iterator, Me)
		End If
	End Sub
#End Region


#Region "IDisposable Support"
	Private disposedValue As Boolean ' To detect redundant calls

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Protected Overridable Sub Dispose(disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
			End If
		End If
		Me.disposedValue = True
	End Sub


	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
	End Sub
#End Region

End Class

''' <summary>
''' Ordered list of entries where index 0 is the most recently opened, because AddToRecentDocuments
''' inserts there.
''' </summary>
Public Class RecentDocumentCollection
    Inherits Collection(Of RecentDocument)
    Implements IDisposable


#Region "Public Class Methods"
	''' <summary>
	''' Write the object properties to the XmlTextWriter.
	''' </summary>
	''' <param name="writer">XmlTextWriter</param>
	Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
		' An empty collection writes no RecentDocuments element at all, and ReadProperties then
		' finds none and leaves the list empty.
		If writer IsNot Nothing AndAlso Me.Count > 0 Then
            writer.WriteStartElement("RecentDocuments", "http://www.zallalor.com")
            Dim loopCount As Integer
            For Each iObject As RecentDocument In Me
                ' Add each element in this collection to the XmlTextWriter.
                iObject.WriteProperties(writer)
                loopCount += 1
            Next
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' Retreive the object's properties from XPathNodeIterator object.
    ''' </summary>
    ''' <param name="iterator">XPathNodeIterator</param>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            ' Searches every descendant, not only direct children, so the element may sit at any
            ' depth. The True argument also lets the current node itself match.
            Dim docSourcesIterator As XPathNodeIterator = iterator.Current.SelectDescendants("RecentDocuments", "http://www.zallalor.com", True)
            If docSourcesIterator.Count = 0 Then Exit Sub
            ' Only the first RecentDocuments element found is read, and any later ones are
            ' ignored.
            docSourcesIterator.MoveNext()
            Dim elementsIterator As XPathNodeIterator = docSourcesIterator.Current.SelectChildren(XPathNodeType.Element)
            While elementsIterator.MoveNext()
                Dim iObject As New RecentDocument
                iObject.ReadProperties(elementsIterator)
                ' Entries are appended to whatever the collection already holds.
                Me.Items.Add(iObject)
            End While
        End If
    End Sub
#End Region

#Region "IDisposable Support"
	Private disposedValue As Boolean ' To detect redundant calls

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Protected Overridable Sub Dispose(disposing As Boolean)
		' Disposes each entry and then empties the list. Calls after the first do nothing.
		If Not Me.disposedValue Then
			If disposing Then
                For Each item As RecentDocument In Me
                    If item IsNot Nothing Then item.Dispose()
                Next
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub


    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
