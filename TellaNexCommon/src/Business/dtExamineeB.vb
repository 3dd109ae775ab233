Imports System.Data
Imports System.Collections.Generic
Imports System.Text

Namespace Business

    ''' <summary>
    ''' 受験者(dtExaminee とその資格・住所・学歴・職歴)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 取得系は dtExaminee, dtExamineeQualification, dtExamineeAddress, dtExamineeSchoolHistory,
    ''' dtExamineeCompanyHistory の5つの表を持つ DataSet を返す(0件でも列はすべてある)。
    ''' どの表にも文字列の行状態列 RowState(読み込んだ行は "Unchanged")がある。
    ''' 登録は RowState 列の文字列("Added" / "Modified" / "Deleted")で行い、ADO の行状態は見ない。
    ''' </remarks>
    Public Class dtExamineeB

        ''' <summary>受験者の表名</summary>
        Private Const EXAMINEE As String = "dtExaminee"
        ''' <summary>資格の表名</summary>
        Private Const QUALIFICATION As String = "dtExamineeQualification"
        ''' <summary>住所の表名</summary>
        Private Const ADDRESS As String = "dtExamineeAddress"
        ''' <summary>学歴の表名</summary>
        Private Const SCHOOL_HISTORY As String = "dtExamineeSchoolHistory"
        ''' <summary>職歴の表名</summary>
        Private Const COMPANY_HISTORY As String = "dtExamineeCompanyHistory"

        ''' <summary>受験者の列と型(OperatorName は操作者マスタから読むだけ)</summary>
        Private Shared ReadOnly ExamineeColumns As String() = { _
            "ExamineeNO numeric", "EntryClass integer", "EntryDate text", "EntryOperatorID numeric", _
            "Introducer text", "FamilyName text", "FirstName text", "FamilyNameKana text", "FirstNameKana text", _
            "Sex integer", "Birthday text", "Portablephone text", "NoticeClass integer", _
            "MailAddress text", "PortableMailAddress text", "DependentCount text", _
            "MarriedCheck integer", "DependentCheck integer", _
            "Ambition text", "Hobby text", "RequestDutyPlace text", "RequestOther text", "ImportantNotice text", _
            "Photo bytea", "EmployCheck smallint"}

        ''' <summary>資格の列と型(QualificationName は資格マスタから読むだけ)</summary>
        Private Shared ReadOnly QualificationColumns As String() = {"ExamineeNO numeric", "QualificationID numeric", "Timing text"}

        ''' <summary>住所の列と型</summary>
        Private Shared ReadOnly AddressColumns As String() = { _
            "ExamineeNO numeric", "AddressClass integer", "ZipCode text", "Prefecture text", "City text", _
            "AddressNO text", "AddressOther text", "Telephone text"}

        ''' <summary>学歴の列と型</summary>
        Private Shared ReadOnly SchoolHistoryColumns As String() = { _
            "ExamineeNO numeric", "SchoolHistoryID numeric", "SchoolName text", "Timing text", "SchoolHistoryClass integer"}

        ''' <summary>職歴の列と型</summary>
        Private Shared ReadOnly CompanyHistoryColumns As String() = { _
            "ExamineeNO numeric", "CompanyHistoryID numeric", "CompanyName text", "Timing text", "CompanyHistoryClass integer"}

        ''' <summary>受験者の取得列(操作者名付き)</summary>
        Private Const EXAMINEE_SELECT As String = _
            "SELECT e.""ExamineeNO"", e.""EntryClass"", e.""EntryDate"", e.""EntryOperatorID"", o.""OperatorName"", " & _
            "e.""Introducer"", e.""FamilyName"", e.""FirstName"", e.""FamilyNameKana"", e.""FirstNameKana"", " & _
            "e.""Sex"", e.""Birthday"", e.""Portablephone"", e.""NoticeClass"", e.""MailAddress"", e.""PortableMailAddress"", " & _
            "e.""DependentCount"", e.""MarriedCheck"", e.""DependentCheck"", e.""Ambition"", e.""Hobby"", " & _
            "e.""RequestDutyPlace"", e.""RequestOther"", e.""ImportantNotice"", e.""Photo"", e.""EmployCheck"" " & _
            "FROM ""dtExaminee"" e LEFT JOIN ""mtOperator"" o ON o.""OperatorID"" = e.""EntryOperatorID"" "

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' Every query and transactional write of this instance goes through this one
            ' DataBaseB. Inside RunInTransaction it is passed to ExamTableWriter and
            ' dtExamineeTestB.ApplyRow, so their statements run on the same object as the rest of
            ' the transaction.
            m_db = New DataBaseB()
        End Sub

#Region "取得"

        ''' <summary>
        ''' 最後(受付番号最大)の受験者を取得する
        ''' </summary>
        ''' <returns>5つの表の DataSet(受験者がいなければ dtExaminee は0件)</returns>
        Public Function GetLastExamineeData() As DataSet
            ' MAX yields NULL when dtExaminee is empty. LoadExaminee maps Nothing or DBNull to the
            ' key -1, so the caller gets the five tables with their columns but no rows instead of
            ' an error.
            Return LoadExaminee(m_db.Scalar("SELECT MAX(""ExamineeNO"") FROM ""dtExaminee"""))
        End Function

        ''' <summary>
        ''' 指定した受験者を取得する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>5つの表の DataSet(いなければ dtExaminee は0件)</returns>
        Public Function GetExamineeData(ByVal examineeNo As Decimal) As DataSet
            ' The number is passed through unchanged. A number that matches no examinee gives five
            ' empty tables with the same shape as a found examinee.
            Return LoadExaminee(examineeNo)
        End Function

        ''' <summary>
        ''' 空の受験者データ(5つの表、0件)を取得する
        ''' </summary>
        Public Function GetEmptyExamineeData() As DataSet
            ' Nothing becomes the key -1 in LoadExaminee. The result has every column, the
            ' RowState column and the examinee column defaults, so a caller can add a new row with
            ' NewRow.
            Return LoadExaminee(Nothing)
        End Function

        ''' <summary>
        ''' 指定した受付番号の直前の受験者を取得する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>5つの表の DataSet(いなければ dtExaminee は0件)</returns>
        Public Function GetPreviousExamineeData(ByVal examineeNo As Decimal) As DataSet
            ' The closest smaller number is picked. With examinees 3, 5 and 9 and input 5 the
            ' result is 3. With input 3 MAX is NULL, which gives the empty data set.
            Return LoadExaminee(m_db.Scalar("SELECT MAX(""ExamineeNO"") FROM ""dtExaminee"" WHERE ""ExamineeNO"" < @p0", examineeNo))
        End Function

        ''' <summary>
        ''' 指定した受付番号の直後の受験者を取得する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>5つの表の DataSet(いなければ dtExaminee は0件)</returns>
        Public Function GetNextExamineeData(ByVal examineeNo As Decimal) As DataSet
            ' The mirror of the previous lookup. With 3, 5 and 9 and input 5 this picks 9. With
            ' input 9 MIN is NULL and the tables come back empty.
            Return LoadExaminee(m_db.Scalar("SELECT MIN(""ExamineeNO"") FROM ""dtExaminee"" WHERE ""ExamineeNO"" > @p0", examineeNo))
        End Function

        ''' <summary>
        ''' 受付番号の最大値を取得する
        ''' </summary>
        ''' <returns>最大の受付番号(受験者がいなければ0)</returns>
        Public Function GetMaxExamineeNo() As Decimal
            ' COALESCE turns the NULL of an empty table into 0 before CDec, which could not
            ' convert DBNull.
            Return CDec(m_db.Scalar("SELECT COALESCE(MAX(""ExamineeNO""), 0) FROM ""dtExaminee"""))
        End Function

        ''' <summary>
        ''' 受験者の空の表(列のみ、名前 "dtExaminee"、RowState 列なし)を取得する
        ''' </summary>
        ''' <remarks>合否登録が ExamineeNO と EmployCheck だけを入れて ExcuteExamineeData に渡す。</remarks>
        Public Function GetTableSchema() As DataTable
            ' WHERE FALSE returns no rows but keeps the full column layout of EXAMINEE_SELECT,
            ' including the joined OperatorName.
            Dim dt As DataTable = m_db.Fill(EXAMINEE_SELECT & "WHERE FALSE")
            ' The name lets ExcuteExamineeData find this table with data.Tables.Contains(EXAMINEE)
            ' once it is placed in a DataSet.
            dt.TableName = EXAMINEE
            Return dt
        End Function

