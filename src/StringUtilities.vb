Imports System.Drawing.Drawing2D
''' -----------------------------------------------------------------------------
''' Namespace:  ZallaLor.SchoolhouseBingo3
''' Module:     StringUtilities
''' 
''' <summary>
''' Helper module for strings and fonts.
''' </summary>
''' -----------------------------------------------------------------------------
Friend Module StringUtilities

    ''' <summary>
    ''' The hidden TextBox is here only to supply a Graphics for measuring. Both objects live as
    ''' long as the module, and every call shares them.
    ''' </summary>
    Private MyTextBox As New Windows.Forms.TextBox()
    ''' <summary>
    ''' Because this Graphics is shared, each measuring function sets the rendering hint and
    ''' smoothing mode again before it measures.
    ''' </summary>
    Private MyGraphics As Graphics = MyTextBox.CreateGraphics

    ''' <summary>
    ''' Strips out control characters from a string.
    ''' </summary>
    ''' <param name="value">The string to be stripped.</param>
    ''' <returns>The value stripped of all control characters.</returns>
    Public Function StripControlCharacters(ByVal value As String) As String
        ' Everything except ASCII letters and digits is removed, including spaces and
        ' punctuation, so "Room 4-B!" becomes "Room4B". A Nothing value makes Regex.Replace
        ' throw ArgumentNullException.
        Dim strPattern As New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9]")
        Dim strNew As String = strPattern.Replace(value, "")
        Return strNew
    End Function

    ''' <summary>
    ''' Measures a single line string to find out the pixel height.
    ''' </summary>
    ''' <param name="strText">The string to measure.</param>
    ''' <param name="objFont">The font to use.</param>
    ''' <returns>The number representing the pixel height of the string with the specified font.</returns>
    Public Function GetSingleLineStringHeight(ByVal strText As String, _
                                              ByVal objFont As Font) As Integer
        ' A missing font gives 0 rather than an exception.
        If objFont Is Nothing Then Return 0

        Dim myStringFormat As StringFormat
        Dim myPointF As PointF
        Dim mySizeF As SizeF

        myStringFormat = StringFormat.GenericDefault

        ' Start measuring from upper corner of a box containing string with zero size.
        myPointF = New PointF(0, 0)
        myStringFormat.Alignment = StringAlignment.Near
        myStringFormat.LineAlignment = StringAlignment.Near

        ' Use a system-provided default smoothing mode to measure the string.
        MyGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        MyGraphics.SmoothingMode = SmoothingMode.Default

        ' If MeasureString throws ArgumentException, mySizeF keeps its zero default and the
        ' function returns 0.
        Try
            ' Measure the size of the string.
            mySizeF = MyGraphics.MeasureString(strText, objFont, myPointF, _
                                               myStringFormat)
        Catch ex As ArgumentException
        End Try
        myStringFormat.Dispose()
        ' CInt rounds to the nearest integer with halves going to even, so 14.5 becomes 14.
        Return CInt(mySizeF.Height)
    End Function

    ''' <summary>
    ''' Measures a multi-line string to find out the pixel height.
    ''' </summary>
    ''' <param name="strText">The string to measure.</param>
    ''' <param name="objFont">The font to use.</param>
    ''' <param name="intWidth">The width of the text box containing the string.</param>
    ''' <returns>The number representing the pixel height of the char with the specified font.</returns>
    Public Function GetStringHeight(ByVal strText As String, _
                                    ByVal objFont As Font, _
                                    ByVal intWidth As Integer) As Integer
        ' This function has no check for a missing font. The wrap width lets long text grow
        ' taller instead of wider.
        Dim myStringFormatW As StringFormat
        myStringFormatW = StringFormat.GenericDefault

        ' Use a system-provided default smoothing mode to measure the strings.
        MyGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        MyGraphics.SmoothingMode = SmoothingMode.Default

        ' Get the height of the text when wrapped to the given width.
        Dim intHeight As Integer = _
            CInt(MyGraphics.MeasureString(strText, objFont, intWidth, _
                                          myStringFormatW).Height)
        myStringFormatW.Dispose()
        Return intHeight
    End Function

    ''' <summary>
    ''' Calculates the pixels width of a string with adequate buffer.
    ''' </summary>
    ''' <param name="strText">The string to measure.</param>
    ''' <param name="objFont">The font to use.</param>
    ''' <returns>The width of the string plus 2.5%.</returns>
    Public Function GetBufferedStringWidth(ByVal strText As String, ByVal objFont As Font) As Integer
        If objFont Is Nothing Then Return 0

        Dim myStringFormat As StringFormat
        Dim myPointF As PointF
        Dim mySizeF As SizeF

        ' Start measuring from upper corner of a box containing string with zero size.
        myPointF = New PointF(0, 0)
        myStringFormat = StringFormat.GenericDefault
        myStringFormat.Alignment = StringAlignment.Near
        myStringFormat.LineAlignment = StringAlignment.Near

        ' Use a system-provided default smoothing mode to measure the string.
        MyGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        MyGraphics.SmoothingMode = SmoothingMode.Default

        Try
            ' Measure the size of the string.
            mySizeF = MyGraphics.MeasureString(strText, objFont, myPointF, myStringFormat)
        Catch ex As ArgumentException
        End Try
        myStringFormat.Dispose()

        ' Add 2.5% to the width to serve as buffer space.
        Dim intExtra As Single = CSng(mySizeF.Width * 0.025641)
        Return CInt(mySizeF.Width + intExtra)
    End Function

    ''' <summary>
    ''' Calculates the pixels width of a string with no buffer.
    ''' </summary>
    ''' <param name="strText">The string to measure.</param>
    ''' <param name="objFont">The font to use.</param>
    ''' <returns>The width of the string with no buffer.</returns>
    Public Function GetNonBufferedStringWidth(ByVal strText As String, ByVal objFont As Font) As Integer
        If objFont Is Nothing Then Return 0

        Dim myStringFormat As StringFormat
        Dim mySizeF As SizeF

        myStringFormat = StringFormat.GenericDefault

        myStringFormat.FormatFlags = StringFormatFlags.NoClip

        Try
            ' Measure the size of the string.
            mySizeF = MyGraphics.MeasureString(strText, objFont, 0, myStringFormat)
        Catch ex As ArgumentException
        End Try
        myStringFormat.Dispose()

        ' No buffer is added here, unlike GetBufferedStringWidth.
        Return CInt(mySizeF.Width)
    End Function

    Public Sub InsertDate(ByVal dateFormat As String, ByVal dateTag As String, ByVal labels As XLabelCollection)
        ' The date is formatted once, so every label gets the same text in the current
        ' culture's form.
        Dim d As String = Now.Date.ToString(dateFormat, System.Globalization.CultureInfo.CurrentCulture)
        ' Each item in the collection must convert to TextLabel, or the loop throws
        ' InvalidCastException.
        For Each l As TextLabel In labels
            ' dateTag is read as a regular expression, not as literal text, so characters such
            ' as "." or "[" in the tag act as pattern syntax.
            l.Text = System.Text.RegularExpressions.Regex.Replace(l.Text, dateTag, d)
        Next
    End Sub

End Module
