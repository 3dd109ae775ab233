Imports System.Data
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports Npgsql

Namespace Business

    ''' <summary>
    ''' データベース接続の共通処理クラス
    ''' </summary>
    ''' <remarks>
    ''' PostgreSQL(Npgsql)へ、プログラムを実行しているOSユーザーで接続する(パスワードなし、peer認証)。
    ''' 接続先は {データフォルダ}app.config の DataBaseSettings(DataBaseType, ServerName, DataBaseName)。
    ''' SQLの値はすべて位置パラメータ @p0, @p1, … で渡す。
    ''' </remarks>
    Public Class DataBaseB

        ''' <summary>設定ファイル名</summary>
        Private Const SETTING_FILE_NAME As String = "app.config"
        ''' <summary>設定ファイルのセクション名</summary>
        Private Const SETTING_SECTION As String = "DataBaseSettings"
        ''' <summary>データベース名が空のときに接続する既定のデータベース</summary>
        Private Const DEFAULT_DATABASE_NAME As String = "postgres"

        ''' <summary>データベースの種類</summary>
        Private m_dataBaseType As String = String.Empty
        ''' <summary>サーバー名(ホスト名またはソケットのフォルダ)</summary>
        Private m_serverName As String = String.Empty
        ''' <summary>データベース名</summary>
        Private m_dataBaseName As String = String.Empty
        ''' <summary>ユーザーID(空のときは実行ユーザー)</summary>
        Private m_userID As String = String.Empty
        ''' <summary>パスワード(空のときはなし)</summary>
        Private m_password As String = String.Empty

        ''' <summary>トランザクション中の接続</summary>
        Private m_connection As NpgsqlConnection = Nothing
        ''' <summary>トランザクション中のトランザクション</summary>
        Private m_transaction As NpgsqlTransaction = Nothing

#Region "コンストラクタ"

        ''' <summary>
        ''' 設定ファイル({データフォルダ}app.config)の接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' The path is built by plain concatenation, so the data folder value must already end
            ' with a separator for the file name to join correctly. NormalizePath then turns any
            ' "\" into the platform separator. When the file is missing, all three fields stay
            ' empty, and IsConnected and GetDataBaseVersion then report no server instead of
            ' trying to connect.
            Dim settingFile As String = NormalizePath(String.Format("{0}{1}", TellaNex.Define.VariableDefine.g_rootDirDataDirPath, SETTING_FILE_NAME))
            If File.Exists(settingFile) Then
                ' The setting reader is disposed after the three keys are read. User ID and
                ' password are never read from the file, so this constructor always connects as
                ' the OS user without a password, through the fallbacks in CreateConnection.
                Using setting As New Smart.Common.ConfigurationSettings.ApplicationSetting(settingFile)
                    setting.Open()
                    m_dataBaseType = setting.GetValue(SETTING_SECTION, "DataBaseType")
                    m_serverName = setting.GetValue(SETTING_SECTION, "ServerName")
                    m_dataBaseName = setting.GetValue(SETTING_SECTION, "DataBaseName")
                End Using
            End If
        End Sub

        ''' <summary>
        ''' 接続情報を指定して初期化する
        ''' </summary>
        ''' <param name="dataBaseType">データベースの種類("PostgreSQL")</param>
        ''' <param name="serverName">サーバー名(ホスト名またはソケットのフォルダ)</param>
        ''' <param name="dataBaseName">データベース名(空のときはサーバーの既定のデータベース)</param>
        ''' <param name="userID">ユーザーID(空のときは実行ユーザー)</param>
        ''' <param name="password">パスワード(空のときはなし)</param>
        Public Sub New(ByVal dataBaseType As String, ByVal serverName As String, ByVal dataBaseName As String, _
                       ByVal userID As String, ByVal password As String)
            ' Nothing arguments become empty strings, so the Trim and Length calls in IsConnected,
            ' GetDataBaseVersion and CreateConnection never meet a null reference.
            m_dataBaseType = If(dataBaseType, String.Empty)
            m_serverName = If(serverName, String.Empty)
            m_dataBaseName = If(dataBaseName, String.Empty)
            m_userID = If(userID, String.Empty)
            m_password = If(password, String.Empty)
        End Sub

#End Region

