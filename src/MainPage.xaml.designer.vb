Partial Public NotInheritable Class MainPage
    Inherits Global.Windows.UI.Xaml.Controls.Page
    Implements Global.Windows.UI.Xaml.Markup.IComponentConnector

    Private WithEvents backButton As Global.Windows.UI.Xaml.Controls.AppBarButton
    Private WithEvents TitleTextBlock As Global.Windows.UI.Xaml.Controls.TextBlock
    Private WithEvents myFrame As Global.Windows.UI.Xaml.Controls.Frame
    Private WithEvents playButton As Global.Windows.UI.Xaml.Controls.Button
    Private WithEvents stopButton As Global.Windows.UI.Xaml.Controls.Button
    Private WithEvents resultButton As Global.Windows.UI.Xaml.Controls.Button
    Private WithEvents recordPointButton As Global.Windows.UI.Xaml.Controls.Button

    Private _contentLoaded As Boolean

    Public Sub InitializeComponent()
        If (_contentLoaded) Then
            Return
        End If
        _contentLoaded = True

        Dim resourceLocator As System.Uri = New System.Uri("ms-appx:///MainPage.xaml")
        Global.Windows.UI.Xaml.Application.LoadComponent(Me, resourceLocator, Global.Windows.UI.Xaml.Controls.Primitives.ComponentResourceLocation.Application)

        Me.backButton = CType(Me.FindName("backButton"), Global.Windows.UI.Xaml.Controls.AppBarButton)
        Me.TitleTextBlock = CType(Me.FindName("TitleTextBlock"), Global.Windows.UI.Xaml.Controls.TextBlock)
        Me.myFrame = CType(Me.FindName("myFrame"), Global.Windows.UI.Xaml.Controls.Frame)
        Me.playButton = CType(Me.FindName("playButton"), Global.Windows.UI.Xaml.Controls.Button)
        Me.stopButton = CType(Me.FindName("stopButton"), Global.Windows.UI.Xaml.Controls.Button)
        Me.resultButton = CType(Me.FindName("resultButton"), Global.Windows.UI.Xaml.Controls.Button)
        Me.recordPointButton = CType(Me.FindName("recordPointButton"), Global.Windows.UI.Xaml.Controls.Button)
    End Sub

    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements Global.Windows.UI.Xaml.Markup.IComponentConnector.Connect
        Me._contentLoaded = True
    End Sub
End Class
