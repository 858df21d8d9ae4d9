Partial NotInheritable Class App
    Implements Global.Windows.UI.Xaml.Markup.IXamlMetadataProvider

    Public Function GetXamlType(ByVal type As Global.System.Type) As Global.Windows.UI.Xaml.Markup.IXamlType Implements Global.Windows.UI.Xaml.Markup.IXamlMetadataProvider.GetXamlType
        If type Is Nothing OrElse type.Assembly IsNot GetType(App).Assembly OrElse Not type.IsSubclassOf(GetType(Global.Windows.UI.Xaml.Controls.Page)) Then
            Return Nothing
        End If
        Return New PageXamlType(type)
    End Function

    Public Function GetXamlType(ByVal fullName As String) As Global.Windows.UI.Xaml.Markup.IXamlType Implements Global.Windows.UI.Xaml.Markup.IXamlMetadataProvider.GetXamlType
        Return GetXamlType(GetType(App).Assembly.GetType(fullName))
    End Function

    Public Function GetXmlnsDefinitions() As Global.Windows.UI.Xaml.Markup.XmlnsDefinition() Implements Global.Windows.UI.Xaml.Markup.IXamlMetadataProvider.GetXmlnsDefinitions
        Return New Global.Windows.UI.Xaml.Markup.XmlnsDefinition() {}
    End Function

    ''' <summary>
    ''' What Frame.Navigate needs to know of a page of this app: its type, and how to create it.
    ''' </summary>
    Private NotInheritable Class PageXamlType
        Implements Global.Windows.UI.Xaml.Markup.IXamlType

        Private ReadOnly _underlyingType As Global.System.Type

        Public Sub New(ByVal underlyingType As Global.System.Type)
            _underlyingType = underlyingType
        End Sub

        Public ReadOnly Property UnderlyingType As Global.System.Type Implements Global.Windows.UI.Xaml.Markup.IXamlType.UnderlyingType
            Get
                Return _underlyingType
            End Get
        End Property

        Public ReadOnly Property FullName As String Implements Global.Windows.UI.Xaml.Markup.IXamlType.FullName
            Get
                Return _underlyingType.FullName
            End Get
        End Property

        Public ReadOnly Property BaseType As Global.Windows.UI.Xaml.Markup.IXamlType Implements Global.Windows.UI.Xaml.Markup.IXamlType.BaseType
            Get
                ' The framework knows Page itself, so the chain ends there.
                If _underlyingType Is GetType(Global.Windows.UI.Xaml.Controls.Page) Then
                    Return Nothing
                End If
                Return New PageXamlType(GetType(Global.Windows.UI.Xaml.Controls.Page))
            End Get
        End Property

        Public ReadOnly Property IsConstructible As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsConstructible
            Get
                Return True
            End Get
        End Property

        Public Function ActivateInstance() As Object Implements Global.Windows.UI.Xaml.Markup.IXamlType.ActivateInstance
            Return Global.System.Activator.CreateInstance(_underlyingType)
        End Function

        Public ReadOnly Property ContentProperty As Global.Windows.UI.Xaml.Markup.IXamlMember Implements Global.Windows.UI.Xaml.Markup.IXamlType.ContentProperty
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property IsArray As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsArray
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsCollection As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsCollection
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsDictionary As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsDictionary
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsMarkupExtension As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsMarkupExtension
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsBindable As Boolean Implements Global.Windows.UI.Xaml.Markup.IXamlType.IsBindable
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property ItemType As Global.Windows.UI.Xaml.Markup.IXamlType Implements Global.Windows.UI.Xaml.Markup.IXamlType.ItemType
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property KeyType As Global.Windows.UI.Xaml.Markup.IXamlType Implements Global.Windows.UI.Xaml.Markup.IXamlType.KeyType
            Get
                Return Nothing
            End Get
        End Property

        Public Function CreateFromString(ByVal input As String) As Object Implements Global.Windows.UI.Xaml.Markup.IXamlType.CreateFromString
            Return Nothing
        End Function

        Public Function GetMember(ByVal name As String) As Global.Windows.UI.Xaml.Markup.IXamlMember Implements Global.Windows.UI.Xaml.Markup.IXamlType.GetMember
            Return Nothing
        End Function

        Public Sub AddToVector(ByVal instance As Object, ByVal value As Object) Implements Global.Windows.UI.Xaml.Markup.IXamlType.AddToVector
        End Sub

        Public Sub AddToMap(ByVal instance As Object, ByVal key As Object, ByVal value As Object) Implements Global.Windows.UI.Xaml.Markup.IXamlType.AddToMap
        End Sub

        Public Sub RunInitializer() Implements Global.Windows.UI.Xaml.Markup.IXamlType.RunInitializer
        End Sub
    End Class
End Class
