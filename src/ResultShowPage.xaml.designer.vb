Partial Public NotInheritable Class ResultShowPage
    Inherits Global.Windows.UI.Xaml.Controls.Page
    Implements Global.Windows.UI.Xaml.Markup.IComponentConnector

    Private WithEvents GridView1 As Global.Windows.UI.Xaml.Controls.GridView

    Private _contentLoaded As Boolean

    Public Sub InitializeComponent()
        If (_contentLoaded) Then
            Return
        End If
        _contentLoaded = True

        Dim resourceLocator As System.Uri = New System.Uri("ms-appx:///ResultShowPage.xaml")
        Global.Windows.UI.Xaml.Application.LoadComponent(Me, resourceLocator, Global.Windows.UI.Xaml.Controls.Primitives.ComponentResourceLocation.Application)

        Me.GridView1 = CType(Me.FindName("GridView1"), Global.Windows.UI.Xaml.Controls.GridView)
    End Sub

    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements Global.Windows.UI.Xaml.Markup.IComponentConnector.Connect
        Me._contentLoaded = True
    End Sub
End Class
