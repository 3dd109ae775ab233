Imports System.Data
Imports System.Collections.Generic

Namespace Business

    ''' <summary>
    ''' エントリー(応募者 dtApplicant と資格 dtApplicantQualification)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 応募者の DataSet は表 "dtApplicant"(応募者の列、登録者名 OperatorName、行状態 RowState)と
    ''' 表 "dtApplicantQualification"(ApplicantNO, QualificationID, Timing, QualificationName, RowState)を持つ。
    ''' 読み込んだ行の RowState は "Unchanged"。BriefingID 0 は説明会未定。
    ''' </remarks>
    Public Class dtApplicantB

        ''' <summary>応募者の表の名前</summary>
        Private Const TABLE_APPLICANT As String = "dtApplicant"
        ''' <summary>資格の表の名前</summary>
        Private Const TABLE_QUALIFICATION As String = "dtApplicantQualification"

        ''' <summary>応募者の取得列(a:dtApplicant、o:mtOperator)</summary>
        Private Const SELECT_APPLICANT As String = _
            "SELECT a.""ApplicantNO"", a.""EntryClass"", a.""EntryDate"", a.""EntryOperatorID"", o.""OperatorName"", " & _
            "a.""FamilyName"", a.""FirstName"", a.""FamilyNameKana"", a.""FirstNameKana"", a.""Sex"", a.""Birthday"", " & _
            "a.""Introducer"", a.""ZipCode"", a.""Prefecture"", a.""City"", a.""AddressNO"", a.""AddressOther"", " & _
            "a.""Telephone"", a.""Portablephone"", a.""MailAddress"", a.""PortableMailAddress"", a.""SchoolName"", " & _
            "a.""GraduateClass"", a.""NewGraduateClass"", a.""SelfAdvertisement"", a.""RequestNotes"", a.""BriefingID"", " & _
            "'Unchanged'::text AS ""RowState"" " & _
            "FROM ""dtApplicant"" a LEFT JOIN ""mtOperator"" o ON o.""OperatorID"" = a.""EntryOperatorID"" "

        ''' <summary>資格の取得列(q:dtApplicantQualification、m:mtQualification)</summary>
        Private Const SELECT_QUALIFICATION As String = _
            "SELECT q.""ApplicantNO"", q.""QualificationID"", q.""Timing"", m.""QualificationName"", " & _
            "'Unchanged'::text AS ""RowState"" " & _
            "FROM ""dtApplicantQualification"" q LEFT JOIN ""mtQualification"" m ON m.""QualificationID"" = q.""QualificationID"" "

        ''' <summary>登録・更新する応募者の列(@p0 が ApplicantNO、以降この順)</summary>
        Private Shared ReadOnly APPLICANT_COLUMNS As String() = New String() { _
            "ApplicantNO", "EntryClass", "EntryDate", "EntryOperatorID", "FamilyName", "FirstName", _
            "FamilyNameKana", "FirstNameKana", "Sex", "Birthday", "Introducer", "ZipCode", "Prefecture", _
            "City", "AddressNO", "AddressOther", "Telephone", "Portablephone", "MailAddress", _
            "PortableMailAddress", "SchoolName", "GraduateClass", "NewGraduateClass", "SelfAdvertisement", "RequestNotes"}

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' The connection comes from the app.config settings through DataBaseB's parameterless
            ' constructor. Every method below uses this one instance, so their RunInTransaction
            ' calls share its transaction fields.
            m_db = New DataBaseB()
        End Sub

