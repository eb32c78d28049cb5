' Stand-in for the item hosts of DevComponents.DotNetBar and DevComponents.DotNetBar.Metro (ItemPanel,
' MetroTilePanel; a commercial library that can't be had here): flow panels that show their Items as controls.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Puts the controls of items into a panel.
    ''' </summary>
    Friend Module ItemHost

        Friend Sub Fill(panel As Control, items As SubItemsCollection, spacing As Integer)
            panel.SuspendLayout()
            panel.Controls.Clear()
            For Each item As BaseItem In items
                If TypeOf item Is DockContainerItem Then Continue For
                Dim view As Control = item.GetView()
                If spacing > 0 Then view.Margin = New Padding(view.Margin.Left, view.Margin.Top, spacing, view.Margin.Bottom)
                panel.Controls.Add(view)
            Next
            panel.ResumeLayout()
        End Sub

        ''' <summary>
        ''' The items shown in a control and all the controls inside it.
        ''' </summary>
        Friend Iterator Function ItemsIn(root As Control) As IEnumerable(Of BaseItem)
            Dim items As SubItemsCollection = Nothing
            If TypeOf root Is ItemPanel Then items = DirectCast(root, ItemPanel).Items
            If TypeOf root Is Bar Then items = DirectCast(root, Bar).Items
            If items IsNot Nothing Then
                For Each item As BaseItem In items.AllItems()
                    Yield item
                Next
            End If
            For Each child As Control In root.Controls
                For Each item As BaseItem In ItemsIn(child)
                    Yield item
                Next
            Next
        End Function

    End Module

    ''' <summary>
    ''' Shows its Items in a row (LayoutOrientation Horizontal, the default) or a column.
    ''' </summary>
    Public Class ItemPanel
        Inherits FlowLayoutPanel

        Private m_spacing As Integer
        Private m_orientation As eOrientation

        Public Sub New()
            Items.Changed = AddressOf ShowItems
            BackgroundStyle.Changed = AddressOf ApplyBackground
            ApplyBackground()
        End Sub

        Public ReadOnly Property Items As New SubItemsCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property LicenseKey As String
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean

        Public Property ItemSpacing As Integer
            Get
                Return m_spacing
            End Get
            Set(value As Integer)
                m_spacing = value
                ShowItems()
            End Set
        End Property

        Public Property LayoutOrientation As eOrientation
            Get
                Return m_orientation
            End Get
            Set(value As eOrientation)
                m_orientation = value
                FlowDirection = If(value = eOrientation.Vertical, FlowDirection.TopDown, FlowDirection.LeftToRight)
                PerformLayout()
            End Set
        End Property

        Private m_fitting As Boolean
        Private m_height As Integer

        ''' <summary>
        ''' A row of items (and the row of each container in it) wraps onto more rows where it is too wide, and the
        ''' panel grows to show them all, never below the height it was given. A column never wraps.
        ''' </summary>
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            If Not m_fitting Then
                m_fitting = True
                WrapContents = m_orientation = eOrientation.Horizontal
                If WrapContents AndAlso m_height > 0 Then
                    For Each box As FlowLayoutPanel In Controls.OfType(Of FlowLayoutPanel)()
                        box.MaximumSize = New Size(DisplayRectangle.Width, 0)
                        box.WrapContents = True
                    Next
                    Height = Math.Max(m_height, GetPreferredSize(New Size(Width, 0)).Height)
                End If
                m_fitting = False
            End If
            MyBase.OnLayout(levent)
        End Sub

        ''' <summary>
        ''' Shows the items once the panel has its window (so that the designer has set all their properties).
        ''' </summary>
        Private Sub ShowItems()
            If Not IsHandleCreated Then Exit Sub
            ApplyBackground()
            ItemHost.Fill(Me, Items, m_spacing)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If m_height = 0 Then m_height = Height
            ShowItems()
        End Sub

        Friend Sub ApplyBackground()
            Dim back As Color = BackgroundStyle.ResolveBackColor()
            If Not back.IsEmpty Then BackColor = back
            Padding = BackgroundStyle.Padding
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If BackgroundStyle.BorderBottom = eStyleBorderType.Solid Then
                Using p As New Pen(StyleManager.GetSchemeColor(eColorSchemePart.PanelBorder), Math.Max(1, BackgroundStyle.BorderBottomWidth))
                    e.Graphics.DrawLine(p, 0, Height - 1, Width, Height - 1)
                End Using
            End If
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro

    ''' <summary>
    ''' Shows its tiles (in ItemContainers) like an ItemPanel.
    ''' </summary>
    Public Class MetroTilePanel
        Inherits DevComponents.DotNetBar.ItemPanel

        Public Property TouchEnabled As Boolean
    End Class

End Namespace
