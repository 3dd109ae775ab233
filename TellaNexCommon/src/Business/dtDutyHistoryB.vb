Imports System.Data

Namespace Business

    ''' <summary>
    ''' 職務経歴(dtDutyHistory)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 列は ExamineeNO, DutyHistoryID(キー), DutyName, DutyDetails, StartDate, EndDate(yyyyMMdd),
    ''' Period, CompanyName, SectionName, Results, SelfAdvertisement。
    ''' </remarks>
    Public Class dtDutyHistoryB

        ''' <summary>テーブル名</summary>
        Private Const TABLE_NAME As String = "dtDutyHistory"

        ''' <summary>キー列</summary>
        Private Shared ReadOnly KeyColumns As String() = {"ExamineeNO", "DutyHistoryID"}

        ''' <summary>列と型</summary>
        Private Shared ReadOnly Columns As String() = { _
            "ExamineeNO numeric", "DutyHistoryID numeric", "DutyName text", "DutyDetails text", _
            "StartDate text", "EndDate text", "Period text", "CompanyName text", "SectionName text", _
            "Results text", "SelfAdvertisement text"}

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' Both methods use this single m_db; Excute's writes go through it inside
            ' RunInTransaction.
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 受験者の職務経歴をすべて取得する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>職務経歴ID順の表(文字列の行状態列 RowState "Unchanged" 付き)</returns>
        Public Function GetDutyHistoryList(ByVal examineeNo As Decimal) As DataTable
            ' Only one examinee's rows are read, ordered by DutyHistoryID; the literal 'Unchanged'
            ' means rows the caller leaves alone are skipped by Excute.
            Dim dt As DataTable = m_db.Fill( _
                "SELECT ""ExamineeNO"", ""DutyHistoryID"", ""DutyName"", ""DutyDetails"", ""StartDate"", ""EndDate"", " & _
                """Period"", ""CompanyName"", ""SectionName"", ""Results"", ""SelfAdvertisement"", 'Unchanged'::text AS ""RowState"" " & _
                "FROM ""dtDutyHistory"" WHERE ""ExamineeNO"" = @p0 ORDER BY ""DutyHistoryID""", examineeNo)
            ' The returned table gets the same name as the database table.
            dt.TableName = TABLE_NAME
            Return dt
        End Function

        ''' <summary>
        ''' 受験者の職務経歴をすべて削除する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>削除した行数</returns>
        Public Function DeleteDutyHistoryInfo(ByVal examineeNo As Decimal) As Integer
            ' Runs without its own transaction and returns the number of rows removed, which is 0
            ' when the examinee has none.
            Return m_db.Execute("DELETE FROM ""dtDutyHistory"" WHERE ""ExamineeNO"" = @p0", examineeNo)
        End Function

        ''' <summary>
        ''' 職務経歴を登録する(行の RowState 列: "Added" 追加(既にあれば更新) / "Modified" 更新 / "Deleted" 削除)
        ''' </summary>
        ''' <param name="table">職務経歴の行</param>
        ''' <returns>影響を受けた行数</returns>
        ''' <remarks>1つのトランザクションで行う。</remarks>
        Public Function Excute(ByVal table As DataTable) As Integer
            Dim count As Integer = 0
            ' A Nothing table returns 0 without opening a transaction.
            If table Is Nothing Then Return 0
            m_db.RunInTransaction( _
                Sub()
                    For Each row As DataRow In table.Rows
                        ' Rows whose DataRowState is Deleted or Detached can't be read, so they
                        ' are skipped; for the others the action comes from the RowState text.
                        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                        ' Texts are compared as literals; "Unchanged" or any other text writes
                        ' nothing.
                        Select Case DataBaseB.GetRowStateText(row)
                            Case "Added"
                                ' New rows use ConflictAction.Update with the key ExamineeNO plus
                                ' DutyHistoryID, so a row whose key already exists is updated
                                ' instead of added.
                                count += ExamTableWriter.Insert(m_db, TABLE_NAME, row, Columns, KeyColumns, ExamTableWriter.ConflictAction.Update)
                            Case "Modified"
                                ' Modified and Deleted rows are matched on the same two key
                                ' columns from KeyColumns.
                                count += ExamTableWriter.Update(m_db, TABLE_NAME, row, Columns, KeyColumns)
                            Case "Deleted"
                                count += ExamTableWriter.Delete(m_db, TABLE_NAME, row, Columns, KeyColumns)
                        End Select
                    Next
                End Sub)
            Return count
        End Function

    End Class

End Namespace
