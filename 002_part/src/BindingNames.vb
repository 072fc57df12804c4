Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit

''' <summary>
''' LocoEditor and PreferencesDialog bind their controls by property names that are hidden strings.
''' Register gives each bound control type a property under that name, standing for the property
''' the binding reaches: a check box's Checked, a number box's Value, a text box's Text, a combo's
''' SelectedValue (bound to the record) and Tag (its second binding, to its own list's key).
''' </summary>
Friend NotInheritable Class BindingNames
    Inherits TypeDescriptionProvider

    Private Shared _registered As Boolean
    Private ReadOnly _names As Dictionary(Of String, String)

    Private Sub New(ByVal type As Type, ByVal names As Dictionary(Of String, String))
        MyBase.New(TypeDescriptor.GetProvider(type))
        _names = names
    End Sub

    Friend Shared Sub Register()
        If _registered Then Exit Sub
        _registered = True
        Add(GetType(KryptonCheckBox), 2001828550, "Checked")
        Add(GetType(KryptonNumericUpDown), 2001828663, "Value")
        Add(GetType(KryptonTextBox), 2001829820, "Text")
        Add(GetType(KryptonComboBox), 2001829425, "SelectedValue", 2001829840, "Tag")
    End Sub

    Private Shared Sub Add(ByVal type As Type, ByVal ParamArray pairs() As Object)
        Dim names As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            names.Add(StringDecoder.DecodeString(pairs(i)), CStr(pairs(i + 1)))
        Next
        TypeDescriptor.AddProvider(New BindingNames(type, names), type)
    End Sub

    Public Overrides Function GetTypeDescriptor(ByVal objectType As Type, ByVal instance As Object) As ICustomTypeDescriptor
        Return New Descriptor(MyBase.GetTypeDescriptor(objectType, instance), _names)
    End Function

    Private NotInheritable Class Descriptor
        Inherits CustomTypeDescriptor

        Private ReadOnly _names As Dictionary(Of String, String)

        Public Sub New(ByVal parent As ICustomTypeDescriptor, ByVal names As Dictionary(Of String, String))
            MyBase.New(parent)
            _names = names
        End Sub

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return GetProperties(Nothing)
        End Function

        Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
            Dim properties As PropertyDescriptorCollection = MyBase.GetProperties(attributes)
            Dim all As New List(Of PropertyDescriptor)(properties.Cast(Of PropertyDescriptor)())
            For Each name As KeyValuePair(Of String, String) In _names
                If properties(name.Value) IsNot Nothing Then all.Add(New NamedProperty(name.Key, properties(name.Value)))
            Next
            Return New PropertyDescriptorCollection(all.ToArray())
        End Function
    End Class

    ''' <summary>
    ''' A property under another name: everything goes to the property it stands for.
    ''' </summary>
    Private NotInheritable Class NamedProperty
        Inherits PropertyDescriptor

        Private ReadOnly _target As PropertyDescriptor

        Public Sub New(ByVal name As String, ByVal target As PropertyDescriptor)
            MyBase.New(name, Nothing)
            _target = target
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return _target.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return _target.PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return _target.IsReadOnly
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return _target.CanResetValue(component)
        End Function

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return _target.GetValue(component)
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            _target.SetValue(component, value)
        End Sub

        Public Overrides Sub ResetValue(ByVal component As Object)
            _target.ResetValue(component)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return _target.ShouldSerializeValue(component)
        End Function

        Public Overrides Sub AddValueChanged(ByVal component As Object, ByVal handler As EventHandler)
            _target.AddValueChanged(component, handler)
        End Sub

        Public Overrides Sub RemoveValueChanged(ByVal component As Object, ByVal handler As EventHandler)
            _target.RemoveValueChanged(component, handler)
        End Sub
    End Class

End Class
