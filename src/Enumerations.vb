Namespace Enumerations

    ''' <summary>
    ''' How random values spread over a range: Normal draws evenly over the whole range, Balanced
    ''' gives each order of magnitude (see MyMath.DigitRange) the same share.
    ''' </summary>
    Public Enum DistributionEnumeration
        Normal
        Balanced
    End Enum

    ''' <summary>
    ''' Property grid row tags, compared by name: a changed Refresh row redraws the view, a
    ''' changed Generate row rebuilds the game.
    ''' </summary>
    Public Enum PropertyTagEnumeration
        Category
        Generate
        Refresh
    End Enum

    ''' <summary>
    ''' Property grid row ids, as the rows pass them to AppendProperty: the editbutton rows (font
    ''' and list editors) pass 6 and the editupdown rows pass 4, so up/down steps them by one. No
    ''' row passes LineWidth, LinesVisible or the list border ids today.
    ''' </summary>
    Public Enum PropertyIdEnumeration
        FontSize = 4
        LineWidth = 5
        EditButton = 6
        LinesVisible = 7
        ListBordersColor = 9
        ListBordersWidth = 10
    End Enum

    ''' <summary>
    ''' The data element shown on the cards and call sheets.
    ''' </summary>
    Public Enum VisibleElementEnumeration
        Answers
        Pictures
        Clues
        PicturesWithAnswers
        PicturesWithClues
    End Enum

    Public Enum CallItemOrder
        Random
        Alphabetical
    End Enum

    ''' <summary>
    ''' The number of call items: the number of active items times one to five.
    ''' </summary>
    Public Enum CallItemsEnumeration
        SameAsActive
        TwoXActive
        ThreeXActive
        FourXActive
        FiveXActive
    End Enum

    Public Enum NumberingEnumeration
        None
        Sheet
        Continuous
    End Enum

    Public Enum FractionStyleEnumeration
        Horizontal
        Vertical
    End Enum

    Public Enum ConversionType
        FractionToDecimal
        DecimalToFraction
        Mixed
    End Enum

    ''' <summary>
    ''' Decimal places to round to; the value plus one is the number of places (RoundTo1 = 0).
    ''' </summary>
    Public Enum DecimalRoundingEnumeration
        RoundTo1
        RoundTo2
        RoundTo3
        RoundTo4
        RoundTo5
        RoundTo6
    End Enum

    ''' <summary>
    ''' The operations of the quick facts game; a set of them may be combined.
    ''' </summary>
    <Flags()> _
    Public Enum QuickFactsOperationEnumeration
        Addition = 1
        Subtraction = 2
        Multiplication = 4
        Division = 8
    End Enum

    ''' <summary>
    ''' Member names equal the category names of the metric units.
    ''' </summary>
    Public Enum MetricCategoryEnumeration
        Length
        Mass
        Capacity
    End Enum

    Public Enum MetricConversionDirectionEnumeration
        SmallToLarge
        SmallToLargest
        LargeToSmall
        LargeToSmallest
        Mixed
    End Enum

    Public Enum MetricLiterFormatEnumeration
        Lowercase
        Uppercase
    End Enum

    ''' <summary>
    ''' Common rounds the midpoint away from zero, Unbiased to the nearest even digit.
    ''' </summary>
    Public Enum RoundingMethodEnumeration
        Common
        Unbiased
    End Enum

    ''' <summary>
    ''' Clock face styles; the values are the style codes of the clock tags CardTableCell draws.
    ''' </summary>
    <Flags()> _
    Public Enum TimeClockEnumeration
        Standard = 1
        Minimal = 2
        Roman = 4
        NoMinutes = 8
    End Enum

End Namespace
