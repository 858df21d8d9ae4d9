''' <summary>
''' Holds seven auto-implemented String properties as one record, with no validation or conversion.
''' </summary>
Public Class DataInfo
    Property 年月日 As String
    Property 桁数 As String
    Property 速度 As String
    Property 文字サイズ As String
    Property 背景 As String
    Property レベル As String
    Property スコア As String
End Class
