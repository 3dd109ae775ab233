Imports System.Data

Namespace Business

    ''' <summary>
    ''' 評価マスタ(mtMarkEvaluation: 評価の基準ごとの評価の候補)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 列は MarkStandard(評価の基準、基準マスタのキー), MarkEvaluationID(並び順), Evaluation(評価の文字列)。
    ''' 受験者試験の Evaluation には評価の文字列そのものを保存する。
    ''' </remarks>
    Public Class mtMarkEvaluationB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期データを作成する(基準 "1": A～E、基準 "2": 合格・不合格。既にある行はそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            ' One statement inserts seven rows. @p0 ("1") is reused for the five grades A to E,
            ' and @p1 ("2") for pass and fail. MarkEvaluationID fixes the display order.
            ' Conflicting rows are skipped one by one, so an empty table gives 7 and a partly
            ' filled one fewer. The codes match those created by mtMarkStandardB.Initialize.
            Return m_db.Execute( _
                "INSERT INTO ""mtMarkEvaluation"" (""MarkStandard"", ""MarkEvaluationID"", ""Evaluation"") VALUES " & _
                "(@p0, 1, 'A'), (@p0, 2, 'B'), (@p0, 3, 'C'), (@p0, 4, 'D'), (@p0, 5, 'E'), " & _
                "(@p1, 1, @p2), (@p1, 2, @p3) ON CONFLICT DO NOTHING", _
                "1", "2", "合格", "不合格")
        End Function

        ''' <summary>
        ''' 評価マスタの空の表(列のみ)を取得する
        ''' </summary>
        Public Function GetTableSchema() As DataTable
            ' WHERE FALSE returns no rows but still carries the column layout, so callers get an
            ' empty table with the right columns to fill.
            Dim dt As DataTable = m_db.Fill("SELECT ""MarkStandard"", ""MarkEvaluationID"", ""Evaluation"" FROM ""mtMarkEvaluation"" WHERE FALSE")
            ' The table is named after the master, the same as in GetMarkEvaluationCandidate.
            dt.TableName = "mtMarkEvaluation"
            Return dt
        End Function

        ''' <summary>
        ''' 評価の基準の評価の候補を取得する
        ''' </summary>
        ''' <param name="markStandard">評価の基準(空文字や無い基準は0件)</param>
        ''' <returns>並び順の MarkStandard, MarkEvaluationID, Evaluation(呼び出し側が空の行を足すため NULL 可)</returns>
        Public Function GetMarkEvaluationCandidate(ByVal markStandard As String) As DataTable
            ' The code is trimmed and Nothing becomes an empty string, so " 1 " finds standard
            ' "1". An unknown code gives an empty table that still has the columns. Rows come back
            ' in MarkEvaluationID order, for example A, B, C, D, E for "1".
            Dim dt As DataTable = m_db.Fill("SELECT ""MarkStandard"", ""MarkEvaluationID"", ""Evaluation"" FROM ""mtMarkEvaluation"" " & _
                                            "WHERE ""MarkStandard"" = @p0 ORDER BY ""MarkEvaluationID""", If(markStandard, String.Empty).Trim)
            dt.TableName = "mtMarkEvaluation"
            Return dt
        End Function

    End Class

End Namespace
