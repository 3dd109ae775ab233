Imports System.Data

Namespace Business

    ''' <summary>
    ''' 採用試験(dtEmployTest)と実施試験(dtEnforcementTest)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 取得系は表 "dtEmployTest"(0件または1件)と "dtEnforcementTest"(その試験)の DataSet を返す。
    ''' どちらにも文字列の行状態列 RowState(読み込んだ行は "Unchanged")がある。
    ''' dtEmployTest: EmployTestID, EmployTestName, EmployTestDate(yyyyMMdd), EmployTestTime(HHmm), EmployTestSite,
    ''' ZipCode, Prefecture, City, AddressNO, AddressOther, Transportation, Map(画像のバイト列)。
    ''' dtEnforcementTest: EmployTestID, TestID, TestName(試験マスタから)。
    ''' </remarks>
    Public Class dtEmployTestB

        ''' <summary>採用試験の表名</summary>
        Private Const EMPLOY_TEST As String = "dtEmployTest"
        ''' <summary>実施試験の表名</summary>
        Private Const ENFORCEMENT_TEST As String = "dtEnforcementTest"

        ''' <summary>採用試験の列と型</summary>
        Private Shared ReadOnly EmployTestColumns As String() = { _
            "EmployTestID numeric", "EmployTestName text", "EmployTestDate text", "EmployTestTime text", _
            "EmployTestSite text", "ZipCode text", "Prefecture text", "City text", "AddressNO text", _
            "AddressOther text", "Transportation text", "Map bytea"}

        ''' <summary>実施試験の列と型(TestName は試験マスタから読むだけ)</summary>
        Private Shared ReadOnly EnforcementTestColumns As String() = {"EmployTestID numeric", "TestID numeric"}

        ''' <summary>採用試験の取得列</summary>
        Private Const EMPLOY_TEST_SELECT As String = _
            "SELECT ""EmployTestID"", ""EmployTestName"", ""EmployTestDate"", ""EmployTestTime"", ""EmployTestSite"", " & _
            """ZipCode"", ""Prefecture"", ""City"", ""AddressNO"", ""AddressOther"", ""Transportation"", ""Map"", " & _
            "'Unchanged'::text AS ""RowState"" FROM ""dtEmployTest"" "

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' Every method, including the transaction callbacks, uses this one m_db.
            m_db = New DataBaseB()
        End Sub

#Region "取得"

        ''' <summary>
        ''' 最後(ID最大)の採用試験を取得する
        ''' </summary>
        ''' <returns>"dtEmployTest"(0件または1件)と "dtEnforcementTest" の DataSet</returns>
        Public Function GetLastEmployTestData() As DataSet
            ' MAX gives DBNull when dtEmployTest is empty, and LoadEmployTest turns that into two
            ' tables with no rows.
            Return LoadEmployTest(m_db.Scalar("SELECT MAX(""EmployTestID"") FROM ""dtEmployTest"""))
        End Function

        ''' <summary>
        ''' 指定した採用試験を取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        Public Function GetEmployTestData(ByVal employTestID As Decimal) As DataSet
            ' The Decimal is passed as an Object; an ID that doesn't exist gives both tables with
            ' no rows.
            Return LoadEmployTest(employTestID)
        End Function

        ''' <summary>
        ''' 空の採用試験データ(2つの表、0件)を取得する
        ''' </summary>
        Public Function GetEmptyEmployTestData() As DataSet
            ' Nothing leaves LoadEmployTest's id at -1, so both tables come back with their
            ' columns and, unless a test has ID -1, no rows.
            Return LoadEmployTest(Nothing)
        End Function

        ''' <summary>
        ''' 指定したIDの直前の採用試験を取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        Public Function GetPreviousEmployTestData(ByVal employTestID As Decimal) As DataSet
            ' MAX of the IDs below the given one finds the nearest previous test: with IDs 2, 4
            ' and 7, passing 7 gives 4, and passing 2 gives NULL and therefore empty tables.
            Return LoadEmployTest(m_db.Scalar("SELECT MAX(""EmployTestID"") FROM ""dtEmployTest"" WHERE ""EmployTestID"" < @p0", employTestID))
        End Function

        ''' <summary>
        ''' 指定したIDの直後の採用試験を取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        Public Function GetNextEmployTestData(ByVal employTestID As Decimal) As DataSet
            ' MIN of the IDs above finds the next test: with IDs 2, 4 and 7, passing 4 gives 7,
            ' and passing 7 gives NULL and therefore empty tables.
            Return LoadEmployTest(m_db.Scalar("SELECT MIN(""EmployTestID"") FROM ""dtEmployTest"" WHERE ""EmployTestID"" > @p0", employTestID))
        End Function

        ''' <summary>
        ''' 採用試験IDの最大値を取得する
        ''' </summary>
        ''' <returns>最大のID(採用試験が無ければ0)</returns>
        Public Function GetMaxEmployTestID() As Decimal
            ' COALESCE turns the NULL from MAX on an empty table into 0 before CDec.
            Return CDec(m_db.Scalar("SELECT COALESCE(MAX(""EmployTestID""), 0) FROM ""dtEmployTest"""))
        End Function

        ''' <summary>
        ''' 同じ名称の採用試験があるかどうか
        ''' </summary>
        ''' <param name="employTestName">採用試験名称</param>
        Public Function Containts(ByVal employTestName As String) As Boolean
            ' The COUNT(*) of exact name matches is converted with CInt; a Nothing name is sent as
            ' an empty string rather than NULL.
            Return CInt(m_db.Scalar("SELECT COUNT(*) FROM ""dtEmployTest"" WHERE ""EmployTestName"" = @p0", _
                                    If(employTestName, String.Empty))) > 0
        End Function

        ''' <summary>
        ''' 採用試験の候補を取得する(コンボボックス用)
        ''' </summary>
        ''' <param name="baseDate">基準日(yyyyMMdd、空文字は指定なし)。基準日以降の試験を日付順に先に、過ぎた試験をその後に新しい順に並べる</param>
        ''' <param name="onlyEnforced">True のときは試験(実施試験)が設定されている採用試験だけ</param>
        ''' <returns>EmployTestID, EmployTestName, EmployTestDate, EmployTestTime, EmployTestSite(ID 以外は NULL 可)</returns>
        ''' <remarks>
        ''' 受験者指定は同じ一覧を前回・今回の両方に使い、結果入力は実施済みの試験にも使うため、日付では絞り込まない。
        ''' </remarks>
        Public Function GetEmployTestCandidate(ByVal baseDate As String, ByVal onlyEnforced As Boolean) As DataTable
            ' Only five columns are selected, with no Map and no RowState; m is the alias the
            ' optional EXISTS refers back to.
            Dim sql As String = _
                "SELECT m.""EmployTestID"", m.""EmployTestName"", m.""EmployTestDate"", m.""EmployTestTime"", m.""EmployTestSite"" " & _
                "FROM ""dtEmployTest"" m "
            If onlyEnforced Then
                ' EXISTS keeps only employ tests that have at least one dtEnforcementTest row;
                ' when onlyEnforced is False, tests without any are listed too.
                sql &= "WHERE EXISTS (SELECT 1 FROM ""dtEnforcementTest"" f WHERE f.""EmployTestID"" = m.""EmployTestID"") "
            End If
            Dim dt As DataTable
            ' With Nothing, empty or blank baseDate, the order is newest date first, then higher
            ' ID first; in PostgreSQL's default DESC order, rows with a NULL date come first.
            If String.IsNullOrEmpty(baseDate) OrElse baseDate.Trim.Length = 0 Then
                dt = m_db.Fill(sql & "ORDER BY m.""EmployTestDate"" DESC, m.""EmployTestID"" DESC")
            Else
                ' First key: dates on or after the base get 0, and earlier or NULL dates get 1.
                ' Second key: upcoming dates ascending, NULL for the rest. Third key: past dates
                ' newest first. ID breaks ties. With dates D1 < D2 < base <= D3 < D4, the order is
                ' D3, D4, D2, D1, and NULL-dated tests lead the past group.
                dt = m_db.Fill(sql & "ORDER BY CASE WHEN m.""EmployTestDate"" >= @p0 THEN 0 ELSE 1 END, " & _
                               "CASE WHEN m.""EmployTestDate"" >= @p0 THEN m.""EmployTestDate"" END ASC, " & _
                               "m.""EmployTestDate"" DESC, m.""EmployTestID""", baseDate.Trim)
            End If
            ' The candidate table is named dtEmployTest even though it has only five of its
            ' columns.
            dt.TableName = EMPLOY_TEST
            Return dt
        End Function

