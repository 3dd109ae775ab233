Imports System.Data

Namespace Business

    ''' <summary>
    ''' 実施試験(dtEnforcementTest: 採用試験で行う試験)の処理クラス
    ''' </summary>
    Public Class dtEnforcementTestB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 採用試験で行う試験の候補を取得する(コンボボックス用)
        ''' </summary>
        ''' <param name="employTestID">採用試験ID(0 や存在しないIDは0件)</param>
        ''' <returns>
        ''' 試験ID順: EmployTestID, TestID, TestName, TestShortName, MarkStandard(評価の基準、試験マスタから)。
        ''' TestID 以外は NULL 可(呼び出し側が空行を足す)。
        ''' </returns>
        Public Function GetEnforcementTestCandidate(ByVal employTestID As Decimal) As DataTable
            Dim dt As DataTable = m_db.Fill( _
                "SELECT f.""EmployTestID"", f.""TestID"", t.""TestName"", t.""TestShortName"", t.""MarkStandard"" " & _
                "FROM ""dtEnforcementTest"" f LEFT JOIN ""mtTest"" t ON t.""TestID"" = f.""TestID"" " & _
                "WHERE f.""EmployTestID"" = @p0 ORDER BY f.""TestID""", employTestID)
            dt.TableName = "dtEnforcementTest"
            Return dt
        End Function

    End Class

End Namespace
