Imports System.Drawing

''' <summary>
''' Stacked fraction: numerator, divider line, then denominator. A numerator text of "#" marks the
''' horizontal style; then the width is zero and no part is placed across or drawn.
''' </summary>
Public Class FractionLabel
  Inherits ZallaLor.SchoolhouseBingo3.XLabel

#  Region "Declarations"
  Private _numerator As New TextLabel
  Private _denominator As New TextLabel
  Private _dividerLine As New MyLine
  Private disposedValue As Boolean
#  End Region

#  Region "Public Enumerations"
#  End Region

#  Region "Public Properties"
  Public Property Numerator() As TextLabel
    Get
      Return _numerator
    End Get
    Set(ByVal Value As TextLabel)
      _numerator = Value
    End Set
  End Property
  Public Property Denominator() As TextLabel
    Get
      Return _denominator
    End Get
    Set(ByVal Value As TextLabel)
      _denominator = Value
    End Set
  End Property
  Public Property DividerLine() As MyLine
    Get
      Return _dividerLine
    End Get
    Set(ByVal Value As MyLine)
      _dividerLine = Value
    End Set
  End Property
#  End Region

#  Region "Construction and Destruction"
#  End Region

#  Region "Public Methods"
  Public Sub Update(ByVal reducedFont As Font, ByVal color As Color)

    ' Update the color
    Me.Color = color
    Me.Numerator.Font = reducedFont
    Me.Numerator.Color = color
    Me.Numerator.Alignment = StringAlignment.Near
    Me.Denominator.Font = reducedFont
    Me.Denominator.Color = color
    Me.Denominator.Alignment = StringAlignment.Near
    Me.DividerLine.Color = color

  End Sub
  ''' <summary>
  ''' Child sizes must be measured first, since width and height are built from them. Call this
  ''' before SetLocationLeft and SetLocationTop, which read these sizes.
  ''' </summary>
  Public Sub CalculateDimensions()

    Numerator.CalculateDimensions()
    Denominator.CalculateDimensions()
    CalculateWidth()
    CalculateHeight()

  End Sub
  Private Sub CalculateWidth()
    Width = (MaxFractionWidth() * 1)
  End Sub
  Private Sub CalculateHeight()
    Dim newHeight As Integer
    newHeight = newHeight + Numerator.Height
    newHeight = newHeight + DividerLine.Width
    newHeight = newHeight + Denominator.Height
    Height = newHeight
  End Sub
  Public Overrides Sub SetLocationLeft(ByVal left As Integer)
    Dim locLeft As Integer
    Dim fractionWidth As Integer

    Me.Left = left
    locLeft = left

    ' Set the numerator and denominator centered in the maxFractionWidth
    fractionWidth = MaxFractionWidth()
    ' With Horizontal Fraction-Type, the numerator and denominator are set as one initially
    ' so set left to the numerator and denominator, centered in the MaxFractionWidth
    ' Handle the case where the numerator is set to '#', indicating a Horizontal Fraction-Type has been set
    If Numerator.Text <> "#" Then
      ' Integer division centres each part inside the wider one. Example: fractionWidth 30 and
      ' numerator width 10 give left + 15 - 5 = left + 10.
      Numerator.Left = locLeft + (fractionWidth \ 2) - (Numerator.Width \ 2)
      Denominator.Left = locLeft + (fractionWidth \ 2) - (Denominator.Width \ 2)

      ' Set the left and right boundaries of Divider Line to the MaxFractionWidth left and right boundaries
      Dim w As Integer = MaxFractionWidth()
      DividerLine.X1 = left
      DividerLine.X2 = locLeft + w
    End If

  End Sub
  Public Overrides Sub SetLocationTop(ByVal top As Integer)
    Me.Top = top

    Numerator.Top = top
    ' The line sits right under the numerator, and the denominator starts after the line's
    ' thickness. Example: top 100, numerator height 20 and line width 2 put the line at 120 and
    ' the denominator at 122.
    DividerLine.Y1 = Numerator.Top + Numerator.Height
    DividerLine.Y2 = Numerator.Top + Numerator.Height
    Denominator.Top = DividerLine.Y1 + DividerLine.Width
  End Sub
  Public Function MaxFractionWidth() As Integer
    If Numerator.Text <> "#" Then
      If Numerator.Width > Denominator.Width Then
        Return Numerator.Width
      Else
        Return Denominator.Width
      End If
    Else
      Return 0
    End If
  End Function
  Public Overrides Sub Draw(ByVal graphics As Graphics, ByVal zoom As Single, ByVal offsetLeft As Integer, ByVal offsetTop As Integer, ByVal stringFormat As StringFormat)

    ' Make sure that the Numerator is not '#', otherwise there is a Horizontal fraction style and
    ' No Numerator-Denominator separator
    If Numerator.Text <> "#" Then

      ' Child colours are reset from this label's Color on every draw, so colours set on the
      ' parts directly do not survive.
      Numerator.Color = Color
      Numerator.Draw(graphics, zoom, offsetLeft, offsetTop, stringFormat)
      Denominator.Color = Color
      Denominator.Draw(graphics, zoom, offsetLeft, offsetTop, stringFormat)
      DividerLine.Draw(graphics, zoom, offsetLeft, offsetTop)

    End If

  End Sub
#  End Region

#  Region "Private Methods"

#  End Region

#  Region "Dispose Methods"
  Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)

    If Not Me.disposedValue Then
      If disposing Then
      End If
    End If
    Me.disposedValue = True

  End Sub
#  End Region

End Class
