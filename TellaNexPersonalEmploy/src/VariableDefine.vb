''' <summary>
''' Shared fields holding the product version and the system data and executable folder paths.
''' </summary>
Public Class VariableDefine

    ''' <summary>製品バージョン</summary>
    Public Shared g_productVersion As String
    ''' <summary>システムデータフォルダパス</summary>
    Public Shared g_systemDataDirPath As String
    ''' <summary>システム実行ファイル格納フォルダパス</summary>
    Public Shared g_systemExeDirPath As String

End Class
