Imports System.Data

Namespace Business

    ''' <summary>
    ''' 環境設定マスタ(mtEnvironment)の処理クラス
    ''' </summary>
    ''' <remarks>キー EnvironmentID(1:会社名、20:お知らせ)、名称 EnvironmentName、設定値 EnvironmentSet。</remarks>
    Public Class mtEnvironmentB

        ''' <summary>会社名のキー</summary>
        Private Const KEY_COMPANY_NAME As Decimal = 1D
        ''' <summary>お知らせのキー</summary>
        Private Const KEY_NEWS As Decimal = 20D

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 指定したキーの環境設定を取得する
        ''' </summary>
        ''' <param name="environmentID">キー(1:会社名、20:お知らせ)</param>
        ''' <returns>EnvironmentID, EnvironmentName, EnvironmentSet の行(なければ Nothing)</returns>
        Public Function GetAccountInfo(ByVal environmentID As Decimal) As DataRow
            ' The key is passed as parameter @p0. Only the first row of the result is used.
            Dim dt As DataTable = m_db.Fill("SELECT ""EnvironmentID"", ""EnvironmentName"", ""EnvironmentSet"" " & _
                                            "FROM ""mtEnvironment"" WHERE ""EnvironmentID"" = @p0", environmentID)
            ' An unknown key gives Nothing rather than an empty row, so callers must check before
            ' reading columns.
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        End Function

        ''' <summary>
        ''' 環境設定の設定値(EnvironmentSet)を更新する
        ''' </summary>
        ''' <param name="row">GetAccountInfo で取得して EnvironmentSet を変えた行</param>
        ''' <returns>更新した件数</returns>
        Public Function Update(ByVal row As DataRow) As Integer
            ' Arguments map to @p0 and @p1 in order. Only EnvironmentSet is written, so changes to
            ' EnvironmentName in the row are ignored. It returns 0 when no row has that ID. CDec
            ' throws if the ID is DBNull.
            Return m_db.Execute("UPDATE ""mtEnvironment"" SET ""EnvironmentSet"" = @p1 WHERE ""EnvironmentID"" = @p0", _
                                CDec(row("EnvironmentID")), row("EnvironmentSet"))
        End Function

        ''' <summary>
        ''' 初期値(1:会社名、20:お知らせ)を作成する(既にあるキーはそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            Dim count As Integer = 0
            ' With ON CONFLICT DO NOTHING an existing key is left untouched and its Execute adds
            ' 0. A first run on an empty table returns 2 and a rerun returns 0.
            Const sql As String = "INSERT INTO ""mtEnvironment"" (""EnvironmentID"", ""EnvironmentName"", ""EnvironmentSet"") " & _
                                  "VALUES (@p0, @p1, @p2) ON CONFLICT DO NOTHING"
            ' Both inserts run in one RunInTransaction callback, and count is accumulated inside
            ' it.
            m_db.RunInTransaction( _
                Sub()
                    count += m_db.Execute(sql, KEY_COMPANY_NAME, "会社名", "会社名未設定")
                    ' The notice setting starts as an empty string, while the company name gets a
                    ' placeholder text.
                    count += m_db.Execute(sql, KEY_NEWS, "お知らせ", String.Empty)
                End Sub)
            Return count
        End Function

    End Class

End Namespace