#End Region

#Region "登録・削除"

        ''' <summary>
        ''' 採用試験と実施試験を登録する(1つのトランザクション)
        ''' </summary>
        ''' <param name="data">
        ''' "dtEmployTest": RowState "Added" 追加 / "Modified" 更新。
        ''' "dtEnforcementTest": "Added"・"Modified" 追加(既にあれば何もしない) / "Deleted" 削除。"Unchanged" は何もしない。
        ''' </param>
        ''' <returns>影響を受けた行数</returns>
        Public Function ExcuteEmployTestData(ByVal data As DataSet) As Integer
            Dim count As Integer = 0
            ' A Nothing DataSet returns 0 without opening a transaction.
            If data Is Nothing Then Return 0
            m_db.RunInTransaction( _
                Sub()
                    ' Either table may be missing and is then skipped; employ tests are written
                    ' before enforcement tests, so a new employ test exists before its enforcement
                    ' rows are inserted in the same call.
                    If data.Tables.Contains(EMPLOY_TEST) Then
                        For Each row As DataRow In data.Tables(EMPLOY_TEST).Rows
                            ' Rows whose DataRowState is Deleted or Detached can't be read and are
                            ' skipped; the action comes from the RowState text.
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            Select Case DataBaseB.GetRowStateText(row)
                                Case "Added"
                                    ' Added rows use ConflictAction.Fail on EmployTestID.
                                    count += ExamTableWriter.Insert(m_db, EMPLOY_TEST, row, EmployTestColumns, {"EmployTestID"}, ExamTableWriter.ConflictAction.Fail)
                                Case "Modified"
                                    ' Modified rows also go through Insert, here with
                                    ' ConflictAction.Update, rather than through
                                    ' ExamTableWriter.Update.
                                    count += ExamTableWriter.Insert(m_db, EMPLOY_TEST, row, EmployTestColumns, {"EmployTestID"}, ExamTableWriter.ConflictAction.Update)
                                Case "Deleted"
                                    ' This is reached only when the text says "Deleted" while the
                                    ' DataRowState is neither Deleted nor Detached.
                                    count += ExamTableWriter.Delete(m_db, EMPLOY_TEST, row, EmployTestColumns, {"EmployTestID"})
                            End Select
                        Next
                    End If
                    If data.Tables.Contains(ENFORCEMENT_TEST) Then
                        For Each row As DataRow In data.Tables(ENFORCEMENT_TEST).Rows
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            Select Case DataBaseB.GetRowStateText(row)
                                Case "Added", "Modified"
                                    ' Added and Modified share one Insert with
                                    ' ConflictAction.Ignore on the pair EmployTestID plus TestID;
                                    ' EnforcementTestColumns leaves out TestName, so the name
                                    ' joined in by LoadEmployTest is never written.
                                    count += ExamTableWriter.Insert(m_db, ENFORCEMENT_TEST, row, EnforcementTestColumns, {"EmployTestID", "TestID"}, ExamTableWriter.ConflictAction.Ignore)
                                Case "Deleted"
                                    ' Deletion is matched on the same EmployTestID plus TestID
                                    ' pair.
                                    count += ExamTableWriter.Delete(m_db, ENFORCEMENT_TEST, row, EnforcementTestColumns, {"EmployTestID", "TestID"})
                            End Select
                        Next
                    End If
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 採用試験を削除する(実施試験と、その受験者試験も削除する)
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <returns>削除した採用試験の件数</returns>
        Public Function DeleteEmployTestData(ByVal employTestID As Decimal) As Integer
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    ' Dependants are deleted first (examinee tests, then enforcement tests), then
                    ' the employ test itself, all in one RunInTransaction call; only the
                    ' dtEmployTest count is kept.
                    m_db.Execute("DELETE FROM ""dtExamineeTest"" WHERE ""EmployTestID"" = @p0", employTestID)
                    m_db.Execute("DELETE FROM ""dtEnforcementTest"" WHERE ""EmployTestID"" = @p0", employTestID)
                    count = m_db.Execute("DELETE FROM ""dtEmployTest"" WHERE ""EmployTestID"" = @p0", employTestID)
                End Sub)
            Return count
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' 採用試験と実施試験を読む
        ''' </summary>
        ''' <param name="employTestID">採用試験ID(Nothing / DBNull のときは0件の表)</param>
        Private Function LoadEmployTest(ByVal employTestID As Object) As DataSet
            ' -1 is the fallback: Nothing or DBNull leave id at -1, so both queries still run and
            ' return their column layouts, matching only rows whose ID is -1.
            Dim id As Decimal = -1D
            If employTestID IsNot Nothing AndAlso Not IsDBNull(employTestID) Then
                id = CDec(employTestID)
            End If

            Dim ds As New DataSet()
            ' EMPLOY_TEST_SELECT ends with a space, so the WHERE can be appended directly; the
            ' same id filters both tables.
            Dim employTest As DataTable = m_db.Fill(EMPLOY_TEST_SELECT & "WHERE ""EmployTestID"" = @p0", id)
            employTest.TableName = EMPLOY_TEST
            ds.Tables.Add(employTest)

            ' LEFT JOIN keeps enforcement rows whose TestID has no mtTest row, with TestName as
            ' DBNull; rows are ordered by TestID.
            Dim enforcementTest As DataTable = m_db.Fill( _
                "SELECT f.""EmployTestID"", f.""TestID"", t.""TestName"", 'Unchanged'::text AS ""RowState"" " & _
                "FROM ""dtEnforcementTest"" f LEFT JOIN ""mtTest"" t ON t.""TestID"" = f.""TestID"" " & _
                "WHERE f.""EmployTestID"" = @p0 ORDER BY f.""TestID""", id)
            ' The fixed names are the ones ExcuteEmployTestData looks up with Tables.Contains, so
            ' this DataSet can be edited and passed back to it.
            enforcementTest.TableName = ENFORCEMENT_TEST
            ds.Tables.Add(enforcementTest)
            Return ds
        End Function

#End Region

    End Class

End Namespace
