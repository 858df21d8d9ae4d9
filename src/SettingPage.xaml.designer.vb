Partial Public NotInheritable Class SettingPage
    Inherits Global.Windows.UI.Xaml.Controls.Page
    Implements Global.Windows.UI.Xaml.Markup.IComponentConnector

    Private WithEvents levelTextBlock As Global.Windows.UI.Xaml.Controls.TextBlock
    Private WithEvents settingResetButton As Global.Windows.UI.Xaml.Controls.Button
    Private WithEvents backgroundListBox As Global.Windows.UI.Xaml.Controls.ListBox
    Private WithEvents mojiSizeListBox As Global.Windows.UI.Xaml.Controls.ListBox
    Private WithEvents speedListBox As Global.Windows.UI.Xaml.Controls.ListBox
    Private WithEvents ketaListBox As Global.Windows.UI.Xaml.Controls.ListBox

    Private _contentLoaded As Boolean

    Public Sub InitializeComponent()
        If (_contentLoaded) Then
            Return
        End If
        _contentLoaded = True

        Dim resourceLocator As System.Uri = New System.Uri("ms-appx:///SettingPage.xaml")
        Global.Windows.UI.Xaml.Application.LoadComponent(Me, resourceLocator, Global.Windows.UI.Xaml.Controls.Primitives.ComponentResourceLocation.Application)

        Me.levelTextBlock = CType(Me.FindName("levelTextBlock"), Global.Windows.UI.Xaml.Controls.TextBlock)
        Me.settingResetButton = CType(Me.FindName("settingResetButton"), Global.Windows.UI.Xaml.Controls.Button)
        Me.backgroundListBox = CType(Me.FindName("backgroundListBox"), Global.Windows.UI.Xaml.Controls.ListBox)
        Me.mojiSizeListBox = CType(Me.FindName("mojiSizeListBox"), Global.Windows.UI.Xaml.Controls.ListBox)
        Me.speedListBox = CType(Me.FindName("speedListBox"), Global.Windows.UI.Xaml.Controls.ListBox)
        Me.ketaListBox = CType(Me.FindName("ketaListBox"), Global.Windows.UI.Xaml.Controls.ListBox)
    End Sub

    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements Global.Windows.UI.Xaml.Markup.IComponentConnector.Connect
        Me._contentLoaded = True
    End Sub
End Class
