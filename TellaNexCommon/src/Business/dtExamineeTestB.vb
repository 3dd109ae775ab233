Imports System.Data
Imports System.Collections.Generic
Imports System.Text

Namespace Business

    ''' <summary>
    ''' 受験者試験(dtExamineeTest: どの受験者がどの採用試験のどの試験を受けるかと、その結果)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 列は ExamineeNO, EmployTestID, TestID(キー), Score, Evaluation(評価の文字列),
    ''' AttendCheck(出欠), LateCheck(遅刻), OutCheck(早退), PassCheck(合否) の4つのフラグ(0/1)。
    ''' 登録は呼び出し側が行に付けた文字列の列 RowState("Added" / "Modified" / "Deleted")で行う。
    ''' </remarks>
    Public Class dtExamineeTestB

        ''' <summary>テーブル名</summary>
        Friend Const TABLE_NAME As String = "dtExamineeTest"

        ''' <summary>キー列</summary>
        Friend Shared ReadOnly KeyColumns As String() = {"ExamineeNO", "EmployTestID", "TestID"}

        ''' <summary>列と型(キー列を含む)</summary>
        Friend Shared ReadOnly Columns As String() = { _
            "ExamineeNO numeric", "EmployTestID numeric", "TestID numeric", _
            "Score numeric", "Evaluation text", _
            "AttendCheck smallint", "LateCheck smallint", "OutCheck smallint", "PassCheck smallint"}

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' Each instance owns its own DataBaseB. ApplyRow is shared and takes the connection
            ' from its caller instead.
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 採用試験に受験者が設定されているかどうか
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <returns>1人でも設定されていれば True</returns>
        Public Function Containts(ByVal employTestID As Decimal) As Boolean
            ' The count is converted with CInt and compared to zero, so a single assigned row is
            ' enough for True.
            Return CInt(m_db.Scalar("SELECT COUNT(*) FROM ""dtExamineeTest"" WHERE ""EmployTestID"" = @p0", employTestID)) > 0
        End Function

        ''' <summary>
        ''' 採用試験の指定した試験に受験者が設定されているかどうか
        ''' </summary>
        ''' <param name="employTestID">採用試験ID</param>
        ''' <param name="testID">試験ID</param>
        ''' <returns>1人でも設定されていれば True</returns>
        Public Function Containts(ByVal employTestID As Decimal, ByVal testID As Decimal) As Boolean
            Return CInt(m_db.Scalar("SELECT COUNT(*) FROM ""dtExamineeTest"" WHERE ""EmployTestID"" = @p0 AND ""TestID"" = @p1", _
                                    employTestID, testID)) > 0
        End Function

        ''' <summary>
        ''' 受験者試験の空の表(列のみ、名前 "dtExamineeTest"、RowState 列なし)を取得する
        ''' </summary>
        ''' <remarks>呼び出し側が RowState 列を足して登録行を作る。列はすべて DBNull を許す。</remarks>
        Public Function GetTableSchema() As DataTable
            ' WHERE FALSE yields the nine columns with no rows, with types taken from the
            ' database.
            Dim dt As DataTable = m_db.Fill("SELECT ""ExamineeNO"", ""EmployTestID"", ""TestID"", ""Score"", ""Evaluation"", " & _
                                            """AttendCheck"", ""LateCheck"", ""OutCheck"", ""PassCheck"" " & _
                                            "FROM ""dtExamineeTest"" WHERE FALSE")
            ' The name matches TABLE_NAME, so ExcuteExamineeData recognises this table when it is
            ' placed in a DataSet.
            dt.TableName = TABLE_NAME
            Return dt
        End Function

        ''' <summary>
        ''' 受験者試験を登録する(行の RowState 列の順に 追加 / 更新 / 削除)
        ''' </summary>
        ''' <param name="table">登録する行(RowState 列付き)</param>
        ''' <returns>影響を受けた行数</returns>
        ''' <remarks>
        ''' "Added": 行を追加する(既にあれば何もしない)。DBNull の列は既定値(フラグは0)。
        ''' "Modified": DBNull でない列だけを更新する(結果入力は PassCheck を、合否登録は結果を変えない)。
        ''' "Deleted": キーの行を削除する。ほかの RowState の行は何もしない。1つのトランザクションで行う。
        ''' </remarks>
        Public Function Excute(ByVal table As DataTable) As Integer
            Dim count As Integer = 0
            ' A null table returns 0 without opening a transaction.
            If table Is Nothing Then Return 0
            m_db.RunInTransaction(Sub()
                                      For Each row As DataRow In table.Rows
                                          ' Rows removed with DataRow.Delete cannot be read and
                                          ' are skipped. A database delete needs RowState text
                                          ' "Deleted" on a live row.
                                          If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                                          ' All rows share one transaction. The count adds the
                                          ' affected-row results returned by each statement.
                                          count += ApplyRow(m_db, row)
                                      Next
                                  End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 受験者の受験者試験をすべて削除する
        ''' </summary>
        ''' <param name="examineeNo">受付番号</param>
        ''' <returns>削除した行数</returns>
        Public Function DeleteExamineeTestInfo(ByVal examineeNo As Decimal) As Integer
            ' A single statement, run without RunInTransaction.
            Return m_db.Execute("DELETE FROM ""dtExamineeTest"" WHERE ""ExamineeNO"" = @p0", examineeNo)
        End Function

        ''' <summary>
        ''' 1行を RowState 列に従って登録する(トランザクション中の db で)
        ''' </summary>
        Friend Shared Function ApplyRow(ByVal db As DataBaseB, ByVal row As DataRow) As Integer
            Select Case DataBaseB.GetRowStateText(row)
                Case "Added"
                    ' Ignore adds ON CONFLICT DO NOTHING, so a key that already exists adds 0 to
                    ' the count instead of failing.
                    Return ExamTableWriter.Insert(db, TABLE_NAME, row, Columns, KeyColumns, ExamTableWriter.ConflictAction.Ignore)
                Case "Modified"
                    ' Only non-null non-key columns are set. A row with only PassCheck filled
                    ' changes PassCheck and leaves Score and Evaluation alone.
                    Return ExamTableWriter.Update(db, TABLE_NAME, row, Columns, KeyColumns)
                Case "Deleted"
                    ' All three key values must be present, or nothing is deleted and 0 is
                    ' returned.
                    Return ExamTableWriter.Delete(db, TABLE_NAME, row, Columns, KeyColumns)
                Case Else
                    ' Any other text, such as "Unchanged", writes nothing.
                    Return 0
            End Select
        End Function

    End Class

    ''' <summary>
    ''' 試験・受験者系テーブルの行単位の登録SQLを作る補助クラス
    ''' </summary>
    ''' <remarks>
    ''' 列は "名前 型" の文字列で渡す(型は SQL の CAST 先)。値は行から読み、
    ''' 行に無い列・DBNull の列・数値やバイナリ列の空文字は書かない(追加時は既定値、更新時はそのまま)。
    ''' 年月の Timing 列は前後の空白を取る。
    ''' </remarks>
    Friend NotInheritable Class ExamTableWriter

        ''' <summary>
        ''' 追加する行のキーが既にあるときの動き
        ''' </summary>
        Friend Enum ConflictAction
            ''' <summary>エラーにする</summary>
            Fail
            ''' <summary>何もしない</summary>
            Ignore
            ''' <summary>値のある列を更新する</summary>
            Update
        End Enum

        ''' <summary>
        ''' The private constructor prevents instances; every member is Shared.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 行を追加する
        ''' </summary>
        ''' <param name="db">データベース処理</param>
        ''' <param name="tableName">テーブル名</param>
        ''' <param name="row">行</param>
        ''' <param name="columns">列と型</param>
        ''' <param name="keyColumns">キー列</param>
        ''' <param name="onConflict">キーが既にあるときの動き</param>
        ''' <returns>影響を受けた行数</returns>
        Friend Shared Function Insert(ByVal db As DataBaseB, ByVal tableName As String, ByVal row As DataRow, _
                                      ByVal columns As String(), ByVal keyColumns As String(), _
                                      ByVal onConflict As ConflictAction) As Integer
            Dim names As New List(Of String)
            Dim exprs As New List(Of String)
            Dim updates As New List(Of String)
            Dim values As New List(Of Object)
            For Each definition As String In columns
                Dim name As String = Nothing
                Dim sqlType As String = Nothing
                Dim value As Object = Nothing
                SplitDefinition(definition, name, sqlType)
                ' Columns missing from the row's table, DBNull values and blank non-text strings
                ' are left out of the INSERT, so the database defaults apply to them.
                If Not TryGetValue(row, name, sqlType, value) Then Continue For
                names.Add(Quote(name))
                ' The placeholder index equals the value's position in values, which is passed to
                ' Execute in the same order.
                exprs.Add(AddValue(values, value, sqlType))
                ' Key columns are never in the SET list. With keys ExamineeNO and QualificationID
                ' and all three values present, only Timing is updated on conflict.
                If Array.IndexOf(keyColumns, name) < 0 Then
                    updates.Add(String.Format("{0} = EXCLUDED.{0}", Quote(name)))
                End If
            Next
            ' A row with no writable value issues no statement and returns 0.
            If names.Count = 0 Then Return 0

            Dim sql As New StringBuilder()
            ' Example: INSERT INTO "dtExamineeAddress" ("ExamineeNO", "AddressClass") VALUES
            ' (CAST(@p0 AS numeric), CAST(@p1 AS integer)).
            sql.AppendFormat("INSERT INTO {0} ({1}) VALUES ({2})", _
                             Quote(tableName), String.Join(", ", names.ToArray), String.Join(", ", exprs.ToArray))
            ' With the Update action and nothing to update, and with Ignore, the result is DO
            ' NOTHING. Fail adds no clause. PostgreSQL's ON CONFLICT requires a unique index or
            ' constraint on exactly these key columns.
            If onConflict = ConflictAction.Update AndAlso updates.Count > 0 Then
                sql.AppendFormat(" ON CONFLICT ({0}) DO UPDATE SET {1}", QuoteList(keyColumns), String.Join(", ", updates.ToArray))
            ElseIf onConflict <> ConflictAction.Fail Then
                sql.AppendFormat(" ON CONFLICT ({0}) DO NOTHING", QuoteList(keyColumns))
            End If
            Return db.Execute(sql.ToString, values.ToArray)
        End Function

        ''' <summary>
        ''' キーで行を更新する(値のある列だけ)
        ''' </summary>
        ''' <returns>影響を受けた行数(更新する列が無いときは0)</returns>
        Friend Shared Function Update(ByVal db As DataBaseB, ByVal tableName As String, ByVal row As DataRow, _
                                      ByVal columns As String(), ByVal keyColumns As String()) As Integer
            Dim sets As New List(Of String)
            Dim values As New List(Of Object)
            For Each definition As String In columns
                Dim name As String = Nothing
                Dim sqlType As String = Nothing
                Dim value As Object = Nothing
                SplitDefinition(definition, name, sqlType)
                ' Keys are excluded from SET, so the key values only appear in the WHERE
                ' condition.
                If Array.IndexOf(keyColumns, name) >= 0 Then Continue For
                If Not TryGetValue(row, name, sqlType, value) Then Continue For
                sets.Add(String.Format("{0} = {1}", Quote(name), AddValue(values, value, sqlType)))
            Next
            ' The early return happens before the key is read, so a row with nothing to change
            ' costs no statement.
            If sets.Count = 0 Then Return 0
            ' Key values are appended after the SET values. For example, EmployCheck is @p0 and
            ' ExamineeNO is @p1 in UPDATE "dtExaminee" SET "EmployCheck" = CAST(@p0 AS smallint)
            ' WHERE "ExamineeNO" = CAST(@p1 AS numeric).
            Dim where As String = MakeKeyCondition(row, columns, keyColumns, values)
            ' A missing key value means no update, so a row without its full key never touches
            ' other rows.
            If where Is Nothing Then Return 0
            Return db.Execute(String.Format("UPDATE {0} SET {1} WHERE {2}", Quote(tableName), String.Join(", ", sets.ToArray), where), values.ToArray)
        End Function

        ''' <summary>
        ''' キーで行を削除する
        ''' </summary>
        ''' <returns>削除した行数</returns>
        Friend Shared Function Delete(ByVal db As DataBaseB, ByVal tableName As String, ByVal row As DataRow, _
                                      ByVal columns As String(), ByVal keyColumns As String()) As Integer
            Dim values As New List(Of Object)
            ' Only key columns are read. The other values in the row do not matter for a delete.
            Dim where As String = MakeKeyCondition(row, columns, keyColumns, values)
            If where Is Nothing Then Return 0
            Return db.Execute(String.Format("DELETE FROM {0} WHERE {1}", Quote(tableName), where), values.ToArray)
        End Function

        ''' <summary>
        ''' 数値の一覧を IN 句の中身にする(空のときは NULL で、どの行にも一致しない)
        ''' </summary>
        ''' <param name="numbers">番号の一覧</param>
        ''' <param name="values">パラメータの値の一覧(ここに追加する)</param>
        Friend Shared Function MakeInList(ByVal numbers As Decimal(), ByVal values As List(Of Object)) As String
            Dim items As New List(Of String)
            If numbers IsNot Nothing Then
                For Each number As Decimal In numbers
                    items.Add(AddValue(values, number, "numeric"))
                Next
            End If
            ' "NULL" makes IN (NULL), which is never true in SQL, so an empty or null list matches
            ' no rows instead of producing invalid SQL.
            If items.Count = 0 Then Return "NULL"
            ' Example: {3, 7} with two values already in the list gives "CAST(@p2 AS numeric),
            ' CAST(@p3 AS numeric)".
            Return String.Join(", ", items.ToArray)
        End Function

        ''' <summary>
        ''' パラメータを追加して "CAST(@pN AS 型)" を返す
        ''' </summary>
        Friend Shared Function AddValue(ByVal values As List(Of Object), ByVal value As Object, ByVal sqlType As String) As String
            ' The value is appended first, so the new index is Count - 1; an empty list gives @p0.
            ' The type name goes into the SQL text as is, taken from the fixed column arrays.
            values.Add(value)
            Return String.Format("CAST(@p{0} AS {1})", values.Count - 1, sqlType)
        End Function

        ''' <summary>
        ''' 識別子を引用符で囲む
        ''' </summary>
        Friend Shared Function Quote(ByVal name As String) As String
            ' Embedded double quotes are doubled, so a"b becomes "a""b". Quoting also keeps the
            ' mixed-case names exact in PostgreSQL.
            Return String.Format("""{0}""", name.Replace("""", """"""))
        End Function

        ''' <summary>
        ''' 識別子の一覧を引用符付きのカンマ区切りにする
        ''' </summary>
        Private Shared Function QuoteList(ByVal names As String()) As String
            Dim quoted As New List(Of String)
            For Each name As String In names
                quoted.Add(Quote(name))
            Next
            Return String.Join(", ", quoted.ToArray)
        End Function

        ''' <summary>
        ''' キー列の条件を作る(キーの値が無いときは Nothing)
        ''' </summary>
        Private Shared Function MakeKeyCondition(ByVal row As DataRow, ByVal columns As String(), ByVal keyColumns As String(), _
                                                 ByVal values As List(Of Object)) As String
            Dim conditions As New List(Of String)
            For Each key As String In keyColumns
                ' A key not found in columns is cast as numeric. Names are matched ignoring case,
                ' and the last matching definition wins.
                Dim sqlType As String = "numeric"
                For Each definition As String In columns
                    Dim name As String = Nothing
                    Dim columnType As String = Nothing
                    SplitDefinition(definition, name, columnType)
                    If String.Equals(name, key, StringComparison.OrdinalIgnoreCase) Then sqlType = columnType
                Next
                Dim value As Object = Nothing
                ' Any missing key value returns Nothing, so callers issue no UPDATE or DELETE with
                ' a partial key.
                If Not TryGetValue(row, key, sqlType, value) Then Return Nothing
                conditions.Add(String.Format("{0} = {1}", Quote(key), AddValue(values, value, sqlType)))
            Next
            Return String.Join(" AND ", conditions.ToArray)
        End Function

        ''' <summary>
        ''' "名前 型" を分ける
        ''' </summary>
        Private Shared Sub SplitDefinition(ByVal definition As String, ByRef name As String, ByRef sqlType As String)
            ' The name and type are split at the first space. A definition without a space makes
            ' IndexOf return -1, and Substring then throws ArgumentOutOfRangeException.
            Dim index As Integer = definition.IndexOf(" "c)
            name = definition.Substring(0, index)
            sqlType = definition.Substring(index + 1)
        End Sub

        ''' <summary>
        ''' 行から書き込む値を読む
        ''' </summary>
        ''' <returns>書き込む値があれば True</returns>
        Private Shared Function TryGetValue(ByVal row As DataRow, ByVal name As String, ByVal sqlType As String, ByRef value As Object) As Boolean
            If Not row.Table.Columns.Contains(name) Then Return False
            ' DBNull means "not given": it is left out of inserts and updates rather than written
            ' as NULL.
            If row.IsNull(name) Then Return False
            value = row(name)
            If TypeOf value Is Boolean Then
                ' Booleans, for example from check boxes, become smallint 1 or 0 to match the flag
                ' columns.
                value = If(CBool(value), 1S, 0S)
            ElseIf TypeOf value Is DataRowState Then
                ' A DataRowState value is written as its name, such as "Added".
                value = value.ToString
            End If
            If TypeOf value Is String Then
                Dim text As String = CStr(value)
                If String.Equals(name, "Timing", StringComparison.OrdinalIgnoreCase) Then
                    ' Only a column named Timing is trimmed while keeping its text type. Other
                    ' text columns keep surrounding spaces and empty strings.
                    text = text.Trim
                    value = text
                End If
                ' For numeric, integer, smallint or bytea columns a blank string counts as no
                ' value. Otherwise the text is trimmed, so " 12 " is cast from "12".
                If sqlType <> "text" AndAlso text.Trim.Length = 0 Then Return False
                If sqlType <> "text" Then value = text.Trim
            End If
            Return True
        End Function

    End Class

End Namespace
