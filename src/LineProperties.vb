''' <summary>
''' Holds a line's visibility, colour and width, which default to visible, black and 1. It hands
''' itself to XmlUtilities under the name "Line" to write these values to XML or read them back.
''' </summary>
<Serializable()> Public Class LineProperties
    Implements IDisposable

    Private _visible As Boolean = True
    Private _lineColor As Color = Color.Black
    Private _lineWidth As Integer = 1

    <ComponentModel.Browsable(True)> Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value
        End Set
    End Property

    <ComponentModel.Browsable(True)> Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal value As Color)
            _lineColor = value
        End Set
    End Property

    <ComponentModel.Browsable(True)> Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Integer)
            _lineWidth = value
        End Set
    End Property

    Public Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter

        ' A null writer is passed back unchanged, so callers can chain the returned writer without
        ' checking it first.
        If Not writer Is Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Line")
        End If

        Return writer

    End Function

    Public Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "Line")
        ' Returns True whatever XmlUtilities.ReadProperties finds, so the result carries no read
        ' outcome.
        Return True

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' No resources are held, so both branches are empty and the flag only records that Dispose
        ' has run.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Runs after Dispose(True), so no finalizer pass is requested for this object.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