#Region "接続確認"

        ''' <summary>
        ''' データベースに接続できるかどうか
        ''' </summary>
        Public ReadOnly Property IsConnected() As Boolean
            Get
                ' A blank server name means no connection settings were loaded, and returning
                ' False here skips the connection attempt.
                If m_serverName.Trim.Length = 0 Then Return False
                ' Each check opens and disposes a fresh connection, so it costs a real connect,
                ' bounded by the 5-second timeout set in CreateConnection. Any failure, including
                ' authentication, gives False rather than an exception.
                Try
                    Using con As NpgsqlConnection = CreateConnection()
                        con.Open()
                        Return True
                    End Using
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property

        ''' <summary>
        ''' データベースサーバーのバージョン情報を取得する
        ''' </summary>
        ''' <returns>サーバーが使えないときは Nothing、使えるときは SELECT version() の結果(1行)</returns>
        Public Function GetDataBaseVersion() As DataTable
            ' This uses the same blank-server guard as IsConnected. Any error from Fill, whether
            ' in connecting or in the query, is swallowed and reported as Nothing, so callers must
            ' test for Nothing rather than catch.
            If m_serverName.Trim.Length = 0 Then Return Nothing
            Try
                ' The alias is double-quoted so PostgreSQL keeps the mixed-case column name
                ' "Version" instead of folding it to lower case.
                Return Fill("SELECT version() AS ""Version""")
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

#End Region

#Region "テーブル作成"

        ''' <summary>
        ''' SQLファイルを実行してテーブルを作成し、ログを書き込む
        ''' </summary>
        ''' <param name="sqlFilePath">SQLファイル(create.sql)</param>
        ''' <param name="logFilePath">ログファイル(成功すると空でなくなる)</param>
        Public Sub CreateTable(ByVal sqlFilePath As String, ByVal logFilePath As String)
            Dim sqlPath As String = NormalizePath(sqlFilePath)
            Dim logPath As String = NormalizePath(logFilePath)
            ' The whole script is read as UTF-8 and sent as one command text, so it may hold
            ' several statements separated by semicolons. An error reading the file propagates
            ' before anything runs.
            Dim script As String = File.ReadAllText(sqlPath, Encoding.UTF8)
            Dim log As New StringBuilder()

            ' The log is only built in memory here and reaches disk only after the transaction has
            ' committed.
            log.AppendLine(String.Format("{0:yyyy/MM/dd HH:mm:ss} テーブル作成開始: {1}", Now, sqlPath))
            Try
                ' Inside RunInTransaction, Execute picks up the shared connection and transaction,
                ' so a failure in any statement rolls back every table the script created before
                ' it.
                RunInTransaction(Sub()
                                     Execute(script)
                                 End Sub)
                log.AppendLine(String.Format("{0:yyyy/MM/dd HH:mm:ss} テーブル作成完了", Now))
                ' Because the log is written last, a non-empty log file means the script
                ' committed. If this write itself fails, the tables remain created but the log
                ' file is not written.
                File.WriteAllText(logPath, log.ToString, Encoding.UTF8)
            Catch ex As Exception
                ' 失敗したときはログを空のままにし、次回起動時に再実行させる
                Throw
            End Try
        End Sub

#End Region

