' Part of the toolkit stand-in: the program binds its input controls by property names that it
' keeps hidden (numbers). The stand-in's input controls answer such a name with their value
' property (Checked, Value, SelectedValue, Text), so that the binding finds it.

Namespace ComponentFactory.Krypton.Toolkit

    Friend NotInheritable Class ValuePropertyProvider
        Inherits TypeDescriptionProvider

        Private ReadOnly _valueProperty As String

        Private Sub New(ByVal type As Type, ByVal valueProperty As String)
            MyBase.New(TypeDescriptor.GetProvider(type))
            _valueProperty = valueProperty
        End Sub

        Friend Shared Sub Register(ByVal type As Type, ByVal valueProperty As String)
            TypeDescriptor.AddProvider(New ValuePropertyProvider(type, valueProperty), type)
        End Sub

        Public Overrides Function GetTypeDescriptor(ByVal objectType As Type, ByVal instance As Object) As ICustomTypeDescriptor
            Return New ValueDescriptor(MyBase.GetTypeDescriptor(objectType, instance), _valueProperty)
        End Function

        Private NotInheritable Class ValueDescriptor
            Inherits CustomTypeDescriptor

            Private ReadOnly _valueProperty As String

            Friend Sub New(ByVal parent As ICustomTypeDescriptor, ByVal valueProperty As String)
                MyBase.New(parent)
                _valueProperty = valueProperty
            End Sub

            Public Overrides Function GetProperties() As PropertyDescriptorCollection
                Return New HiddenNames(MyBase.GetProperties(), _valueProperty)
            End Function

            Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
                Return New HiddenNames(MyBase.GetProperties(attributes), _valueProperty)
            End Function
        End Class

        Private NotInheritable Class HiddenNames
            Inherits PropertyDescriptorCollection

            Private ReadOnly _valueProperty As String

            Friend Sub New(ByVal properties As PropertyDescriptorCollection, ByVal valueProperty As String)
                MyBase.New(properties.Cast(Of PropertyDescriptor)().ToArray(), True)
                _valueProperty = valueProperty
            End Sub

            Public Overrides Function Find(ByVal name As String, ByVal ignoreCase As Boolean) As PropertyDescriptor
                Dim found As PropertyDescriptor = MyBase.Find(name, ignoreCase)
                If found Is Nothing AndAlso name <> "" AndAlso name.All(AddressOf Char.IsDigit) Then
                    found = MyBase.Find(_valueProperty, False)
                End If
                Return found
            End Function
        End Class

    End Class

End Namespace
