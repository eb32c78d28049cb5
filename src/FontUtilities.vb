Imports System.Drawing.Text

''' <summary>
''' Fonts that can always be made: a family that is missing, or lacks the style asked for, is
''' replaced by an installed family that has it, so no caller gets an ArgumentException.
''' </summary>
Module FontUtilities

    ''' <summary>
    ''' Sans-serif families with all four styles, in order of preference.
    ''' </summary>
    Private ReadOnly SansSerifFamilies As String() = {"Arial", "Microsoft Sans Serif", "Verdana", "Tahoma", "Liberation Sans", "DejaVu Sans"}

    ''' <summary>
    ''' Families for control text, in order of preference.
    ''' </summary>
    Private ReadOnly ControlFamilies As String() = {"Segoe UI", "Tahoma", "Microsoft Sans Serif", "Arial", "Liberation Sans", "DejaVu Sans"}

    ''' <summary>
    ''' The named font; when the family is missing or lacks the style, a sans-serif family that
    ''' has the style, else the family (or the generic sans serif) in a style it has.
    ''' </summary>
    Public Function GetSafeFont(ByVal familyName As String, ByVal size As Single, ByVal style As FontStyle) As Font
        Dim family As FontFamily = FindFamily(New String() {familyName}, style)
        If family Is Nothing Then family = FindFamily(SansSerifFamilies, style)
        If family Is Nothing Then Return GetFontWithSafeStyle(familyName, size, style)
        Return New Font(family, size, style)
    End Function

    ''' <summary>
    ''' The named family (the generic sans serif when it is missing) in the style asked for, or
    ''' in Regular, Bold or Italic when the family lacks that style.
    ''' </summary>
    Public Function GetFontWithSafeStyle(ByVal familyName As String, ByVal size As Single, ByVal style As FontStyle) As Font
        Dim family As FontFamily = FindFamily(New String() {familyName}, FontStyle.Regular)
        If family Is Nothing Then family = FindFamily(New String() {familyName}, FontStyle.Bold)
        If family Is Nothing Then family = FontFamily.GenericSansSerif
        For Each candidate As FontStyle In New FontStyle() {style, FontStyle.Regular, FontStyle.Bold, FontStyle.Italic}
            If family.IsStyleAvailable(candidate) Then Return New Font(family, size, candidate)
        Next
        Return New Font(family, size)
    End Function

    ''' <summary>
    ''' The font for text the user edits and prints.
    ''' </summary>
    Public Function GetDefaultTextFont(ByVal size As Single) As Font
        Return GetFullStyleSansSerifFont(size)
    End Function

    ''' <summary>
    ''' A regular sans-serif font whose family has Regular, Bold, Italic and Bold Italic, so any
    ''' style the user picks later can be made.
    ''' </summary>
    Public Function GetFullStyleSansSerifFont(ByVal size As Single) As Font
        Return New Font(GetFullStyleFamily(SansSerifFamilies), size, FontStyle.Regular)
    End Function

    ''' <summary>
    ''' As GetFullStyleSansSerifFont, preferring the families Windows uses for controls.
    ''' </summary>
    Public Function GetFullStyleSansSerifControlFont(ByVal size As Single) As Font
        Return New Font(GetFullStyleFamily(ControlFamilies), size, FontStyle.Regular)
    End Function

    ''' <summary>
    ''' The colour of dialog text.
    ''' </summary>
    Public Function GetTextStyleColor() As Color
        Return SystemColors.ControlText
    End Function

    ''' <summary>
    ''' Reads a style written as a number ("1" is Bold, as older files hold it) or as its names
    ''' ("Bold, Italic"); anything else gives Regular.
    ''' </summary>
    Public Function GetFontStyleFromString(ByVal value As String) As FontStyle
        Dim number As Integer
        If Integer.TryParse(value, number) Then Return CType(number, FontStyle)
        Dim style As FontStyle
        If [Enum].TryParse(value, True, style) Then Return style
        Return FontStyle.Regular
    End Function

    Private Function GetFullStyleFamily(ByVal names As String()) As FontFamily
        Dim family As FontFamily = FindFamily(names, FontStyle.Bold Or FontStyle.Italic, True)
        If family Is Nothing Then family = FindFamily(names, FontStyle.Regular)
        If family Is Nothing Then family = FontFamily.GenericSansSerif
        Return family
    End Function

    Private _installedNames As HashSet(Of String)

    ''' <summary>
    ''' The first installed family of the names that has the style (with allStyles, that has
    ''' Regular, Bold, Italic and the style), or Nothing.
    ''' </summary>
    Private Function FindFamily(ByVal names As String(), ByVal style As FontStyle, Optional ByVal allStyles As Boolean = False) As FontFamily
        If _installedNames Is Nothing Then
            _installedNames = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using installed As New InstalledFontCollection()
                For Each family As FontFamily In installed.Families
                    _installedNames.Add(family.Name)
                Next
            End Using
        End If
        For Each name As String In names
            If name IsNot Nothing AndAlso _installedNames.Contains(name) Then
                Dim family As New FontFamily(name)
                If family.IsStyleAvailable(style) AndAlso (Not allStyles OrElse (family.IsStyleAvailable(FontStyle.Regular) _
                    AndAlso family.IsStyleAvailable(FontStyle.Bold) AndAlso family.IsStyleAvailable(FontStyle.Italic))) Then
                    Return family
                End If
                family.Dispose()
            End If
        Next
        Return Nothing
    End Function

End Module
