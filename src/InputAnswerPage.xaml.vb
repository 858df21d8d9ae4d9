' Checks a typed answer against SumTotal and, on a correct answer only, writes a timestamped XML
' result file to the Pictures library. OnNavigatedTo runs first, focusing the input box and
' putting myLevel into levelTextBlock. The click handler later reads that text block back as the
' level saved in the XML. Score, settings and date go into a single 情報 element under the root 結果.
Imports Windows.ApplicationModel.Core
Imports Windows.Foundation
Imports Windows.Foundation.Collections
Imports Windows.Storage
Imports Windows.Storage.Streams
Imports Windows.UI.ViewManagement
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Controls.Primitives
Imports Windows.UI.Xaml.Data
Imports Windows.UI.Xaml.Input
Imports Windows.UI.Xaml.Media
Imports Windows.UI.Xaml.Navigation

Public NotInheritable Class InputAnswerPage
    Inherits Page

    ''' <summary>
    ''' Score of the latest correct answer, set just before it is written into the スコア element.
    ''' </summary>
    Dim myPoint As Integer

    Protected Overrides Sub OnNavigatedTo(ByVal e As NavigationEventArgs)
        TextBox1.Focus(FocusState.Programmatic)

        ' This text, not myLevel itself, is what the XML later records as the level.
        levelTextBlock.Text = myLevel

        MyBase.OnNavigatedTo(e)
    End Sub

    Private Async Sub hanteiButton_Click(sender As Object, e As RoutedEventArgs) Handles hanteiButton.Click
        ' An empty box and a non-numeric entry both get the same prompt and return before anything
        ' is saved.
        If TextBox1.Text = String.Empty Then
            Dim d As New Windows.UI.Popups.MessageDialog("解答を入力してください。")
            Await d.ShowAsync()
            Return
        End If

        Dim myTime As Date = Date.Now
        Dim today As String = myTime.ToString("yyyy年MM月dd日")

        Dim ans As Integer
        If Not Integer.TryParse(TextBox1.Text, ans) Then
            Dim d3 As New Windows.UI.Popups.MessageDialog("解答を入力してください。")
            Await d3.ShowAsync()
            Return
        End If
        ' The box is overwritten with the verdict text, so another click fails TryParse and shows
        ' the prompt again.
        If ans.Equals(SumTotal) Then    '正解の場合
            TextBox1.Text = "正解！"
            ' Score is level times calcNo: for example, level 3 and calcNo 10 give 30.
            myPoint = myLevel * calcNo
            scoreTextBlock.Text = myPoint
            myStackPanel.Visibility = Windows.UI.Xaml.Visibility.Visible
        Else                            '不正解の場合
            TextBox1.Text = "不正解！"
            scoreTextBlock.Text = "0"
            ' Returning here means only correct answers ever produce a file.
            Return
        End If

        myTime = Date.Now
        ' Seconds resolution plus ReplaceExisting below means two saves in the same second
        ' overwrite each other.
        Dim filename As String = myTime.ToString("yyyy年MM月dd日HH時mm分ss秒") & ".xml"

        '保存先のフォルダーはユーザーのライブラリに存在する<ピクチャ>フォルダー（管理者ユーザーではC:\Users\user\Picturs）
        Dim myFolder As StorageFolder = KnownFolders.PicturesLibrary
        'フォルダー作成(同名フォルダーがある場合は実行しない)
        Dim xmlFolder As StorageFolder = Await myFolder.CreateFolderAsync("MentalArithmeticXML", CreationCollisionOption.OpenIfExists)

        Dim xmlFile As StorageFile

        '結果−−－
        '　　|
        '　　｜－情報－−桁数
        '　　　　　　　−速度
        '　　　　　　　−文字サイズ
        '　　　　　　　−背景
        '　　　　　　　−レベル
        '　　　　　　　−スコア
        Dim xml_Kekka As New XElement("結果")
        With xml_Kekka
            Dim xml_Jyouhou As New XElement("情報")

            Dim psi As XElement

            With xml_Jyouhou
                psi = New XElement("年月日")
                psi.Add(today)
                .Add(psi)

                psi = New XElement("桁数")
                psi.Add(ketaValue)
                .Add(psi)
                psi = New XElement("速度")

                psi.Add(speedValue)
                .Add(psi)
                psi = New XElement("文字サイズ")

                psi.Add(mojiSizeValue)
                .Add(psi)
                psi = New XElement("背景")

                psi.Add(backGroundValue)
                .Add(psi)
                psi = New XElement("レベル")

                psi.Add(levelTextBlock.Text)
                .Add(psi)
                psi = New XElement("スコア")

                psi.Add(myPoint)
                .Add(psi)
            End With

            .Add(xml_Jyouhou)
        End With

        Dim xml As String = xml_Kekka.ToString

        'フォルダーに対してファイル作成
        xmlFile = Await xmlFolder.CreateFileAsync(filename, CreationCollisionOption.ReplaceExisting)
        'ファイルへ書き込むためのストリーム
        Using stream As IRandomAccessStream = Await xmlFile.OpenAsync(FileAccessMode.ReadWrite)
            '書き込み操作
            Dim dataWriter As DataWriter = New DataWriter(stream)
            ' UTF-8 keeps the Japanese element names and date text intact.
            dataWriter.UnicodeEncoding = UnicodeEncoding.Utf8
            dataWriter.WriteString(xml)    'XMLの書き込み
            ' StoreAsync must finish inside the Using block, because the buffered text is
            ' committed to the file only by this call.
            Await dataWriter.StoreAsync() '非同期で書き込み開始
        End Using

        Dim d2 As New Windows.UI.Popups.MessageDialog("設定を保存しました。")
        Await d2.ShowAsync()
    End Sub
End Class
