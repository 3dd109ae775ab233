Imports System.Data

Namespace Business

    ''' <summary>
    ''' 会社説明会(dtBriefing)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 取得する表は BriefingID, BriefingName, BriefingDate(yyyyMMdd), BriefingTime(HHmm), BriefingSite,
    ''' ZipCode, Prefecture, City, AddressNO, AddressOther と文字列の行状態列 RowState("Unchanged")を持つ。
    ''' </remarks>
    Public Class dtBriefingB

        ''' <summary>取得列</summary>
        Private Const SELECT_COLUMNS As String = _
            """BriefingID"", ""BriefingName"", ""BriefingDate"", ""BriefingTime"", ""BriefingSite"", " & _
            """ZipCode"", ""Prefecture"", ""City"", ""AddressNO"", ""AddressOther"", 'Unchanged'::text AS ""RowState"""

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            ' Every method in the class goes through this one m_db, including the callbacks handed
            ' to RunInTransaction and the private DeleteCore.
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期化する
        ''' </summary>
        ''' <returns>作成した件数(常に0)</returns>
        ''' <remarks>
        ''' 説明会に初期データは要らない(会社説明会準備は0件から ID 1 の新規で始まり、未定の応募者は BriefingID 0)。
        ''' 日付のない説明会は画面が読めないため、仮の行は作らない。
        ''' </remarks>
        Public Function Initialize() As Integer
            ' Nothing is written, so an empty dtBriefing stays empty and GetMaxBriefingID then
            ' returns 0.
            Return 0
        End Function

        ''' <summary>
        ''' 最後(ID最大)の説明会を取得する(0件または1件)
        ''' </summary>
        Public Function GetLastBriefingData() As DataTable
            ' Sorting by BriefingID descending with LIMIT 1 picks the highest ID, or returns a
            ' table with the columns but no rows when dtBriefing is empty; RowState is the literal
            ' text 'Unchanged' on every row read.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" ORDER BY ""BriefingID"" DESC LIMIT 1")
        End Function

        ''' <summary>
        ''' 指定した説明会を取得する(0件または1件)
        ''' </summary>
        ''' <param name="briefingID">説明会ID</param>
        Public Function GetBriefingData(ByVal briefingID As Decimal) As DataTable
            ' The ID is bound as @p0 rather than concatenated into the SQL; an unknown ID gives an
            ' empty table that still has all columns.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" WHERE ""BriefingID"" = @p0", briefingID)
        End Function

        ''' <summary>
        ''' 列だけの空の表を取得する
        ''' </summary>
        Public Function GetEmptyBriefingData() As DataTable
            ' WHERE FALSE matches no row, so only the column layout (RowState included) comes
            ' back, ready for new rows to be added before ExcuteBriefingData.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" WHERE FALSE")
        End Function

        ''' <summary>
        ''' 最大の説明会IDを取得する(0件のときは0)
        ''' </summary>
        Public Function GetMaxBriefingID() As Decimal
            ' COALESCE turns the NULL that MAX gives on an empty table into 0, so CDec always
            ' receives a number; IDs 3, 5 and 9 give 9, and no rows give 0.
            Return CDec(m_db.Scalar("SELECT COALESCE(MAX(""BriefingID""), 0) FROM ""dtBriefing"""))
        End Function

        ''' <summary>
        ''' 指定したIDの直前の説明会を取得する(0件または1件)
        ''' </summary>
        ''' <param name="briefingID">説明会ID</param>
        Public Function GetPreviousBriefingData(ByVal briefingID As Decimal) As DataTable
            ' Previous means the largest ID below the given one, not ID minus 1, so gaps are
            ' skipped: with IDs 3, 5 and 9, passing 9 returns 5 and passing 3 returns no row.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" WHERE ""BriefingID"" < @p0 " & _
                             "ORDER BY ""BriefingID"" DESC LIMIT 1", briefingID)
        End Function

        ''' <summary>
        ''' 指定したIDの直後の説明会を取得する(0件または1件)
        ''' </summary>
        ''' <param name="briefingID">説明会ID</param>
        Public Function GetNextBriefingData(ByVal briefingID As Decimal) As DataTable
            ' Mirror of the previous query, taking the smallest ID above: with IDs 3, 5 and 9,
            ' passing 5 returns 9 and passing 9 returns no row.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" WHERE ""BriefingID"" > @p0 " & _
                             "ORDER BY ""BriefingID"" LIMIT 1", briefingID)
        End Function

        ''' <summary>
        ''' 同じ名称の説明会があるかどうか
        ''' </summary>
        ''' <param name="briefingName">説明会名称(完全一致)</param>
        Public Function Containts(ByVal briefingName As String) As Boolean
            ' The COUNT(*) of exact matches is compared with zero; a Nothing name is sent as an
            ' empty string rather than NULL.
            Return CDec(m_db.Scalar("SELECT COUNT(*) FROM ""dtBriefing"" WHERE ""BriefingName"" = @p0", _
                                    If(briefingName, String.Empty))) > 0D
        End Function

        ''' <summary>
        ''' 行状態列(RowState)に従って説明会を登録・更新・削除する
        ''' </summary>
        ''' <param name="table">説明会の表("Added":追加、"Modified":更新、"Deleted":削除、それ以外は何もしない)</param>
        ''' <returns>処理した件数</returns>
        Public Function ExcuteBriefingData(ByVal table As DataTable) As Integer
            ' count adds up the rows affected by every statement in the loop and is read once
            ' RunInTransaction has returned.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    For Each row As DataRow In table.Rows
                        ' Rows whose DataRowState is Deleted or Detached are skipped, because
                        ' their current values can't be read; for the remaining rows the action
                        ' comes from the row-state text, not from DataRowState.
                        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                        ' The text is compared with the enum names "Added", "Modified" and
                        ' "Deleted"; any other text, such as the "Unchanged" the getters put in,
                        ' runs no statement.
                        Select Case DataBaseB.GetRowStateText(row)
                            Case DataRowState.Added.ToString
                                ' ValuesOf supplies the ten values in column order, and BriefingID
                                ' is taken from the row as given; no ID is generated here.
                                count += m_db.Execute("INSERT INTO ""dtBriefing"" (""BriefingID"", ""BriefingName"", ""BriefingDate"", ""BriefingTime"", " & _
                                                      """BriefingSite"", ""ZipCode"", ""Prefecture"", ""City"", ""AddressNO"", ""AddressOther"") " & _
                                                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", ValuesOf(row))
                            Case DataRowState.Modified.ToString
                                ' The same ten-value array is reused, but @p0 appears only in
                                ' WHERE, so an update never changes BriefingID.
                                count += m_db.Execute("UPDATE ""dtBriefing"" SET ""BriefingName"" = @p1, ""BriefingDate"" = @p2, ""BriefingTime"" = @p3, " & _
                                                      """BriefingSite"" = @p4, ""ZipCode"" = @p5, ""Prefecture"" = @p6, ""City"" = @p7, " & _
                                                      """AddressNO"" = @p8, ""AddressOther"" = @p9 WHERE ""BriefingID"" = @p0", ValuesOf(row))
                            Case DataRowState.Deleted.ToString
                                ' A row marked "Deleted" goes through DeleteCore inside the same
                                ' RunInTransaction callback; only the dtBriefing delete count is
                                ' added, not the applicants reset.
                                count += DeleteCore(CDec(row("BriefingID")))
                        End Select
                    Next
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 指定した説明会を削除する(その説明会の応募者は未定(0)に戻す)
        ''' </summary>
        ''' <param name="briefingID">説明会ID</param>
        ''' <returns>削除した件数</returns>
        Public Function DeleteBriefingData(ByVal briefingID As Decimal) As Integer
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    ' The count set inside the callback is read after RunInTransaction returns; it
                    ' counts deleted dtBriefing rows only.
                    count = DeleteCore(briefingID)
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 説明会の候補(プルダウン用)を取得する
        ''' </summary>
        ''' <param name="baseDate">基準日(yyyyMMdd。空なら日付で絞らない)</param>
        ''' <param name="isAfterBaseDate">True:基準日以降の説明会、False:基準日以前の説明会</param>
        ''' <returns>説明会の表(開催日・時刻・ID順)</returns>
        Public Function GetBriefingCandidate(ByVal baseDate As String, ByVal isAfterBaseDate As Boolean) As DataTable
            ' Nothing and blank text both become an empty string, which turns the date filter off.
            Dim dateText As String = If(baseDate, String.Empty).Trim
            ' Both branches include the base date itself; because dates are fixed-width yyyyMMdd
            ' text, comparing them as strings gives the same order as comparing the dates.
            Dim condition As String = If(isAfterBaseDate, """BriefingDate"" >= @p0", """BriefingDate"" <= @p0")
            ' When the text is empty, @p0 = '' is true for every row and all briefings come back;
            ' otherwise only the chosen comparison applies. Sorting by date, time, then ID gives
            ' briefings in the same slot a fixed order.
            Return m_db.Fill("SELECT " & SELECT_COLUMNS & " FROM ""dtBriefing"" " & _
                             "WHERE (@p0 = '' OR " & condition & ") " & _
                             "ORDER BY ""BriefingDate"", ""BriefingTime"", ""BriefingID""", dateText)
        End Function

        ''' <summary>
        ''' 説明会を削除し、その説明会の応募者を未定(0)に戻す(トランザクション内で呼ぶ)
        ''' </summary>
        Private Function DeleteCore(ByVal briefingID As Decimal) As Integer
            ' Applicants pointing at this briefing are set to 0 before the delete so that none
            ' keeps an ID that no longer exists; the number of applicants changed is discarded.
            m_db.Execute("UPDATE ""dtApplicant"" SET ""BriefingID"" = 0 WHERE ""BriefingID"" = @p0", briefingID)
            ' There is no transaction of its own here; both callers wrap this in RunInTransaction.
            Return m_db.Execute("DELETE FROM ""dtBriefing"" WHERE ""BriefingID"" = @p0", briefingID)
        End Function

        ''' <summary>
        ''' 行から登録・更新の値(@p0～@p9)を作る
        ''' </summary>
        Private Shared Function ValuesOf(ByVal row As DataRow) As Object()
            ' BriefingID goes through CDec to match the Decimal used elsewhere; the other nine
            ' values pass as stored, DBNull included. The order must match @p0 to @p9 in both the
            ' INSERT and the UPDATE.
            Return New Object() {CDec(row("BriefingID")), row("BriefingName"), row("BriefingDate"), row("BriefingTime"), _
                                 row("BriefingSite"), row("ZipCode"), row("Prefecture"), row("City"), _
                                 row("AddressNO"), row("AddressOther")}
        End Function

    End Class

End Namespace
