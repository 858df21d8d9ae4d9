''' <summary>
''' No XAML compiler runs here, so each page loads ms-appx:///Page.xaml at run time and looks its
''' controls up by name. These tests read what the build ships and create no WinRT object.
''' </summary>
Public Class AppTests
    Private Shared ReadOnly XamlNamespace As XNamespace = "http://schemas.microsoft.com/winfx/2006/xaml"
    Private Shared ReadOnly AppAssembly As Assembly = GetType(MainPage).Assembly

    <Fact>
    Public Sub EveryPageHasItsViewBesideTheApp()
        Dim pages = AppAssembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Windows.UI.Xaml.Controls.Page))).ToList()
        Assert.Equal(5, pages.Count)
        For Each page In pages
            Dim file = Path.Combine(Path.GetDirectoryName(AppAssembly.Location), page.Name & ".xaml")
            Assert.True(IO.File.Exists(file), file & " is not beside the app")
            Dim root = XDocument.Load(file).Root
            Assert.Equal(page.Name, CStr(root.Attribute(XamlNamespace + "Class")))
            ' VB keeps each WithEvents control in a field marked with the name FindName looks up.
            For Each field In page.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                Dim control = field.GetCustomAttribute(Of AccessedThroughPropertyAttribute)()
                If control Is Nothing Then Continue For
                Dim element = root.Descendants().SingleOrDefault(Function(e) CStr(e.Attribute(XamlNamespace + "Name")) = control.PropertyName)
                Assert.True(element IsNot Nothing, $"{page.Name}.xaml has no x:Name=""{control.PropertyName}""")
                Assert.Equal(field.FieldType.Name, element.Name.LocalName)
            Next
        Next
    End Sub

    <Fact>
    Public Sub MainStartsAppWhichAnswersForEveryPageItNavigatesTo()
        Dim app = AppAssembly.GetType("DynamicVisualAcuityMentalArithmetic.App")
        Assert.Same(app, AppAssembly.EntryPoint.DeclaringType)

        ' Frame.Navigate asks Application.Current for each page; no constructor runs here.
        Dim provider = CType(RuntimeHelpers.GetUninitializedObject(app), Windows.UI.Xaml.Markup.IXamlMetadataProvider)
        For Each page In {GetType(MainPage), GetType(SettingPage), GetType(goPage), GetType(InputAnswerPage), GetType(ResultShowPage)}
            Dim xamlType = provider.GetXamlType(page.FullName)
            Assert.Same(page, xamlType.UnderlyingType)
            Assert.True(xamlType.IsConstructible)
            Assert.Equal("Windows.UI.Xaml.Controls.Page", xamlType.BaseType.FullName)
        Next
        ' The framework answers for its own types, and App for no other type.
        Assert.Null(provider.GetXamlType(GetType(Windows.UI.Xaml.Controls.Page)))
        Assert.Null(provider.GetXamlType(GetType(DataInfo)))
    End Sub
End Class
