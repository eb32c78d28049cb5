' Stand-in for DevComponents.DotNetBar.SuperTooltip and SuperTooltipInfo (a commercial library that can't be had
' here): SetSuperTooltip shows the header and body text as the tooltip of a control or of an item's control.

Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' The texts, images and colour of one tooltip.
    ''' </summary>
    Public Class SuperTooltipInfo

        Public Sub New()
        End Sub

        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor)
            Me.HeaderText = headerText
            Me.FooterText = footerText
            Me.BodyText = bodyText
            Me.BodyImage = bodyImage
            Me.FooterImage = footerImage
            Me.Color = color
        End Sub

        Public Sub New(headerText As String, footerText As String, bodyText As String, bodyImage As Image, footerImage As Image, color As eTooltipColor,
                       headerVisible As Boolean, footerVisible As Boolean, customSize As Size)
            Me.New(headerText, footerText, bodyText, bodyImage, footerImage, color)
            Me.HeaderVisible = headerVisible
            Me.FooterVisible = footerVisible
            Me.CustomSize = customSize
        End Sub

        Public Property HeaderText As String
        Public Property FooterText As String
        Public Property BodyText As String
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor
        Public Property HeaderVisible As Boolean = True
        Public Property FooterVisible As Boolean
        Public Property CustomSize As Size

        ''' <summary>
        ''' The header (when visible) above the body, with markup tags removed.
        ''' </summary>
        Friend Function ToText() As String
            Dim body As String = Regex.Replace(If(BodyText, String.Empty), "<[^>]+>", String.Empty)
            If Not HeaderVisible OrElse String.IsNullOrEmpty(HeaderText) Then Return body
            Return HeaderText & If(body = String.Empty, String.Empty, vbCrLf & body)
        End Function
    End Class

    ''' <summary>
    ''' Shows tooltips through a Windows Forms ToolTip.
    ''' </summary>
    Public Class SuperTooltip
        Inherits Component

        Private ReadOnly m_tip As New ToolTip With {.ShowAlways = True}

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DefaultTooltipSettings As New SuperTooltipInfo
        Public Property DefaultFont As Font
        Public Property LicenseKey As String
        Public Property CheckTooltipPosition As Boolean
        Public Property PositionBelowControl As Boolean
        Public Property MinimumTooltipSize As Size
        Public Property ShowTooltipImmediately As Boolean

        ''' <summary>
        ''' Milliseconds after which a tooltip hides once the mouse leaves; kept as set.
        ''' </summary>
        Public Property DelayTooltipHideDuration As Integer

        ''' <summary>
        ''' Milliseconds a tooltip stays shown.
        ''' </summary>
        Public Property TooltipDuration As Integer
            Get
                Return m_tip.AutoPopDelay
            End Get
            Set(value As Integer)
                m_tip.AutoPopDelay = If(value > 0, value * 1000, 5000)
            End Set
        End Property

        ''' <summary>
        ''' Gives a control or item (component) its tooltip; Nothing removes it.
        ''' </summary>
        Public Sub SetSuperTooltip(component As Object, info As SuperTooltipInfo)
            Dim text As String = If(info Is Nothing, Nothing, info.ToText())
            If TypeOf component Is BaseItem Then
                DirectCast(component, BaseItem).SetTooltip(m_tip, text)
            ElseIf TypeOf component Is Control Then
                m_tip.SetToolTip(DirectCast(component, Control), text)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
