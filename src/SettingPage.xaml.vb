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
    Private Sub settingResetButton_Click(sender As Object, e As RoutedEventArgs) Handles settingResetButton.Click
        Me.ketaListBox.IsEnabled = True

        Me.levelTextBlock.Text = String.Empty

        ' An index of -1 leaves the list with no selected item.
        Me.ketaListBox.SelectedIndex = -1
        Me.speedListBox.SelectedIndex = -1
        Me.mojiSizeListBox.SelectedIndex = -1

        Me.settingResetButton.IsEnabled = False

    End Sub

    ''' <summary>
    ''' Copies the three choices into Module1; an unselected list gives -1 and Nothing. Once all three
    ''' are chosen, the level is the sum of their indexes plus one (1 to 9).
    ''' </summary>
    Private Sub settingListBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ketaListBox.SelectionChanged, speedListBox.SelectionChanged, mojiSizeListBox.SelectionChanged
        keta = Me.ketaListBox.SelectedIndex
        speed = Me.speedListBox.SelectedIndex
        ketaValue = Me.ketaListBox.SelectedItem
        speedValue = Me.speedListBox.SelectedItem
        mojiSizeValue = Me.mojiSizeListBox.SelectedItem
        mojiSize = If(mojiSizeValue Is Nothing, -1, CInt(mojiSizeValue))

        ' A chosen digit count stays until the reset re-enables its list.
        If keta >= 0 Then
            Me.ketaListBox.IsEnabled = False
        End If
        Me.settingResetButton.IsEnabled = True

        If keta >= 0 AndAlso speed >= 0 AndAlso mojiSize >= 0 Then
            myLevel = Me.ketaListBox.SelectedIndex + Me.speedListBox.SelectedIndex + Me.mojiSizeListBox.SelectedIndex + 1
            Me.levelTextBlock.Text = myLevel
        End If
    End Sub

    Private Sub backgroundListBox_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles backgroundListBox.SelectionChanged
        backGroundIndex = Me.backgroundListBox.SelectedIndex
        backGroundValue = Me.backgroundListBox.SelectedItem

        ' goPage lays this colour under the images of 空 and 花; 写真 shows its picture on white.
        Select Case backGroundIndex
            Case 2
                myBackGroundColor = New Windows.UI.Xaml.Media.SolidColorBrush(Windows.UI.Colors.SkyBlue)
            Case 3
                myBackGroundColor = New Windows.UI.Xaml.Media.SolidColorBrush(Windows.UI.Colors.Pink)
            Case 4
                myBackGroundImage = New Windows.UI.Xaml.Media.Imaging.BitmapImage(New Uri("ms-appx:///Images/syoko.png"))
        End Select
    End Sub

End Class
