Imports Windows.Storage
Imports Windows.System.Display

''' <summary>
''' 既定の Application クラスを補完するアプリケーション固有の動作を提供します。
''' </summary>
NotInheritable Partial Class App
    Inherits Application

    ''' <summary>
    ''' アプリケーションが開発者により正常な起動ができた場合に呼び出されます。
    ''' </summary>
    ''' <param name="e">起動要求とプロセスの詳細を表示します。</param>
    Protected Overrides Sub OnLaunched(e As Windows.ApplicationModel.Activation.LaunchActivatedEventArgs)
        ' ウィンドウに既にコンテンツが表示されている場合は、アプリケーションの初期化を繰り返さないでください。ウィンドウがアクティブであることのみを確認してください
        If Window.Current.Content Is Nothing Then
            ' ナビゲーション コンテキストとして動作するフレームを作成し、最初のページに移動します
            Dim rootFrame = New Frame()

            ' フレームを現在のウィンドウに配置します
            Window.Current.Content = rootFrame
        End If

        ' 現在のウィンドウがアクティブであることを確認します
        Window.Current.Activate()
    End Sub


End Class
