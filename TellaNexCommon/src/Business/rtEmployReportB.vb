Imports System.Data
Imports System.Collections.Generic

Namespace Business

    ''' <summary>
    ''' 採用関係の帳票データの取得クラス
    ''' </summary>
    ''' <remarks>
    ''' どの表も帳票に出す項目をそのまま持つ(日付は yyyyMMdd、時刻は HHmm のまま)。
    ''' 共通の列: CompanyName(環境設定 1 の会社名)、OperatorName(発行した操作者)、PrintDate(発行日 yyyyMMdd)。
    ''' 番号の一覧を受け取るものは、その番号の人だけを返す(空の一覧は0件の表)。
    ''' </remarks>
    Public Class rtEmployReportB

        ''' <summary>共通の列(会社名・発行者・発行日)。@p0 = 操作者ID、@p1 = 発行日</summary>
        Private Const COMMON_COLUMNS As String = _
            "(SELECT env.""EnvironmentSet"" FROM ""mtEnvironment"" env WHERE env.""EnvironmentID"" = 1) AS ""CompanyName"", " & _
            "(SELECT op.""OperatorName"" FROM ""mtOperator"" op WHERE op.""OperatorID"" = CAST(@p0 AS numeric)) AS ""OperatorName"", " & _
            "CAST(@p1 AS text) AS ""PrintDate"" "

        ''' <summary>採用試験の列(m は dtEmployTest)</summary>
        Private Const EMPLOY_TEST_COLUMNS As String = _
            "m.""EmployTestID"", m.""EmployTestName"", m.""EmployTestDate"", m.""EmployTestTime"", m.""EmployTestSite"", " & _
            "m.""ZipCode"" AS ""EmployTestZipCode"", m.""Prefecture"" AS ""EmployTestPrefecture"", m.""City"" AS ""EmployTestCity"", " & _
            "m.""AddressNO"" AS ""EmployTestAddressNO"", m.""AddressOther"" AS ""EmployTestAddressOther"", "

        ''' <summary>受験者の列(e は dtExaminee、ad は送付先の住所)</summary>
        Private Const EXAMINEE_COLUMNS As String = _
            "e.""ExamineeNO"", e.""FamilyName"", e.""FirstName"", e.""FamilyNameKana"", e.""FirstNameKana"", e.""Sex"", e.""Birthday"", " & _
            "ad.""ZipCode"", ad.""Prefecture"", ad.""City"", ad.""AddressNO"", ad.""AddressOther"", ad.""Telephone"", "

        ''' <summary>受験者の送付先の住所(連絡先に郵便番号があれば連絡先、なければ現住所)</summary>
        Private Const EXAMINEE_ADDRESS_JOIN As String = _
            "LEFT JOIN LATERAL (SELECT x.* FROM ""dtExamineeAddress"" x WHERE x.""ExamineeNO"" = e.""ExamineeNO"" " & _
            "ORDER BY CASE WHEN x.""AddressClass"" = 2 AND COALESCE(x.""ZipCode"", '') <> '' THEN 0 ELSE 1 END, x.""AddressClass"" LIMIT 1) ad ON TRUE "

        ''' <summary>応募者の列(a は dtApplicant)</summary>
        Private Const APPLICANT_COLUMNS As String = _
            "a.""ApplicantNO"", a.""FamilyName"", a.""FirstName"", a.""FamilyNameKana"", a.""FirstNameKana"", a.""Sex"", a.""Birthday"", " & _
            "a.""ZipCode"", a.""Prefecture"", a.""City"", a.""AddressNO"", a.""AddressOther"", a.""Telephone"", a.""Portablephone"", "

        ''' <summary>説明会の列(b は dtBriefing)</summary>
        Private Const BRIEFING_COLUMNS As String = _
            "a.""BriefingID"", b.""BriefingName"", b.""BriefingDate"", b.""BriefingTime"", b.""BriefingSite"", " & _
            "b.""ZipCode"" AS ""BriefingZipCode"", b.""Prefecture"" AS ""BriefingPrefecture"", b.""City"" AS ""BriefingCity"", " & _
            "b.""AddressNO"" AS ""BriefingAddressNO"", b.""AddressOther"" AS ""BriefingAddressOther"", "

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>発行する操作者のID</summary>
        Private m_operatorID As Decimal

        ''' <summary>
        ''' 発行する操作者を指定して初期化する
        ''' </summary>
        ''' <param name="operatorID">操作者ID(帳票の発行者名に使う)</param>
        Public Sub New(ByVal operatorID As Decimal)
            m_db = New DataBaseB()
            ' The operator ID is kept for every report and is bound as @p0 through NewValues.
            m_operatorID = operatorID
        End Sub

