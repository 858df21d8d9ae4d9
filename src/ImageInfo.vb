''' <summary>
''' One background tile on goPage; its templates bind 画像名 as the Image source.
''' </summary>
Public Class ImageInfo
    Property 画像名 As Windows.UI.Xaml.Media.Imaging.BitmapImage
End Class
