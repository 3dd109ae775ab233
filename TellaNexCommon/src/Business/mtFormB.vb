Imports System.Data

Namespace Business

    ''' <summary>
    ''' 受験票イメージマスタ(mtForm)の処理クラス
    ''' </summary>
    ''' <remarks>列 FormID、FormName、FormImage(画像、なければ NULL)。</remarks>
    Public Class mtFormB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期値(1:受験票、画像なし)を作成する(既にあるIDはそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            ' FormID 1 is inserted with a NULL image. A conflicting existing row is skipped, so
            ' this returns 1 the first time and 0 afterwards and can be called repeatedly.
            Return m_db.Execute("INSERT INTO ""mtForm"" (""FormID"", ""FormName"", ""FormImage"") VALUES (@p0, @p1, NULL) " & _
                                "ON CONFLICT DO NOTHING", 1D, "受験票")
        End Function

    End Class

End Namespace
