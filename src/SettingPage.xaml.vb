Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Controls.Primitives
Imports Windows.UI.Xaml.Data
Imports Windows.UI.Popups
Imports Windows.Media.Devices
Imports Windows.Devices.Input
Imports Windows.UI.ViewManagement

Partial Public NotInheritable Class SettingPage
    Inherits Page

    Public Sub New()
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Clears the level text and the keta, speed and mojiSize choices. backgroundListBox keeps its
    ''' selection.
    ''' </summary>
    Private Sub settingResetButton_Click(sender As Object, e As RoutedEventArgs)
        Me.ketaListBox.IsEnabled = True

        Me.levelTextBlock.Text = String.Empty

        ' An index of -1 leaves the list with no selected item.
        Me.ketaListBox.SelectedIndex = -1
        Me.speedListBox.SelectedIndex = -1
        Me.mojiSizeListBox.SelectedIndex = -1

        Me.settingResetButton.IsEnabled = False

    End Sub

End Class
