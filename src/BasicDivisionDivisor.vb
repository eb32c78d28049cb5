' Holds the settings for the divisor in a basic division game: a low and high bound, defaulting to
' 1 and 9, and a Normal or Balanced distribution. GetProperties shows these three values in a
' SmartPropertyGrid subcategory bound to this instance, so edits in the grid go straight into the
' properties. WriteProperties and ReadProperties pass the object to XmlUtilities under the name
' "Divisor" to save and restore the same values. Clone gives a separate copy.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports System.Xml.XPath
Imports VisualHint.SmartPropertyGrid
Imports ZallaLor.SchoolhouseBingo3.Enumerations


#Region "BasicDivisionDivisor class"

''' <summary>
''' RangeLow and RangeHigh are stored exactly as set, and neither setter compares them, so keeping
''' low at or below high is left to the code that draws numbers from them.
''' </summary>
Public Class BasicDivisionDivisor
    Implements ICloneable


#Region " Private Members "

    Private _rangeHigh As Long = 9
    Private _rangeLow As Long = 1
    Private _distribution As DistributionEnumeration = DistributionEnumeration.Normal

#End Region


#Region " Public Constructors "

    ''' <summary>
    ''' MemberwiseClone copies the two Long bounds and the enum by value, so changing the clone
    ''' never changes this instance.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim c As BasicDivisionDivisor
        c = CType(MemberwiseClone, BasicDivisionDivisor)
        Return c
    End Function

#End Region


#Region " Public Properties "

  ''' <summary>
  ''' The grid's min/max validator limits the divisor to 1 through 999, so zero is rejected when
  ''' typed into the grid.
  ''' </summary>
  <PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 1L, 999L), _
  System.ComponentModel.Browsable(True)> Public Property RangeHigh() As Long
        Get
            Return _rangeHigh
        End Get
        Set(ByVal Value As Long)
            _rangeHigh = Value
        End Set
    End Property

  <PropertyValidatorAttribute(GetType(PropertyValidatorMinMax), 1L, 999L), _
  System.ComponentModel.Browsable(True)> Public Property RangeLow() As Long
        Get
            Return _rangeLow
        End Get
        Set(ByVal Value As Long)
            _rangeLow = Value
        End Set
    End Property

  ''' <summary>
  ''' These two display strings are the choices the radio buttons show, one per
  ''' DistributionEnumeration value.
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
    ''' Adds a subcategory named by the caller under categoryEnum and binds three rows to this
    ''' object by property name, so renaming RangeHigh, RangeLow or Distribution means updating the
    ''' matching string here too.
    ''' </summary>
    Public Sub GetProperties(ByVal propGrid As PropertyGrid, ByVal categoryEnum As PropertyEnumerator, ByVal subcategoryName As String)

        If propGrid Is Nothing Then Throw New ArgumentNullException("propGrid")

        ' create property enumerators
        Dim subCatEnum As PropertyEnumerator = Nothing
        Dim propEnum As PropertyEnumerator = Nothing

        ' append subcategory/property
        subCatEnum = propGrid.AppendSubCategory(categoryEnum, 1, subcategoryName)

        ' create a range string for property comments
        Dim rangeString As String = 1.ToString("N0", System.Globalization.CultureInfo.CurrentCulture) & " to " & 999.ToString("N0", System.Globalization.CultureInfo.CurrentCulture)

        ' append properties, name them according to their value property name, add a comment
        propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range High", Me, "RangeHigh", "")
        ' rangeString repeats the validator's bounds of 1 and 999 by hand, so changing one means
        ' changing the other; N0 prints them with no decimals, giving "1 to 999".
        propEnum.Property.Comment = "Sets the high end of the value range. Valid values: " & rangeString
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

        ' the following is redundant, used for consistency
        propEnum = propGrid.AppendProperty(subCatEnum, 1, "Range Low", Me, "RangeLow", "")
        propEnum.Property.Comment = "Sets the low end of the value range. Valid values: " & rangeString
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

        ' add radio button look for better graphical display
        propEnum = propGrid.AppendProperty(subCatEnum, 3, "Distribution", Me, "Distribution", "")
        ' The registered "radiobutton" feel, with a radio button look, shows the enum as a list of
        ' choices.
        propEnum.Property.Feel = propGrid.GetRegisteredFeel("radiobutton")
        propEnum.Property.Value.Look = New PropertyRadioButtonLook()
        ' The row height is multiplied by the number of displayed values, so each choice gets its
        ' own line.
        propEnum.Property.HeightMultiplier = propEnum.Property.Value.GetDisplayedValues().Length

        propEnum.Property.Comment = "Determines whether numbers have a normal or balanced distribution of values across the selected range."
        propEnum.Property.Tag = PropertyTagEnumeration.Generate

    End Sub


    ''' <summary>
    ''' Hands back the writer it was given, and a Nothing writer is returned unchanged with nothing
    ''' written.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlTextWriter) As XmlTextWriter

        If writer IsNot Nothing Then writer = XmlUtilities.WriteProperties(writer, Me, "Divisor")

        Return writer

    End Function


    ''' <summary>
    ''' Always returns True, whatever the XML held; the iterator is passed on as received, so the
    ''' caller decides where it points.
    ''' </summary>
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "Divisor")

        Return True

    End Function

#End Region

End Class

#End Region
