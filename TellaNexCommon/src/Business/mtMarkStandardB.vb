Imports System.Data

Namespace Business

    ''' <summary>
    ''' 基準マスタ(mtMarkStandard)の処理クラス
    ''' </summary>
    ''' <remarks>列 MarkStandard(基準コード、文字列)、MarkStandardName。</remarks>
    Public Class mtMarkStandardB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期値("1":5段階評価、"2":合否判定)を作成する(既にあるコードはそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            Dim count As Integer = 0
            ' Codes are strings "1" and "2", matching the MarkStandard values used by
            ' mtMarkEvaluationB.Initialize.
            Const sql As String = "INSERT INTO ""mtMarkStandard"" (""MarkStandard"", ""MarkStandardName"") VALUES (@p0, @p1) ON CONFLICT DO NOTHING"
            ' Each skipped insert adds 0 to count, so a first run returns 2 and later runs return
            ' 0.
            m_db.RunInTransaction( _
                Sub()
                    count += m_db.Execute(sql, "1", "5段階評価")
                    count += m_db.Execute(sql, "2", "合否判定")
                End Sub)
            Return count
        End Function

    End Class

End Namespace
