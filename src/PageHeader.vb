#Region " Imports "

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

#End Region

''' <summary>
''' Header made of three one-line labels at left, centre and right, all starting at a given top.
''' Height reports how much page space the header uses below that top.
''' </summary>
Public Class PageHeader
    Implements IDisposable

#Region " Declarations "

    'Page Labels
    Private m_labels As XLabelCollection = New XLabelCollection
    Private m_visible As Boolean

    Private _height As Integer
    Private _field1 As String = String.Empty
    Private _field2 As String = String.Empty
    Private _field3 As String = String.Empty

#End Region

#Region " Properties "

    Public Property Height() As Integer
        Get
            Return Me._height
        End Get
        Set(ByVal value As Integer)
            Me._height = value
        End Set
    End Property

    Public Property Field1() As String
        Get
            Return Me._field1
        End Get

        Set(ByVal value As String)
            Me._field1 = value
        End Set
    End Property

    Public Property Field2() As String
        Get
            Return Me._field2
        End Get
        Set(ByVal value As String)
            Me._field2 = value
        End Set
    End Property

    Public Property Field3() As String
        Get
            Return Me._field3
        End Get
        Set(ByVal value As String)
            Me._field3 = value
        End Set
    End Property

#End Region

#Region " New "

    Public Sub New()
        'Do nothing
    End Sub

    ''' <summary>
    ''' Throws when myProperties is Nothing. When the header is hidden, no labels are made and
    ''' Height stays 0, so it takes no space.
    ''' </summary>
    Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, _
    ByVal myProperties As PageHeaderProperties, _
    ByVal pageNumber As Integer)

        If myProperties Is Nothing Then
            Throw New ArgumentNullException("myProperties")
        End If

        ' Field texts are copied before the visibility check, so they are set even for a hidden
        ' header.
        Me.Field1 = myProperties.Fields.Field1
        Me.Field2 = myProperties.Fields.Field2
        Me.Field3 = myProperties.Fields.Field3

        If Not myProperties.Visible Then
            Me.m_visible = False
        Else
            Me.m_visible = True
            Me.m_labels.Clear()
            Dim hasContent As Boolean
            Dim label As TextLabel

            'Create the three field labels. These have to be done first becuase they  will be used to determine the
            'height of the labels
            For index As Integer = 0 To 2
                label = New TextLabel
                ' Each label gets a new Font object built from the settings' name, size and style
                ' instead of sharing FieldFont.
                label.Font = New Font(myProperties.Fields.FieldFont.Name, myProperties.Fields.FieldFont.Size, myProperties.Fields.FieldFont.Style)
                label.Color = myProperties.Fields.FieldColor
                Select Case index
                    Case 0
                        label.Text = myProperties.Fields.Field1
                    Case 1
                        label.Text = myProperties.Fields.Field2
                    Case 2
                        label.Text = myProperties.Fields.Field3
                End Select
                Me.m_labels.Add(label)
            Next

            'Set the special tokens
            StringUtilities.InsertDate("D", "<D>", Me.m_labels)
            ' Both date tokens are replaced before the blank check and the width measurement
            ' below, so both work on the text that will print.
            StringUtilities.InsertDate("d", "<d>", Me.m_labels)

            'Determine whether to write the labels. This is required because the labels should not be created if they 
            'are blank strings, because the height of the page label column is used to determine whether or not to create
            'the checkboxes. If all the labels are blank strings, then there should be no room used on the page for the 
            'leading whitespace created by an extra carriage return
            For Each label In Me.m_labels
                ' Trim makes whitespace-only text count as blank, so a header of spaces gets zero
                ' line height.
                If Not label.Text.Trim = String.Empty Then
                    hasContent = True
                End If
            Next
            'Set the height. If there is no text, the height is zero, otherwise it is the height of a single line
            Dim myHeight As Integer
            ' One measurement of "A" in the shared font gives the line height. Height is that plus
            ' Padding even with no text. For example, a 15-unit line and padding 20 give 35.
            If hasContent Then
                myHeight = StringUtilities.GetSingleLineStringHeight("A", Me.m_labels.Item(0).Font)
            Else
                myHeight = 0
            End If

            'Determine the width and height of the labels and set the top position
            Dim cell As Integer = 0
            For Each label In Me.m_labels

                ' Placement is by cell: 0 left-aligned, 1 centred with integer division, 2
                ' right-aligned. For example, left 50, width 700 and a 100-wide label give Left
                ' 350 centred and 650 right.
                label.Width = StringUtilities.GetBufferedStringWidth(label.Text, label.Font)
                Select Case cell
                    Case 0
                        label.Left = left
                    Case 1
                        label.Left = left + (width - label.Width) \ 2
                    Case 2
                        label.Left = left + width - label.Width
                End Select
                label.Height = myHeight
                ' Every label shares the given top, so the header grows downward from it.
                label.Top = top

                cell += 1

            Next

            'Set the height, so it can be used to calculate the top offset of the list
            Me.Height = myHeight + myProperties.Padding

        End If

    End Sub

#End Region

#Region " Functions "

    Public Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Single, ByVal leftOffset As Integer, ByVal topOffset As Integer, _
    ByVal objStringFormat As StringFormat)

        If myGraphics Is Nothing Then
            Throw New ArgumentNullException("myGraphics")
        End If

        If Me.m_visible Then

            'Create a new format, so the original won't be disposed
            Dim stringFormat As StringFormat = objStringFormat.Clone
            ' Near in both directions makes the text start at each label's own Left and Top, which
            ' already encode the left, centre and right placement.
            stringFormat.Alignment = StringAlignment.Near
            stringFormat.LineAlignment = StringAlignment.Near

            For Each label As TextLabel In Me.m_labels
                label.Draw(myGraphics, zoom, leftOffset, topOffset, stringFormat)
            Next
            stringFormat.Dispose()
        End If
    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Not Me.m_labels Is Nothing Then Me.m_labels.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
