Imports ZallaLor.SchoolhouseBingo3.MyMath.Utilities
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.TypeConverters
Imports ZallaLor.SchoolhouseBingo3.PropertyEditors
Imports System.Drawing.Design
Imports ZallaLor.SchoolhouseBingo3.Enumerations
Imports ZallaLor.SchoolhouseBingo3.MyCollections
Imports System.ComponentModel

''' <summary>
''' Builds arithmetic fact problems from two pipe-separated value lists and the operations ticked in
''' the grid. Each requested item yields exactly one problem, even when no unique one can be found.
''' </summary>
Public Class QuickFactsGame
    Inherits Game

#Region "Declarations"
    Private _operation As QuickFactsOperationEnumeration = QuickFactsOperationEnumeration.Addition
    ''' <summary>
    ''' Both lists are pipe-separated integers. GetLimitedValuesArray converts every item with CInt,
    ''' so each item must be a whole number.
    ''' </summary>
    Private _firstValue As String = "1|2|3|4|5|6|7|8|9"
    Private _secondValue As String = "1|2|3|4|5|6|7|8|9"
#End Region

#Region "Properties"

    ''' <summary>
    ''' GetSelectedOperationArray reads this value as bits: 1 Addition, 2 Subtraction, 4
    ''' Multiplication, 8 Division. For example, 5 selects Addition and Multiplication. A value with
    ''' none of these bits set falls back to Addition.
    ''' </summary>
    <Browsable(True)> _
    <PropertyValueDisplayedAs(New String() {"Addition", "Subtraction", "Multiplication", "Division"})> _
    Public Property Operation() As QuickFactsOperationEnumeration
        Get
            Return _operation
        End Get
        Set(value As QuickFactsOperationEnumeration)
            _operation = value
        End Set
    End Property

    <TypeConverter(GetType(ConverterGeneric))> _
    <Editor(GetType(EditorQuickFacts), GetType(UITypeEditor))> _
    <Browsable(True)> _
    Public Property FirstValue() As String
        Get
            Return _firstValue
        End Get
        Set(value As String)
            _firstValue = value
        End Set
    End Property

    <Editor(GetType(EditorQuickFacts), GetType(UITypeEditor))> _
    <Browsable(True)> _
    <TypeConverter(GetType(ConverterGeneric))> _
    Public Property SecondValue() As String
        Get
            Return _secondValue
        End Get
        Set(value As String)
            _secondValue = value
        End Set
    End Property

#End Region

    Public Overrides Sub GetProperties(propGrid As PropertyGrid)
        If (propGrid Is Nothing) Then
            Throw New ArgumentNullException("propGrid")
        End If

        Dim catEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        'Category
        catEnum = propGrid.AppendRootCategory(1, "Quick Facts Options")
        catEnum.Property.Tag = PropertyTagEnumeration.Category

        ' The remaining properties are appended to the grid returned by the base class, so the
        ' common properties come first in the category.
        propGrid = MyBase.GetInitialCommonProperties(propGrid, catEnum)

        'Operation
        propEnum = propGrid.AppendProperty(catEnum, 2, "Operation", Me, "Operation", "")
        ' With the checkbox feel, several operations can be ticked together, and their bits
        ' combine into one Operation value.
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("checkbox")
        propEnum.Property.Value.Look = New PropertyCheckboxLook()
        ' One row per displayed value, so all four checkboxes are visible.
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues.Length
        propEnum.Property.Tag = PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Sets the operations. NOTE: If no operations are selected, the activity will default to the addition operation."

        'First Value
        propEnum = propGrid.AppendProperty(catEnum, 1, "First Value", Me, "FirstValue", "")
        propEnum.Property.Tag = PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Specifies the range of first values."

        'Second Value
        propEnum = propGrid.AppendProperty(catEnum, 1, "Second Value", Me, "SecondValue", "")
        propEnum.Property.Tag = PropertyTagEnumeration.Generate
        propEnum.Property.Comment = "Specifies the range of second values."
    End Sub

    Public Sub New()
        HasOptions = True
        OptionsFileName = "quickfacts"
    End Sub

    'Quick Facts Generation Items
    Public Overrides Function AcquireData() As GameDataCollection
        Dim qfValueSetCollection As QuickFactsValueSetCollection = GenerateData(Me.NumberOfQuestions)
        Dim gdCollection As New GameDataCollection
        Dim gdItem As GameDataItem

        For i As Integer = 0 To qfValueSetCollection.Count - 1
            gdItem = New GameDataItem
            gdItem.Answer = qfValueSetCollection(i).Answer
            gdItem.Clue = qfValueSetCollection(i).Question
            gdCollection.Add(gdItem)
        Next

        Return gdCollection

    End Function

    Private Function GenerateData(ByVal numberOfItems As Integer) As QuickFactsValueSetCollection
        Dim qfSet As New QuickFactsValueSetCollection
        Dim qfValueSet As QuickFactsValueSet
        Dim counter As Integer
        Dim firstValueArray() As Integer
        Dim secondValueArray() As Integer

        Dim arrayIndex As Integer

        Dim breakDoLoop As Boolean
        Dim duplicates As Integer
        Dim duplicateOperationCounter As Integer

        Dim random As New Random

        Dim operation As QuickFactsOperationEnumeration
        Dim firstOperand As Integer
        Dim secondOperand As Integer

        Dim arrayItemIndex As Integer

        Dim operationArray As New ArrayList

        'Generate the array of operations. Return Nothing if no operations have been selected by the
        'user.
        operationArray = GetSelectedOperationArray()
        If operationArray.Count = 0 Then Return Nothing
        'Generate Random Arrays
        firstValueArray = GetRandomIntegerArray(Me.FirstValue, 100)
        secondValueArray = GetRandomIntegerArray(Me.SecondValue, 100)

        'Clear the collection holding the items
        qfSet.Clear()

        ' Every pass adds exactly one item to qfSet. When the duplicate check runs, qfSet
        ' therefore holds counter items and qfSet(b) is always in range.
        For counter = 0 To numberOfItems - 1
            ' Each item gets its own budget of attempts.
            duplicateOperationCounter = 0

            'Start the Do loop
            Do
                'Determine the operation
                arrayItemIndex = GetRandomInteger(0, operationArray.Count)
                operation = CType(operationArray(arrayItemIndex), QuickFactsOperationEnumeration)

                'Calculate the values based on the selected operation
                Select Case operation
                    Case QuickFactsOperationEnumeration.Addition
                        'Get the first operand
                        arrayIndex = random.Next(100)
                        firstOperand = firstValueArray(arrayIndex)

                        'Get the second operand
                        arrayIndex = random.Next(100)
                        secondOperand = secondValueArray(arrayIndex)
                    ' Subtraction ignores the random arrays above. Both lists are shuffled, and
                    ' the first pair whose first value is not below the second is used, so the
                    ' answer is not negative. If no such pair exists, the last pair tried is kept.
                    ' For example, lists "1|2" and "5" give 1 - 5 or 2 - 5.
                    Case QuickFactsOperationEnumeration.Subtraction
                        'Need to generate two arrays, one of the first digits, one of the second digits
                        'These items will be put into a loop which then, will have a loop from within to determine
                        'if the value will result in a negative or not.

                        'read the first value array
                        Dim firstValueArray2() As Integer = GetLimitedValuesArray((Me.FirstValue))
                        'Read the second value array
                        Dim secondValueArray2() As Integer = GetLimitedValuesArray(Me.SecondValue)

                        For i = 0 To firstValueArray2.Length - 1
                            firstOperand = firstValueArray2(i)
                            'Compare the first value to each of the second values to find one that
                            'does not result in a negative value.
                            For x = 0 To secondValueArray2.Length - 1
                                secondOperand = secondValueArray2(x)
                                If firstOperand >= secondOperand Then
                                    Exit For
                                End If
                            Next
                            'Check to see if one of the values were valid. If so, exit the For loop.
                            If firstOperand >= secondOperand Then
                                Exit For
                            End If
                        Next

                    Case QuickFactsOperationEnumeration.Multiplication
                        'Get the first operand
                        arrayIndex = random.Next(100)
                        firstOperand = firstValueArray(arrayIndex)

                        'Get the second operand
                        arrayIndex = random.Next(100)
                        secondOperand = secondValueArray(arrayIndex)
                    ' The question is built from the product, so division is always exact: picks 6
                    ' and 3 give 18 divided by 3, answer 6. A second pick of 0 gives 0 divided by
                    ' 0, which CalculateSolution answers with 0.
                    Case QuickFactsOperationEnumeration.Division
                        'Get the first operand
                        arrayIndex = random.Next(100)
                        firstOperand = firstValueArray(arrayIndex)

                        'Get the second operand
                        arrayIndex = random.Next(100)
                        secondOperand = secondValueArray(arrayIndex)

                        'Multiply the first and second operand because we are going to be using the multiplication to ease calculations and
                        'we want the array to represent the first multiplier
                        firstOperand = firstOperand * secondOperand
                End Select

                'See if the same values and operation were used before. If so, set the flag.
                For b = 0 To counter - 1
                    ' A match needs the same first value, second value and operation, so 3 + 4 and
                    ' 4 + 3 count as different problems.
                    If firstOperand = qfSet(b).FirstValue And secondOperand = qfSet(b).SecondValue And operation = qfSet(b).Operation Then
                        'A duplicate operation exists. Set a flag for checking later
                        breakDoLoop = True
                        Exit For
                    End If
                    ' The flag is reset on every non-matching entry, so it ends True only when the
                    ' Exit For above was taken. With counter 0 the loop does not run and the flag
                    ' keeps its initial False.
                    breakDoLoop = False
                Next

                If breakDoLoop = False Then
                    qfValueSet = New QuickFactsValueSet
                    qfValueSet.FirstValue = firstOperand
                    qfValueSet.SecondValue = secondOperand
                    qfValueSet.Operation = operation
                    qfSet.Add(qfValueSet)
                    Exit Do

                Else
                    ' Attempts 0 to 999 only retry. On attempt 1000 the duplicate is kept and
                    ' counted, then the counter passes 1000 and the Do ends.
                    If duplicateOperationCounter = 1000 Then
                        'add item to the set and increment the duplicate amount
                        qfValueSet = New QuickFactsValueSet
                        qfValueSet.FirstValue = firstOperand
                        qfValueSet.SecondValue = secondOperand
                        qfValueSet.Operation = operation
                        qfSet.Add(qfValueSet)
                        duplicates = duplicates + 1
                    End If
                End If

                duplicateOperationCounter = duplicateOperationCounter + 1

            Loop Until duplicateOperationCounter > 1000
        Next

        'Check to see if there were duplicates. If so, raise the flag for HasDuplicates.
        If duplicates > 0 Then
            Me.HasDuplicates = True
        Else
            Me.HasDuplicates = False
        End If

        'Finalize the item's value sets by calculating the solution and formatting the question..
        For Each valueSet As QuickFactsValueSet In qfSet
            valueSet.CalculateSolution()
            valueSet.FormatQuestion()
        Next

        Return qfSet
    End Function

    'Gets the operations selected by the user, returns an array of the operations
    Private Function GetSelectedOperationArray() As ArrayList
        Dim operationArray As New ArrayList
        Dim selectedOption As Integer = CInt(Me.Operation)
        'Add Addition into the Array
        Select Case selectedOption
            Case 1, 3, 5, 7, 9, 11, 13, 15
                'Addition needs to be added
                operationArray.Add(QuickFactsOperationEnumeration.Addition)
        End Select

        'Add Subtraction into the Array
        Select Case selectedOption
            Case 2, 3, 6, 7, 10, 11, 14, 15
                'Subtraction needs to be added
                operationArray.Add(QuickFactsOperationEnumeration.Subtraction)
        End Select

        'Add Multiplication into the Array
        Select Case selectedOption
            Case 4, 5, 6, 7, 12, 13, 14, 15
                'Multiplication needs to be added
                operationArray.Add(QuickFactsOperationEnumeration.Multiplication)
        End Select

        'Add Division into the Array
        Select Case selectedOption
            Case 8, 9, 10, 11, 12, 13, 14, 15
                'Division needs to be added
                operationArray.Add(QuickFactsOperationEnumeration.Division)
        End Select

        'If Nothing is selected, then default to Addition
        If operationArray.Count = 0 Then operationArray.Add(QuickFactsOperationEnumeration.Addition)

        Return operationArray

    End Function

    ''' <summary>
    ''' Returns every listed value once, in the order given by GetRandomizedIntegers(count), which
    ''' must supply count indexes in 0 to count - 1. Repeated values in the string stay repeated,
    ''' and an item CInt cannot convert throws.
    ''' </summary>
    Private Shared Function GetLimitedValuesArray(ByVal valuesString As String) As Integer()
        Dim delimiter As Char = "|"c
        Dim values() As String = valuesString.Split(delimiter)
        Dim count As Integer = values.Length
        Dim returnArray((count - 1)) As Integer
        Dim scrambledIndexes As TCollection(Of Integer) = GetRandomizedIntegers(count)
        Dim index As Integer

        For i = 0 To returnArray.Length - 1
            index = scrambledIndexes(i)
            returnArray(i) = CInt(values(index))
        Next

        Return returnArray

    End Function

    'Write Properties
    Public Overrides Function WriteProperties(writer As System.Xml.XmlTextWriter) As System.Xml.XmlTextWriter
        If (writer IsNot Nothing) Then
            ' This element name must match the one passed to XmlUtilities.ReadProperties below, or
            ' saved options are not read back.
            writer.WriteStartElement("QuickFactsOptions", "http://www.zallalor.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    Public Overrides Sub ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator)
        XmlUtilities.ReadProperties(iterator, Me, "QuickFactsOptions")
    End Sub

End Class
