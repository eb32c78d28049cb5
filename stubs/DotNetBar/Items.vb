' Stand-in for the items of DevComponents.DotNetBar and DevComponents.DotNetBar.Metro (BaseItem, ButtonItem,
' LabelItem, CheckBoxItem, ItemContainer, ColorPickerDropDown, MetroTileItem, DockContainerItem, Command; a
' commercial library that can't be had here). An item is a component; the host that holds it (ItemPanel,
' MetroTilePanel, Bar, an ItemContainer) shows it as a Windows Forms control made by the item, which follows the
' item's Text, Image, Enabled and Visible and raises the item's Click.

Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' The items of an item or a host. Changed runs after every change so that the holder shows the new list.
    ''' </summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Friend Changed As Action

        Public Sub AddRange(items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Changed IsNot Nothing Then Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Changed IsNot Nothing Then Changed()
        End Sub

        ''' <summary>
        ''' This list and, depth first, the sub-items of its items.
        ''' </summary>
        Friend Iterator Function AllItems() As IEnumerable(Of BaseItem)
            For Each item As BaseItem In Me
                Yield item
                For Each subItem As BaseItem In item.SubItems.AllItems()
                    Yield subItem
                Next
            Next
        End Function
    End Class

    ''' <summary>
    ''' The base of all items.
    ''' </summary>
    Public Class BaseItem
        Inherits Component

        Private m_text As String = String.Empty
        Private m_image As Image
        Private m_enabled As Boolean = True
        Private m_visible As Boolean = True
        Private m_command As Command
        Private m_tooltip As String, m_tooltipOwner As ToolTip
        Private Shared s_tip As ToolTip
        ''' <summary>
        ''' The control that shows this item; Nothing until a host shows it.
        ''' </summary>
        Friend View As Control

        Public Event Click As EventHandler

        Public Sub New()
            SubItems.Changed = AddressOf OnSubItemsChanged
        End Sub

        Public Property Name As String = String.Empty
        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean
        Public ReadOnly Property SubItems As New SubItemsCollection
        ''' <summary>
        ''' Keys that run this item (see DotNetBarManager.AutoDispatchShortcuts).
        ''' </summary>
        Public ReadOnly Property Shortcuts As New List(Of eShortcut)

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = If(value, String.Empty)
                RefreshView()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_image
            End Get
            Set(value As Image)
                m_image = value
                RefreshView()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(value As Boolean)
                m_enabled = value
                RefreshView()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                RefreshView()
            End Set
        End Property

        ''' <summary>
        ''' The command run when the item is clicked; the item follows the command's Enabled.
        ''' </summary>
        Public Property Command As Command
            Get
                Return m_command
            End Get
            Set(value As Command)
                If m_command IsNot Nothing Then m_command.Items.Remove(Me)
                m_command = value
                If value IsNot Nothing Then
                    value.Items.Add(Me)
                    Enabled = value.Enabled
                End If
            End Set
        End Property

        ''' <summary>
        ''' Raises Click and runs the Command, as a click on the item does.
        ''' </summary>
        Public Sub RaiseClick()
            If Not m_enabled Then Exit Sub
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
            If m_command IsNot Nothing Then m_command.Execute(Me)
        End Sub

        ''' <summary>
        ''' The control that shows this item, made on first use.
        ''' </summary>
        Friend Function GetView() As Control
            If View Is Nothing OrElse View.IsDisposed Then
                View = CreateView()
                AddHandler View.Click, Sub() RaiseClick()
                RefreshView()
            End If
            Return View
        End Function

        ''' <summary>
        ''' Makes the control that shows this item: a flat button with the Text and Image, that takes no focus.
        ''' </summary>
        Protected Overridable Function CreateView() As Control
            Return New ItemButton With {.FlatStyle = FlatStyle.Flat, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                .BackColor = Color.Transparent, .TextImageRelation = TextImageRelation.ImageBeforeText, .Margin = New Padding(1)}
        End Function

        ''' <summary>
        ''' Shows the item's state on its control.
        ''' </summary>
        Protected Overridable Sub RefreshView()
            If View Is Nothing Then Exit Sub
            View.Text = m_text
            View.Enabled = m_enabled
            View.Visible = m_visible
            Dim b As ButtonBase = TryCast(View, ButtonBase)
            If b IsNot Nothing Then
                b.Image = m_image
                b.FlatAppearance.BorderSize = 0
            End If
            If m_tooltipOwner IsNot Nothing Then m_tooltipOwner.SetToolTip(View, m_tooltip)
        End Sub

        ''' <summary>
        ''' The tooltip text of the item's control.
        ''' </summary>
        Public Property Tooltip As String
            Get
                Return m_tooltip
            End Get
            Set(value As String)
                If s_tip Is Nothing Then s_tip = New ToolTip With {.ShowAlways = True}
                SetTooltip(s_tip, value)
            End Set
        End Property

        ''' <summary>
        ''' Shows text as the tooltip of the item's control (SuperTooltip.SetSuperTooltip).
        ''' </summary>
        Friend Sub SetTooltip(owner As ToolTip, text As String)
            m_tooltipOwner = owner
            m_tooltip = text
            RefreshView()
        End Sub

        Protected Overridable Sub OnSubItemsChanged()
        End Sub
    End Class

    ''' <summary>
    ''' A button that takes no focus when clicked, as the items of a bar take none.
    ''' </summary>
    Friend Class ItemButton
        Inherits Button

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Private m_imagePosition As eImagePosition

        Public Sub New()
        End Sub

        Public Sub New(name As String, text As String)
            Me.Name = name
            Me.Text = text
        End Sub

        Public Property ImagePosition As eImagePosition
            Get
                Return m_imagePosition
            End Get
            Set(value As eImagePosition)
                m_imagePosition = value
                RefreshView()
            End Set
        End Property

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            Dim b As ButtonBase = TryCast(View, ButtonBase)
            If b IsNot Nothing Then b.TextImageRelation = If(m_imagePosition = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
        End Sub
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Protected Overrides Function CreateView() As Control
            Return New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left, .BackColor = Color.Transparent, .Padding = New Padding(2, 4, 2, 4)}
        End Function
    End Class

    ''' <summary>
    ''' An item shown as a check box; a click toggles Checked.
    ''' </summary>
    Public Class CheckBoxItem
        Inherits BaseItem

        Private m_checked As Boolean

        Public Property Checked As Boolean
            Get
                Return m_checked
            End Get
            Set(value As Boolean)
                m_checked = value
                RefreshView()
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(m_checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value <> CheckState.Unchecked
            End Set
        End Property

        Protected Overrides Function CreateView() As Control
            Dim box As New CheckBox With {.AutoSize = True, .Anchor = AnchorStyles.Left, .BackColor = Color.Transparent}
            AddHandler box.CheckedChanged, Sub() m_checked = box.Checked
            Return box
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            If View IsNot Nothing Then DirectCast(View, CheckBox).Checked = m_checked
        End Sub
    End Class

    ''' <summary>
    ''' Lays its SubItems out in a row (wrapping when MultiLine).
    ''' </summary>
    Public Class ItemContainer
        Inherits BaseItem

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public Property ItemSpacing As Integer
        Public Property VerticalItemAlignment As eVerticalItemsAlignment
        Public Property MultiLine As Boolean
        Public Property FixedSize As Size

        Protected Overrides Function CreateView() As Control
            Dim panel As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                .WrapContents = MultiLine, .BackColor = Color.Transparent, .Anchor = AnchorStyles.Left, .Padding = BackgroundStyle.Padding,
                .Margin = New Padding(If(BeginGroup, 12, 0), 0, 0, 0)}
            If FixedSize.Width > 0 AndAlso FixedSize.Height > 0 Then
                panel.AutoSize = False
                panel.Size = FixedSize
            Else
                panel.MinimumSize = FixedSize
            End If
            ItemHost.Fill(panel, SubItems, ItemSpacing)
            Return panel
        End Function

        Protected Overrides Sub OnSubItemsChanged()
            If View IsNot Nothing Then ItemHost.Fill(View, SubItems, ItemSpacing)
        End Sub

        Protected Overrides Sub RefreshView()
            If View Is Nothing Then Exit Sub
            View.Enabled = Enabled
            View.Visible = Visible
        End Sub
    End Class

    ''' <summary>
    ''' A button that lets the user choose a colour (a ColorDialog); SelectedColor is shown as a swatch on its image.
    ''' </summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem

        Private m_color As Color = Color.Empty
        Private m_rect As New Rectangle(0, 0, 16, 16)

        Public Event SelectedColorChanged As EventHandler
        Public Property AutoExpandOnClick As Boolean
        Public Property ColorTable As eButtonColor

        Public Property SelectedColor As Color
            Get
                Return m_color
            End Get
            Set(value As Color)
                If value = m_color Then Exit Property
                m_color = value
                RefreshView()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedColorImageRectangle As Rectangle
            Get
                Return m_rect
            End Get
            Set(value As Rectangle)
                m_rect = value
                RefreshView()
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim picked As Color = PickColor(If(View IsNot Nothing, View.FindForm(), Nothing), m_color)
            If Not picked.IsEmpty Then SelectedColor = picked
        End Sub

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            If View IsNot Nothing Then DirectCast(View, ButtonBase).Image = MakeSwatchImage(Image, m_color, m_rect)
        End Sub

        ''' <summary>
        ''' Asks the user for a colour; Color.Empty when cancelled.
        ''' </summary>
        Friend Shared Function PickColor(owner As IWin32Window, current As Color) As Color
            Using dlg As New ColorDialog With {.Color = If(current.IsEmpty, Color.Black, current), .FullOpen = True}
                If dlg.ShowDialog(owner) = DialogResult.OK Then Return dlg.Color
            End Using
            Return Color.Empty
        End Function

        ''' <summary>
        ''' A copy of image (a blank one when Nothing) with rect filled in the colour.
        ''' </summary>
        Friend Shared Function MakeSwatchImage(image As Image, color As Color, rect As Rectangle) As Image
            Dim bmp As Bitmap = If(image IsNot Nothing, New Bitmap(image), New Bitmap(Math.Max(1, rect.Right), Math.Max(1, rect.Bottom)))
            If Not color.IsEmpty Then
                Using g As Graphics = Graphics.FromImage(bmp), b As New SolidBrush(color)
                    g.FillRectangle(b, rect)
                    g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                End Using
            End If
            Return bmp
        End Function
    End Class

    ''' <summary>
    ''' Shows the Control of the item inside the Bar that holds it, at Width.
    ''' </summary>
    Public Class DockContainerItem
        Inherits BaseItem

        Private m_control As Control
        Private m_width As Integer = 150
        ''' <summary>
        ''' The Bar that holds this item, set by the Bar.
        ''' </summary>
        Friend Bar As Bar

        Public Property Cursor As Cursor

        Public Property Control As Control
            Get
                Return m_control
            End Get
            Set(value As Control)
                m_control = value
                If Bar IsNot Nothing Then Bar.ArrangeItems()
            End Set
        End Property

        ''' <summary>
        ''' The width of the pane; setting it sizes the Bar's DockSite.
        ''' </summary>
        Public Property Width As Integer
            Get
                Return m_width
            End Get
            Set(value As Integer)
                m_width = value
                If Bar IsNot Nothing Then Bar.SetPaneWidth(value)
            End Set
        End Property

        Friend Sub TakeWidth(value As Integer)
            m_width = value
        End Sub
    End Class

    ''' <summary>
    ''' A command that items are bound to (BaseItem.Command): Executed is raised when a bound item is clicked or
    ''' Execute is called, and Enabled passes to the bound items.
    ''' </summary>
    Public Class Command
        Inherits Component

        Private m_enabled As Boolean = True
        Friend ReadOnly Items As New List(Of BaseItem)

        Public Event Executed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String = String.Empty

        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(value As Boolean)
                m_enabled = value
                For Each item As BaseItem In Items
                    item.Enabled = value
                Next
            End Set
        End Property

        Public Sub Execute()
            Execute(Me)
        End Sub

        Friend Sub Execute(sender As Object)
            If m_enabled Then RaiseEvent Executed(sender, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro

    ''' <summary>
    ''' A tile: a square button of TileSize in the TileStyle colours, with the Image above the TitleText and Text.
    ''' </summary>
    Public Class MetroTileItem
        Inherits DevComponents.DotNetBar.BaseItem

        Private m_titleText As String = String.Empty

        Public ReadOnly Property TileStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property TileSize As New Size(120, 120)
        Public Property TileColor As eMetroTileColor
        Public Property CheckBehavior As eMetroTileCheckBehavior
        Public Property SymbolColor As Color
        Public Property ImageIndent As Point
        Public Property ImageTextAlignment As ContentAlignment = ContentAlignment.TopCenter
        Public Property TitleTextAlignment As ContentAlignment
        Public Property AnimationEnabled As Boolean
        Public Property AutoCollapseOnClick As Boolean

        Public Property TitleText As String
            Get
                Return m_titleText
            End Get
            Set(value As String)
                m_titleText = If(value, String.Empty)
                RefreshView()
            End Set
        End Property

        Public Sub New()
            TileStyle.Changed = AddressOf RefreshView
        End Sub

        Protected Overrides Function CreateView() As Control
            Return New Button With {.FlatStyle = FlatStyle.Flat, .TextImageRelation = TextImageRelation.ImageAboveText, .Margin = New Padding(3)}
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            If View Is Nothing Then Exit Sub
            Dim b As Button = DirectCast(View, Button)
            b.Text = If(Text = String.Empty, m_titleText, If(m_titleText = String.Empty, Text, m_titleText & vbLf & Text))
            b.ImageAlign = ImageTextAlignment
            b.Size = TileSize
            b.Padding = TileStyle.Padding
            b.BackColor = If(TileStyle.BackColor.IsEmpty, StyleManager.GetSchemeColor(eColorSchemePart.SuperTabItemCheckBackground), TileStyle.BackColor)
            b.ForeColor = If(TileStyle.TextColor.IsEmpty, Color.White, TileStyle.TextColor)
        End Sub
    End Class

End Namespace
