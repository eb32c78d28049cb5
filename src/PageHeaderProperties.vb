''' <summary>
''' Header settings: visibility, padding below the text line, and the three field texts with their
''' font and color. Saved as one XML element named by the caller's prefix.
''' </summary>
<Serializable()> Public Class PageHeaderProperties
    Implements IDisposable

    Private _visible As Boolean
    ''' <summary>
    ''' Padding is added to the measured line height to give the header height. For example, a
    ''' 15-unit line with the default 20 gives 35.
    ''' </summary>
    Private _padding As Integer = 20
    Private _fields As FieldProperties = New FieldProperties

    <ComponentModel.Browsable(True)> Public Property Visible() As Boolean
        Get
            Return Me._visible
        End Get
        Set(ByVal value As Boolean)
            Me._visible = value
        End Set
    End Property

    <ComponentModel.Browsable(True)> Public Property Padding() As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal value As Integer)
            Me._padding = value
        End Set
    End Property

    Public Property Fields() As FieldProperties
        Get
            Return Me._fields
        End Get
        Set(ByVal value As FieldProperties)
            Me._fields = value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing writer is returned as is and nothing is written. Otherwise this class's own
    ''' properties come first, then the field properties, inside the one element.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter, ByVal prefix As String) As System.Xml.XmlTextWriter

        If Not writer Is Nothing Then

            'Write the start element.
            writer.WriteStartElement(prefix, "http://www.zallalor.com")

            'Write out the page properties
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)

            'Write out the field properties
            writer = Me.Fields.WriteProperties(writer)

            'Write the end element
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' The page properties are read from a clone, so the caller's iterator keeps its position for
    ''' the child selection below.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator, ByVal prefix As String) As Boolean

        'Load the page properties
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)

        'Create an iterator for this group
        Dim groupIterator As System.Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(prefix, "http://www.zallalor.com")
        ' Fields are read from the first child element under the current node that matches the
        ' prefix.
        groupIterator.MoveNext()

        'Load the field properties
        Dim fieldIterator As System.Xml.XPath.XPathNodeIterator = groupIterator.Clone
        Me.Fields.ReadProperties(fieldIterator)

        ' Always returns True; the shown code reports no failure.
        Return True
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposing the header settings also disposes the field settings they own.
                If Not Me._fields Is Nothing Then Me._fields.Dispose()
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
