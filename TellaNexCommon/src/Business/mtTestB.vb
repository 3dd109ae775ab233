Imports System.Data
Imports System.Collections.Generic

Namespace Business

    ''' <summary>
    ''' 検査マスタ(mtTest: 試験の種類)の処理クラス
    ''' </summary>
    ''' <remarks>
    ''' 列は TestID(キー), TestName(名称), TestShortName(略称), TestClassID(検査クラス), MarkStandard(評価の基準)。
    ''' </remarks>
    Public Class mtTestB

        ''' <summary>取得できる列</summary>
        Private Shared ReadOnly SelectableColumns As String() = {"TestID", "TestName", "TestShortName", "TestClassID", "MarkStandard"}

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 初期データを作成する(1:適性検査 2:筆記試験 は5段階評価、3:面接 は合否判定。既にあるIDはそのまま)
        ''' </summary>
        ''' <returns>作成した件数</returns>
        Public Function Initialize() As Integer
            ' A single multi-row INSERT adds all three rows, and ON CONFLICT DO NOTHING skips any
            ' row whose key already exists, so a repeat call adds no rows instead of failing. The
            ' arguments bind by position to @p0 through @p14, five per row in column order: IDs
            ' are Decimal and MarkStandard is the text "1" or "2".
            Return m_db.Execute( _
                "INSERT INTO ""mtTest"" (""TestID"", ""TestName"", ""TestShortName"", ""TestClassID"", ""MarkStandard"") VALUES " & _
                "(@p0, @p1, @p2, @p3, @p4), (@p5, @p6, @p7, @p8, @p9), (@p10, @p11, @p12, @p13, @p14) ON CONFLICT DO NOTHING", _
                1D, "適性検査", "適性", 1D, "1", _
                2D, "筆記試験", "筆記", 2D, "1", _
                3D, "面接", "面接", 3D, "2")
        End Function

        ''' <summary>
        ''' 試験名称から試験IDを取得する
        ''' </summary>
        ''' <param name="testName">試験名称(完全一致)</param>
        ''' <returns>試験ID(無ければ -1)</returns>
        Public Function GetTestID(ByVal testName As String) As Decimal
            ' MIN always yields a single value, so when several rows share the name the smallest
            ' ID wins. A Nothing name is bound as an empty string.
            Dim result As Object = m_db.Scalar("SELECT MIN(""TestID"") FROM ""mtTest"" WHERE ""TestName"" = @p0", If(testName, String.Empty))
            ' When no row matches, MIN returns SQL NULL, which arrives as DBNull. That case and a
            ' Nothing result both become -1.
            If result Is Nothing OrElse IsDBNull(result) Then Return -1D
            Return CDec(result)
        End Function

        ''' <summary>
        ''' 全試験の指定した列を試験ID順に取得する
        ''' </summary>
        ''' <param name="columnNames">列名(TestID, TestName, TestShortName, TestClassID, MarkStandard。省略時はすべて)</param>
        ''' <returns>表 "mtTest"</returns>
        Public Function [Select](ByVal ParamArray columnNames() As String) As DataTable
            Dim names As New List(Of String)
            ' Calling with no arguments, or with Nothing, selects every column in
            ' SelectableColumns order.
            If columnNames Is Nothing OrElse columnNames.Length = 0 Then
                columnNames = SelectableColumns
            End If
            ' Each requested name is matched case-insensitively against the whitelist and replaced
            ' by its canonical spelling, so only known column names, quoted, reach the SQL text;
            ' for example "testname" becomes "TestName".
            For Each name As String In columnNames
                Dim found As String = Nothing
                For Each candidate As String In SelectableColumns
                    If String.Equals(candidate, name, StringComparison.OrdinalIgnoreCase) Then found = candidate
                Next
                ' An unknown name throws before any query runs.
                If found Is Nothing Then
                    Throw New ArgumentException(String.Format("試験マスタに列 {0} はありません", name), "columnNames")
                End If
                names.Add(String.Format("""{0}""", found))
            Next
            ' Rows are always sorted by TestID, even when TestID is not among the selected
            ' columns.
            Dim dt As DataTable = m_db.Fill(String.Format("SELECT {0} FROM ""mtTest"" ORDER BY ""TestID""", String.Join(", ", names.ToArray)))
            dt.TableName = "mtTest"
            Return dt
        End Function

    End Class

End Namespace
