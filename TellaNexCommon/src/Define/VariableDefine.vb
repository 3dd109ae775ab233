Namespace Define

    ''' <summary>
    ''' 共通のグローバル変数
    ''' </summary>
    Public Class VariableDefine

        ''' <summary>デバッグモード</summary>
        Public Shared g_isDebug As Boolean = False

        ''' <summary>データフォルダ(末尾は区切り文字)</summary>
        Public Shared g_rootDirDataDirPath As String = String.Empty

    End Class

End Namespace
