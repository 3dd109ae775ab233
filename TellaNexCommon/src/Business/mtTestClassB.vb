Imports System.Data

Namespace Business

    ''' <summary>
    ''' 検査クラスマスタ(mtTestClass)の処理クラス
    ''' </summary>
    ''' <remarks>列 TestClassID、TestClassName。</remarks>
    Public Class mtTestClassB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期値(1:適性検査、2:筆記試験、3:面接)を作成する(既にあるIDはそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            ' The lambda captures count and adds to it, so the result is the number of rows
            ' actually inserted, from 0 to 3.
            Dim count As Integer = 0
            Const sql As String = "INSERT INTO ""mtTestClass"" (""TestClassID"", ""TestClassName"") VALUES (@p0, @p1) ON CONFLICT DO NOTHING"
            ' All three inserts go to RunInTransaction as one lambda. With ON CONFLICT DO NOTHING
            ' an existing ID adds 0 instead of raising; for example, if only ID 2 already exists,
            ' the result is 2.
            m_db.RunInTransaction( _
                Sub()
                    count += m_db.Execute(sql, 1D, "適性検査")
                    count += m_db.Execute(sql, 2D, "筆記試験")
                    count += m_db.Execute(sql, 3D, "面接")
                End Sub)
            Return count
        End Function

    End Class

End Namespace
