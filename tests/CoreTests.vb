Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.XPath
Imports ZallaLor.SchoolhouseBingo3.Enumerations

''' <summary>
''' The program's own core helpers: the math helpers as the games draw from them,
''' XmlUtilities as the program's classes save and load themselves, and the numeral and rounding
''' helpers.
''' </summary>
Public Class CoreTests

    ''' <summary>
    ''' An addition game draws its addends inside the ranges set on it; the Balanced distribution
    ''' draws each order of magnitude (5-9, 10-99, 100-250) alike, where Normal draws evenly over
    ''' the range (single digits about 2 in 100); with limited sums every sum is inside the limits.
    ''' </summary>
    <Fact>
    Public Sub MathGameNumbersStayInsideTheirRangesAndDistribution()
        Dim game As New AdditionGame With {.NumberOfQuestions = 100}
        game.Addend1.RangeLow = 5 : game.Addend1.RangeHigh = 250
        game.Addend2.RangeLow = 20 : game.Addend2.RangeHigh = 30
        Dim draw = Function() game.AcquireData().Select(Function(item)
                                                            Dim m As Match = Regex.Match(item.Clue, "^(\d+) \+ (\d+) =$")
                                                            Assert.True(m.Success, item.Clue)
                                                            Dim pair As Integer() = {CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)}
                                                            Assert.Equal(CStr(pair(0) + pair(1)), item.Answer)
                                                            Return pair
                                                        End Function).ToList()
        For Each distribution As DistributionEnumeration In {DistributionEnumeration.Balanced, DistributionEnumeration.Normal}
            game.Addend1.Distribution = distribution
            Dim pairs = draw()
            Assert.Equal(100, pairs.Count)
            Assert.All(pairs, Sub(p) Assert.InRange(p(0), 5, 250))
            Assert.All(pairs, Sub(p) Assert.InRange(p(1), 20, 30))
            Dim singleDigits As Integer = pairs.Where(Function(p) p(0) < 10).Count()
            If distribution = DistributionEnumeration.Balanced Then
                Assert.InRange(singleDigits, 12, 100)
                Assert.InRange(pairs.Where(Function(p) p(0) >= 100).Count(), 12, 100)
            Else
                Assert.InRange(singleDigits, 0, 11)
            End If
        Next
        game.LimitSums.Limit = True : game.LimitSums.MinimumSum = 30 : game.LimitSums.MaximumSum = 40
        Assert.All(draw(), Sub(p) Assert.InRange(p(0) + p(1), 30, 40))
    End Sub

    ''' <summary>
    ''' What XmlUtilities writes for a game item (text needing escapes, a number, a Boolean, a
    ''' picture) and for call sheet options (a font, a named and an ARGB colour, enums, numbers,
    ''' nested page settings) reads back equal through the classes' own Write/ReadProperties.
    ''' </summary>
    <Fact>
    Public Sub XmlUtilitiesWritesWhatItReadsBack()
        Dim picture As New Bitmap(5, 3)
        picture.SetPixel(0, 0, Color.Red) : picture.SetPixel(4, 2, Color.FromArgb(10, 200, 30))
        Dim item As New GameDataItem With {.Index = 7, .Answer = "café & <b>", .Clue = "x < y > z", .Tag = "<clock>4|35|1|0</clock>",
                                           .Active = True, .SelectedColumn = "3", .Picture = picture}
        Dim family As String = FontFamily.GenericSansSerif.Name
        Dim options As New CallSheetProperties With {.CallFont = New Font(family, 13.5F, FontStyle.Bold Or FontStyle.Italic),
                                                     .ForeColor = Color.FromArgb(200, 10, 20, 30), .LineColor = Color.Teal, .ItemPadding = 17,
                                                     .ItemOrder = CallItemOrder.Alphabetical, .NumberOfCallItems = CallItemsEnumeration.ThreeXActive,
                                                     .ShowPictures = True}
        options.PageSettings.PaperName = "A4 & Letter" : options.PageSettings.MarginLeft = 75

        Dim text As New StringWriter(CultureInfo.InvariantCulture)
        Using writer As New XmlTextWriter(text)
            writer.WriteStartElement("Game")
            item.WriteProperties(writer)
            options.WriteProperties(writer)
            writer.WriteEndElement()
        End Using
        Dim root As XPathNodeIterator = New XPathDocument(New StringReader(text.ToString())).CreateNavigator().Select("/*")
        root.MoveNext()
        Dim itemRead As New GameDataItem
        itemRead.ReadProperties(root.Current.Clone())
        Dim optionsRead As New CallSheetProperties
        optionsRead.ReadProperties(root)

        Assert.Equal({"7", "café & <b>", "x < y > z", "<clock>4|35|1|0</clock>", "True", "3"},
                     {CStr(itemRead.Index), itemRead.Answer, itemRead.Clue, itemRead.Tag, CStr(itemRead.Active), itemRead.SelectedColumn})
        Assert.Null(itemRead.AnswerPic)
        Dim pictureRead As Bitmap = DirectCast(itemRead.Picture, Bitmap)
        Assert.Equal(picture.Size, pictureRead.Size)
        For x As Integer = 0 To picture.Width - 1
            For y As Integer = 0 To picture.Height - 1
                Assert.Equal(picture.GetPixel(x, y).ToArgb(), pictureRead.GetPixel(x, y).ToArgb())
            Next
        Next
        Assert.Equal({family, "13.5", "Bold, Italic"}, {optionsRead.CallFont.Name, CStr(optionsRead.CallFont.SizeInPoints), optionsRead.CallFont.Style.ToString()})
        Assert.Equal(options.ForeColor.ToArgb(), optionsRead.ForeColor.ToArgb())
        Assert.Equal(Color.Teal, optionsRead.LineColor)
        Assert.Equal({"17", "Alphabetical", "ThreeXActive", "True", "A4 & Letter", "75"},
                     {CStr(optionsRead.ItemPadding), optionsRead.ItemOrder.ToString(), optionsRead.NumberOfCallItems.ToString(),
                      CStr(optionsRead.ShowPictures), optionsRead.PageSettings.PaperName, CStr(optionsRead.PageSettings.MarginLeft)})
    End Sub

    ''' <summary>
    ''' Roman numerals up to 4999, and rounding with the place codes the rounding game uses (2 =
    ''' hundredths, -1 = ones, -2 = tens, -3 = hundreds), midpoints away from zero or to even.
    ''' </summary>
    <Fact>
    Public Sub RomanNumeralsAndRoundingGiveTheRightValues()
        Dim romans As New Dictionary(Of Integer, String) From {{1, "I"}, {4, "IV"}, {9, "IX"}, {14, "XIV"}, {40, "XL"}, {90, "XC"},
                                                              {400, "CD"}, {1994, "MCMXCIV"}, {3999, "MMMCMXCIX"}, {4999, "MMMMCMXCIX"}}
        For Each pair In romans
            Assert.Equal(pair.Value, MyMath.Utilities.ConvertToRoman(pair.Key))
        Next
        ' value, place code, away from zero, to even
        Dim cases As Decimal(,) = {{12.345D, 2, 12.35D, 12.34D}, {-2.5D, -1, -3D, -2D}, {45D, -2, 50D, 40D}, {1250D, -3, 1300D, 1200D}, {1249D, -3, 1200D, 1200D}}
        For i As Integer = 0 To cases.GetLength(0) - 1
            Assert.Equal(cases(i, 2), MyMath.Utilities.RoundMidPointAwayFromZero(cases(i, 0), CInt(cases(i, 1))))
            Assert.Equal(cases(i, 3), MyMath.Utilities.RoundMidPointToEven(cases(i, 0), CInt(cases(i, 1))))
        Next
        Assert.Equal({5000D, 100D, 7D, -500D}, {4567L, 95L, 7L, -450L}.Select(Function(v) MyMath.Utilities.RoundToHighestValue(v)).ToArray())
        Assert.Equal("4.5", MyMath.Utilities.RemoveTrailingZerosInDecimal(Decimal.Parse("4.500", CultureInfo.InvariantCulture)).ToString(CultureInfo.InvariantCulture))
        Assert.Equal(2, MyMath.Utilities.GetNumberOfDecimalPlaces(Decimal.Parse("1.50", CultureInfo.InvariantCulture)))
    End Sub

    ''' <summary>
    ''' A product of whole numbers prints its value, and a tonne converts to centigrams and
    ''' decigrams (8 and 7 levels down).
    ''' </summary>
    <Fact>
    Public Sub FractionsAndMetricConversionsShowTheirValues()
        Assert.Equal("6", (New Fraction(0, 0, 3) * New Fraction(0, 0, 2)).ToString())
        For Each unit In {Tuple.Create("cg", 1, 200000000D), Tuple.Create("dg", 2, 20000000D)}
            Dim valueSet As New MetricMeasureValueSet
            valueSet.OriginalUnit.Abbreviation = "t" : valueSet.OriginalUnit.Level = 9 : valueSet.OriginalUnit.Value = 2D
            valueSet.ConvertedUnit.Abbreviation = unit.Item1 : valueSet.ConvertedUnit.Level = unit.Item2
            valueSet.CalculateSolution()
            Assert.Equal(unit.Item3.ToString("N0", CultureInfo.CurrentCulture) & " " & unit.Item1, valueSet.FormattedSolution)
        Next
    End Sub

End Class
