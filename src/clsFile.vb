Public Class clsFile

    '分割・結合するファイル1件の情報
    Public FileFullPath As String       'ファイルのフルパス
    Public FileName As String           'ファイル名
    Public FilePath As String           '場所
    Public FileSize As Decimal          'サイズ
    Public FileType As String           '種類
    Public SplitFileName As String      '分割ファイル名(.dsu)
    Public FileCnt As Decimal           '分割数
    Public FileSplitSize As Decimal     '分割サイズ
    Public ProcMode As Integer          '0:分割/1:結合
    Public Result As Integer            '0:成功/1:失敗
    Public ErrDescription As String     'エラー内容

End Class
