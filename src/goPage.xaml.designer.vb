Partial Public NotInheritable Class goPage
    Inherits Global.Windows.UI.Xaml.Controls.Page
    Implements Global.Windows.UI.Xaml.Markup.IComponentConnector

    Private WithEvents LayoutRoot As Global.Windows.UI.Xaml.Controls.Grid
    Private WithEvents GridView1 As Global.Windows.UI.Xaml.Controls.GridView
    Private WithEvents myTextBox As Global.Windows.UI.Xaml.Controls.TextBlock
    Private WithEvents calcNoTextBox As Global.Windows.UI.Xaml.Controls.TextBox
    Private WithEvents totalTextBox As Global.Windows.UI.Xaml.Controls.TextBox

    Private _contentLoaded As Boolean

    Public Sub InitializeComponent()
        If (_contentLoaded) Then
            Return
        End If
        _contentLoaded = True

        Dim resourceLocator As System.Uri = New System.Uri("ms-appx:///goPage.xaml")
        Global.Windows.UI.Xaml.Application.LoadComponent(Me, resourceLocator, Global.Windows.UI.Xaml.Controls.Primitives.ComponentResourceLocation.Application)

        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), Global.Windows.UI.Xaml.Controls.Grid)
        Me.GridView1 = CType(Me.FindName("GridView1"), Global.Windows.UI.Xaml.Controls.GridView)
        Me.myTextBox = CType(Me.FindName("myTextBox"), Global.Windows.UI.Xaml.Controls.TextBlock)
        Me.calcNoTextBox = CType(Me.FindName("calcNoTextBox"), Global.Windows.UI.Xaml.Controls.TextBox)
        Me.totalTextBox = CType(Me.FindName("totalTextBox"), Global.Windows.UI.Xaml.Controls.TextBox)
    End Sub

    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements Global.Windows.UI.Xaml.Markup.IComponentConnector.Connect
        Me._contentLoaded = True
    End Sub
End Class
