''' <summary>
''' Settings for the subtrahend in the advanced subtraction round: those of the minuend, with
''' one-digit defaults (1 through 9, below the minuend's 10 through 99), saved as "Subtrahend".
''' </summary>
Public Class SubtrahendProperties
    Inherits MinuendProperties

    Public Sub New()
        RangeHigh = 9
        RangeLow = 1
    End Sub

    Public Shadows Function WriteProperties(ByVal writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If Not writer Is Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Subtrahend")
        Return writer
    End Function

    ''' <summary>
    ''' Always returns True, whether or not a Subtrahend element was read.
    ''' </summary>
    Public Shadows Function ReadProperties(ByVal iterator As System.Xml.XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator, Me, "Subtrahend")
        Return True
    End Function

End Class
