' Hosts the control buttons and an inner frame, myFrame, into which the settings, play, answer and
' result pages are loaded. Each button moves between these pages and toggles the other buttons'
' enabled and visible state. State is shared through Module1: myTimer is created here, and the
' stop, back and result handlers stop it; Total, SumTotal, calcNo and myScore are updated or reset
' here.
Imports Microsoft.VisualBasic
Imports System
Imports Windows.Storage
Imports Windows.Storage.Streams
Imports Windows.UI
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Media
Imports System.Collections.Generic
Imports System.Linq
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Navigation

Public NotInheritable Class MainPage
	Inherits Page

	Public Sub New()
		Me.InitializeComponent()
	End Sub

	Protected Overrides Sub OnNavigatedTo(e As NavigationEventArgs)
		' A fresh timer replaces any earlier one on each navigation to this page; the click
		' handlers below all call myTimer.
		myTimer = New Windows.UI.Xaml.DispatcherTimer
		' setting Page を開く
		Me.myFrame.Navigate(GetType(SettingPage))
		MyBase.OnNavigatedTo(e)
	End Sub

	Private Sub stopButton_Click(sender As Object, e As RoutedEventArgs) Handles stopButton.Click
		' timer を止める
		myTimer.Stop()
		' Each stop counts one round and adds that round's Total into SumTotal.
		myScore += 1
		SumTotal += Total
		' buttonのenable設定
		Me.playButton.IsEnabled = True
		Me.resultButton.IsEnabled = True
		Me.stopButton.IsEnabled = False
	End Sub

	Private Sub backButton_Click(sender As Object, e As RoutedEventArgs) Handles backButton.Click
		Total = 0
		SumTotal = 0
		calcNo = 0
		Me.TitleTextBlock.Text = "設定"
		' 計算中なので、timerを止める
		If myTimer.IsEnabled = True Then
			myTimer.Stop()
		Else
			' Reached on a second click, once the timer is stopped: totals were already cleared by
			' the first click, so this only resets buttons and score and returns to settings.
			Me.backButton.Visibility = Visibility.Collapsed
			' buttonのenable設定
			Me.playButton.IsEnabled = True
			Me.resultButton.IsEnabled = False
			Me.stopButton.IsEnabled = False
			' score setting
			myScore = 0
			' Settingページを開く
			Me.myFrame.Navigate(GetType(SettingPage))
		End If
	End Sub

	Private Sub resultButton_Click(sender As Object, e As RoutedEventArgs) Handles resultButton.Click
		' timerを止める
		myTimer.Stop()
		Me.backButton.Visibility = Visibility.Visible
		' buttonのenable設定
		Me.playButton.IsEnabled = False
		Me.stopButton.IsEnabled = False
		Me.TitleTextBlock.Text = "動体視力暗算"
		' 結果を入力するページを開く
		Me.myFrame.Navigate(GetType(InputAnswerPage))
	End Sub

	Private Async Sub playButton_Click(sender As Object, e As RoutedEventArgs) Handles playButton.Click
		' All three start at -1 in Module1, meaning not chosen; any one still negative blocks
		' play.
		If keta < 0 OrElse speed < 0 OrElse mojiSize < 0 Then
			Dim myDialog As New Windows.UI.Popups.MessageDialog("設定項目を選択してください。")
			Await myDialog.ShowAsync
		Else
			' 自動で変わる状態に設定
			Me.backButton.Visibility = Visibility.Visible
			' goPageに移動（乗算暗算開始）
			Me.myFrame.Navigate(GetType(goPage))
			' buttonのenable設定
			Me.playButton.IsEnabled = False
			Me.stopButton.IsEnabled = True
		End If
	End Sub

	Private Async Sub recordPointButton_Click(sender As Object, e As RoutedEventArgs) Handles recordPointButton.Click
		Dim Root As StorageFolder = KnownFolders.PicturesLibrary
		' OpenIfExists creates the folder on first use, so listing its files works even before
		' anything has been saved.
		Dim xmlFolder As StorageFolder = Await Root.CreateFolderAsync("MentalArithmeticXML", CreationCollisionOption.OpenIfExists)

		Dim xmlFiles As IReadOnlyList(Of StorageFile) = Await xmlFolder.GetFilesAsync

		Me.TitleTextBlock.Text = "動体視力暗算"

		' Results open only when at least one saved file exists; otherwise a dialog reports there
		' is no data.
		If xmlFiles.Count > 0 Then
			Me.backButton.Visibility = Visibility.Visible
			' buttonのenable設定
			Me.playButton.IsEnabled = False
			Me.resultButton.IsEnabled = False
			' 成績を表示するページを開く
			Me.myFrame.Navigate(GetType(ResultShowPage))
		Else
			Dim myDialog As New Windows.UI.Popups.MessageDialog("保存されたデータはありません！")
			Await myDialog.ShowAsync
		End If
	End Sub

End Class
