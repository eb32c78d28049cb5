' Builds a bingo game whose clues and answers are conversions between fractions and decimals.
' Three options control it: the conversion direction, the pipe-separated list of allowed
' denominators and the fraction display style. GetProperties shows these options in a property
' grid, and WriteProperties and ReadProperties save or load them as one XML element. AcquireData
' calls GenerateData, which draws distinct random proper fractions and turns each into a
' FractionsDecimalsValueSet with a computed decimal and a formatted question. AcquireData then
' copies each set's question into a clue and its answer into an answer.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml
Imports System.Xml.XPath
Imports Microsoft.VisualBasic
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyMath

Public Class FractionsDecimalsGame
  Inherits ZallaLor.SchoolhouseBingo3.Game

#  Region "Declarations"
  ''' <summary>
  ''' Default direction; the Mixed value makes GenerateData choose a direction for each question
  ''' separately.
  ''' </summary>
  Private _conversion As ConversionType = ConversionType.FractionToDecimal
  ''' <summary>
  ''' Pipe-separated list of denominators, passed as it stands to the utility that builds the random
  ''' denominator array in GenerateData.
  ''' </summary>
  Private _denominators As String = "2|4|5|8|10|20|25|50"
  Private _fractionStyle As FractionStyleEnumeration = FractionStyleEnumeration.Horizontal
#  End Region

#  Region "Public Enumerations"
#  End Region

#  Region "Public Properties"
  ''' <summary>
  ''' Labels shown in the grid for the three ConversionType values, in enumeration order;
  ''' GetProperties sizes the row from their count.
  ''' </summary>
  <Browsable(True)> _
  <PropertyValueDisplayedAs(New String() {"Fraction to Decimal", "Decimal to Fraction", "Mixed"})> _
  Public Property Conversion() As ConversionType
    Get
      Return _conversion
    End Get
    Set(ByVal Value As ConversionType)
      _conversion = Value
    End Set
  End Property
  <Editor(GetType(PropertyEditors.EditorDenominators), GetType(UITypeEditor))> _
  <TypeConverter(GetType(TypeConverters.ConverterGeneric))> _
  <Browsable(True)> _
  Public Property Denominators() As String
    Get
      Return _denominators
    End Get
    Set(ByVal Value As String)
      _denominators = Value
    End Set
  End Property
  <Browsable(True)> _
  <PropertyValueDisplayedAs(New String() {"Horizontal", "Vertical"})> _
  Public Property FractionStyle() As FractionStyleEnumeration
    Get
      Return _fractionStyle
    End Get
    Set(ByVal Value As FractionStyleEnumeration)
      _fractionStyle = Value
    End Set
  End Property

#  End Region

#  Region "Construction and Destruction"

#End Region

