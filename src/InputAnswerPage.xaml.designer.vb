<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class InputAnswerPage
    Inherits Global.Windows.UI.Xaml.Controls.Page
    Implements Global.Windows.UI.Xaml.Markup.IComponentConnector

    Private WithEvents levelTextBlock As Global.Windows.UI.Xaml.Controls.TextBlock
    Private WithEvents TextBox1 As Global.Windows.UI.Xaml.Controls.TextBox
    Private WithEvents hanteiButton As Global.Windows.UI.Xaml.Controls.Button
    Private WithEvents myStackPanel As Global.Windows.UI.Xaml.Controls.StackPanel
    Private WithEvents scoreTextBlock As Global.Windows.UI.Xaml.Controls.TextBlock

    Private _contentLoaded As Boolean

    Public Sub InitializeComponent()
        If (_contentLoaded) Then
            Return
        End If
        _contentLoaded = True

        Dim resourceLocator As System.Uri = New System.Uri("ms-appx:///InputAnswerPage.xaml")
        Global.Windows.UI.Xaml.Application.LoadComponent(Me, resourceLocator, Global.Windows.UI.Xaml.Controls.Primitives.ComponentResourceLocation.Application)

        Me.levelTextBlock = CType(Me.FindName("levelTextBlock"), Global.Windows.UI.Xaml.Controls.TextBlock)
        Me.TextBox1 = CType(Me.FindName("TextBox1"), Global.Windows.UI.Xaml.Controls.TextBox)
        Me.hanteiButton = CType(Me.FindName("hanteiButton"), Global.Windows.UI.Xaml.Controls.Button)
        Me.myStackPanel = CType(Me.FindName("myStackPanel"), Global.Windows.UI.Xaml.Controls.StackPanel)
        Me.scoreTextBlock = CType(Me.FindName("scoreTextBlock"), Global.Windows.UI.Xaml.Controls.TextBlock)
    End Sub

    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements Global.Windows.UI.Xaml.Markup.IComponentConnector.Connect
        Me._contentLoaded = True
    End Sub
End Class