#End Region

#Region "検索"

        ''' <summary>
        ''' 採用試験の試験の受験者と結果を検索する(結果入力・合否登録)
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="testID">試験ID</param>
        ''' <returns>
        ''' 受験者ごとに1行(受付番号順): ExamineeNO, FamilyName, FirstName, Sex, Birthday, EmployCheck,
        ''' EmployTestID, TestID, Score, Evaluation, AttendCheck, LateCheck, OutCheck, PassCheck
        ''' </returns>
        Public Function SearchExamineeInfo(ByVal employTestID As Decimal, ByVal testID As Decimal) As DataTable
            ' The inner join starts from dtExamineeTest, so only examinees assigned to this
            ' employment test and test appear. Each matching dtExamineeTest row gives one line.
            Dim dt As DataTable = m_db.Fill( _
                "SELECT e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"", e.""Sex"", e.""Birthday"", e.""EmployCheck"", " & _
                "t.""EmployTestID"", t.""TestID"", t.""Score"", t.""Evaluation"", " & _
                "t.""AttendCheck"", t.""LateCheck"", t.""OutCheck"", t.""PassCheck"" " & _
                "FROM ""dtExamineeTest"" t JOIN ""dtExaminee"" e ON e.""ExamineeNO"" = t.""ExamineeNO"" " & _
                "WHERE t.""EmployTestID"" = @p0 AND t.""TestID"" = @p1 ORDER BY e.""ExamineeNO""", _
                employTestID, testID)
            ' The table takes the examinee table name even though it also carries result columns
            ' from dtExamineeTest.
            dt.TableName = EXAMINEE
            Return dt
        End Function

        ''' <summary>
        ''' 条件に合う受験者を検索する(受験者照会)
        ''' </summary>
        ''' <param name="examineeNoFrom">受付番号(開始)</param>
        ''' <param name="examineeNoTo">受付番号(終了)</param>
        ''' <param name="entryDateFrom">受付日(開始、yyyyMMdd)</param>
        ''' <param name="entryDateTo">受付日(終了、yyyyMMdd)</param>
        ''' <param name="familyNameKana">フリガナ姓の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="firstNameKana">フリガナ名の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="address">住所(現住所・連絡先の都道府県～その他をつないだもの)の LIKE パターン(空文字は条件なし)</param>
        ''' <returns>表 "dtExaminee"(受付番号順): ExamineeNO, EntryDate, FamilyName, FirstName, FamilyNameKana, FirstNameKana, Sex, Birthday</returns>
        Public Function SearchExamineeInfo(ByVal examineeNoFrom As Decimal, ByVal examineeNoTo As Decimal, _
                                           ByVal entryDateFrom As String, ByVal entryDateTo As String, _
                                           ByVal familyNameKana As String, ByVal firstNameKana As String, _
                                           ByVal address As String) As DataSet
            ' MakeSearchCondition appends one value per placeholder it writes. The Nth value binds
            ' to @pN, so this list must be passed to Fill in the same order.
            Dim values As New List(Of Object)
            Dim where As String = MakeSearchCondition(examineeNoFrom, examineeNoTo, entryDateFrom, entryDateTo, _
                                                      familyNameKana, firstNameKana, address, values)
            ' Only placeholder text is concatenated into the SQL. The search values travel as
            ' parameters.
            Dim dt As DataTable = m_db.Fill( _
                "SELECT e.""ExamineeNO"", e.""EntryDate"", e.""FamilyName"", e.""FirstName"", " & _
                "e.""FamilyNameKana"", e.""FirstNameKana"", e.""Sex"", e.""Birthday"" " & _
                "FROM ""dtExaminee"" e WHERE " & where & " ORDER BY e.""ExamineeNO""", values.ToArray)
            dt.TableName = EXAMINEE
            ' This overload wraps the table in a DataSet, while the other search overloads return
            ' a DataTable or a two-table set.
            Dim ds As New DataSet()
            ds.Tables.Add(dt)
            Return ds
        End Function

        ''' <summary>
        ''' 条件に合う受験者と、採用試験の試験ごとの合否を検索する(採用試験結果通知)
        ''' </summary>
        ''' <param name="examineeNoFrom">受付番号(開始)</param>
        ''' <param name="examineeNoTo">受付番号(終了)</param>
        ''' <param name="entryDateFrom">受付日(開始、yyyyMMdd)</param>
        ''' <param name="entryDateTo">受付日(終了、yyyyMMdd)</param>
        ''' <param name="familyNameKana">フリガナ姓の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="firstNameKana">フリガナ名の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="address">住所の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <returns>
        ''' 採用試験を受ける受験者の試験ごとに1行(受付番号、試験ID順): ExamineeNO, FamilyName, FirstName, Sex,
        ''' Birthday, EmployCheck, TestID(Decimal), PassCheck
        ''' </returns>
        Public Function SearchExamineeInfo(ByVal examineeNoFrom As String, ByVal examineeNoTo As String, _
                                           ByVal entryDateFrom As String, ByVal entryDateTo As String, _
                                           ByVal familyNameKana As String, ByVal firstNameKana As String, _
                                           ByVal address As String, ByVal employTestID As Decimal) As DataTable
            ' The string bounds are parsed here. A blank or non-numeric "from" becomes 0 and a
            ' blank or non-numeric "to" becomes 9999999999. For example, "" and "120" give BETWEEN
            ' 0 AND 120, and two blanks cover the whole range.
            Dim values As New List(Of Object)
            Dim where As String = MakeSearchCondition(ToNumber(examineeNoFrom, 0D), ToNumber(examineeNoTo, 9999999999D), _
                                                      entryDateFrom, entryDateTo, familyNameKana, firstNameKana, address, values)
            ' employTestID is added after the search values, so its index follows them. With no
            ' optional conditions, the BETWEEN bounds are @p0 and @p1 and employTestID becomes
            ' @p2, even though it appears first in the SQL text.
            Dim dt As DataTable = m_db.Fill( _
                "SELECT e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"", e.""Sex"", e.""Birthday"", e.""EmployCheck"", " & _
                "t.""EmployTestID"", t.""TestID"", t.""PassCheck"" " & _
                "FROM ""dtExamineeTest"" t JOIN ""dtExaminee"" e ON e.""ExamineeNO"" = t.""ExamineeNO"" " & _
                "WHERE t.""EmployTestID"" = " & ExamTableWriter.AddValue(values, employTestID, "numeric") & " AND " & where & _
                " ORDER BY e.""ExamineeNO"", t.""TestID""", values.ToArray)
            dt.TableName = EXAMINEE
            Return dt
        End Function

        ''' <summary>
        ''' 条件に合う受験者(前回の試験の合否付き)と、今回の試験の受験者を検索する(受験者指定)
        ''' </summary>
        ''' <param name="examineeNoFrom">受付番号(開始)</param>
        ''' <param name="examineeNoTo">受付番号(終了)</param>
        ''' <param name="entryDateFrom">受付日(開始、yyyyMMdd)</param>
        ''' <param name="entryDateTo">受付日(終了、yyyyMMdd)</param>
        ''' <param name="familyNameKana">フリガナ姓の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="firstNameKana">フリガナ名の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="address">住所の LIKE パターン(空文字は条件なし)</param>
        ''' <param name="lastEmployTestID">前回の採用試験ID(0は指定なし)</param>
        ''' <param name="lastTestID">前回の試験ID(0は指定なし)</param>
        ''' <param name="thisEmployTestID">今回の採用試験ID</param>
        ''' <param name="thisTestID">今回の試験ID</param>
        ''' <returns>
        ''' 表 "LastTime": 条件に合う受験者(前回の採用試験を指定したときはその受験者だけ)の
        ''' ExamineeNO, FamilyName, FirstName, PassCheck(前回の試験まで指定したときのその合否、ほかは NULL)。
        ''' 表 "ThisTime": 今回の採用試験の試験に設定済みの受験者の ExamineeNO, FamilyName, FirstName。
        ''' </returns>
        Public Function SearchExamineeInfo(ByVal examineeNoFrom As Decimal, ByVal examineeNoTo As Decimal, _
                                           ByVal entryDateFrom As String, ByVal entryDateTo As String, _
                                           ByVal familyNameKana As String, ByVal firstNameKana As String, _
                                           ByVal address As String, _
                                           ByVal lastEmployTestID As Decimal, ByVal lastTestID As Decimal, _
                                           ByVal thisEmployTestID As Decimal, ByVal thisTestID As Decimal) As DataSet
            ' The result holds two independent tables, "LastTime" and "ThisTime", each filled by
            ' its own query.
            Dim ds As New DataSet()
            Dim values As New List(Of Object)
            Dim where As String = MakeSearchCondition(examineeNoFrom, examineeNoTo, entryDateFrom, entryDateTo, _
                                                      familyNameKana, firstNameKana, address, values)
            Dim sql As New StringBuilder()

            ' 前回
            If lastEmployTestID <> 0 AndAlso lastTestID <> 0 Then
                sql.Append("SELECT e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"", t.""PassCheck"" ")
                sql.Append("FROM ""dtExaminee"" e JOIN ""dtExamineeTest"" t ON t.""ExamineeNO"" = e.""ExamineeNO"" ")
                sql.AppendFormat("AND t.""EmployTestID"" = {0} ", ExamTableWriter.AddValue(values, lastEmployTestID, "numeric"))
                sql.AppendFormat("AND t.""TestID"" = {0} ", ExamTableWriter.AddValue(values, lastTestID, "numeric"))
                sql.Append("WHERE ").Append(where)
            Else
                ' The typed NULL keeps the same four columns, with the same PassCheck type,
                ' whichever branch builds the query.
                sql.Append("SELECT e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"", CAST(NULL AS smallint) AS ""PassCheck"" ")
                sql.Append("FROM ""dtExaminee"" e WHERE ").Append(where)
                ' With only the employment test given, any test of it qualifies. A lastTestID with
                ' lastEmployTestID = 0 adds no filter at all. For example, (0, 5) returns every
                ' examinee matching the search.
                If lastEmployTestID <> 0 Then
                    sql.AppendFormat(" AND EXISTS (SELECT 1 FROM ""dtExamineeTest"" t WHERE t.""ExamineeNO"" = e.""ExamineeNO"" AND t.""EmployTestID"" = {0})", _
                                     ExamTableWriter.AddValue(values, lastEmployTestID, "numeric"))
                End If
            End If
            sql.Append(" ORDER BY e.""ExamineeNO""")
            ' values already holds the search values and any previous-test IDs, in the same order
            ' as their placeholders.
            Dim lastTime As DataTable = m_db.Fill(sql.ToString, values.ToArray)
            lastTime.TableName = "LastTime"
            ds.Tables.Add(lastTime)

            ' 今回
            Dim thisTime As DataTable = m_db.Fill( _
                "SELECT e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"" " & _
                "FROM ""dtExamineeTest"" t JOIN ""dtExaminee"" e ON e.""ExamineeNO"" = t.""ExamineeNO"" " & _
                "WHERE t.""EmployTestID"" = @p0 AND t.""TestID"" = @p1 ORDER BY e.""ExamineeNO""", _
                thisEmployTestID, thisTestID)
            thisTime.TableName = "ThisTime"
            ds.Tables.Add(thisTime)

            Return ds
        End Function

#End Region

#Region "登録・削除"

        ''' <summary>
        ''' 受験者データを登録する(1つのトランザクション)
        ''' </summary>
        ''' <param name="data">
        ''' 受験者データ。各表の行の RowState 列の文字列で処理する。
        ''' dtExaminee: "Added" 追加 / "Modified" 値のある列だけ更新(合否登録の EmployCheck だけの行も可) / "Deleted" 削除。
        ''' dtExamineeQualification, dtExamineeAddress: "Added"・"Modified" 追加または更新 / "Deleted" 削除。
        ''' dtExamineeSchoolHistory, dtExamineeCompanyHistory: 表があれば、対象の受験者の行をすべて消して送られた行を入れ直す。
        ''' dtExamineeTest(合否登録): dtExamineeTestB.Excute と同じ(値のある列だけ更新)。
        ''' </param>
        ''' <returns>影響を受けた行数</returns>
        Public Function ExcuteExamineeData(ByVal data As DataSet) As Integer
            ' count is captured by the lambda below and accumulated inside the transaction.
            Dim count As Integer = 0
            ' A null data set returns 0 without opening a transaction.
            If data Is Nothing Then Return 0

            ' Examinee rows are written before qualifications, addresses and histories.
            ' rebuildNos, filled in the examinee loop, decides whose history rows are cleared.
            m_db.RunInTransaction( _
                Sub()
                    ' 学歴・職歴を入れ直す受験者
                    Dim rebuildNos As New List(Of Decimal)

                    ' 受験者
                    If data.Tables.Contains(EXAMINEE) Then
                        For Each row As DataRow In data.Tables(EXAMINEE).Rows
                            ' Rows removed with DataRow.Delete are skipped because reading their
                            ' current values throws. Deletion is signalled only by the RowState
                            ' text column.
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            Select Case DataBaseB.GetRowStateText(row)
                                Case "Added"
                                    ' With Fail, no ON CONFLICT clause is added, so an already
                                    ' existing ExamineeNO makes this INSERT fail in the database.
                                    count += ExamTableWriter.Insert(m_db, EXAMINEE, row, ExamineeColumns, {"ExamineeNO"}, ExamTableWriter.ConflictAction.Fail)
                                    ' Added and Modified examinees are queued for the history
                                    ' rebuild. If a history table is present but has no rows for
                                    ' that examinee, all of that examinee's history rows are
                                    ' deleted.
                                    AddNumber(rebuildNos, row)
                                Case "Modified"
                                    ' Only non-null columns are set. A row carrying just
                                    ' ExamineeNO and EmployCheck updates EmployCheck alone, and a
                                    ' row with no non-key values returns 0.
                                    count += ExamTableWriter.Update(m_db, EXAMINEE, row, ExamineeColumns, {"ExamineeNO"})
                                    AddNumber(rebuildNos, row)
                                Case "Deleted"
                                    ' Only the dtExaminee row is removed here. Child rows go only
                                    ' if their own tables mark them, unlike DeleteExamineeData.
                                    count += ExamTableWriter.Delete(m_db, EXAMINEE, row, ExamineeColumns, {"ExamineeNO"})
                            End Select
                        Next
                    End If

                    ' 資格・住所
                    count += ApplyUpsertTable(data, QUALIFICATION, QualificationColumns, {"ExamineeNO", "QualificationID"})
                    ' Qualifications are keyed by ExamineeNO and QualificationID, addresses by
                    ' ExamineeNO and AddressClass. Both are upserted, so an Added row whose key
                    ' already exists updates that row instead of failing.
                    count += ApplyUpsertTable(data, ADDRESS, AddressColumns, {"ExamineeNO", "AddressClass"})

                    ' 学歴・職歴(一覧の順に番号が振り直されるので入れ直す)
                    count += RebuildHistory(data, SCHOOL_HISTORY, SchoolHistoryColumns, rebuildNos)
                    ' Both calls receive the same rebuildNos. Each copies it before adding numbers
                    ' from its own rows, so the two tables do not affect each other's targets.
                    count += RebuildHistory(data, COMPANY_HISTORY, CompanyHistoryColumns, rebuildNos)

                    ' 受験者試験(合否)
                    If data.Tables.Contains(dtExamineeTestB.TABLE_NAME) Then
                        ' Each result row goes through the same ApplyRow used by
                        ' dtExamineeTestB.Excute, inside this transaction. An Added row whose key
                        ' exists is ignored.
                        For Each row As DataRow In data.Tables(dtExamineeTestB.TABLE_NAME).Rows
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            count += dtExamineeTestB.ApplyRow(m_db, row)
                        Next
                    End If
                End Sub)

            ' The total mixes inserted, updated and deleted rows from every table, including
            ' history rows deleted before being reinserted.
            Return count
        End Function

        ''' <summary>
        ''' 受験者を削除する(資格・住所・学歴・職歴も削除する)
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>削除した受験者の件数</returns>
        Public Function DeleteExamineeData(ByVal examineeNo As Decimal) As Integer
            ' Child tables are emptied before the dtExaminee row is deleted. dtExamineeTest rows
            ' are not touched here; dtExamineeTestB.DeleteExamineeTestInfo removes those.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    For Each tableName As String In New String() {QUALIFICATION, ADDRESS, SCHOOL_HISTORY, COMPANY_HISTORY}
                        m_db.Execute(String.Format("DELETE FROM ""{0}"" WHERE ""ExamineeNO"" = @p0", tableName), examineeNo)
                    Next
                    ' Only the dtExaminee deletion is counted. Rows removed from the child tables
                    ' are not included in the result.
                    count = m_db.Execute("DELETE FROM ""dtExaminee"" WHERE ""ExamineeNO"" = @p0", examineeNo)
                End Sub)
            Return count
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' 受験者の5つの表を読む
        ''' </summary>
        ''' <param name="examineeNo">受付番号(Nothing / DBNull のときは0件の表)</param>
        Private Function LoadExaminee(ByVal examineeNo As Object) As DataSet
            ' -1 stands in when no number is given, so every table is still queried and returns
            ' its column layout.
            Dim number As Decimal = -1D
            If examineeNo IsNot Nothing AndAlso Not IsDBNull(examineeNo) Then
                ' CDec accepts the Decimal or the boxed Object coming from Scalar or from the
                ' public getters.
                number = CDec(examineeNo)
            End If

            Dim ds As New DataSet()
            ' The same number is passed to all five queries, so the tables always describe one
            ' examinee or are all empty.
            AddTable(ds, EXAMINEE, EXAMINEE_SELECT & "WHERE e.""ExamineeNO"" = @p0", number)
            ' 新しい行は create.sql の既定値を持つ(未登録の受験者のその他情報が Sex などを読む)
            For Each column As DataColumn In ds.Tables(EXAMINEE).Columns
                ' DefaultValue affects only rows created later with NewRow. Loaded rows keep their
                ' database values.
                Select Case column.ColumnName
                    Case "EntryClass", "Sex", "NoticeClass", "MarriedCheck", "DependentCheck", "EmployCheck"
                        column.DefaultValue = 0
                    Case "EntryDate", "FamilyName", "FirstName", "Birthday"
                        column.DefaultValue = String.Empty
                End Select
            Next
            ' QualificationName comes from the joined master only for display.
            ' QualificationColumns omits it, so it is never written back.
            AddTable(ds, QUALIFICATION, _
                     "SELECT x.""ExamineeNO"", x.""QualificationID"", q.""QualificationName"", x.""Timing"" " & _
                     "FROM ""dtExamineeQualification"" x LEFT JOIN ""mtQualification"" q ON q.""QualificationID"" = x.""QualificationID"" " & _
                     "WHERE x.""ExamineeNO"" = @p0 ORDER BY x.""Timing"" DESC NULLS LAST, x.""QualificationID""", number)
            ' Rows are ordered by AddressClass, the second key of the address upsert.
            AddTable(ds, ADDRESS, _
                     "SELECT ""ExamineeNO"", ""AddressClass"", ""ZipCode"", ""Prefecture"", ""City"", ""AddressNO"", ""AddressOther"", ""Telephone"" " & _
                     "FROM ""dtExamineeAddress"" WHERE ""ExamineeNO"" = @p0 ORDER BY ""AddressClass""", number)
            ' Ordered by SchoolHistoryID, the numbering that RebuildHistory rewrites as a whole.
            AddTable(ds, SCHOOL_HISTORY, _
                     "SELECT ""ExamineeNO"", ""SchoolHistoryID"", ""SchoolName"", ""Timing"", ""SchoolHistoryClass"" " & _
                     "FROM ""dtExamineeSchoolHistory"" WHERE ""ExamineeNO"" = @p0 ORDER BY ""SchoolHistoryID""", number)
            AddTable(ds, COMPANY_HISTORY, _
                     "SELECT ""ExamineeNO"", ""CompanyHistoryID"", ""CompanyName"", ""Timing"", ""CompanyHistoryClass"" " & _
                     "FROM ""dtExamineeCompanyHistory"" WHERE ""ExamineeNO"" = @p0 ORDER BY ""CompanyHistoryID""", number)
            Return ds
        End Function

        ''' <summary>
        ''' 表を読み、文字列の行状態列 RowState("Unchanged")を付けて DataSet に加える
        ''' </summary>
        Private Sub AddTable(ByVal ds As DataSet, ByVal tableName As String, ByVal sql As String, ByVal ParamArray values() As Object)
            ' Parameters are passed through as given; every caller in this class binds only @p0.
            Dim dt As DataTable = m_db.Fill(sql, values)
            dt.TableName = tableName
            ' The RowState text column is added after Fill, so it is absent from the database
            ' query and from the column lists used for writing.
            Dim stateColumn As DataColumn = dt.Columns.Add("RowState", GetType(String))
            For Each row As DataRow In dt.Rows
                row(stateColumn) = DataRowState.Unchanged.ToString
            Next
            ' Writing the RowState text marks every row as Modified in ADO. AcceptChanges resets
            ' them to Unchanged, so the ADO state starts clean for callers.
            dt.AcceptChanges()
            ds.Tables.Add(dt)
        End Sub

        ''' <summary>
        ''' "Added"・"Modified" の行は追加または更新、"Deleted" の行は削除する
        ''' </summary>
        Private Function ApplyUpsertTable(ByVal data As DataSet, ByVal tableName As String, _
                                          ByVal columns As String(), ByVal keyColumns As String()) As Integer
            Dim count As Integer = 0
            ' A data set without this table contributes nothing, so callers can send only the
            ' tables they changed.
            If Not data.Tables.Contains(tableName) Then Return 0
            For Each row As DataRow In data.Tables(tableName).Rows
                If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                Select Case DataBaseB.GetRowStateText(row)
                    Case "Added", "Modified"
                        ' Insert with the Update action becomes ON CONFLICT DO UPDATE of the
                        ' non-key columns that have values. A row carrying only its key values
                        ' falls back to DO NOTHING.
                        count += ExamTableWriter.Insert(m_db, tableName, row, columns, keyColumns, ExamTableWriter.ConflictAction.Update)
                    Case "Deleted"
                        count += ExamTableWriter.Delete(m_db, tableName, row, columns, keyColumns)
                End Select
            Next
            Return count
        End Function

        ''' <summary>
        ''' 学歴・職歴を受験者ごとに消して入れ直す("Deleted" 以外の "Added"・"Modified" の行を入れる)
        ''' </summary>
        Private Function RebuildHistory(ByVal data As DataSet, ByVal tableName As String, ByVal columns As String(), _
                                        ByVal examineeNos As List(Of Decimal)) As Integer
            Dim count As Integer = 0
            If Not data.Tables.Contains(tableName) Then Return 0

            ' The copy keeps the caller's list unchanged, so numbers found in the school history
            ' table do not trigger a rebuild of the company history table.
            Dim targets As New List(Of Decimal)(examineeNos)
            Dim rows As New List(Of DataRow)
            For Each row As DataRow In data.Tables(tableName).Rows
                If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                Dim state As String = DataBaseB.GetRowStateText(row)
                ' Added and Modified rows are reinserted. Deleted rows only mark their examinee,
                ' so the whole history of that examinee is removed and just the surviving rows
                ' return.
                If state = "Added" OrElse state = "Modified" Then
                    rows.Add(row)
                    AddNumber(targets, row)
                ElseIf state = "Deleted" Then
                    ' Example: examinee 12 sends IDs 1 and 2 as Modified and 3 as Deleted. All
                    ' rows for 12 are deleted, then only 1 and 2 are inserted.
                    AddNumber(targets, row)
                End If
            Next

            For Each number As Decimal In targets
                ' Deleted rows are counted too. Three old rows replaced by two new ones add 3 + 2
                ' = 5 to the result.
                count += m_db.Execute(String.Format("DELETE FROM ""{0}"" WHERE ""ExamineeNO"" = @p0", tableName), number)
            Next
            For Each row As DataRow In rows
                ' The conflict key is the names of the first two definitions, "ExamineeNO" and the
                ' history ID, so both column arrays must keep that order. A repeated ID within the
                ' sent rows updates the row inserted just before.
                count += ExamTableWriter.Insert(m_db, tableName, row, columns, {columns(0).Split(" "c)(0), columns(1).Split(" "c)(0)}, _
                                                ExamTableWriter.ConflictAction.Update)
            Next
            Return count
        End Function

        ''' <summary>
        ''' 行の受付番号を一覧に加える(重複・空は加えない)
        ''' </summary>
        Private Shared Sub AddNumber(ByVal numbers As List(Of Decimal), ByVal row As DataRow)
            ' A DBNull number is ignored, so the row adds no target.
            If row.IsNull("ExamineeNO") Then Return
            Dim number As Decimal
            ' The value is parsed from its trimmed text, so a numeric or string ExamineeNO both
            ' work. Unparsable text is ignored.
            If Not Decimal.TryParse(row("ExamineeNO").ToString.Trim, number) Then Return
            ' Each examinee is kept once, so its history is deleted only once per rebuild.
            If Not numbers.Contains(number) Then numbers.Add(number)
        End Sub

        ''' <summary>
        ''' 文字列を数値にする(空・数値でないときは既定値)
        ''' </summary>
        Private Shared Function ToNumber(ByVal text As String, ByVal defaultValue As Decimal) As Decimal
            Dim number As Decimal
            ' Nothing is treated as an empty string. For example, " 15 " gives 15, while "" or
            ' "abc" give defaultValue.
            If Decimal.TryParse(If(text, String.Empty).Trim, number) Then Return number
            Return defaultValue
        End Function

        ''' <summary>
        ''' 受験者検索の条件を作る(e は dtExaminee)
        ''' </summary>
        Private Shared Function MakeSearchCondition(ByVal examineeNoFrom As Decimal, ByVal examineeNoTo As Decimal, _
                                                    ByVal entryDateFrom As String, ByVal entryDateTo As String, _
                                                    ByVal familyNameKana As String, ByVal firstNameKana As String, _
                                                    ByVal address As String, ByVal values As List(Of Object)) As String
            Dim conditions As New List(Of String)
            ' The number range is always present, so the result is never empty and the callers'
            ' "WHERE " & where stays valid SQL.
            conditions.Add(String.Format("e.""ExamineeNO"" BETWEEN {0} AND {1}", _
                                         ExamTableWriter.AddValue(values, examineeNoFrom, "numeric"), _
                                         ExamTableWriter.AddValue(values, examineeNoTo, "numeric")))
            If Not String.IsNullOrEmpty(entryDateFrom) Then
                ' Dates are compared as text, which orders correctly only because both sides are
                ' yyyyMMdd strings. The bounds are trimmed but the kana patterns are not.
                conditions.Add(String.Format("e.""EntryDate"" >= {0}", ExamTableWriter.AddValue(values, entryDateFrom.Trim, "text")))
            End If
            If Not String.IsNullOrEmpty(entryDateTo) Then
                conditions.Add(String.Format("e.""EntryDate"" <= {0}", ExamTableWriter.AddValue(values, entryDateTo.Trim, "text")))
            End If
            If Not String.IsNullOrEmpty(familyNameKana) Then
                ' COALESCE makes a NULL kana compare as the empty string, so a pattern of "%"
                ' still matches examinees with no kana.
                conditions.Add(String.Format("COALESCE(e.""FamilyNameKana"", '') LIKE {0}", ExamTableWriter.AddValue(values, familyNameKana, "text")))
            End If
            If Not String.IsNullOrEmpty(firstNameKana) Then
                conditions.Add(String.Format("COALESCE(e.""FirstNameKana"", '') LIKE {0}", ExamTableWriter.AddValue(values, firstNameKana, "text")))
            End If
            If Not String.IsNullOrEmpty(address) AndAlso address.Trim("%"c).Length > 0 Then
                ' "%%"(空の入力)は住所の無い受験者も含めるため条件にしない
                conditions.Add(String.Format("EXISTS (SELECT 1 FROM ""dtExamineeAddress"" a WHERE a.""ExamineeNO"" = e.""ExamineeNO"" AND " & _
                                             "COALESCE(a.""Prefecture"", '') || COALESCE(a.""City"", '') || COALESCE(a.""AddressNO"", '') || " & _
                                             "COALESCE(a.""AddressOther"", '') LIKE {0})", ExamTableWriter.AddValue(values, address, "text")))
            End If
            ' Every condition must hold; the parameter indexes already match the order in values.
            Return String.Join(" AND ", conditions.ToArray)
        End Function

#End Region

    End Class

End Namespace