#Region "取得"

        ''' <summary>
        ''' 最後(受付番号最大)の応募者とその資格を取得する
        ''' </summary>
        Public Function GetLastApplicantData() As DataSet
            ' Descending order with LIMIT 1 picks the highest receipt number. An empty table
            ' yields a DataSet whose two tables have columns but no rows.
            Return MakeApplicantDataSet("ORDER BY a.""ApplicantNO"" DESC LIMIT 1")
        End Function

        ''' <summary>
        ''' 指定した応募者とその資格を取得する
        ''' </summary>
        ''' <param name="applicantNo">受付番号</param>
        Public Function GetApplicantData(ByVal applicantNo As Decimal) As DataSet
            ' applicantNo fills @p0 of the applicant query. MakeApplicantDataSet then runs a
            ' separate qualification query with its own @p0.
            Return MakeApplicantDataSet("WHERE a.""ApplicantNO"" = @p0", applicantNo)
        End Function

        ''' <summary>
        ''' 列だけの空の DataSet を取得する
        ''' </summary>
        Public Function GetEmptyApplicantData() As DataSet
            ' WHERE FALSE returns no rows but still the result columns, including the constant
            ' RowState column, giving an empty template with the same shape as a loaded entry.
            Return MakeApplicantDataSet("WHERE FALSE")
        End Function

        ''' <summary>
        ''' 最大の受付番号を取得する(0件のときは0)
        ''' </summary>
        Public Function GetMaxApplicantNo() As Decimal
            ' COALESCE turns the NULL that MAX gives over an empty table into 0, so CDec never
            ' receives DBNull.
            Return CDec(m_db.Scalar("SELECT COALESCE(MAX(""ApplicantNO""), 0) FROM ""dtApplicant"""))
        End Function

        ''' <summary>
        ''' 指定した受付番号の直前の応募者とその資格を取得する
        ''' </summary>
        ''' <param name="applicantNo">受付番号</param>
        Public Function GetPreviousApplicantData(ByVal applicantNo As Decimal) As DataSet
            ' The condition is strictly smaller, in descending order. For stored numbers 3, 5 and
            ' 9, input 5 returns 3. At the lowest number, it returns tables with no rows.
            Return MakeApplicantDataSet("WHERE a.""ApplicantNO"" < @p0 ORDER BY a.""ApplicantNO"" DESC LIMIT 1", applicantNo)
        End Function

        ''' <summary>
        ''' 指定した受付番号の直後の応募者とその資格を取得する
        ''' </summary>
        ''' <param name="applicantNo">受付番号</param>
        Public Function GetNextApplicantData(ByVal applicantNo As Decimal) As DataSet
            ' The condition is strictly larger, in ascending order. For stored numbers 3, 5 and 9,
            ' input 5 returns 9, and input 9 returns tables with no rows.
            Return MakeApplicantDataSet("WHERE a.""ApplicantNO"" > @p0 ORDER BY a.""ApplicantNO"" LIMIT 1", applicantNo)
        End Function

        ''' <summary>
        ''' 応募者を検索する
        ''' </summary>
        ''' <param name="applicantNoFrom">受付番号(開始)</param>
        ''' <param name="applicantNoTo">受付番号(終了)</param>
        ''' <param name="entryDateFrom">受付日(開始、yyyyMMdd)</param>
        ''' <param name="entryDateTo">受付日(終了、yyyyMMdd)</param>
        ''' <param name="familyNameKana">フリガナ姓の LIKE パターン</param>
        ''' <param name="firstNameKana">フリガナ名の LIKE パターン</param>
        ''' <param name="address">住所(都道府県+市町村+番地+その他)の LIKE パターン</param>
        ''' <param name="briefingName">説明会名の LIKE パターン(空文字なら説明会未定の応募者)</param>
        ''' <returns>ApplicantNO, EntryDate, FamilyName, FirstName, City, BriefingName, BriefingID の表(受付番号順)</returns>
        Public Function SearchApplicantInfo(ByVal applicantNoFrom As Decimal, ByVal applicantNoTo As Decimal, _
                                            ByVal entryDateFrom As String, ByVal entryDateTo As String, _
                                            ByVal familyNameKana As String, ByVal firstNameKana As String, _
                                            ByVal address As String, ByVal briefingName As String) As DataTable
            ' Every filter is always applied. Empty kana and address patterns become "%" through
            ' LikeOf, and COALESCE makes NULL columns compare as empty text, so "%" still matches
            ' them. Number and date bounds have no such fallback, so an empty date is sent as
            ' empty text, not a wildcard. The address parts are concatenated without separators,
            ' so one pattern can span them, matching a prefecture followed directly by a city.
            Dim sql As String = _
                "SELECT a.""ApplicantNO"", a.""EntryDate"", a.""FamilyName"", a.""FirstName"", a.""City"", " & _
                "b.""BriefingName"", a.""BriefingID"" " & _
                "FROM ""dtApplicant"" a LEFT JOIN ""dtBriefing"" b ON b.""BriefingID"" = a.""BriefingID"" " & _
                "WHERE a.""ApplicantNO"" BETWEEN @p0 AND @p1 " & _
                "AND a.""EntryDate"" BETWEEN @p2 AND @p3 " & _
                "AND COALESCE(a.""FamilyNameKana"", '') LIKE @p4 " & _
                "AND COALESCE(a.""FirstNameKana"", '') LIKE @p5 " & _
                "AND (COALESCE(a.""Prefecture"", '') || COALESCE(a.""City"", '') || COALESCE(a.""AddressNO"", '') || COALESCE(a.""AddressOther"", '')) LIKE @p6 "
            ' An empty name selects applicants with no briefing: BriefingID 0, or an ID with no
            ' dtBriefing row, which the LEFT JOIN leaves as NULL. Otherwise only non-zero IDs are
            ' matched by name. An applicant with an ID that has no dtBriefing row gets a NULL
            ' name, which becomes '' and matches only patterns such as "%".
            If String.IsNullOrEmpty(briefingName) Then
                ' 説明会未定者
                sql &= "AND (a.""BriefingID"" = 0 OR b.""BriefingID"" IS NULL) "
            Else
                ' 説明会設定済み
                sql &= "AND a.""BriefingID"" <> 0 AND COALESCE(b.""BriefingName"", '') LIKE @p7 "
            End If
            sql &= "ORDER BY a.""ApplicantNO"""
            ' The briefing name is passed as @p7 in both branches, although the no-briefing branch
            ' does not reference it. Nothing dates become empty text.
            Return m_db.Fill(sql, applicantNoFrom, applicantNoTo, If(entryDateFrom, String.Empty), If(entryDateTo, String.Empty), _
                             LikeOf(familyNameKana), LikeOf(firstNameKana), LikeOf(address), If(briefingName, String.Empty))
        End Function

#End Region

#Region "更新"

        ''' <summary>
        ''' 行状態列(RowState)に従って応募者とその資格を登録・更新・削除する
        ''' </summary>
        ''' <param name="data">表 "dtApplicant" と "dtApplicantQualification" を持つ DataSet</param>
        ''' <returns>処理した件数</returns>
        ''' <remarks>
        ''' 応募者:"Added" は追加、"Modified" は更新(BriefingID は変えない)。
        ''' 資格:"Added"/"Modified" は追加または取得年月の更新、"Deleted" は削除。それ以外の行は何もしない。
        ''' 1つのトランザクションで行う。
        ''' </remarks>
        Public Function ExcuteApplicantData(ByVal data As DataSet) As Integer
            ' All inserts, updates and deletes from both tables run in one transaction, so any
            ' failure rolls back everything and the exception reaches the caller. count sums the
            ' affected-row counts.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    ' Applicant rows are processed before qualification rows, so a newly added
                    ' applicant is already inserted when its qualification rows are written.
                    If data.Tables.Contains(TABLE_APPLICANT) Then
                        For Each row As DataRow In data.Tables(TABLE_APPLICANT).Rows
                            ' The ADO state is checked only to skip rows that cannot be read. The
                            ' action comes from the text RowState column, so a row holding
                            ' "Modified" is updated even when its ADO state is Unchanged.
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            Select Case DataBaseB.GetRowStateText(row)
                                Case DataRowState.Added.ToString
                                    count += InsertApplicant(row)
                                Case DataRowState.Modified.ToString
                                    count += UpdateApplicant(row)
                                ' A "Deleted" text state removes the applicant and all its
                                ' qualifications through DeleteCore. "Unchanged" and unknown text
                                ' match no case, so those rows do nothing.
                                Case DataRowState.Deleted.ToString
                                    count += DeleteCore(CDec(row("ApplicantNO")))
                            End Select
                        Next
                    End If
                    If data.Tables.Contains(TABLE_QUALIFICATION) Then
                        For Each row As DataRow In data.Tables(TABLE_QUALIFICATION).Rows
                            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                            Select Case DataBaseB.GetRowStateText(row)
                                ' ON CONFLICT on (ApplicantNO, QualificationID) needs a unique
                                ' constraint or index over those two columns. On a clash, only
                                ' Timing is replaced; QualificationName is display-only and never
                                ' written.
                                Case DataRowState.Added.ToString, DataRowState.Modified.ToString
                                    ' 画面は既にある資格を "Added" で、ない資格を "Modified" で送ることがあるため、どちらも追加または更新とする
                                    count += m_db.Execute( _
                                        "INSERT INTO ""dtApplicantQualification"" (""ApplicantNO"", ""QualificationID"", ""Timing"") " & _
                                        "VALUES (@p0, @p1, @p2) ON CONFLICT (""ApplicantNO"", ""QualificationID"") " & _
                                        "DO UPDATE SET ""Timing"" = EXCLUDED.""Timing""", _
                                        CDec(row("ApplicantNO")), CDec(row("QualificationID")), TextOrNull(row("Timing")))
                                ' Deleting a qualification that is already gone affects 0 rows,
                                ' adds nothing to count and raises no error.
                                Case DataRowState.Deleted.ToString
                                    count += m_db.Execute( _
                                        "DELETE FROM ""dtApplicantQualification"" WHERE ""ApplicantNO"" = @p0 AND ""QualificationID"" = @p1", _
                                        CDec(row("ApplicantNO")), CDec(row("QualificationID")))
                            End Select
                        Next
                    End If
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 指定した応募者とその資格を削除する
        ''' </summary>
        ''' <param name="applicantNo">受付番号</param>
        ''' <returns>削除した応募者の件数</returns>
        Public Function DeleteApplicantData(ByVal applicantNo As Decimal) As Integer
            ' Both deletes in DeleteCore share this transaction, so qualifications are removed
            ' only if the applicant delete also succeeds. The result is 0 when the number does not
            ' exist.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    count = DeleteCore(applicantNo)
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' チェックされた応募者の説明会を一括で設定する
        ''' </summary>
        ''' <param name="table">一覧の表(Boolean の RowState 列が True の行が対象。受付番号は ApplicantNo 列)</param>
        ''' <param name="briefingID">設定する説明会ID</param>
        ''' <returns>更新した件数</returns>
        Public Function UpdateBriefingID(ByVal table As DataTable, ByVal briefingID As Decimal) As Integer
            ' Here RowState is used as a check flag, not as a state name as in
            ' ExcuteApplicantData. The key column is "ApplicantNo" with a lower-case o.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    For Each row As DataRow In table.Rows
                        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                        ' IsChecked accepts Boolean True, text "true" in any case, or "1". Rows
                        ' that are not checked are left untouched.
                        If Not IsChecked(row("RowState")) Then Continue For
                        ' The cell goes through ToString before CDec, so both text and numeric
                        ' cells work. A number that is not present updates 0 rows.
                        count += m_db.Execute("UPDATE ""dtApplicant"" SET ""BriefingID"" = @p0 WHERE ""ApplicantNO"" = @p1", _
                                              briefingID, CDec(row("ApplicantNo").ToString))
                    Next
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 説明会が未定(0)の応募者全員に説明会を設定する
        ''' </summary>
        ''' <param name="briefingID">設定する説明会ID</param>
        ''' <returns>更新した件数</returns>
        Public Function UpdateNoBriefingID(ByVal briefingID As Decimal) As Integer
            ' Applicants with ID 0, NULL, or an ID missing from dtBriefing are updated. For
            ' example, with briefings 1 and 2, applicants holding 0, NULL and 7 change, while
            ' those holding 1 or 2 do not. This is one statement outside RunInTransaction, so it
            ' commits on its own.
            Return m_db.Execute("UPDATE ""dtApplicant"" SET ""BriefingID"" = @p0 " & _
                                "WHERE ""BriefingID"" = 0 OR ""BriefingID"" IS NULL " & _
                                "OR NOT EXISTS (SELECT 1 FROM ""dtBriefing"" b WHERE b.""BriefingID"" = ""dtApplicant"".""BriefingID"")", _
                                briefingID)
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' 条件に合う応募者(1件)とその資格の DataSet を作る
        ''' </summary>
        ''' <param name="condition">応募者を選ぶ WHERE/ORDER BY/LIMIT(別名 a)</param>
        ''' <param name="values">パラメータの値</param>
        Private Function MakeApplicantDataSet(ByVal condition As String, ByVal ParamArray values() As Object) As DataSet
            ' The DataSet always holds both tables under fixed names, found or not, so callers can
            ' index them without checking.
            Dim ds As New DataSet()
            Dim applicant As DataTable = m_db.Fill(SELECT_APPLICANT & condition, values)
            applicant.TableName = TABLE_APPLICANT
            ds.Tables.Add(applicant)

            Dim qualification As DataTable
            ' Only the first applicant row's qualifications are loaded. The LIMIT 1 conditions
            ' used by the callers return at most one row.
            If applicant.Rows.Count > 0 Then
                qualification = m_db.Fill(SELECT_QUALIFICATION & "WHERE q.""ApplicantNO"" = @p0 ORDER BY q.""QualificationID""", _
                                          CDec(applicant.Rows(0)("ApplicantNO")))
            Else
                ' With no applicant, WHERE FALSE still yields the qualification columns, so the
                ' DataSet keeps the same shape.
                qualification = m_db.Fill(SELECT_QUALIFICATION & "WHERE FALSE")
            End If
            qualification.TableName = TABLE_QUALIFICATION
            ds.Tables.Add(qualification)
            Return ds
        End Function

        ''' <summary>
        ''' 応募者を追加する(BriefingID がなければ 0)
        ''' </summary>
        Private Function InsertApplicant(ByVal row As DataRow) As Integer
            ' The column list and placeholders are built in APPLICANT_COLUMNS order, with
            ' BriefingID last. With 25 columns, @p0 to @p24 are the applicant values and
            ' BriefingID is @p25.
            Dim names As New List(Of String)
            Dim params As New List(Of String)
            For i As Integer = 0 To APPLICANT_COLUMNS.Length - 1
                names.Add(String.Format("""{0}""", APPLICANT_COLUMNS(i)))
                params.Add(String.Format("@p{0}", i))
            Next
            names.Add("""BriefingID""")
            params.Add(String.Format("@p{0}", APPLICANT_COLUMNS.Length))

            ' The 25 converted values are copied into a list so BriefingID can be appended at
            ' index 25. A missing column or DBNull gives 0, the no-briefing value.
            Dim values As New List(Of Object)(ApplicantValuesOf(row))
            Dim briefingID As Decimal = 0D
            If row.Table.Columns.Contains("BriefingID") AndAlso Not row.IsNull("BriefingID") Then
                briefingID = CDec(row("BriefingID"))
            End If
            values.Add(briefingID)

            Return m_db.Execute(String.Format("INSERT INTO ""dtApplicant"" ({0}) VALUES ({1})", _
                                              String.Join(", ", names.ToArray), String.Join(", ", params.ToArray)), _
                                values.ToArray)
        End Function

        ''' <summary>
        ''' 応募者を更新する(BriefingID は説明会の一括設定でだけ変えるため更新しない)
        ''' </summary>
        Private Function UpdateApplicant(ByVal row As DataRow) As Integer
            ' The loop starts at 1, so ApplicantNO is left out of SET but remains @p0 in the WHERE
            ' clause. The full array from ApplicantValuesOf then lines up, from EntryClass = @p1
            ' through RequestNotes = @p24. A missing number updates 0 rows.
            Dim sets As New List(Of String)
            For i As Integer = 1 To APPLICANT_COLUMNS.Length - 1
                sets.Add(String.Format("""{0}"" = @p{1}", APPLICANT_COLUMNS(i), i))
            Next
            Return m_db.Execute(String.Format("UPDATE ""dtApplicant"" SET {0} WHERE ""ApplicantNO"" = @p0", _
                                              String.Join(", ", sets.ToArray)), _
                                ApplicantValuesOf(row))
        End Function

        ''' <summary>
        ''' 行から応募者の値(APPLICANT_COLUMNS の順)を作る
        ''' </summary>
        Private Shared Function ApplicantValuesOf(ByVal row As DataRow) As Object()
            ' Index i of the result is parameter @pi in both InsertApplicant and UpdateApplicant,
            ' so the order of APPLICANT_COLUMNS fixes the placeholder numbers in both. Columns
            ' missing from the row start as DBNull before conversion.
            Dim values(APPLICANT_COLUMNS.Length - 1) As Object
            For i As Integer = 0 To APPLICANT_COLUMNS.Length - 1
                Dim name As String = APPLICANT_COLUMNS(i)
                Dim value As Object = If(row.Table.Columns.Contains(name), row(name), DBNull.Value)
                Select Case name
                    Case "ApplicantNO"
                        ' ApplicantNO must be present and non-null, because CDec of DBNull throws
                        ' and aborts the enclosing transaction.
                        value = CDec(value)
                    Case "EntryOperatorID"
                        ' A blank or null operator ID is stored as NULL, and any other value as a
                        ' number. The LEFT JOIN in SELECT_APPLICANT then yields a NULL
                        ' OperatorName for such rows.
                        If IsDBNull(value) OrElse value.ToString.Trim.Length = 0 Then
                            value = DBNull.Value
                        Else
                            value = CDec(value)
                        End If
                    Case "EntryClass", "Sex", "GraduateClass", "NewGraduateClass"
                        ' These code columns default to 0 when blank or null. For example, an
                        ' empty Sex becomes 0 and "2" becomes 2, while non-numeric text makes CInt
                        ' throw.
                        If IsDBNull(value) OrElse value.ToString.Trim.Length = 0 Then
                            value = 0
                        Else
                            value = CInt(value)
                        End If
                    Case Else
                        ' All other columns, including EntryDate and Birthday, are sent as text or
                        ' NULL.
                        value = TextOrNull(value)
                End Select
                values(i) = value
            Next
            Return values
        End Function

        ''' <summary>
        ''' 応募者とその資格を削除する(トランザクション内で呼ぶ)
        ''' </summary>
        Private Function DeleteCore(ByVal applicantNo As Decimal) As Integer
            ' Qualifications are deleted first and the applicant last. The returned count covers
            ' only the applicant rows, so it is 0 when the number does not exist.
            m_db.Execute("DELETE FROM ""dtApplicantQualification"" WHERE ""ApplicantNO"" = @p0", applicantNo)
            Return m_db.Execute("DELETE FROM ""dtApplicant"" WHERE ""ApplicantNO"" = @p0", applicantNo)
        End Function

        ''' <summary>
        ''' 値を文字列にする(DBNull は DBNull のまま)
        ''' </summary>
        Private Shared Function TextOrNull(ByVal value As Object) As Object
            ' Nothing and DBNull both become DBNull, so AddParameters sends SQL NULL. Any other
            ' value, numbers included, is sent as its ToString text.
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            Return value.ToString
        End Function

        ''' <summary>
        ''' LIKE パターン(空なら全件に一致する "%")
        ''' </summary>
        Private Shared Function LikeOf(ByVal pattern As String) As String
            ' Null or empty gives "%", which matches any text, including the '' produced by
            ' COALESCE. Non-empty patterns are used as given, so callers add their own %
            ' wildcards.
            If String.IsNullOrEmpty(pattern) Then Return "%"
            Return pattern
        End Function

        ''' <summary>
        ''' チェック列の値が True かどうか
        ''' </summary>
        Private Shared Function IsChecked(ByVal value As Object) As Boolean
            ' A Boolean is used as is. Other values count as checked only when their text is
            ' "True" in any case or "1", so an Integer 1 is checked while "0", "False" and "yes"
            ' are not.
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim text As String = value.ToString.Trim
            Return String.Equals(text, "True", StringComparison.OrdinalIgnoreCase) OrElse text = "1"
        End Function

#End Region

    End Class

End Namespace
