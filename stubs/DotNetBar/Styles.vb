' Stand-in for the style objects of DevComponents.DotNetBar (ColorEx, ItemStyle, ElementStyle; a commercial library
' that can't be had here): plain settings that the controls holding them read when they draw. A colour given as a
' colour scheme part follows the StyleManager's theme colours.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' A colour given either directly (Color) or as a part of the colour scheme (ColorSchemePart).
    ''' </summary>
    Public Class ColorEx
        Private m_color As Color = Color.Empty
        Private m_part As eColorSchemePart = eColorSchemePart.None
        Friend Changed As Action

        Public Property Color As Color
            Get
                Return m_color
            End Get
            Set(value As Color)
                m_color = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property ColorSchemePart As eColorSchemePart
            Get
                Return m_part
            End Get
            Set(value As eColorSchemePart)
                m_part = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        ''' <summary>
        ''' The colour to draw with: the direct colour, else the scheme part's colour, else Color.Empty.
        ''' </summary>
        Friend Function Resolve() As Color
            If Not m_color.IsEmpty Then Return m_color
            Return StyleManager.GetSchemeColor(m_part)
        End Function
    End Class

    ''' <summary>
    ''' The Style of PanelEx and PanelDockContainer: background (BackColor1 to BackColor2 at GradientAngle),
    ''' text colour and a single-line border on the chosen sides.
    ''' </summary>
    Public Class ItemStyle
        Friend Changed As Action

        Public Sub New()
            For Each c As ColorEx In {BackColor1, BackColor2, BorderColor, ForeColor}
                c.Changed = Sub() OnChanged()
            Next
        End Sub

        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property GradientAngle As Integer
        Public Property Alignment As StringAlignment
        Public Property LineAlignment As StringAlignment
        Public Property MarginTop As Integer

        Private m_border As eBorderType
        Public Property Border As eBorderType
            Get
                Return m_border
            End Get
            Set(value As eBorderType)
                m_border = value
                OnChanged()
            End Set
        End Property

        Private m_borderSide As eBorderSide = eBorderSide.Left Or eBorderSide.Right Or eBorderSide.Top Or CType(8, eBorderSide)
        ''' <summary>
        ''' Sides that get the border; all four until set.
        ''' </summary>
        Public Property BorderSide As eBorderSide
            Get
                Return m_borderSide
            End Get
            Set(value As eBorderSide)
                m_borderSide = value
                OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub

        ''' <summary>
        ''' Paints the background and border of a control with this style.
        ''' </summary>
        Friend Sub Paint(g As Graphics, bounds As Rectangle)
            Dim c1 As Color = BackColor1.Resolve(), c2 As Color = BackColor2.Resolve()
            If Not c1.IsEmpty AndAlso Not c2.IsEmpty AndAlso c1 <> c2 AndAlso bounds.Width > 0 AndAlso bounds.Height > 0 Then
                Using b As New Drawing2D.LinearGradientBrush(bounds, c1, c2, GradientAngle)
                    g.FillRectangle(b, bounds)
                End Using
            End If
            If m_border = eBorderType.SingleLine Then
                Dim bc As Color = BorderColor.Resolve()
                If bc.IsEmpty Then bc = SystemColors.ControlDark
                Using p As New Pen(bc)
                    Dim r As Rectangle = New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                    If (m_borderSide And eBorderSide.Left) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
                    If (m_borderSide And eBorderSide.Right) <> 0 Then g.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom)
                    If (m_borderSide And eBorderSide.Top) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Right, r.Top)
                    If (m_borderSide And CType(8, eBorderSide)) <> 0 Then g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>
    ''' BackgroundStyle, TileStyle, TitleStyle and Border of the controls and items: plain settings. The colours,
    ''' text colour, font and padding are used by the controls and items that show them.
    ''' </summary>
    Public Class ElementStyle
        Friend Changed As Action
        Private m_backColor As Color = Color.Empty
        Private m_textColor As Color = Color.Empty

        Public Property [Class] As String = String.Empty
        Public Property CornerType As eCornerType

        Public Property BackColor As Color
            Get
                Return m_backColor
            End Get
            Set(value As Color)
                m_backColor = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return m_textColor
            End Get
            Set(value As Color)
                m_textColor = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property Font As Font
        Public Property TextAlignment As eStyleTextAlignment
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderLeftColorSchemePart As eColorSchemePart
        Public Property BorderRightColorSchemePart As eColorSchemePart
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderBottomColorSchemePart As eColorSchemePart
        Public Property MarginLeft As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer

        ''' <summary>
        ''' The background to show: BackColor, else the scheme part's colour, else Color.Empty.
        ''' </summary>
        Friend Function ResolveBackColor() As Color
            If Not m_backColor.IsEmpty Then Return m_backColor
            Return StyleManager.GetSchemeColor(BackColorSchemePart)
        End Function

        Friend ReadOnly Property Padding As Padding
            Get
                Return New Padding(MarginLeft + PaddingLeft, PaddingTop, PaddingRight, PaddingBottom)
            End Get
        End Property
    End Class

End Namespace
