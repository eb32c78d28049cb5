''' <summary>
''' Root of the saved expansion tree, with one item for each top-level grid row. It is written as
''' one element named by the prefix, with nested item elements inside.
''' </summary>
Public Class OptionsExpansion
    Implements IDisposable

#Region " Declarations "

    Private _children As ChildrenCollection = New ChildrenCollection

#End Region

#Region " Properties "

    Public ReadOnly Property Children() As ChildrenCollection
        Get
            Return Me._children
        End Get
    End Property

#End Region

#Region " Functions "

    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter, ByVal prefix As String) As System.Xml.XmlTextWriter

        ' Unlike the page settings, this method has no Nothing check, so a writer must be
        ' supplied.
        writer.WriteStartElement(prefix, "http://www.zallalor.com")

        For Each item As OptionsExpansionItem In Me.Children
            writer = item.WriteOptionsExpansion(writer)
        Next

        writer.WriteEndElement()

        Return writer
    End Function

#Region " Reading "

    ''' <summary>
    ''' Items are appended without clearing Children first, so reading into a filled object adds to
    ''' its contents. When the prefixed element is missing, nothing changes.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal prefix As String)

        'Declarations
        Dim item As OptionsExpansionItem

        'Create an iterator for this group of properties
        Dim groupIterator As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(prefix, "http://www.zallalor.com")

        'Return if there are no nodes
        If groupIterator.Count = 0 Then
            Return
        End If
        groupIterator.MoveNext()

        'Create a second iterator to select the children of the options expansion
        Dim optionsExpansionIterator As System.Xml.XPath.XPathNodeIterator = groupIterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)

        'Loop through each field element
        If optionsExpansionIterator.Count > 0 Then
            ' Each child element becomes one item, and every item reads its own subtree
            ' recursively.
            Do While optionsExpansionIterator.MoveNext()

                'Create a new object
                item = New OptionsExpansionItem

                'Read the xml for this object
                item.ReadFromXml(optionsExpansionIterator)

                'Add it to the collection
                Me.Children.Add(item)

            Loop
        End If

    End Sub

#End Region

#Region " Cloning "

    ''' <summary>
    ''' MemberwiseClone shares the same Children collection. Changing or disposing either copy
    ''' affects both.
    ''' </summary>
    Public Function Clone() As Object
        Dim objOptionsExpansion As OptionsExpansion
        objOptionsExpansion = CType(Me.MemberwiseClone(), OptionsExpansion)
        Return objOptionsExpansion
    End Function

#End Region

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Not Me._children Is Nothing Then Me._children.Dispose()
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
