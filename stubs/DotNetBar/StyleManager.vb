' Stand-in for DevComponents.DotNetBar.StyleManager and its Metro colour parameters (a commercial library that can't
' be had here): the theme's canvas and base colours, which the colour scheme parts of the other controls follow.

Imports System.ComponentModel

Namespace DevComponents.DotNetBar.Metro.ColorTables

    ''' <summary>
    ''' The two colours a Metro theme is made from.
    ''' </summary>
    Public Class MetroColorGeneratorParameters

        Public Sub New()
        End Sub

        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub

        Public Property CanvasColor As Color = Color.White
        Public Property BaseColor As Color = Color.FromArgb(43, 87, 154)
    End Class

End Namespace

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Holds the theme colours. Setting MetroColorParameters repaints the open forms in the new colours.
    ''' </summary>
    Public Class StyleManager
        Inherits Component

        Private Shared s_parameters As New Metro.ColorTables.MetroColorGeneratorParameters

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
            Get
                Return s_parameters
            End Get
            Set(value As Metro.ColorTables.MetroColorGeneratorParameters)
                s_parameters = If(value, New Metro.ColorTables.MetroColorGeneratorParameters)
                For Each f As Form In Application.OpenForms
                    Restyle(f)
                Next
            End Set
        End Property

        ''' <summary>
        ''' The colour of a part of the colour scheme in the current theme; Color.Empty for None.
        ''' </summary>
        Friend Shared Function GetSchemeColor(part As eColorSchemePart) As Color
            Select Case part
                Case eColorSchemePart.PanelBackground, eColorSchemePart.PanelBackground2, eColorSchemePart.BarBackground
                    Return If(s_parameters.CanvasColor.IsEmpty, SystemColors.Control, s_parameters.CanvasColor)
                Case eColorSchemePart.PanelBorder, eColorSchemePart.PanelTitleBorder
                    Return SystemColors.ControlDark
                Case eColorSchemePart.PanelText, eColorSchemePart.ItemText
                    Return SystemColors.ControlText
                Case eColorSchemePart.SuperTabItemCheckBackground
                    Return s_parameters.BaseColor
            End Select
            Return Color.Empty
        End Function

        ''' <summary>
        ''' Applies the theme to the styled controls under a control.
        ''' </summary>
        Private Shared Sub Restyle(c As Control)
            If TypeOf c Is PanelEx Then DirectCast(c, PanelEx).ApplyStyle()
            If TypeOf c Is ItemPanel Then DirectCast(c, ItemPanel).ApplyBackground()
            If TypeOf c Is SuperTabControl Then DirectCast(c, SuperTabControl).ShowSelected()
            For Each child As Control In c.Controls
                Restyle(child)
            Next
            c.Invalidate()
        End Sub
    End Class

End Namespace
