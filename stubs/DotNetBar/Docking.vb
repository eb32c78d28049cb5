' Stand-in for the docking of DevComponents.DotNetBar (DotNetBarManager, DockSite, Bar, DocumentDockContainer,
' DocumentBarContainer, DocumentBaseContainer; a commercial library that can't be had here). A DockSite is a panel
' docked at its side of the form or user control; the Bar inside it shows its caption and the Control of its
' DockContainerItem (the options pane) at the item's Width, which the user can change by dragging the site's inner
' edge. The manager sends the keys in AutoDispatchShortcuts to the items that carry them.

Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' The layout a DockSite was given by the designer; kept as set.
    ''' </summary>
    Public Class DocumentBaseContainer
    End Class

    Public Class DocumentBarContainer
        Inherits DocumentBaseContainer

        Public Sub New(bar As Bar, width As Integer, height As Integer)
            Me.Bar = bar
            Me.Width = width
            Me.Height = height
        End Sub

        Public ReadOnly Property Bar As Bar
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
    End Class

    Public Class DocumentDockContainer
        Inherits DocumentBaseContainer

        Public Sub New()
        End Sub

        Public Sub New(documents As DocumentBaseContainer(), orientation As eOrientation)
            Me.Documents.AddRange(documents)
            Me.Orientation = orientation
        End Sub

        Public ReadOnly Property Documents As New List(Of DocumentBaseContainer)
        Public Property Orientation As eOrientation
    End Class

    ''' <summary>
    ''' A panel docked at one side that holds Bars; hidden while none of its Bars is visible.
    ''' </summary>
    Public Class DockSite
        Inherits Panel

        Private Const Grip As Integer = 3
        Private m_dragX As Integer = -1

        Public Property DocumentDockContainer As DocumentDockContainer

        ''' <summary>
        ''' True for a site at the left or right, whose inner edge resizes it.
        ''' </summary>
        Private ReadOnly Property IsSide As Boolean
            Get
                Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            End Get
        End Property

        Protected Overrides Sub OnDockChanged(e As EventArgs)
            MyBase.OnDockChanged(e)
            Padding = New Padding(If(Dock = DockStyle.Right, Grip, 0), 0, If(Dock = DockStyle.Left, Grip, 0), 0)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            e.Control.Dock = DockStyle.Fill
        End Sub

        ''' <summary>
        ''' Sizes the site so that its Bar gets the width.
        ''' </summary>
        Friend Sub SetPaneWidth(width As Integer)
            If IsSide Then Me.Width = width + Grip
        End Sub

        Private Function OnGrip(x As Integer) As Boolean
            Return IsSide AndAlso If(Dock = DockStyle.Right, x < Grip, x >= Width - Grip)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso OnGrip(e.X) Then m_dragX = e.X
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Cursor = If(m_dragX >= 0 OrElse OnGrip(e.X), Cursors.VSplit, Cursors.Default)
            If m_dragX < 0 Then Exit Sub
            Dim newWidth As Integer = If(Dock = DockStyle.Right, Width - (e.X - m_dragX), e.X + Grip)
            If Parent IsNot Nothing Then newWidth = Math.Min(newWidth, Parent.ClientSize.Width - 20)
            Width = Math.Max(Grip + 20, newWidth)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_dragX = -1
        End Sub
    End Class

    ''' <summary>
    ''' A bar. With LayoutType DockContainer it shows its Text as a caption (in CaptionForeColor) above the Control of
    ''' its DockContainerItem; otherwise it shows its Items in a row like an ItemPanel.
    ''' </summary>
    Public Class Bar
        Inherits Panel
        Implements ISupportInitialize

        Private m_flow As FlowLayoutPanel
        Private m_captionForeColor As Color = SystemColors.ControlText

        Public Sub New()
            Items.Changed = AddressOf ArrangeItems
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public ReadOnly Property Items As New SubItemsCollection
        Public Property LayoutType As eLayoutType
        Public Property GrabHandleStyle As eGrabHandleStyle
        Public Property Style As eDotNetBarStyle
        Public Property AutoSyncBarCaption As Boolean
        Public Property AutoCreateCaptionMenu As Boolean
        Public Property CanCustomize As Boolean
        Public Property CanDockBottom As Boolean
        Public Property CanDockLeft As Boolean
        Public Property CanDockRight As Boolean
        Public Property CanDockTab As Boolean
        Public Property CanDockTop As Boolean
        Public Property CanReorderTabs As Boolean
        Public Property CanUndock As Boolean
        Public Property CloseSingleTab As Boolean
        Public Property Stretch As Boolean

        Public Property CaptionForeColor As Color
            Get
                Return m_captionForeColor
            End Get
            Set(value As Color)
                m_captionForeColor = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return If(LayoutType = eLayoutType.DockContainer, Font.Height + 8, 0)
            End Get
        End Property

        ''' <summary>
        ''' Shows the Controls of the DockContainerItems (filling the bar below the caption) and the other items.
        ''' </summary>
        Friend Sub ArrangeItems()
            SuspendLayout()
            Padding = New Padding(0, CaptionHeight, 0, 0)
            For Each item As BaseItem In Items
                Dim dock As DockContainerItem = TryCast(item, DockContainerItem)
                If dock Is Nothing Then Continue For
                dock.Bar = Me
                If dock.Control IsNot Nothing Then
                    dock.Control.Dock = DockStyle.Fill
                    If dock.Control.Parent IsNot Me Then Controls.Add(dock.Control)
                End If
            Next
            If Items.Any(Function(i) Not TypeOf i Is DockContainerItem) Then
                If m_flow Is Nothing Then
                    m_flow = New FlowLayoutPanel With {.Dock = DockStyle.Fill, .BackColor = Color.Transparent}
                    Controls.Add(m_flow)
                End If
                ItemHost.Fill(m_flow, Items, 0)
            End If
            ResumeLayout()
        End Sub

        ''' <summary>
        ''' Gives the bar the width, through its DockSite when it is docked.
        ''' </summary>
        Friend Sub SetPaneWidth(width As Integer)
            Dim site As DockSite = TryCast(Parent, DockSite)
            If site IsNot Nothing Then site.SetPaneWidth(width) Else Me.Width = width
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            For Each dock As DockContainerItem In Items.OfType(Of DockContainerItem)()
                dock.TakeWidth(Width)
            Next
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            ArrangeItems()
        End Sub

        ''' <summary>
        ''' The DockSite holding the bar shows only while the bar does.
        ''' </summary>
        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(value)
            If TypeOf Parent Is DockSite Then Parent.Visible = value
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If CaptionHeight = 0 Then Exit Sub
            Dim r As New Rectangle(4, 0, Width - 8, CaptionHeight)
            TextRenderer.DrawText(e.Graphics, Text, Font, r, m_captionForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ArrangeItems()
        End Sub
    End Class

    ''' <summary>
    ''' Ties the DockSites of a form or user control together and sends the keys in AutoDispatchShortcuts, pressed
    ''' anywhere in that form or user control, to the enabled visible item of its form that carries the key in its
    ''' Shortcuts (clicking it, which also runs its Command).
    ''' </summary>
    Public Class DotNetBarManager
        Inherits Component

        Private Shared s_managers As New List(Of DotNetBarManager)

        Public Sub New()
            If s_filter Is Nothing Then
                s_filter = New KeyFilter
                Application.AddMessageFilter(s_filter)
            End If
            s_managers.Add(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property AutoDispatchShortcuts As New List(Of eShortcut)
        Public Property ParentForm As Form
        Public Property ParentUserControl As UserControl
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        Public Property ToolbarLeftDockSite As DockSite
        Public Property ToolbarRightDockSite As DockSite
        Public Property ToolbarTopDockSite As DockSite
        Public Property ToolbarBottomDockSite As DockSite
        Public Property EnableFullSizeDock As Boolean
        Public Property LicenseKey As String
        Public Property Style As eDotNetBarStyle
        Public Property AllowUserBarCustomize As Boolean
        Public Property ApplyDocumentBarStyle As Boolean
        Public Property ShowCustomizeContextMenu As Boolean
        Public Property ShowFullMenusOnHover As Boolean
        Public Property ShowToolTips As Boolean

        ''' <summary>
        ''' Runs the item that carries the key when the focus is inside this manager's form or user control.
        ''' Returns False when no item takes the key.
        ''' </summary>
        Friend Function Dispatch(key As Keys, focused As Control) As Boolean
            Dim owner As Control = If(CType(ParentUserControl, Control), ParentForm)
            If owner Is Nothing OrElse owner.IsDisposed OrElse Not AutoDispatchShortcuts.Contains(CType(key, eShortcut)) Then Return False
            If focused IsNot owner AndAlso Not owner.Contains(focused) Then Return False
            Dim root As Control = If(CType(owner.FindForm(), Control), owner)
            Dim item As BaseItem = ItemHost.ItemsIn(root).FirstOrDefault(Function(i) i.Enabled AndAlso i.Visible AndAlso i.Shortcuts.Contains(CType(key, eShortcut)))
            If item Is Nothing Then Return False
            item.RaiseClick()
            Return True
        End Function

        Private Shared s_filter As KeyFilter

        ''' <summary>
        ''' Offers each key pressed in the application to the managers.
        ''' </summary>
        Private Class KeyFilter
            Implements IMessageFilter

            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Const WM_KEYDOWN As Integer = &H100, WM_SYSKEYDOWN As Integer = &H104
                If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
                Dim focused As Control = Control.FromChildHandle(m.HWnd)
                If focused Is Nothing Then Return False
                Dim key As Keys = CType(m.WParam.ToInt32() And &HFFFF, Keys) Or Control.ModifierKeys
                For Each manager As DotNetBarManager In s_managers.ToArray()
                    If manager.Dispatch(key, focused) Then Return True
                Next
                Return False
            End Function
        End Class

        Protected Overrides Sub Dispose(disposing As Boolean)
            s_managers.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
