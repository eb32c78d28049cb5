Imports System.Globalization
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.XPath

''' <summary>
''' Saves and loads an object's settings as XML: one child element per public read/write property
''' the program's own classes declare and mark Browsable(True) (text, numbers, Boolean, enums,
''' Color, Font and Image as base64 PNG). Collections, indexers and other objects are left to the callers, which write
''' them as child elements of their own. Elements are matched by local name, whatever their
''' namespace.
''' </summary>
Module XmlUtilities

    ''' <summary>
    ''' Writes the properties of source. With an elementName they are wrapped in an element of that
    ''' name (in the namespace in scope); with an empty one they go into the element the caller has
    ''' open. Properties holding Nothing are left out.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter, ByVal source As Object, ByVal elementName As String) As XmlTextWriter
        If writer Is Nothing OrElse source Is Nothing Then Return writer
        If Not String.IsNullOrEmpty(elementName) Then writer.WriteStartElement(elementName)
        For Each prop As PropertyInfo In GetStoredProperties(source.GetType()).Values
            Dim value As Object = prop.GetValue(source, Nothing)
            If value IsNot Nothing Then writer.WriteElementString(prop.Name, ValueToString(value))
        Next
        If Not String.IsNullOrEmpty(elementName) Then writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' Reads back what WriteProperties wrote, from the element named elementName among the
    ''' children of the iterator's current node, or from that node itself when it bears the name
    ''' or no name is given. The iterator is not moved. Missing elements leave their properties
    ''' as they are.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, ByVal target As Object, Optional ByVal elementName As String = "")
        If iterator IsNot Nothing Then ReadProperties(iterator.Current, target, elementName)
    End Sub

    ''' <summary>
    ''' As ReadProperties with an iterator, from the navigator's current node.
    ''' </summary>
    Public Sub ReadProperties(ByVal navigator As XPathNavigator, ByVal target As Object, Optional ByVal elementName As String = "")
        If navigator Is Nothing OrElse target Is Nothing Then Return
        Dim element As XPathNavigator = FindElement(navigator, elementName)
        If element Is Nothing Then Return
        Dim properties As Dictionary(Of String, PropertyInfo) = GetStoredProperties(target.GetType())
        Dim children As XPathNodeIterator = element.SelectChildren(XPathNodeType.Element)
        While children.MoveNext()
            Dim prop As PropertyInfo = Nothing
            If properties.TryGetValue(children.Current.LocalName, prop) Then
                Try
                    prop.SetValue(target, StringToValue(children.Current.Value, prop.PropertyType), Nothing)
                Catch ex As FormatException
                    ' A value this version cannot read keeps the property as it was.
                Catch ex As ArgumentException
                Catch ex As OverflowException
                End Try
            End If
        End While
    End Sub

    ''' <summary>
    ''' Writes the ApplicationInfo element (namespace http://www.zallalor.com) that
    ''' FileUtilities.GetFileVersionInfo reads: the product name and the four version numbers.
    ''' They are read from this program's assembly, as My.Application.Info gives them when the
    ''' program itself was started (My.Application.Info describes whatever assembly was started).
    ''' </summary>
    Public Function WriteApplicationInfo(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer Is Nothing Then Return writer
        Dim info As New ApplicationServices.AssemblyInfo(GetType(XmlUtilities).Assembly)
        Dim version As Version = info.Version
        writer.WriteStartElement("ApplicationInfo", "http://www.zallalor.com")
        writer.WriteElementString("Application", info.ProductName)
        writer.WriteElementString("VersionMajor", version.Major.ToString(CultureInfo.InvariantCulture))
        writer.WriteElementString("VersionMinor", version.Minor.ToString(CultureInfo.InvariantCulture))
        writer.WriteElementString("VersionBuild", version.Build.ToString(CultureInfo.InvariantCulture))
        writer.WriteElementString("VersionRevision", version.Revision.ToString(CultureInfo.InvariantCulture))
        writer.WriteEndElement()
        Return writer
    End Function

    Private Function FindElement(ByVal navigator As XPathNavigator, ByVal elementName As String) As XPathNavigator
        If String.IsNullOrEmpty(elementName) Then Return navigator
        Dim children As XPathNodeIterator = navigator.SelectChildren(XPathNodeType.Element)
        While children.MoveNext()
            If children.Current.LocalName = elementName Then Return children.Current.Clone()
        End While
        If navigator.LocalName = elementName Then Return navigator
        Return Nothing
    End Function

    ''' <summary>
    ''' The public read/write properties, without indexers, that the program's own classes declare
    ''' and mark Browsable(True), and whose type is stored, by name.
    ''' </summary>
    Private Function GetStoredProperties(ByVal type As Type) As Dictionary(Of String, PropertyInfo)
        Dim result As New Dictionary(Of String, PropertyInfo)
        For Each prop As PropertyInfo In type.GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If prop.CanRead AndAlso prop.CanWrite AndAlso prop.GetSetMethod() IsNot Nothing _
                AndAlso prop.GetIndexParameters().Length = 0 _
                AndAlso prop.DeclaringType.Assembly Is GetType(XmlUtilities).Assembly _
                AndAlso Attribute.IsDefined(prop, GetType(System.ComponentModel.BrowsableAttribute)) _
                AndAlso DirectCast(Attribute.GetCustomAttribute(prop, GetType(System.ComponentModel.BrowsableAttribute)), System.ComponentModel.BrowsableAttribute).Browsable _
                AndAlso IsStoredType(prop.PropertyType) AndAlso Not result.ContainsKey(prop.Name) Then
                result.Add(prop.Name, prop)
            End If
        Next
        Return result
    End Function

    Private Function IsStoredType(ByVal type As Type) As Boolean
        Return type.IsPrimitive OrElse type.IsEnum OrElse type Is GetType(String) OrElse type Is GetType(Decimal) _
            OrElse type Is GetType(Date) OrElse type Is GetType(Color) OrElse type Is GetType(Font) _
            OrElse GetType(Image).IsAssignableFrom(type)
    End Function

    ''' <summary>
    ''' Numbers and dates in the invariant culture; a Color by its name or as #AARRGGBB; a Font as
    ''' "name, points, style"; an Image as base64 PNG.
    ''' </summary>
    Private Function ValueToString(ByVal value As Object) As String
        If TypeOf value Is Color Then
            Dim colour As Color = DirectCast(value, Color)
            If colour.IsNamedColor Then Return colour.Name
            Return "#" & colour.ToArgb().ToString("X8", CultureInfo.InvariantCulture)
        ElseIf TypeOf value Is Font Then
            Dim font As Font = DirectCast(value, Font)
            Return font.Name & ", " & font.SizeInPoints.ToString(CultureInfo.InvariantCulture) & ", " & font.Style.ToString()
        ElseIf TypeOf value Is Image Then
            Using stream As New MemoryStream()
                DirectCast(value, Image).Save(stream, ImageFormat.Png)
                Return Convert.ToBase64String(stream.ToArray())
            End Using
        End If
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    Private Function StringToValue(ByVal text As String, ByVal type As Type) As Object
        If type Is GetType(String) Then
            Return text
        ElseIf type.IsEnum Then
            Return [Enum].Parse(type, text, True)
        ElseIf type Is GetType(Color) Then
            Dim argb As Integer
            If text.StartsWith("#", StringComparison.Ordinal) Then Return Color.FromArgb(Integer.Parse(text.Substring(1), NumberStyles.HexNumber, CultureInfo.InvariantCulture))
            If Integer.TryParse(text, argb) Then Return Color.FromArgb(argb)
            Return Color.FromName(text)
        ElseIf type Is GetType(Font) Then
            Dim parts As String() = text.Split(New Char() {","c}, 3)
            Dim style As FontStyle = FontStyle.Regular
            If parts.Length = 3 Then style = FontUtilities.GetFontStyleFromString(parts(2).Trim())
            Return FontUtilities.GetSafeFont(parts(0).Trim(), Single.Parse(parts(1), CultureInfo.InvariantCulture), style)
        ElseIf GetType(Image).IsAssignableFrom(type) Then
            Using stream As New MemoryStream(Convert.FromBase64String(text))
                Using picture As Image = Image.FromStream(stream)
                    Return New Bitmap(picture)
                End Using
            End Using
        End If
        Return Convert.ChangeType(text, type, CultureInfo.InvariantCulture)
    End Function

End Module
