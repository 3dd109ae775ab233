Imports System.Data
Imports System.Security.Cryptography

Namespace Business

    ''' <summary>
    ''' 操作者マスタ(mtOperator)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 取得する表は OperatorID, OperatorName, AccountID, AccountPassword, Authority と
    ''' 文字列の行状態列 RowState("Unchanged")を持つ。パスワードはソルト付きのハッシュで保存し、
    ''' 取得する AccountPassword は常に空文字(保存したものは読み戻さない)。
    ''' </remarks>
    Public Class mtOperatorB

        ''' <summary>取得列</summary>
        Private Const SELECT_COLUMNS As String = _
            """OperatorID"", ""OperatorName"", ""AccountID"", ''::text AS ""AccountPassword"", ""Authority"", 'Unchanged'::text AS ""RowState"""

        ''' <summary>パスワードのハッシュ(PBKDF2)の繰り返し回数とバイト数。保存と照合で同じ値を使う</summary>
        Private Const HASH_ITERATIONS As Integer = 10000
        ''' <summary>
        ''' 32 hash bytes encode to 44 Base64 characters. With the 16-byte salt (24 characters) and
        ''' ":", a stored value is 69 characters long.
        ''' </summary>
        Private Const HASH_BYTES As Integer = 32

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 操作者の件数を取得する
        ''' </summary>
        Public Function GetOperatorCount() As Decimal
            ' The COUNT(*) result is converted with CDec, so callers get a Decimal.
            Return CDec(m_db.Scalar("SELECT COUNT(*) FROM ""mtOperator"""))
        End Function

        ''' <summary>
        ''' 最初の操作者(ID 1、アカウント administrator、パスワード administrator、権限 9)を作成する
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            ' The default password is stored hashed, and authority is the string "9". A new salt
            ' is made on every call, even when ON CONFLICT skips the insert and 0 is returned.
            Return m_db.Execute("INSERT INTO ""mtOperator"" (""OperatorID"", ""OperatorName"", ""AccountID"", ""AccountPassword"", ""Authority"") " & _
                                "VALUES (@p0, @p1, @p2, @p3, @p4) ON CONFLICT DO NOTHING", _
                                1D, "管理者", "administrator", HashPassword("administrator"), "9")
        End Function

        ''' <summary>
        ''' ログインIDとパスワードに一致する操作者を取得する
        ''' </summary>
        ''' <param name="accountID">ログインID</param>
        ''' <param name="password">パスワード</param>
        ''' <returns>一致した行(なければ Nothing)</returns>
        Public Function GetAccountInfo(ByVal accountID As String, ByVal password As String) As DataRow
            ' The stored hash is read under the extra name PasswordHash, because SELECT_COLUMNS
            ' always yields '' for AccountPassword. The returned row therefore also has this extra
            ' column.
            Dim dt As DataTable = m_db.Fill("SELECT " & SELECT_COLUMNS & ", ""AccountPassword"" AS ""PasswordHash"" FROM ""mtOperator"" " & _
                                            "WHERE ""AccountID"" = @p0 ORDER BY ""OperatorID""", If(accountID, String.Empty))
            ' Several rows may share an AccountID. They are tried in OperatorID order, and the
            ' first one whose hash matches is returned.
            For Each row As DataRow In dt.Rows
                If IsPasswordOf(row("PasswordHash").ToString, If(password, String.Empty)) Then Return row
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' 指定した操作者を取得する
        ''' </summary>
        ''' <param name="operatorID">操作者ID</param>
        Public Function GetOperatorData(ByVal operatorID As Decimal) As DataTable
            ' An unknown ID gives an empty table with the same columns.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""mtOperator"" WHERE ""OperatorID"" = @p0", operatorID)
        End Function

        ''' <summary>
        ''' 最後(ID最大)の操作者を取得する(0件または1件)
        ''' </summary>
        Public Function GetLastOperatorData() As DataTable
            ' LIMIT 1 after a descending sort gives the highest ID, or no row on an empty table.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""mtOperator"" ORDER BY ""OperatorID"" DESC LIMIT 1")
        End Function

        ''' <summary>
        ''' 指定したIDの直前の操作者を取得する(0件または1件)
        ''' </summary>
        ''' <param name="operatorID">操作者ID</param>
        Public Function GetPreviousOperatorData(ByVal operatorID As Decimal) As DataTable
            ' The result is the largest ID below the given one, and the given ID need not exist.
            ' With IDs 1, 3, 7: 7 gives 3, 5 gives 3, and 1 gives no row.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""mtOperator"" WHERE ""OperatorID"" < @p0 " & _
                             "ORDER BY ""OperatorID"" DESC LIMIT 1", operatorID)
        End Function

        ''' <summary>
        ''' 指定したIDの直後の操作者を取得する(0件または1件)
        ''' </summary>
        ''' <param name="operatorID">操作者ID</param>
        Public Function GetNextOperatorData(ByVal operatorID As Decimal) As DataTable
            ' The result is the smallest ID above the given one. With IDs 1, 3, 7: 3 gives 7, and
            ' 7 gives no row.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""mtOperator"" WHERE ""OperatorID"" > @p0 " & _
                             "ORDER BY ""OperatorID"" LIMIT 1", operatorID)
        End Function

        ''' <summary>
        ''' 最大の操作者IDを取得する(0件のときは0)
        ''' </summary>
        Public Function GetMaxOperatorID() As Decimal
            ' COALESCE turns the NULL from an empty table into 0, so CDec does not fail.
            Return CDec(m_db.Scalar("SELECT COALESCE(MAX(""OperatorID""), 0) FROM ""mtOperator"""))
        End Function

        ''' <summary>
        ''' 行状態列(RowState)に従って操作者を登録・更新・削除する
        ''' </summary>
        ''' <param name="table">操作者の表("Added":追加、"Modified":更新(パスワードが空なら保存済みのまま)、"Deleted":削除、それ以外は何もしない)</param>
        ''' <returns>処理した件数</returns>
        Public Function Excute(ByVal table As DataTable) As Integer
            Dim count As Integer = 0
            ' All rows are handled in one RunInTransaction callback, and count sums the rows
            ' affected.
            m_db.RunInTransaction( _
                Sub()
                    For Each row As DataRow In table.Rows
                        ' Rows in the ADO.NET Deleted or Detached state are skipped because their
                        ' values cannot be read. Deletion is driven by the text column RowState
                        ' instead, so a row to delete must stay in the table with RowState
                        ' "Deleted".
                        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                        Dim password As String = TextOf(row("AccountPassword"))
                        ' An empty password stays empty so the update below can keep the stored
                        ' hash. Any other password is hashed with a fresh salt.
                        If password <> String.Empty Then password = HashPassword(password)
                        ' The text is compared with the enum names, so DataRowState.Added.ToString
                        ' is "Added". Any other value, such as "Unchanged", does nothing.
                        Select Case DataBaseB.GetRowStateText(row)
                            Case DataRowState.Added.ToString
                                ' An added row with an empty password is stored as ''.
                                ' IsPasswordOf rejects '' because splitting it gives one part, so
                                ' that account cannot log in until a password is set.
                                count += m_db.Execute("INSERT INTO ""mtOperator"" (""OperatorID"", ""OperatorName"", ""AccountID"", ""AccountPassword"", ""Authority"") " & _
                                                      "VALUES (@p0, @p1, @p2, @p3, @p4)", _
                                                      CDec(row("OperatorID")), TextOf(row("OperatorName")), TextOf(row("AccountID")), _
                                                      password, TextOf(row("Authority")))
                            Case DataRowState.Modified.ToString
                                ' The CASE keeps the stored hash when @p3 is ''. OperatorID is
                                ' only used to find the row, so it cannot be changed this way.
                                count += m_db.Execute("UPDATE ""mtOperator"" SET ""OperatorName"" = @p1, ""AccountID"" = @p2, " & _
                                                      """AccountPassword"" = CASE WHEN @p3 = '' THEN ""AccountPassword"" ELSE @p3 END, " & _
                                                      """Authority"" = @p4 WHERE ""OperatorID"" = @p0", _
                                                      CDec(row("OperatorID")), TextOf(row("OperatorName")), TextOf(row("AccountID")), _
                                                      password, TextOf(row("Authority")))
                            Case DataRowState.Deleted.ToString
                                count += m_db.Execute("DELETE FROM ""mtOperator"" WHERE ""OperatorID"" = @p0", CDec(row("OperatorID")))
                        End Select
                    Next
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 指定した操作者を削除する
        ''' </summary>
        ''' <param name="operatorID">操作者ID</param>
        ''' <returns>削除した件数</returns>
        Public Function DeleteOperatorData(ByVal operatorID As Decimal) As Integer
            ' Returns 0 when the ID does not exist.
            Return m_db.Execute("DELETE FROM ""mtOperator"" WHERE ""OperatorID"" = @p0", operatorID)
        End Function

        ''' <summary>
        ''' パスワードを保存する形(ソルトとPBKDF2のハッシュのBase64を「:」でつなぐ)にする
        ''' </summary>
        Private Shared Function HashPassword(ByVal password As String) As String
            ' Giving a salt size of 16 makes Rfc2898DeriveBytes create a random 16-byte salt. It
            ' is read back through Salt so it can be stored next to the hash.
            Using derive As New Rfc2898DeriveBytes(password, 16, HASH_ITERATIONS, HashAlgorithmName.SHA256)
                Return Convert.ToBase64String(derive.Salt) & ":" & Convert.ToBase64String(derive.GetBytes(HASH_BYTES))
            End Using
        End Function

        ''' <summary>
        ''' 保存したハッシュがパスワードのものか
        ''' </summary>
        Private Shared Function IsPasswordOf(ByVal stored As String, ByVal password As String) As Boolean
            Dim parts() As String = stored.Split(":"c)
            ' A value not in "salt:hash" form, such as '' or text without a colon, is treated as
            ' no match.
            If parts.Length <> 2 Then Return False
            ' The stored salt and the same iteration count, algorithm and byte count as
            ' HashPassword are used, so the same password gives the same bytes. A salt part that
            ' is not valid Base64 makes FromBase64String throw.
            Using derive As New Rfc2898DeriveBytes(password, Convert.FromBase64String(parts(0)), HASH_ITERATIONS, HashAlgorithmName.SHA256)
                ' The Base64 texts of the new and the stored hash are compared as strings.
                Return Convert.ToBase64String(derive.GetBytes(HASH_BYTES)) = parts(1)
            End Using
        End Function

        ''' <summary>
        ''' 値を文字列にする(DBNull は空文字)
        ''' </summary>
        Private Shared Function TextOf(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            Return value.ToString
        End Function

    End Class

End Namespace