#Region "エントリー"

        ''' <summary>
        ''' 説明会通知書のデータを取得する
        ''' </summary>
        ''' <param name="applicantNos">応募者番号の一覧</param>
        ''' <returns>
        ''' 応募者ごとに1行(番号順): ApplicantNO, 氏名・フリガナ・性別・生年月日, ZipCode～AddressOther(送付先), Telephone, Portablephone,
        ''' BriefingID, BriefingName, BriefingDate, BriefingTime, BriefingSite, BriefingZipCode～BriefingAddressOther, 共通の列
        ''' </returns>
        Public Function GetBriefingScheduleData(ByVal applicantNos As Decimal()) As DataTable
            ' NewValues must come first so that the operator ID and print date sit at positions 0
            ' and 1, which COMMON_COLUMNS refers to as @p0 and @p1.
            Dim values As List(Of Object) = NewValues()
            ' Each column fragment ends with ", " so fragments can be chained, and COMMON_COLUMNS
            ' has no trailing comma, so it must stay last before FROM. The LEFT JOIN keeps
            ' applicants with no matching briefing; their briefing columns are NULL, but
            ' BriefingID still comes from the applicant row. MakeInList gets the same values list
            ' that is later passed to Fill, and its text goes inside IN ( ).
            Dim sql As String = _
                "SELECT " & APPLICANT_COLUMNS & BRIEFING_COLUMNS & COMMON_COLUMNS & _
                "FROM ""dtApplicant"" a LEFT JOIN ""dtBriefing"" b ON b.""BriefingID"" = a.""BriefingID"" " & _
                "WHERE a.""ApplicantNO"" IN (" & ExamTableWriter.MakeInList(applicantNos, values) & ") ORDER BY a.""ApplicantNO"""
            Return FillReport(sql, values, "BriefingSchedule")
        End Function

        ''' <summary>
        ''' 採用試験申込書のデータを取得する
        ''' </summary>
        ''' <param name="applicantNos">応募者番号の一覧</param>
        ''' <returns>
        ''' 応募者ごとに1行(番号順): ApplicantNO, EntryDate, 氏名・フリガナ・性別・生年月日, 住所, 電話, MailAddress, PortableMailAddress,
        ''' SchoolName, GraduateClass, NewGraduateClass, QualificationNames(資格名を「、」でつないだもの), SelfAdvertisement, RequestNotes,
        ''' BriefingID, BriefingName, BriefingDate, BriefingTime, BriefingSite, BriefingZipCode～BriefingAddressOther, 共通の列
        ''' </returns>
        Public Function GetEmployEntryData(ByVal applicantNos As Decimal()) As DataTable
            Dim values As List(Of Object) = NewValues()
            ' string_agg joins qualification names with "、", ordered by Timing and then
            ' QualificationID; two qualifications give "A、B". An applicant with none gets NULL.
            ' The inner JOIN leaves out qualification rows that have no mtQualification entry.
            Dim sql As String = _
                "SELECT " & APPLICANT_COLUMNS & _
                "a.""EntryDate"", a.""MailAddress"", a.""PortableMailAddress"", a.""SchoolName"", a.""GraduateClass"", a.""NewGraduateClass"", " & _
                "(SELECT string_agg(q.""QualificationName"", '、' ORDER BY aq.""Timing"", aq.""QualificationID"") " & _
                " FROM ""dtApplicantQualification"" aq JOIN ""mtQualification"" q ON q.""QualificationID"" = aq.""QualificationID"" " & _
                " WHERE aq.""ApplicantNO"" = a.""ApplicantNO"") AS ""QualificationNames"", " & _
                "a.""SelfAdvertisement"", a.""RequestNotes"", " & _
                BRIEFING_COLUMNS & COMMON_COLUMNS & _
                "FROM ""dtApplicant"" a LEFT JOIN ""dtBriefing"" b ON b.""BriefingID"" = a.""BriefingID"" " & _
                "WHERE a.""ApplicantNO"" IN (" & ExamTableWriter.MakeInList(applicantNos, values) & ") ORDER BY a.""ApplicantNO"""
            Return FillReport(sql, values, "EmployEntry")
        End Function

        ''' <summary>
        ''' 説明会受付表のデータを取得する
        ''' </summary>
        ''' <param name="applicantNos">応募者番号の一覧</param>
        ''' <returns>
        ''' 応募者ごとに1行(説明会の日付・ID、フリガナ、番号順): 説明会の列, ApplicantNO, 氏名・フリガナ・性別・生年月日, 住所, 電話,
        ''' 共通の列
        ''' </returns>
        Public Function GetBriefingCheckListData(ByVal applicantNos As Decimal()) As DataTable
            Dim values As List(Of Object) = NewValues()
            ' In PostgreSQL's ascending order NULL dates sort last, so applicants without a
            ' briefing come at the end. ApplicantNO breaks the remaining ties, so the order is
            ' fixed.
            Dim sql As String = _
                "SELECT " & BRIEFING_COLUMNS & APPLICANT_COLUMNS & COMMON_COLUMNS & _
                "FROM ""dtApplicant"" a LEFT JOIN ""dtBriefing"" b ON b.""BriefingID"" = a.""BriefingID"" " & _
                "WHERE a.""ApplicantNO"" IN (" & ExamTableWriter.MakeInList(applicantNos, values) & ") " & _
                "ORDER BY b.""BriefingDate"", a.""BriefingID"", a.""FamilyNameKana"", a.""FirstNameKana"", a.""ApplicantNO"""
            Return FillReport(sql, values, "BriefingCheckList")
        End Function

#End Region

#Region "採用試験"

        ''' <summary>
        ''' 採用試験日程通知書のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <returns>
        ''' 採用試験の受験者ごとに1行(受付番号順): 採用試験の列(EmployTestID～EmployTestAddressOther), Transportation, Map(地図の画像),
        ''' TestNames(その受験者が受ける試験名を「、」でつないだもの), 受験者の列(氏名・フリガナ・性別・生年月日・送付先の住所・電話), 共通の列
        ''' </returns>
        Public Function GetEmployTestScheduleData(ByVal employTestID As Decimal) As DataTable
            Dim values As List(Of Object) = NewValues()
            ' The employ test ID is added after @p0 and @p1, and the returned text is used as its
            ' placeholder in the WHERE clause.
            Dim idParam As String = ExamTableWriter.AddValue(values, employTestID, "numeric")
            ' COALESCE turns a TestID that has no mtTest row into an empty entry instead of
            ' letting string_agg skip it; tests 1 and 3 with 3 missing give "適性検査、". The join on
            ' EXISTS gives one row per examinee with at least one dtExamineeTest row for this
            ' employ test, however many tests they take. The lateral address join puts an
            ' AddressClass 2 row with a non-empty ZipCode first, then orders by AddressClass and
            ' keeps one row. An examinee with no address rows still appears, because of LEFT JOIN
            ' ... ON TRUE.
            Dim sql As String = _
                "SELECT " & EMPLOY_TEST_COLUMNS & "m.""Transportation"", m.""Map"", " & _
                "(SELECT string_agg(COALESCE(t.""TestName"", ''), '、' ORDER BY x.""TestID"") " & _
                " FROM ""dtExamineeTest"" x LEFT JOIN ""mtTest"" t ON t.""TestID"" = x.""TestID"" " & _
                " WHERE x.""ExamineeNO"" = e.""ExamineeNO"" AND x.""EmployTestID"" = m.""EmployTestID"") AS ""TestNames"", " & _
                EXAMINEE_COLUMNS & COMMON_COLUMNS & _
                "FROM ""dtEmployTest"" m " & _
                "JOIN ""dtExaminee"" e ON EXISTS (SELECT 1 FROM ""dtExamineeTest"" x WHERE x.""ExamineeNO"" = e.""ExamineeNO"" AND x.""EmployTestID"" = m.""EmployTestID"") " & _
                EXAMINEE_ADDRESS_JOIN & _
                "WHERE m.""EmployTestID"" = " & idParam & " ORDER BY e.""ExamineeNO"""
            ' An unknown employ test ID returns a table with no rows.
            Return FillReport(sql, values, "EmployTestSchedule")
        End Function

        ''' <summary>
        ''' 採用試験結果記入書のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="testID">試験ID</param>
        ''' <returns>
        ''' 試験の受験者ごとに1行(受付番号順): 採用試験の列, TestID, TestName, 受験者の列,
        ''' Score, Evaluation, AttendCheck, LateCheck, OutCheck, 共通の列
        ''' </returns>
        Public Function GetEmployTestResultData(ByVal employTestID As Decimal, ByVal testID As Decimal) As DataTable
            ' Shares its query with GetEmployTestResultListData; only the judgment flag and the
            ' table name differ.
            Return FillTestResult(employTestID, testID, False, "EmployTestResult")
        End Function

        ''' <summary>
        ''' 合否一覧のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="testID">試験ID</param>
        ''' <returns>
        ''' 試験の受験者ごとに1行(受付番号順): 採用試験の列, TestID, TestName, 受験者の列,
        ''' Score, Evaluation, AttendCheck, LateCheck, OutCheck, PassCheck, EmployCheck,
        ''' PassMark(合格 ○ / 不合格 ×), EmployMark(採用 ○), 共通の列
        ''' </returns>
        Public Function GetEmployTestResultListData(ByVal employTestID As Decimal, ByVal testID As Decimal) As DataTable
            ' The True flag adds the judgment columns PassCheck, EmployCheck, PassMark and
            ' EmployMark.
            Return FillTestResult(employTestID, testID, True, "EmployTestResultList")
        End Function

        ''' <summary>
        ''' 不採用通知のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="examineeNos">受付番号の一覧(指定された受験者だけを返す)</param>
        ''' <returns>受験者ごとに1行(受付番号順): 採用試験の列, 受験者の列, TestNames, PassTestNames, EmployCheck, 共通の列</returns>
        Public Function GetEmployTestNoPassData(ByVal employTestID As Decimal, ByVal examineeNos As Decimal()) As DataTable
            ' The three notice methods run the same query, so this one differs only in its table
            ' name. The query does not filter by pass or employ status; it returns exactly the
            ' listed examinees.
            Return FillNotice(employTestID, examineeNos, "EmployTestNoPass")
        End Function

        ''' <summary>
        ''' 合格通知のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="examineeNos">受付番号の一覧(指定された受験者だけを返す)</param>
        ''' <returns>受験者ごとに1行(受付番号順): 採用試験の列, 受験者の列, TestNames, PassTestNames, EmployCheck, 共通の列</returns>
        Public Function GetEmployTestPassData(ByVal employTestID As Decimal, ByVal examineeNos As Decimal()) As DataTable
            Return FillNotice(employTestID, examineeNos, "EmployTestPass")
        End Function

        ''' <summary>
        ''' 採用通知・内定受託書のデータを取得する
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="examineeNos">受付番号の一覧(指定された受験者だけを返す)</param>
        ''' <returns>受験者ごとに1行(受付番号順): 採用試験の列, 受験者の列, TestNames, PassTestNames, EmployCheck, 共通の列</returns>
        Public Function GetEmployTestEmployData(ByVal employTestID As Decimal, ByVal examineeNos As Decimal()) As DataTable
            Return FillNotice(employTestID, examineeNos, "EmployTestEmploy")
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' 共通の列のパラメータ(@p0 = 操作者ID、@p1 = 発行日)を入れた値の一覧を作る
        ''' </summary>
        Private Function NewValues() As List(Of Object)
            ' COMMON_COLUMNS reads the company name from environment row 1 and the operator name
            ' by ID through scalar subqueries. If either row is missing, that column is NULL and
            ' the report row is still returned.
            Dim values As New List(Of Object)
            values.Add(m_operatorID)
            ' The local date at call time as 8 digits, bound as text through the CAST in
            ' COMMON_COLUMNS.
            values.Add(Now.ToString("yyyyMMdd"))
            Return values
        End Function

        ''' <summary>
        ''' 帳票データを読む
        ''' </summary>
        Private Function FillReport(ByVal sql As String, ByVal values As List(Of Object), ByVal tableName As String) As DataTable
            ' values becomes the argument array in list order, which is the @pN numbering the SQL
            ' expects.
            Dim dt As DataTable = m_db.Fill(sql, values.ToArray)
            ' The table name tells each report which data set this is.
            dt.TableName = tableName
            Return dt
        End Function

        ''' <summary>
        ''' 採用試験の試験の受験者と結果を読む
        ''' </summary>
        Private Function FillTestResult(ByVal employTestID As Decimal, ByVal testID As Decimal, ByVal withJudgment As Boolean, _
                                        ByVal tableName As String) As DataTable
            Dim values As List(Of Object) = NewValues()
            ' Order matters: the employ test ID and then the test ID follow @p0 and @p1.
            Dim idParam As String = ExamTableWriter.AddValue(values, employTestID, "numeric")
            Dim testParam As String = ExamTableWriter.AddValue(values, testID, "numeric")
            Dim judgment As String = String.Empty
            If withJudgment Then
                ' This fragment ends with ", " so it fits between the result columns and
                ' COMMON_COLUMNS; leaving it empty keeps the column list valid. PassCheck 1 gives
                ' ○, and any other value, NULL included, gives ×. EmployCheck 1 gives ○, and
                ' anything else gives an empty string.
                judgment = "r.""PassCheck"", e.""EmployCheck"", " & _
                           "CASE r.""PassCheck"" WHEN 1 THEN '○' ELSE '×' END AS ""PassMark"", " & _
                           "CASE e.""EmployCheck"" WHEN 1 THEN '○' ELSE '' END AS ""EmployMark"", "
            End If
            ' The rows come from dtExamineeTest: one per result row that matches both IDs and has
            ' an existing examinee. The LEFT JOINs keep a row even when the employ test or test
            ' master is missing, leaving those columns NULL.
            Dim sql As String = _
                "SELECT " & EMPLOY_TEST_COLUMNS & "r.""TestID"", t.""TestName"", " & EXAMINEE_COLUMNS & _
                "r.""Score"", r.""Evaluation"", r.""AttendCheck"", r.""LateCheck"", r.""OutCheck"", " & judgment & COMMON_COLUMNS & _
                "FROM ""dtExamineeTest"" r " & _
                "JOIN ""dtExaminee"" e ON e.""ExamineeNO"" = r.""ExamineeNO"" " & _
                "LEFT JOIN ""dtEmployTest"" m ON m.""EmployTestID"" = r.""EmployTestID"" " & _
                "LEFT JOIN ""mtTest"" t ON t.""TestID"" = r.""TestID"" " & _
                EXAMINEE_ADDRESS_JOIN & _
                "WHERE r.""EmployTestID"" = " & idParam & " AND r.""TestID"" = " & testParam & " ORDER BY e.""ExamineeNO"""
            Return FillReport(sql, values, tableName)
        End Function

        ''' <summary>
        ''' 指定した受験者の通知書のデータを読む
        ''' </summary>
        Private Function FillNotice(ByVal employTestID As Decimal, ByVal examineeNos As Decimal(), ByVal tableName As String) As DataTable
            Dim values As List(Of Object) = NewValues()
            ' The ID is added before MakeInList, so its placeholder comes before those of the
            ' examinee numbers.
            Dim idParam As String = ExamTableWriter.AddValue(values, employTestID, "numeric")
            ' dtExaminee drives the query, and dtEmployTest is joined on the parameter rather than
            ' on the examinee. Every listed examinee therefore gets a row, even one who took no
            ' test in this employ test; the subqueries then find nothing and TestNames is NULL.
            ' PassTestNames keeps only rows with PassCheck = 1: passing tests 1 and 3 of 1–3 gives
            ' "適性検査、面接" when mtTest holds those names.
            Dim sql As String = _
                "SELECT " & EMPLOY_TEST_COLUMNS & EXAMINEE_COLUMNS & _
                "(SELECT string_agg(COALESCE(t.""TestName"", ''), '、' ORDER BY x.""TestID"") " & _
                " FROM ""dtExamineeTest"" x LEFT JOIN ""mtTest"" t ON t.""TestID"" = x.""TestID"" " & _
                " WHERE x.""ExamineeNO"" = e.""ExamineeNO"" AND x.""EmployTestID"" = m.""EmployTestID"") AS ""TestNames"", " & _
                "(SELECT string_agg(COALESCE(t.""TestName"", ''), '、' ORDER BY x.""TestID"") " & _
                " FROM ""dtExamineeTest"" x LEFT JOIN ""mtTest"" t ON t.""TestID"" = x.""TestID"" " & _
                " WHERE x.""ExamineeNO"" = e.""ExamineeNO"" AND x.""EmployTestID"" = m.""EmployTestID"" AND x.""PassCheck"" = 1) AS ""PassTestNames"", " & _
                "e.""EmployCheck"", " & COMMON_COLUMNS & _
                "FROM ""dtExaminee"" e " & _
                "LEFT JOIN ""dtEmployTest"" m ON m.""EmployTestID"" = " & idParam & " " & _
                EXAMINEE_ADDRESS_JOIN & _
                "WHERE e.""ExamineeNO"" IN (" & ExamTableWriter.MakeInList(examineeNos, values) & ") ORDER BY e.""ExamineeNO"""
            Return FillReport(sql, values, tableName)
        End Function

#End Region

    End Class

End Namespace
