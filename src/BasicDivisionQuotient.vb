' Holds the settings for the quotient in a basic division game: a low and high bound, defaulting
' to 1 and 9, and a Normal or Balanced distribution. GetProperties puts these values into a
' SmartPropertyGrid subcategory whose rows are bound to this instance, so grid edits change the
' properties directly. WriteProperties and ReadProperties save and restore the same values through
' XmlUtilities under the name "Quotient". Unlike the divisor, the bounds here accept zero.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports System.Xml.XPath
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.Enumerations


#Region "BasicDivisionQuotient class"

''' <summary>
''' Neither range setter checks the other bound, so a low bound above the high one can be stored and
''' must be handled wherever the numbers are drawn.
''' </summary>
Public Class BasicDivisionQuotient
    Implements ICloneable


#Region " Private Members "

    Private _rangeHigh As Long = 9
    Private _rangeLow As Long = 1
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region


#Region " Public Constructors "

    ''' <summary>
    ''' Every field is a Long or an enum, so the shallow MemberwiseClone copy shares no state with
    ''' the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim c As BasicDivisionQuotient
        c = DirectCast(MemberwiseClone(), BasicDivisionQuotient)
        Return c
    End Function

#End Region


#Region " Public Properties "

  ''' <summary>
  ''' The validator allows 0 through 999, so a quotient of zero can be chosen from the grid.
  ''' </summary>
  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal Value As Long)
            _rangeHigh = Value
        End Set
    End Property

  <System.ComponentModel.Browsable(True), PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 0L, 999L)> _
  Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal Value As Long)
            _rangeLow = Value
        End Set
    End Property

  ''' <summary>
  ''' The radio buttons built in GetProperties show these two strings as the choices.
  ''' </summary>
  <System.ComponentModel.Browsable(True), PropertyValueDisplayedAs(New String() {"Normal", "Balanced"})> _
  Public Property Distribution() As DistributionEnumeration
        Get
            Return _distribution
        End Get
        Set(ByVal Value As DistributionEnumeration)
            _distribution = Value
        End Set
    End Property

#End Region


#Region " Public Methods "

    ''' <summary>
    ''' Adds a caller-named subcategory under categoryEnum and binds its rows to this object by the
    ''' property-name strings, which must match the property names exactly.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)

        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        ' create property enumerators
        Dim subCatEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        ' append subcategory/property
        subCatEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        ' create a range string for property comments
        Dim rangeString As String = 0.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) & " to " & 999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        'append properties, name them according to their value property name, add a comment
        propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range High", Me, "RangeHigh", "")
        ' The text here prints "0 to 999" with N0 formatting and is kept in step with the
        ' validator attribute by hand.
        propEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeString
        propEnum.Property.Tag = PropertyTagEnumeration.Generate


        ' the following is redundant, used for consistency, and it could be removed
        propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range Low", Me, "RangeLow", "")
        propEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeString
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

        ' add radio button look for better graphical display
        propEnum = propGrid.AppendProperty(subCatEnum, 3, "Distribution", Me, "Distribution", "")
        ' Switches the Distribution row from the default editor to radio buttons.
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum.Property.Value.Look = New PropertyRadioButtonLook()
        ' Row height grows with the number of displayed values, giving each choice its own line.
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues().Length

        propEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

    End Sub


    ''' <summary>
    ''' Returns the writer unchanged when it is Nothing, otherwise whatever XmlUtilities hands back.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter
        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Quotient")
        Return writer
    End Function

    ''' <summary>
    ''' Reports True in every case; the result does not show whether a "Quotient" value was found.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "Quotient")

        Return True

    End Function

#End Region

End Class

#End Region
