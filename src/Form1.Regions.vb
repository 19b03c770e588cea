Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "メニュー"

#End Region

#Region "ログフォームメニュー"

#End Region

#Region "設定フォームメニュー"

#End Region

#Region "メインフォーム"

#Region "コントロール"
#End Region

#End Region

End Class
