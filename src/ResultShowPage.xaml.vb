' Reads every file in the MentalArithmeticXML folder of the Pictures library, turns each child of
' each file's XML root into a DataInfo record, and binds the list to GridView1. OnNavigatedTo
' fills readFiles, which GridView1_Loaded then uses to pick the item to select. It calls
' GridView1_Loaded itself once binding is done.
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Data
Imports Windows.UI.Xaml.Navigation
Imports System.Threading.Tasks
Imports System.IO
Imports Windows.Storage
Imports Windows.Storage.Streams
Imports Windows.Storage.Search

Public NotInheritable Class ResultShowPage
    Inherits Page

    Dim readFiles As IReadOnlyCollection(Of IStorageFile)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub GridView1_Loaded(sender As Object, e As Object)
        ' The index is the file count minus one, so three files select position 2. With no files
        ' it is -1, and nothing is focused or selected.
        Dim index As Integer = readFiles.Count - 1

        If index < 0 Then
            Return
        End If

        GridView1.Focus(FocusState.Programmatic)
        GridView1.SelectedIndex = index
        GridView1.ScrollIntoView(GridView1.SelectedItem)
    End Sub

    Protected Overrides Async Sub OnNavigatedTo(e As Navigation.NavigationEventArgs)

        Dim sf As StorageFolder
        Dim ms As IRandomAccessStream
        Dim logfolder As StorageFolder
        Dim sr As StreamReader
        Dim rf As IStorageFile
        Dim enumerator As IEnumerator(Of IStorageFile)
        Dim enumerator2 As IEnumerator(Of XElement)
        Dim resultList As List(Of DataInfo)

        sf = KnownFolders.PicturesLibrary
        ' InputAnswerPage saves here, and MainPage opens this page only when the folder holds files.
        logfolder = Await sf.GetFolderAsync("MentalArithmeticXML")
        readFiles = Await logfolder.GetFilesAsync()

        resultList = New List(Of DataInfo)

        enumerator = readFiles.GetEnumerator
        While enumerator.MoveNext

            ' Awaiting a 1 ms delay hands control back to the UI thread between files.
            Await Task.Delay(1)

            rf = enumerator.Current

            ms = Await rf.OpenReadAsync()

            ' The whole file is read as text, and the reader and stream are disposed before
            ' parsing.
            sr = New StreamReader(ms.AsStream)
            Dim text As String = sr.ReadToEnd()
            sr.Dispose()
            ms.Dispose()

            ' Malformed XML makes Parse throw, which ends this Async Sub with an exception.
            Dim xdoc As XDocument = XDocument.Parse(text)

            ' Each direct child of the root becomes one DataInfo record.
            enumerator2 = xdoc.Root.Elements.GetEnumerator

            While enumerator2.MoveNext

                Await Task.Delay(1)

                Dim di As DataInfo

                di = New DataInfo
                ' Children match by local name, so any namespace is ignored. Single requires
                ' exactly one child of each name.
                di.年月日 = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "年月日").Single.Value
                di.桁数 = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "桁数").Single.Value
                di.速度 = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "速度").Single.Value
                di.文字サイズ = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "文字サイズ").Single.Value
                di.背景 = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "背景").Single.Value
                di.レベル = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "レベル").Single.Value
                di.スコア = (From p In enumerator2.Current.Elements Where p.Name.LocalName = "スコア").Single.Value

                resultList.Add(di)
            End While

        End While

        GridView1.DataContext = resultList
        ' The selection runs only after DataContext holds the full list.
        GridView1_Loaded(GridView1, Nothing)

    End Sub

End Class
