' Holds app-wide state shared across pages: chosen settings, the shared timer, running totals,
' score and background. keta, speed and mojiSize start at -1, meaning not chosen, which MainPage
' checks before play.
Imports Windows.UI
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Media

Module Module1
	Public backGroundValue As String
	Public backGroundIndex As Integer
	Public myLevel As Integer
	Public ketaValue As String
	Public speedValue As String
	Public mojiSizeValue As String
	Public keta As Integer = -1
	Public speed As Integer = -1
	Public mojiSize As Integer = -1
	Public myTimer As DispatcherTimer
	Public Total As Integer = 0
	Public SumTotal As Integer = 0
	Public calcNo As Integer = 0
	Public myScore As Integer
	Public myBackGroundColor As Windows.UI.Xaml.Media.SolidColorBrush
	Public myBackGroundImage As Windows.UI.Xaml.Media.Imaging.BitmapImage

End Module
