' Shows a stream of random numbers that slide across the page one at a time, for a player to add
' up. On navigation the running Total is reset. Datashow then sets up the background and starts a
' DispatcherTimer whose tick handler, chosen by speed, moves myTextBox to the right. Each time the
' box passes 1400, myRandom draws the next number, adds it to Total and shows it. calcNo counts
' how many numbers have been shown.
Imports Windows.Storage
Imports Windows.Storage.Streams
Imports Windows.UI.Input.Inking
Imports Windows.UI.Xaml
Imports Windows.UI.Xaml.Controls
Imports Windows.UI.Xaml.Media
Imports Windows.UI.Xaml.Navigation
Imports Windows.UI.Xaml.Media.Imaging
Imports System
Imports Microsoft.VisualBasic.Constants
Partial Public NotInheritable Class goPage
    Inherits Windows.UI.Xaml.Controls.Page
    Dim Rnd As System.Random
    Dim myRnd As Integer
    ''' <summary>
    ''' Horizontal offset of myTextBox in pixels, advanced on each tick and reset to 0 once it
    ''' reaches 1400.
    ''' </summary>
    Dim no As Integer = 0
    Public Sub New()
        Me.InitializeComponent()
    End Sub
    Protected Overrides Sub OnNavigatedTo(e As NavigationEventArgs)
        ' Total must be zeroed before Datashow, because Datashow's call to myRandom already adds
        ' the first number.
        Total = 0
        Datashow()
        MyBase.OnNavigatedTo(e)

    End Sub
    Private Sub Datashow()

        myTimer = New DispatcherTimer
        myRandom()
        Dim myGazou As Integer

        ' Indices 0 and 1 keep the background set in XAML, and every other index applies
        ' myBackGroundColor. Index 4 then replaces that with white.
        If backGroundIndex = 0 Or backGroundIndex = 1 Then
            myGazou = 0
        Else
            myGazou = 1
        End If
        If myGazou <> 0 Then
            LayoutRoot.Background = myBackGroundColor
        End If
        If backGroundIndex = 2 Then
            GridView1.SetValue(ItemsControl.ItemTemplateProperty, Me.Resources("skyGridViewTemplate"))
            Dim listdatas As New List(Of ImageInfo)()
            ' Fifty identical tiles fill the GridView as a repeated backdrop image.
            For i = 1 To 50
                listdatas.Add(New ImageInfo() With {.画像名 = New BitmapImage(New Uri("ms-appx:///Images/sky_15.png"))})
            Next
            GridView1.ItemsSource = listdatas
        End If
        If backGroundIndex = 3 Then
            GridView1.SetValue(ItemsControl.ItemTemplateProperty, Me.Resources("flowerGridViewTemplate"))
            Dim listdatas As New List(Of ImageInfo)()
            For i = 1 To 50
                listdatas.Add(New ImageInfo() With {.画像名 = New BitmapImage(New Uri("ms-appx:///Images/コスモス_1.png"))})
            Next
            GridView1.ItemsSource = listdatas
        End If
        If backGroundIndex = 4 Then
            GridView1.SetValue(ItemsControl.ItemTemplateProperty, Me.Resources("syokoGridViewTemplate"))
            LayoutRoot.Background = New SolidColorBrush(Windows.UI.Colors.White)
            Dim listdatas As New List(Of ImageInfo)()
            For i = 1 To 50
                listdatas.Add(New ImageInfo() With {.画像名 = myBackGroundImage})
            Next
            GridView1.ItemsSource = listdatas
        End If
        ' The cases differ only in which tick handler is attached. A zero interval makes the timer
        ' tick as often as the dispatcher allows. A speed outside 0 to 2 leaves the timer
        ' unstarted.
        Select Case speed
            Case 0
                calcNo = 0
                no = 0
                myTimer.Interval = TimeSpan.FromSeconds(0)
                AddHandler myTimer.Tick, AddressOf myTimer_Tick1
                myTimer.Start()
            Case 1
                calcNo = 0
                no = 0
                myTimer.Interval = TimeSpan.FromSeconds(0)
                AddHandler myTimer.Tick, AddressOf myTimer_Tick2
                myTimer.Start()
            Case 2
                calcNo = 0
                no = 0
                myTimer.Interval = TimeSpan.FromSeconds(0)
                AddHandler myTimer.Tick, AddressOf myTimer_Tick3

                myTimer.Start()
        End Select
    End Sub
    ''' <summary>
    ''' Moves 10 px per tick. The test on no = 20 matches once per pass: after a reset no runs 0,
    ''' 10, 20, so calcNo rises just as each number, including the first, starts moving.
    ''' </summary>
    Private Sub myTimer_Tick1()
        myTextBox.Margin = New Thickness(no, 300, 0, 0)
        If no >= 1400 Then
            no = 0
            myRandom()
        End If
        If no = 20 Then
            calcNo += 1
            calcNoTextBox.Text = calcNo
        End If
        no += 10
    End Sub
    Private Sub myTimer_Tick2()
        myTextBox.Margin = New Thickness(no, 300, 0, 0)
        If no >= 1400 Then
            no = 0
            myRandom()
        End If
        ' At a 15 px step the value is never exactly 20, so this handler tests 30 (0, 15, 30). The
        ' reset happens at 1410.
        If no = 30 Then
            calcNo += 1
            calcNoTextBox.Text = calcNo
        End If
        no += 15
    End Sub
    Private Sub myTimer_Tick3()
        myTextBox.Margin = New Thickness(no, 300, 0, 0)
        If no >= 1400 Then
            no = 0
            myRandom()
        End If
        If no = 20 Then
            calcNo += 1
            calcNoTextBox.Text = calcNo
        End If
        no += 20
    End Sub

    ''' <summary>
    ''' keta sets the digit count, and Next excludes its upper bound, so keta 2 gives 100 to 999.
    ''' Any other keta leaves myRnd unchanged, so the previous number is added to Total again.
    ''' </summary>
    Private Sub myRandom()
        Rnd = New System.Random
        Select Case keta
            Case 0
                myRnd = Rnd.Next(1, 10)
            Case 1
                myRnd = Rnd.Next(10, 100)
            Case 2
                myRnd = Rnd.Next(100, 1000)
            Case 3
                myRnd = Rnd.Next(1000, 10000)
            Case 4
                myRnd = Rnd.Next(10000, 100000)
        End Select
        myTextBox.Text = myRnd
        Total += myRnd
        totalTextBox.Text = Total
        myTextBox.FontSize = mojiSize

    End Sub
End Class