#Region "SQL実行"

        ''' <summary>
        ''' SELECT文を実行して結果を DataTable で返す
        ''' </summary>
        ''' <param name="sql">SQL(値は @p0, @p1, …)</param>
        ''' <param name="values">パラメータの値(Nothing は DBNull)</param>
        Public Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            ' The adapter fills a table created here, so a query with no rows still returns a
            ' DataTable with its result columns, never Nothing. MakeApplicantDataSet relies on
            ' this for its "WHERE FALSE" queries.
            Dim dt As New DataTable()
            RunCommand(sql, values, Sub(cmd)
                                        Using adapter As New NpgsqlDataAdapter(cmd)
                                            adapter.Fill(dt)
                                        End Using
                                    End Sub)
            Return dt
        End Function

        ''' <summary>
        ''' 更新系のSQLを実行して影響を受けた行数を返す
        ''' </summary>
        ''' <param name="sql">SQL(値は @p0, @p1, …)</param>
        ''' <param name="values">パラメータの値(Nothing は DBNull)</param>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            ' The lambda captures count and sets it inside RunCommand. RunCommand runs the lambda
            ' before returning, so the value is ready at the Return.
            Dim count As Integer = 0
            RunCommand(sql, values, Sub(cmd)
                                        count = cmd.ExecuteNonQuery()
                                    End Sub)
            Return count
        End Function

        ''' <summary>
        ''' SQLを実行して最初の行の最初の列を返す
        ''' </summary>
        ''' <param name="sql">SQL(値は @p0, @p1, …)</param>
        ''' <param name="values">パラメータの値(Nothing は DBNull)</param>
        Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            ' ExecuteScalar gives Nothing when there is no row and DBNull.Value when the first
            ' cell is SQL NULL. Callers convert the result themselves, as GetMaxApplicantNo does
            ' after COALESCE.
            Dim result As Object = Nothing
            RunCommand(sql, values, Sub(cmd)
                                        result = cmd.ExecuteScalar()
                                    End Sub)
            Return result
        End Function

        ''' <summary>
        ''' 表の行をそのまま COPY で一括登録する
        ''' </summary>
        ''' <param name="tableName">登録先のテーブル名</param>
        ''' <param name="rows">登録する行(列名は登録先の列名と同じ)</param>
        ''' <returns>登録した件数</returns>
        ''' <remarks>トランザクション中はその接続で行う。</remarks>
        Public Function CopyRows(ByVal tableName As String, ByVal rows As DataTable) As Integer
            ' Column names come from the DataTable and are double-quoted, so they must match the
            ' target columns exactly, including case. This column order is also the order in which
            ' each row's values are written.
            Dim names As New List(Of String)
            For Each column As DataColumn In rows.Columns
                names.Add(String.Format("""{0}""", column.ColumnName))
            Next
            ' In binary format the server does no text conversion, so each cell's .NET type, as
            ' passed to Write, must map to the target column's type.
            Dim copySql As String = String.Format("COPY ""{0}"" ({1}) FROM STDIN (FORMAT BINARY)", tableName, String.Join(", ", names.ToArray))
            Dim count As Integer = 0
            Dim copy As Action(Of NpgsqlConnection) = _
                Sub(con)
                    Using importer As NpgsqlBinaryImporter = con.BeginBinaryImport(copySql)
                        For Each row As DataRow In rows.Rows
                            ' Rows deleted in the DataTable are skipped, since their current
                            ' values cannot be read. count therefore counts only the rows actually
                            ' sent.
                            If row.RowState = DataRowState.Deleted Then Continue For
                            importer.StartRow()
                            For Each column As DataColumn In rows.Columns
                                ' DBNull cells are written as SQL NULL instead of going through
                                ' Write.
                                If row.IsNull(column) Then
                                    importer.WriteNull()
                                Else
                                    importer.Write(row(column))
                                End If
                            Next
                            count += 1
                        Next
                        ' Complete finishes the COPY. If the Using block ends without it, for
                        ' example after an exception mid-row, disposing the importer cancels the
                        ' import and none of its rows are kept.
                        importer.Complete()
                    End Using
                End Sub
            ' Inside RunInTransaction the shared connection is used, so the copied rows commit or
            ' roll back with the rest of the work. Otherwise a short-lived connection is opened
            ' and the COPY stands on its own.
            If m_transaction IsNot Nothing Then
                copy(m_connection)
            Else
                Using con As NpgsqlConnection = CreateConnection()
                    con.Open()
                    copy(con)
                End Using
            End If
            Return count
        End Function

        ''' <summary>
        ''' 処理を1つのトランザクションで実行する
        ''' </summary>
        ''' <param name="work">処理(中で呼んだ Fill/Execute/Scalar は同じ接続とトランザクションを使う)</param>
        ''' <remarks>正常終了でコミット、例外でロールバックして例外を投げ直す。入れ子のときは外側に合わせる。</remarks>
        Public Sub RunInTransaction(ByVal work As Action)
            ' A nested call only runs the work on the outer transaction and neither commits nor
            ' rolls back. An exception from the inner work propagates to the outer call, which
            ' rolls everything back unless something in between catches it.
            If m_transaction IsNot Nothing Then
                ' 既にトランザクション中
                work()
                Return
            End If

            ' The connection and transaction live in fields rather than locals because Fill,
            ' Execute, Scalar and CopyRows check m_transaction to decide whether to join. As a
            ' result, two transactions on one instance from different threads would share these
            ' fields.
            m_connection = CreateConnection()
            Try
                m_connection.Open()
                m_transaction = m_connection.BeginTransaction()
                Try
                    work()
                    m_transaction.Commit()
                Catch
                    Try
                        m_transaction.Rollback()
                    Catch
                    End Try
                    Throw
                End Try
            Finally
                ' The Finally clears both fields on every path, including a failed Open or
                ' BeginTransaction, where m_transaction is still Nothing. Later calls therefore go
                ' back to opening their own connections.
                If m_transaction IsNot Nothing Then
                    m_transaction.Dispose()
                    m_transaction = Nothing
                End If
                m_connection.Dispose()
                m_connection = Nothing
            End Try
        End Sub

#End Region

#Region "行状態"

        ''' <summary>
        ''' 呼び出し側が行に付けた文字列の行状態列(RowState)を読む
        ''' </summary>
        ''' <param name="row">行</param>
        ''' <param name="columnName">行状態列の名前</param>
        ''' <returns>"Added" / "Modified" / "Deleted" / "Unchanged" など(列が無い・空のときは空文字)</returns>
        ''' <remarks>DataRowState の列挙値が数値のまま入っていても名前に直す。ADO の DataRow.RowState は見ない。</remarks>
        Public Shared Function GetRowStateText(ByVal row As DataRow, Optional ByVal columnName As String = "RowState") As String
            ' A missing column or DBNull gives empty text, which matches no state name, so the
            ' Select Case callers ignore such rows.
            If Not row.Table.Columns.Contains(columnName) OrElse row.IsNull(columnName) Then Return String.Empty
            Dim value As Object = row(columnName)
            ' A DataRowState stored in an Object column is named directly; for example,
            ' DataRowState.Added gives "Added".
            If TypeOf value Is DataRowState Then Return value.ToString
            Dim text As String = value.ToString.Trim
            Dim number As Integer
            ' Numeric text is mapped to the enum name: "4" gives "Added" and "16" gives
            ' "Modified". A number that is not a member, such as "3", comes back as "3".
            If Integer.TryParse(text, number) Then
                Return CType(number, DataRowState).ToString
            End If
            ' Other text is returned trimmed but with its case unchanged, so "added" does not
            ' equal "Added" in the callers' comparisons.
            Return text
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' コマンドを作って処理を実行する(トランザクション中はその接続を使う)
        ''' </summary>
        Private Sub RunCommand(ByVal sql As String, ByVal values() As Object, ByVal action As Action(Of NpgsqlCommand))
            ' With a transaction open, the command is bound to both the shared connection and the
            ' transaction. The connection is not disposed here because RunInTransaction owns it.
            If m_transaction IsNot Nothing Then
                Using cmd As New NpgsqlCommand(sql, m_connection, m_transaction)
                    AddParameters(cmd, values)
                    action(cmd)
                End Using
            Else
                ' Outside a transaction, each call opens and closes its own connection, so
                ' consecutive calls run as separate autocommit statements.
                Using con As NpgsqlConnection = CreateConnection()
                    con.Open()
                    Using cmd As New NpgsqlCommand(sql, con)
                        AddParameters(cmd, values)
                        action(cmd)
                    End Using
                End Using
            End If
        End Sub

        ''' <summary>
        ''' 位置パラメータ @p0, @p1, … を設定する
        ''' </summary>
        Private Shared Sub AddParameters(ByVal cmd As NpgsqlCommand, ByVal values() As Object)
            If values Is Nothing Then Return
            ' Index i becomes parameter pi, which the SQL refers to as @pi. For example, Fill(sql,
            ' 5, Nothing) sets p0 to 5 and p1 to DBNull.
            For i As Integer = 0 To values.Length - 1
                Dim value As Object = values(i)
                If value Is Nothing Then value = DBNull.Value
                ' AddWithValue infers the database type from each value's .NET type, so the
                ' caller's Decimal, Integer or String choice decides what the server receives.
                cmd.Parameters.AddWithValue(String.Format("p{0}", i), value)
            Next
        End Sub

        ''' <summary>
        ''' 接続を作成する(開かない)
        ''' </summary>
        Private Function CreateConnection() As NpgsqlConnection
            Dim builder As New NpgsqlConnectionStringBuilder()
            builder.Host = m_serverName
            ' A blank database name falls back to the "postgres" database. A blank user falls back
            ' to the OS user name, which matches the peer authentication described on the class.
            builder.Database = If(m_dataBaseName.Trim.Length = 0, DEFAULT_DATABASE_NAME, m_dataBaseName)
            builder.Username = If(m_userID.Trim.Length = 0, Environment.UserName, m_userID)
            ' The password is set only when non-empty, so an empty password leaves it out of the
            ' connection string entirely.
            If m_password.Length > 0 Then
                builder.Password = m_password
            End If
            ' Timeout is the connect timeout in seconds, and it bounds how long IsConnected can
            ' block on an unreachable server.
            builder.Timeout = 5
            Return New NpgsqlConnection(builder.ConnectionString)
        End Function

        ''' <summary>
        ''' "\" 区切りのパスをこの環境の区切り文字に直す
        ''' </summary>
        Private Shared Function NormalizePath(ByVal filePath As String) As String
            ' On Windows the path is returned unchanged. Elsewhere every "\" becomes the platform
            ' separator; for example, "data\app.config" becomes "data/app.config".
            If System.IO.Path.DirectorySeparatorChar <> "\"c Then
                Return filePath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            End If
            Return filePath
        End Function

#End Region

    End Class

End Namespace
