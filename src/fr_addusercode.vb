Namespace DailyReport
''' <summary>
''' ユーザー岩相・岩石コードの追加ダイアログ。名称、記号、コード（9桁）を受け取る。
''' The caller sets Text and reads Name_TB, Symbol_TB and Code_TB after OK.
''' </summary>
Public Class fr_addusercode
End Class
End Namespace
