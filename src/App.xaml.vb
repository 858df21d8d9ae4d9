' Starts the app on a XAML UI thread and, on each normal launch, makes sure the window hosts a
' Frame showing MainPage before activating it. Main runs before any window exists, and the Start
' callback installs a dispatcher-queue synchronization context before creating App, so awaits
' resume on the UI thread.
Imports Windows.ApplicationModel
Imports Windows.ApplicationModel.Activation
Imports Windows.Foundation
Imports Windows.Foundation.Collections
Imports Windows.Storage
Imports Windows.UI.Core
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Controls.Primitives
Imports Windows.UI.Xaml.Data
Imports Windows.UI.Xaml.Input
Imports Windows.UI.Xaml.Interop
Imports Windows.UI.Xaml.Media
Imports Windows.UI.Xaml.Navigation

''' <summary>
''' アプリケーション固有の動作を提供して、既定の Application クラスを補完します。
''' </summary>
NotInheritable Partial Class App
	Inherits Application

	''' <summary>
	''' アプリケーションのエントリ ポイントです。UI スレッドで App を作成します。
	''' </summary>
	<Global.System.STAThread>
	Shared Sub Main()
		WinRT.ComWrappersSupport.InitializeComWrappers()
		Windows.UI.Xaml.Application.Start(Sub(p)
			' Await の後の処理を UI スレッドに戻します
			System.Threading.SynchronizationContext.SetSynchronizationContext(New Windows.System.DispatcherQueueSynchronizationContext(Windows.System.DispatcherQueue.GetForCurrentThread()))
			' The instance is not stored; creating it inside the Start callback is what makes it
			' the running Application.
			Dim app As New App()
		End Sub)
	End Sub

	''' <summary>
	''' アプリケーションがエンド ユーザーによって通常どおり起動されたときに呼び出されます。
	''' </summary>
	''' <param name="e">起動の要求およびプロセスに関する情報。</param>
	Protected Overloads Overrides Sub OnLaunched(ByVal e As LaunchActivatedEventArgs)
		Dim rootFrame As Frame = TryCast(Window.Current.Content, Frame)

		' ウィンドウに既にコンテンツが表示されている場合は、アプリケーションの初期化を繰り返さずに、
		' ウィンドウがアクティブであることだけを確認してください
		If rootFrame Is Nothing Then
			' ナビゲーション コンテキストとして動作するフレームを作成し、状態を復元します
			rootFrame = New Frame()

			' Only pages whose NavigationCacheMode allows caching are kept, and at most one of
			' them.
			rootFrame.CacheSize = 1

			' フレームを現在のウィンドウに配置します
			Window.Current.Content = rootFrame
		End If

		' On a relaunch with a page already shown, navigation is skipped and the current page
		' stays.
		If rootFrame.Content Is Nothing Then
			' ナビゲーション スタックが復元されていない場合は、最初のページに移動します。
			' このとき、必要な情報をページに渡して新しいナビゲーションを構成します
			' パラメーター
			rootFrame.Navigate(GetType(MainPage), e.Arguments)
		End If
		' 現在のウィンドウがアクティブであることを確認します
		Window.Current.Activate()
	End Sub
End Class
