''' <summary>
''' One grid row in the saved expansion tree: its display name, whether it is expanded, and its
''' child rows. A new item defaults to expanded.
''' </summary>
Public Class OptionsExpansionItem
    Implements IDisposable

#Region " Declarations "

    Private _displayName As String = String.Empty
    Private _expanded As Boolean = True
    Private _children As ChildrenCollection = New ChildrenCollection

#End Region

#Region " Properties "

    Public Property DisplayName() As String
        Get
            Return Me._displayName
        End Get
        Set(ByVal Value As String)
            Me._displayName = Value
        End Set
    End Property

    Public Property Expanded() As Boolean
        Get
            Return Me._expanded
        End Get
        Set(ByVal Value As Boolean)
            Me._expanded = Value
        End Set
    End Property

    Public ReadOnly Property Children() As ChildrenCollection
        Get
            Return Me._children
        End Get
    End Property

#End Region

#Region " Functions "

    ''' <summary>
    ''' XML shape: an item element with name, type and value attributes, with child items nested
    ''' inside. ReadFromXml reads the attributes by position, so this order must stay the same.
    ''' </summary>
    Public Function WriteOptionsExpansion(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        With writer
            .WriteStartElement("item")
            .WriteAttributeString("name", Me.DisplayName)
            .WriteAttributeString("type", "String")
            ' The Boolean is written as "True" or "False" through implicit conversion. ReadFromXml
            ' converts it back the same way.
            .WriteAttributeString("value", Me.Expanded)

            For Each item As OptionsExpansionItem In Me.Children
                writer = item.WriteOptionsExpansion(writer)
            Next

            .WriteEndElement()
        End With

        Return writer
    End Function

#Region " Reading "

    Public Sub ReadFromXml(ByVal iterator As System.Xml.XPath.XPathNodeIterator)

        'Get the name of the property
        iterator.Current.MoveToFirstAttribute()
        ' The first attribute is the name. The second, type, is skipped, and the third gives the
        ' expanded state.
        Me.DisplayName = iterator.Current.Value

        'Get the state of the property
        iterator.Current.MoveToNextAttribute()
        iterator.Current.MoveToNextAttribute()
        ' Text that cannot convert to Boolean throws here. The move back to the parent leaves
        ' attribute level so the child elements can be selected.
        Me.Expanded = iterator.Current.Value

        'Move back to the parent
        iterator.Current.MoveToParent()

        'Declarations
        Dim item As OptionsExpansionItem

        'Create a second iterator to select the children of the options expansion
        Dim optionsExpansionIterator As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(Xml.XPath.XPathNodeType.Element)

        'Loop through each field element
        If optionsExpansionIterator.Count > 0 Then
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
        Dim objOptionsExpansionItem As OptionsExpansionItem
        objOptionsExpansionItem = CType(Me.MemberwiseClone(), OptionsExpansionItem)
        Return objOptionsExpansionItem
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
