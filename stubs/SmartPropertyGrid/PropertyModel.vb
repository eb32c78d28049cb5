' Stand-in for the row model of VisualHint.SmartPropertyGrid (a commercial library that can't be had
' here): Property (a category or a row bound to a target object's property), PropertyValue (the bound
' value, read and written by reflection), PropertyEnumerator (a position among siblings) and the looks.
Imports System.ComponentModel
Imports System.Globalization

Namespace VisualHint.SmartPropertyGrid

    ''' <summary>
    ''' A category or a property row of the grid. Value is Nothing for a category.
    ''' </summary>
    Public Class [Property]

        Private ReadOnly _grid As PropertyGrid
        Private _expanded As Boolean = True
        Private _enabled As Boolean = True

        Friend Sub New(ByVal grid As PropertyGrid, ByVal parent As [Property], ByVal id As Integer, ByVal name As String, ByVal displayName As String)
            _grid = grid
            Me.Parent = parent
            Me.Id = id
            Me.Name = name
            Me.DisplayName = displayName
        End Sub

        Public ReadOnly Property Id() As Integer
        ''' <summary>The bound property's name (the category's name for a category).</summary>
        Public ReadOnly Property Name() As String
        Public Property DisplayName() As String
        Public Property Tag() As Object
        Public Property Comment() As String = String.Empty
        ''' <summary>One of the names GetRegisteredFeel returns, or Nothing for the default editor.</summary>
        Public Property Feel() As String
        Public Property Value() As PropertyValue
        Public Property HeightMultiplier() As Integer = 1
        Friend ReadOnly Property Parent() As [Property]
        Friend ReadOnly Property Children() As New List(Of [Property])

        Public Property Expanded() As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                If _expanded <> value Then
                    _expanded = value
                    _grid.RequestRebuild()
                End If
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                _grid.UpdateRows()
            End Set
        End Property

        Public ReadOnly Property IsCategory() As Boolean
            Get
                Return Value Is Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The value of a row: the property PropertyName of TargetInstance, read and written through
    ''' its PropertyDescriptor (so its TypeConverter and Editor attributes apply).
    ''' </summary>
    Public Class PropertyValue

        Private ReadOnly _grid As PropertyGrid
        Private ReadOnly _descriptor As PropertyDescriptor
        Private ReadOnly _owner As [Property]

        Friend Sub New(ByVal grid As PropertyGrid, ByVal owner As [Property], ByVal target As Object, ByVal propertyName As String)
            _grid = grid
            _owner = owner
            TargetInstance = target
            _descriptor = TypeDescriptor.GetProperties(target)(propertyName)
            If _descriptor Is Nothing Then Throw New ArgumentException("No property " & propertyName & " on " & target.GetType().Name)
        End Sub

        Public ReadOnly Property TargetInstance() As Object
        Public Property Look() As PropertyLook

        Public ReadOnly Property UnderlyingType() As Type
            Get
                Return _descriptor.PropertyType
            End Get
        End Property

        Friend ReadOnly Property Descriptor() As PropertyDescriptor
            Get
                Return _descriptor
            End Get
        End Property

        Public Function GetValue() As Object
            Return _descriptor.GetValue(TargetInstance)
        End Function

        ''' <summary>
        ''' The strings shown for the possible values (PropertyValueDisplayedAs, else the enum names or
        ''' True/False); empty for other types.
        ''' </summary>
        Public Function GetDisplayedValues() As String()
            Dim attr As PropertyValueDisplayedAsAttribute = CType(_descriptor.Attributes(GetType(PropertyValueDisplayedAsAttribute)), PropertyValueDisplayedAsAttribute)
            If attr IsNot Nothing Then Return attr.Strings
            If UnderlyingType.IsEnum Then Return [Enum].GetNames(UnderlyingType)
            If UnderlyingType Is GetType(Boolean) Then Return New String() {"True", "False"}
            Return New String() {}
        End Function

        ''' <summary>The value that the nth displayed string stands for.</summary>
        Friend Function ValueAt(ByVal index As Integer) As Object
            If UnderlyingType Is GetType(Boolean) Then Return index = 0
            If Not UnderlyingType.IsEnum Then Return GetDisplayedValues()(index)
            Return [Enum].GetValues(UnderlyingType).GetValue(index)
        End Function

        ''' <summary>An enum edited as check boxes (a Flags enum, or any enum with the "checkbox" feel).</summary>
        Friend ReadOnly Property IsFlags() As Boolean
            Get
                Return UnderlyingType.IsEnum AndAlso (UnderlyingType.IsDefined(GetType(FlagsAttribute), False) OrElse _owner.Feel = "checkbox")
            End Get
        End Property

        ''' <summary>
        ''' The text the row shows for the current value.
        ''' </summary>
        Public ReadOnly Property DisplayString() As String
            Get
                Dim current As Object = GetValue()
                Dim shown As String() = GetDisplayedValues()
                If UnderlyingType Is GetType(Boolean) OrElse UnderlyingType.IsEnum Then
                    Dim parts As New List(Of String)
                    For i As Integer = 0 To shown.Length - 1
                        Dim v As Object = ValueAt(i)
                        If Object.Equals(v, current) OrElse (IsFlags AndAlso (CLng(current) And CLng(v)) <> 0) Then parts.Add(shown(i))
                    Next
                    If parts.Count > 0 Then Return String.Join(", ", parts)
                End If
                Return _descriptor.Converter.ConvertToString(Nothing, CultureInfo.CurrentCulture, current)
            End Get
        End Property

        ''' <summary>
        ''' Edits the value as a user edit does: converts value (a typed value, a displayed string or
        ''' text) to the property's type, refuses it when that fails or a PropertyValidator refuses it,
        ''' writes it to the target object and then raises the grid's OnPropertyChanged. Returns False
        ''' when refused; an unchanged value is accepted without raising the event.
        ''' </summary>
        Public Function SetValue(ByVal value As Object) As Boolean
            Dim newValue As Object
            Try
                newValue = ConvertValue(value)
            Catch ex As Exception
                Return False
            End Try
            Dim validator As PropertyValidatorAttribute = CType(_descriptor.Attributes(GetType(PropertyValidatorAttribute)), PropertyValidatorAttribute)
            If validator IsNot Nothing AndAlso Not validator.CreateValidator().Check(newValue) Then Return False
            If Object.Equals(newValue, GetValue()) Then Return True
            _descriptor.SetValue(TargetInstance, newValue)
            _grid.NotifyPropertyChanged(_owner)
            Return True
        End Function

        Private Function ConvertValue(ByVal value As Object) As Object
            Dim type As Type = UnderlyingType
            Dim text As String = TryCast(value, String)
            If text IsNot Nothing AndAlso type IsNot GetType(String) Then
                Dim b As Boolean
                If type Is GetType(Boolean) AndAlso Boolean.TryParse(text, b) Then Return b
                If type.IsEnum OrElse type Is GetType(Boolean) Then
                    Dim index As Integer = Array.IndexOf(GetDisplayedValues(), text)
                    If index >= 0 Then Return ValueAt(index)
                    If type.IsEnum Then Return [Enum].Parse(type, text, True)
                End If
                Return _descriptor.Converter.ConvertFromString(Nothing, CultureInfo.CurrentCulture, text.Trim())
            End If
            If value Is Nothing OrElse type.IsInstanceOfType(value) Then Return value
            If type.IsEnum Then Return [Enum].ToObject(type, value)
            Return Convert.ChangeType(value, type, CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>
    ''' A position in a list of sibling rows. RightBound is the position after the last sibling;
    ''' there Property is Nothing. Two enumerators are equal when they point at the same position of
    ''' the same list.
    ''' </summary>
    Public Class PropertyEnumerator

        Private ReadOnly _list As List(Of [Property])
        Private _index As Integer

        Friend Sub New(ByVal list As List(Of [Property]), ByVal index As Integer)
            _list = list
            _index = index
        End Sub

        Public ReadOnly Property [Property]() As [Property]
            Get
                If _index >= 0 AndAlso _index < _list.Count Then Return _list(_index)
                Return Nothing
            End Get
        End Property

        ''' <summary>An enumerator at the first child (at its own right bound when there is none).</summary>
        Public ReadOnly Property Children() As PropertyEnumerator
            Get
                If Me.Property Is Nothing Then Return New PropertyEnumerator(New List(Of [Property]), 0)
                Return New PropertyEnumerator(Me.Property.Children, 0)
            End Get
        End Property

        Public ReadOnly Property RightBound() As PropertyEnumerator
            Get
                Return New PropertyEnumerator(_list, _list.Count)
            End Get
        End Property

        ''' <summary>A copy at the same position, moving among the same siblings.</summary>
        Public Function GetSiblingEnumerator() As PropertyEnumerator
            Return New PropertyEnumerator(_list, _index)
        End Function

        Public Function MoveNext() As Boolean
            If _index < _list.Count Then _index += 1
            Return _index < _list.Count
        End Function

        Public Shared Operator =(ByVal a As PropertyEnumerator, ByVal b As PropertyEnumerator) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a._list Is b._list AndAlso a._index = b._index
        End Operator

        Public Shared Operator <>(ByVal a As PropertyEnumerator, ByVal b As PropertyEnumerator) As Boolean
            Return Not a = b
        End Operator

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Return Me = TryCast(obj, PropertyEnumerator)
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return _list.GetHashCode() Xor _index
        End Function
    End Class

    ''' <summary>How a value is drawn; the feel decides the editing controls.</summary>
    Public Class PropertyLook
    End Class

    Public Class PropertyCheckboxLook
        Inherits PropertyLook
    End Class

    Public Class PropertyRadioButtonLook
        Inherits PropertyLook
    End Class

End Namespace
