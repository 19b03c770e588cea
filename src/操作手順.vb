''' <summary>
''' 操作手順: 吸い出し機をつなぐ順に部品の写真を並べる。
''' </summary>
Public Class 操作手順
End Class