#  Region "Public Methods"
  Public Overrides Sub GetProperties(ByVal propGrid As PropertyGrid)
    If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

    Dim rootCategoryEnumerator As PropertyEnumerator = Nothing
    Dim propEnumerator As PropertyEnumerator = Nothing

    '---------------------------------------------------------------------------------------------
    ' Root Category
    '---------------------------------------------------------------------------------------------
    rootCategoryEnumerator = propGrid.AppendRootCategory(1, "Fractions and Decimals Options")
    rootCategoryEnumerator.Property.Tag = PropertyTagEnumeration.Category
    ' Common game options are appended under this category before this game's three options, and
    ' the grid that comes back replaces propGrid.
    propGrid = Me.GetInitialCommonProperties(propGrid, rootCategoryEnumerator)

    '---------------------------------------------------------------------------------------------
    ' Conversion
    '---------------------------------------------------------------------------------------------
    propEnumerator = propGrid.AppendProperty(rootCategoryEnumerator, 3, "Conversion", _
                                             Me, _
                                             "Conversion", "")
    propEnumerator.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnumerator.Property.Value.Look = New PropertyRadioButtonLook    ' Disable dropdown for property
    ' Uses the count of displayed labels (3 for Conversion, 2 for Fraction Style below) so each
    ' radio button gets its own row.
    propEnumerator.Property.HeightMultiplier = propEnumerator.Property.Value.GetDisplayedValues.Length
    propEnumerator.Property.Tag = PropertyTagEnumeration.Generate
    propEnumerator.Property.Comment = _
                                            "Sets the conversion type."

    '---------------------------------------------------------------------------------------------
    ' Denominators
    '---------------------------------------------------------------------------------------------
    propEnumerator = propGrid.AppendProperty(rootCategoryEnumerator, 1, "Denominators", _
                                             Me, _
                                             "Denominators", "")
    propEnumerator.Property.Tag = PropertyTagEnumeration.Generate
    propEnumerator.Property.Comment = _
                                            "Sets the possible denominator values."

    '---------------------------------------------------------------------------------------------
    ' Fraction Style
    '---------------------------------------------------------------------------------------------
    propEnumerator = propGrid.AppendProperty(rootCategoryEnumerator, 3, "Fraction Style", _
                                             Me, _
                                             "FractionStyle", "")
    propEnumerator.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
    propEnumerator.Property.Value.Look = New PropertyRadioButtonLook    ' Disable dropdown for property
    propEnumerator.Property.HeightMultiplier = propEnumerator.Property.Value.GetDisplayedValues.Length
    propEnumerator.Property.Tag = PropertyTagEnumeration.Generate
    propEnumerator.Property.Comment = _
                                            "Sets the display style of the fractions on the bingo cards."

  End Sub
  Public Sub New()
    Me.HasOptions = True
    Me.OptionsFileName = "fractionsdecimals"
  End Sub
  Public Overrides Function AcquireData() As GameDataCollection

    ' Generate the data
    Dim dataSet As FractionsDecimalsValueSetCollection = GenerateData(NumberOfQuestions)

    ' Extract the desired data
    Dim newDatas As New GameDataCollection
    Dim data As GameDataItem
    For i As Integer = 0 To dataSet.Count - 1
      data = New GameDataItem
      ' Question and Answer were filled by FormatQuestion, so for a fraction-to-decimal set the
      ' clue is the fraction text and the answer is the rounded decimal.
      data.Answer = dataSet.Item(i).Answer
      data.Clue = dataSet.Item(i).Question
      newDatas.Add(data)
    Next

    Return newDatas

  End Function
  Private Function GenerateData(ByVal numberOfItems As Integer) As FractionsDecimalsValueSetCollection

    Dim thisSet As New FractionsDecimalsValueSetCollection
    Dim denominator As Integer
    Dim nFound As Boolean
    Dim duplicateCounter As Integer
    Dim newFraction As Fraction
    Dim fractions As New FractionCollection
    ' Taking Ticks modulo Integer.MaxValue keeps the seed inside Integer range, so CInt cannot
    ' overflow.
    Dim generator As New System.Random(CInt(DateTime.Now.Ticks Mod Integer.MaxValue))
    Dim numerator As Integer

    ' Create the new denominators array based on users selected denominators
    ' Get the new denominator set based on the user's selected denominators
    Dim denominatorsNew As Integer() = MyMath.Utilities.GetRandomIntegerArray(Denominators, 200)

    ' Generate and add the items
    For i As Integer = 0 To numberOfItems - 1

      ' Generate a unique fraction and add it to the FractionCollection
      ' Try 1000 times to generate a non-duplicate fraction
      Dim counter As Integer = 0
      ' Each pass draws one fraction, and counter runs from 0 to 1000, allowing 1001 tries per
      ' item. On the last try a duplicate is added anyway, so the collection always ends with
      ' numberOfItems fractions.
      Do

        ' Generate the denominator and ensure uniqueness
        denominator = denominatorsNew(MyMath.Utilities.GetRandomCounter200())
        ' Random.Next excludes its upper bound, so the numerator runs from 1 to denominator - 1
        ' and the fraction is proper with whl 0. For example, 8 gives 1/8 through 7/8, and 2 gives
        ' only 1/2. Nothing is reduced, so 4/8 can appear.
        numerator = generator.Next(1, denominator)

        ' Create the fraction
        newFraction = New Fraction(numerator, denominator, 0)

        ' Check for uniqueness
        For j As Integer = 0 To i - 1
          ' The = operator compares numerator, denominator and whole number as stored, without
          ' reducing, so 2/4 and 1/2 count as different fractions here.
          If newFraction = fractions(j) Then
            nFound = True
            Exit For
          Else
            nFound = False
          End If
        Next

        ' nFound is reassigned on each compare and the loop stops at the first match, so it is
        ' True only if some earlier fraction matched. For the first item the loop is empty and
        ' nFound keeps its initial False.
        If Not nFound Then
          ' A unique fraction was found
          fractions.Add(newFraction)
          Exit Do
        Else
          ' Reached when every draw from counter 0 through 1000 matched an earlier fraction, as
          ' when the allowed denominators give fewer distinct fractions than there are questions.
          If counter = 1000 Then
            ' A unique fraction could not be found so this will be a duplicate
            fractions.Add(newFraction)
            duplicateCounter += 1
          End If
        End If

        counter = counter + 1
      Loop Until counter > 1000

    Next

    If duplicateCounter > 0 Then
      HasDuplicates = True
    Else
      HasDuplicates = False
    End If

    Dim datum As FractionsDecimalsValueSet
    For Each newFraction In fractions
      ' CalculateSolution must run before FormatQuestion, because FormatQuestion writes the
      ' rounded DecimalValue into the question or the answer.
      datum = New FractionsDecimalsValueSet

      ' Set the Fraction
      datum.Fraction = newFraction

      ' Calculate the solution
      datum.CalculateSolution()

      ' Set the conversion type
      Select Case Me.Conversion
        Case ConversionType.FractionToDecimal
          datum.FractionToDecimal = True
        Case ConversionType.DecimalToFraction
          datum.FractionToDecimal = False
        Case ConversionType.Mixed
          ' Next(2) yields 0 or 1, so in Mixed mode each question is about equally likely to go
          ' either way.
          If generator.Next(2) <> 0 Then
            datum.FractionToDecimal = True
          Else
            datum.FractionToDecimal = False
          End If
      End Select

      ' Format the question
      datum.FormatQuestion(Me.FractionStyle)

      ' Add the item
      thisSet.Add(datum)
    Next

    Return thisSet

  End Function
  Public Overrides Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

    If writer IsNot Nothing Then
      ' This element name must match the one ReadProperties looks for, or saved options will not
      ' be read back.
      writer.WriteStartElement("FractionsDecimalsOptions", "http://www.zallalor.com")
      writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
      writer.WriteEndElement()
    End If

    ' A Nothing writer is returned unchanged and nothing is written.
    Return writer

  End Function
  Public Overrides Sub ReadProperties(ByVal iterator As XPathNodeIterator)

    ' Each subclass must implement ReadProperties and call XmlUtilities.ReadProperties
    ' with the correct option element
    XmlUtilities.ReadProperties(iterator, Me, "FractionsDecimalsOptions")

  End Sub
#  End Region

#  Region "Private Methods"
#  End Region

End Class
