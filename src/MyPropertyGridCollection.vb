Imports VisualHint.SmartPropertyGrid

''' <summary>
''' Property grid shared by card sheet, call sheet and game settings. Changes are re-raised as
''' OnRefresh or OnGenerate, button clicks as OnEdit. It also saves and restores which rows are
''' expanded.
''' </summary>
Public Class MyPropertyGridCollection
    Inherits PropertyGrid

#Region " Declarations "

    Public Event OnEdit As EventHandler(Of EventArguments.EditEventArgs)
    Public Event OnRefresh As EventHandler(Of EventArguments.MyEventArgs)
    Public Event OnGenerate As EventHandler(Of EventArguments.MyEventArgs)

#End Region

#Region " Functions "

    Public Sub Setup()

        With Me
            .Dock = DockStyle.Fill
            .PropertyVerticalMargin = 4
            ' The font comes from FontUtilities.GetSafeFont rather than a direct Font constructor
            ' call.
            .Font = FontUtilities.GetSafeFont("Segoe UI", 9.75, FontStyle.Regular)
            .HighlightedTextColor = Color.White
            .GridBackColor = Color.White
            .BackColor = Color.White
            .GridForeColor = Color.FromArgb(255, 60, 60, 60)
            .GridColor = Color.WhiteSmoke
            .SelectedBackColor = Color.LightSteelBlue
            .SelectedNotFocusedBackColor = Color.Gainsboro
            .ValueNotValidBehaviorMode = PropertyGrid.ValueNotValidBehaviorModes.None
            .ToolTipMode = PropertyGrid.ToolTipModes.DefaultToolTipMode Or PropertyGrid.ToolTipModes.CommentToolTipMode
            .BorderStyle = BorderStyle.None
            .ShowAdditionalIndentation = True
            .CommentsVisibility = True
            .CommentsHeight = 100
            .AutoScroll = True
        End With

    End Sub

    ''' <summary>
    ''' The expansion state is applied only after the rows exist, because matching is done against
    ''' the loaded rows.
    ''' </summary>
    Public Sub LoadProperties(ByVal properties As CardSheetProperties)

        'Get the properties
        properties.GetProperties(Me)

        'Expand the options
        ApplyOptionsExpansion(FormWorkspace.AppSettings.CardSheetOptionsExpansion)

        'Refresh the grid
        Me.ResumeLayout()
        Me.Refresh()
    End Sub

    Public Sub LoadProperties(ByVal properties As CallSheetProperties)

        'Get the properties
        properties.GetProperties(Me)

        'Expand the options
        ApplyOptionsExpansion(FormWorkspace.AppSettings.CallSheetOptionsExpansion)

        'Refresh the grid
        Me.ResumeLayout()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Every row is expanded first and the saved state is applied afterward, so rows without a
    ''' matching saved entry stay expanded.
    ''' </summary>
    Public Sub LoadProperties(ByVal properties As Game)

        'Get the properties
        properties.GetProperties(Me)

        'Expand all rows
        Me.ExpandAllProperties(True)

        'Expand the options
        Me.ApplyOptionsExpansion(properties.GameOptionsExpansion)

        'Refresh the grid
        Me.ResumeLayout()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Matching is by position. The nth saved item is compared with the nth top-level row and
    ''' applied only when the display names are equal. Inserting or reordering rows leaves the
    ''' shifted rows at their current state.
    ''' </summary>
    Public Sub ApplyOptionsExpansion(ByVal expansion As OptionsExpansion)

        ' The enumerator stops at its right bound, so any extra saved items are all compared
        ' against that end position and none of them match.
        Dim treeStart As PropertyEnumerator = Me.FirstProperty.GetSiblingEnumerator
        For Each item As OptionsExpansionItem In expansion.Children
            ApplyOptionsExpansionItem(item, treeStart)

            'Increment the enumerator. Only run this if it is not at the end, otherwise an error will occur
            If treeStart <> treeStart.RightBound Then
                treeStart.MoveNext()
            End If

        Next
    End Sub

    ''' <summary>
    ''' A NullReferenceException during the name match or the child walk is caught and ignored. That
    ''' branch of the tree is skipped without an error.
    ''' </summary>
    Public Sub ApplyOptionsExpansionItem(ByVal item As OptionsExpansionItem, ByVal enumerator As PropertyEnumerator)

        Try
            'Check if the enumerator and the item are the same
            If enumerator.Property.DisplayName = item.DisplayName Then
                Me.ExpandProperty(enumerator, item.Expanded)
            End If
        Catch ex As NullReferenceException

        End Try

        'Set the children
        If item.Children.Count > 0 Then
            Try
                ' Children are matched by position in the same way as the top level, one level
                ' deeper for each recursion.
                Dim newEnumerator As PropertyEnumerator = enumerator.Children

                'Loop through all the items in the children in case there is more than one
                For Each subItem As OptionsExpansionItem In item.Children

                    'Expand the subcollection
                    ApplyOptionsExpansionItem(subItem, newEnumerator)

                    'Increment the enumerator. Only run this if it is not at the end, otherwise an error will occur
                    If newEnumerator <> newEnumerator.RightBound Then
                        newEnumerator.MoveNext()
                    End If

                Next
            Catch ex As NullReferenceException

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears the given object and refills it, then returns the same instance. Every row at every
    ''' depth is recorded in grid order, which is the order ApplyOptionsExpansion matches by.
    ''' </summary>
    Public Function SaveOptionsExpansion(ByVal expansion As OptionsExpansion) As OptionsExpansion

        'Get the expansion enumerator
        Dim treeStart As PropertyEnumerator = Me.FirstProperty.GetSiblingEnumerator()
        expansion.Children.Clear()

        'Loop through all the properties, add them to the children collection of the expansion, then
        'loop ok the children and create a new optionsexpansion object for each, recursively through 
        'the levels
        While treeStart <> treeStart.RightBound

            'Create a new expansion object to represent the first level item
            'This has to be done inside the loop, becuase the object is 
            'put withing a list, so a single instance would end up overwriting itself
            Dim newExpansion As New OptionsExpansionItem
            ' Expanded and DisplayName are the only two values stored for each row.
            newExpansion.Expanded = treeStart.Property.Expanded
            newExpansion.DisplayName = treeStart.Property.DisplayName

            'Create a separate enumerator, becuase the main
            'tree enumerator is needed to move through the tree and add item.
            Dim newEnumerator As PropertyEnumerator = treeStart.Children
            While newEnumerator <> newEnumerator.RightBound

                AddOptionsExpansion(newEnumerator, newExpansion)

                newEnumerator.MoveNext()
            End While

            'Add the first-level property to the collection
            expansion.Children.Add(newExpansion)

            'Increment the tree
            treeStart.MoveNext()
        End While

        Return expansion

    End Function

    ''' <summary>
    ''' Depth-first: a row's whole subtree is collected before the row is added to its parent, so
    ''' child order follows the grid.
    ''' </summary>
    Private Sub AddOptionsExpansion(ByVal enumerator As PropertyEnumerator, ByVal parent As OptionsExpansionItem)

        'Create a new expansion object to represent the first level item
        Dim newExpansion As New OptionsExpansionItem
        newExpansion.Expanded = enumerator.Property.Expanded
        newExpansion.DisplayName = enumerator.Property.DisplayName

        'Create a working copy of the enumerator For recursion
        Dim newEnumerator As PropertyEnumerator = enumerator.Children

        While newEnumerator <> newEnumerator.RightBound

            'Add the children to the root
            AddOptionsExpansion(newEnumerator, newExpansion)

            newEnumerator.MoveNext()
        End While

        'Add this to the collection of the parent
        parent.Children.Add(newExpansion)

    End Sub

    ''' <summary>
    ''' Event order matters here. The handlers for this class's events run before the base handler
    ''' sees the change.
    ''' </summary>
    Protected Overrides Sub OnPropertyChanged(ByVal e As VisualHint.SmartPropertyGrid.PropertyChangedEventArgs)

        Dim currentProperty As PropertyEnumerator

        'CardSheets - If changing lines, enable / disable the line controls when the line itself changes
        If e.PropertyEnum.Property.Id = Enumerations.PropertyIdEnumeration.LinesVisible Then

            ' The new value is read as Boolean. This assumes LinesVisible always holds a Boolean.
            Dim propertyValue As Boolean = e.PropertyEnum.Property.Value.GetValue

            'CardBorderLineColor
            currentProperty = Nothing
            currentProperty = FindProperty(Enumerations.PropertyIdEnumeration.ListBordersColor)
            If Not currentProperty Is Nothing Then
                ' The border color and width rows are enabled or disabled from the new
                ' LinesVisible value. Each is skipped when the row is not in the current grid.
                EnableProperty(currentProperty, Utilities.OppositeBoolean(propertyValue))
            End If

            'CardBorderLineWidth
            currentProperty = FindProperty(Enumerations.PropertyIdEnumeration.ListBordersWidth)
            If Not currentProperty Is Nothing Then
                EnableProperty(currentProperty, Utilities.OppositeBoolean(propertyValue))
            End If
        End If

        'Refresh is necessary, even if The property is false, because the population commands have to be
        'enabled and disabled based on the game. Also, the refresh of the Preview control does not have
        'to happen for populating the game - this makes the popolate New game and reload much faster
        If e.PropertyEnum.Property.Tag IsNot Nothing Then
            ' A Refresh tag raises OnRefresh and a Generate tag raises OnGenerate. Any other tag
            ' raises nothing, and a row without a tag raises OnRefresh.
            Dim tag As String = e.PropertyEnum.Property.Tag.ToString
            If tag = Enumerations.PropertyTagEnumeration.Refresh.ToString Then
                RaiseEvent OnRefresh(Me, New EventArguments.MyEventArgs)
            ElseIf tag = Enumerations.PropertyTagEnumeration.Generate.ToString Then
                RaiseEvent OnGenerate(Me, New EventArguments.MyEventArgs)
            End If
        Else
            RaiseEvent OnRefresh(Me, New EventArguments.MyEventArgs)
        End If

        'Call the function at the bottom of the procedure
        'because the changed value will be overwritten when the base class
        'event is triggered. This needs to be executed at the end of this procedure, becuase up to nine 
        'character change events needs to be processed before refreshing the card
        'Note that even clearing the value results in it being seen as a change in value
        MyBase.OnPropertyChanged(e)

    End Sub


    Protected Overrides Sub OnPropertyButtonClicked(ByVal e As VisualHint.SmartPropertyGrid.PropertyButtonClickedEventArgs)
        ' The handler receives the clicked row's Id and Name, not its value.
        RaiseEvent OnEdit(Me, New EventArguments.EditEventArgs(e.PropertyEnum.Property.Id, e.PropertyEnum.Property.Name))
        MyBase.OnPropertyButtonClicked(e)
    End Sub

    ''' <summary>
    ''' FontSize steps by 1 and LineWidth by 5; any other id gets 0, so its value is unchanged.
    ''' There is no lower limit here. For example, FontSize "12" up gives "13", and LineWidth "3"
    ''' down gives "-2".
    ''' </summary>
    Protected Overrides Sub OnPropertyUpDown(ByVal e As PropertyUpDownEventArgs)

        Dim increment As Integer
        Select Case e.PropertyEnum.Property.Id
            Case Enumerations.PropertyIdEnumeration.FontSize
                If e.ButtonPressed = PropertyUpDownEventArgs.UpDownButtons.up Then
                    increment = 1
                Else
                    increment = -1
                End If
            Case Enumerations.PropertyIdEnumeration.LineWidth
                If e.ButtonPressed = PropertyUpDownEventArgs.UpDownButtons.up Then
                    increment = 5
                Else
                    increment = -5
                End If
        End Select

        'Parse the value for the up / down procedure.
        Dim convertedValue As Integer
        ' Text that is not an integer is left as it is. The new value is written to e before the
        ' base handler runs.
        If Integer.TryParse(e.Value, convertedValue) Then

            'Increment
            Dim newValue As Integer = convertedValue + increment

            'Set the value - this approach is used to only set the value one time.
            e.Value = CStr(newValue)

        End If

        'Call the function at the bottom of the procedure
        'because the changed value will be overwritten when the base class
        'event is triggered. This need to execute at the end
        'of the procedure
        MyBase.OnPropertyUpDown(e)

    End Sub

    Public Sub RefocusControl()

        'Set the focus to something else to trigger property changed, because for card sheets, setting a value for a 
        'field property doesn't trigger the propertychanged unless focus is changed
        Dim treeStart As PropertyEnumerator = Me.SelectedPropertyEnumerator
        ' When the selection is already at the right bound, nothing is moved.
        If treeStart <> treeStart.RightBound Then
            treeStart.MoveNext()
            Me.SelectProperty(treeStart)
        End If

    End Sub

#End Region

End Class
