' Stand-in for the tabs of DevComponents.DotNetBar (SuperTabControl, SuperTabItem, SuperTabControlPanel and the
' selected-tab event arguments; a commercial library that can't be had here): a strip of tab buttons above (or left
' of) the panels, showing the panel attached to the selected tab. Selecting a tab raises SelectedTabChanging (which
' may cancel) and then SelectedTabChanged.

Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class SuperTabStripSelectedTabChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(oldValue As BaseItem, newValue As BaseItem)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property OldValue As BaseItem
        Public ReadOnly Property NewValue As BaseItem
    End Class

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldValue As BaseItem, newValue As BaseItem)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property OldValue As BaseItem
        Public ReadOnly Property NewValue As BaseItem
    End Class

    ''' <summary>
    ''' The menu and close boxes of the tab strip; kept as set.
    ''' </summary>
    Public Class SuperTabControlBox
        Inherits BaseItem

        Public ReadOnly Property MenuBox As New BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
    End Class

    ''' <summary>
    ''' The panel shown while its TabItem is selected.
    ''' </summary>
    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
    End Class

    ''' <summary>
    ''' A tab: a button in the strip, with the Text of the item.
    ''' </summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Private m_attached As Control
        Friend Owner As SuperTabControl

        Public Property TabFont As Font
        Public Property SelectedTabFont As Font

        Public Property AttachedControl As Control
            Get
                Return m_attached
            End Get
            Set(value As Control)
                m_attached = value
                If Owner IsNot Nothing Then Owner.ShowSelected()
            End Set
        End Property

        Protected Overrides Function CreateView() As Control
            Return New Button With {.FlatStyle = FlatStyle.Flat, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                .Margin = New Padding(0, 0, 2, 0), .Padding = New Padding(6, 2, 6, 2)}
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            If View Is Nothing OrElse Owner Is Nothing Then Exit Sub
            Dim selected As Boolean = Owner.SelectedTab Is Me
            Dim b As Button = DirectCast(View, Button)
            b.FlatAppearance.BorderSize = 1
            ' Tabs at the left all take the width of the widest.
            b.Anchor = If(Owner.TabAlignment = eTabStripAlignment.Left, AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles.Left Or AnchorStyles.Top)
            b.Font = If(selected, If(SelectedTabFont, Owner.SelectedTabFont), If(TabFont, Owner.TabFont))
            b.BackColor = If(selected, StyleManager.GetSchemeColor(eColorSchemePart.SuperTabItemCheckBackground), SystemColors.Control)
            b.ForeColor = If(selected, Color.White, SystemColors.ControlText)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Owner IsNot Nothing Then Owner.SelectedTab = Me
        End Sub

        Friend Sub UpdateLook()
            RefreshView()
        End Sub
    End Class

    ''' <summary>
    ''' Tabs (Tabs) above or, with TabAlignment Left, left of the panels (the SuperTabControlPanels in Controls).
    ''' </summary>
    Public Class SuperTabControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_strip As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Dock = DockStyle.Top, .WrapContents = False}
        Private m_selected As SuperTabItem
        Private m_pendingIndex As Integer = -1
        Private m_initializing As Boolean
        Private m_tabFont As Font, m_selectedTabFont As Font
        Private m_alignment As eTabStripAlignment

        Public Event SelectedTabChanging As EventHandler(Of SuperTabStripSelectedTabChangingEventArgs)
        Public Event SelectedTabChanged As EventHandler(Of SuperTabStripSelectedTabChangedEventArgs)

        Public Sub New()
            Controls.Add(m_strip)
            Tabs.Changed = AddressOf OnTabsChanged
        End Sub

        Public ReadOnly Property Tabs As New SubItemsCollection
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property CloseButtonOnTabsAlwaysDisplayed As Boolean
        Public Property ReorderTabsEnabled As Boolean
        Public Property TabStyle As eSuperTabStyle
        Public Property FixedTabSize As Size
        Public Property TabHorizontalSpacing As Integer
        Public Property TabVerticalSpacing As Integer

        Public Property TabFont As Font
            Get
                Return If(m_tabFont, Font)
            End Get
            Set(value As Font)
                m_tabFont = value
                ShowSelected()
            End Set
        End Property

        Public Property SelectedTabFont As Font
            Get
                Return If(m_selectedTabFont, TabFont)
            End Get
            Set(value As Font)
                m_selectedTabFont = value
                ShowSelected()
            End Set
        End Property

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return m_alignment
            End Get
            Set(value As eTabStripAlignment)
                m_alignment = value
                m_strip.Dock = If(value = eTabStripAlignment.Left, DockStyle.Left, DockStyle.Top)
                m_strip.FlowDirection = If(value = eTabStripAlignment.Left, FlowDirection.TopDown, FlowDirection.LeftToRight)
                ShowSelected()
            End Set
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                Return m_selected
            End Get
            Set(value As SuperTabItem)
                SelectTab(value)
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return Tabs.IndexOf(m_selected)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Tabs.Count Then
                    SelectTab(TryCast(Tabs(value), SuperTabItem))
                Else
                    m_pendingIndex = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Selects the next visible tab; False when the selected tab is the last.
        ''' </summary>
        Public Function SelectNextTab() As Boolean
            For i As Integer = Tabs.IndexOf(m_selected) + 1 To Tabs.Count - 1
                If Tabs(i).Visible AndAlso TypeOf Tabs(i) Is SuperTabItem Then
                    SelectTab(DirectCast(Tabs(i), SuperTabItem))
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Raises SelectedTabChanging and, unless cancelled, selects the tab and raises SelectedTabChanged.
        ''' While the designer initializes the control, or when no tab was selected yet, it selects without events.
        ''' </summary>
        Private Sub SelectTab(tab As SuperTabItem)
            If tab Is m_selected OrElse tab Is Nothing OrElse Not Tabs.Contains(tab) Then Exit Sub
            Dim old As SuperTabItem = m_selected
            If m_initializing OrElse old Is Nothing Then
                m_selected = tab
                ShowSelected()
                Exit Sub
            End If
            Dim changing As New SuperTabStripSelectedTabChangingEventArgs(old, tab)
            RaiseEvent SelectedTabChanging(Me, changing)
            If changing.Cancel Then Exit Sub
            m_selected = tab
            ShowSelected()
            RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs(old, tab))
        End Sub

        Private Sub OnTabsChanged()
            m_strip.Controls.Clear()
            For Each item As BaseItem In Tabs
                Dim tab As SuperTabItem = TryCast(item, SuperTabItem)
                If tab Is Nothing Then Continue For
                tab.Owner = Me
                m_strip.Controls.Add(tab.GetView())
            Next
            If m_selected IsNot Nothing AndAlso Not Tabs.Contains(m_selected) Then m_selected = Nothing
            If m_selected Is Nothing AndAlso Tabs.Count > 0 Then
                Dim index As Integer = If(m_pendingIndex >= 0 AndAlso m_pendingIndex < Tabs.Count, m_pendingIndex, 0)
                m_selected = TryCast(Tabs(index), SuperTabItem)
            End If
            ShowSelected()
        End Sub

        ''' <summary>
        ''' Shows the selected tab's panel, hides the others, and marks the selected tab button.
        ''' </summary>
        Friend Sub ShowSelected()
            For Each tab As SuperTabItem In Tabs.OfType(Of SuperTabItem)()
                tab.UpdateLook()
                If tab.AttachedControl IsNot Nothing Then tab.AttachedControl.Visible = tab Is m_selected
            Next
            If m_selected IsNot Nothing AndAlso m_selected.AttachedControl IsNot Nothing Then m_selected.AttachedControl.BringToFront()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' The strip is docked first (last in z-order), so the panels fill the rest.
            If e.Control IsNot m_strip Then
                m_strip.SendToBack()
                ShowSelected()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            ShowSelected()
        End Sub
    End Class

End Namespace
