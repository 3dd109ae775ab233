Imports System.Data
Imports System.Text

Namespace Business

    ''' <summary>
    ''' 郵便番号住所マスタ(mtAddress)の処理クラス
    ''' </summary>
    ''' <remarks>列 ZipCode(7桁の数字)、Address1(都道府県)、Address2(市区町村)、Address3(町域)。</remarks>
    Public Class mtAddressB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 郵便番号住所を全件入れ替える
        ''' </summary>
        ''' <param name="rows">ZipCode, Address1, Address2, Address3 の列を持つ表(ZipCode はハイフンがあれば除く)</param>
        ''' <returns>登録した件数</returns>
        ''' <remarks>既存の行をすべて削除してから1つのトランザクションで登録する。</remarks>
        Public Function ImportAddress(ByVal rows As DataTable) As Integer
            ' A new table with exactly these four string columns is built, so the copy gets a
            ' fixed shape no matter what extra columns or value types the caller's table has.
            Dim data As New DataTable("mtAddress")
            data.Columns.Add("ZipCode", GetType(String))
            data.Columns.Add("Address1", GetType(String))
            data.Columns.Add("Address2", GetType(String))
            data.Columns.Add("Address3", GetType(String))
            For Each row As DataRow In rows.Rows
                ' Rows the caller deleted are still in Rows, but reading their values throws, so
                ' they are skipped.
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Only the digits of the zip code are kept, so "123-4567" is stored as "1234567".
                ' The three address parts are trimmed. A DBNull in any column becomes an empty
                ' string through TextOf. The digit count is not checked here.
                data.Rows.Add(DigitsOf(TextOf(row("ZipCode"))), TextOf(row("Address1")).Trim, _
                              TextOf(row("Address2")).Trim, TextOf(row("Address3")).Trim)
            Next

            ' The lambda below sets count. It stays 0 if the callback never reaches CopyRows.
            Dim count As Integer = 0
            m_db.RunInTransaction( _
                Sub()
                    ' The delete and the copy are passed to RunInTransaction in one callback, so
                    ' the old rows are removed only together with loading the new ones. An input
                    ' with no usable rows leaves the table empty.
                    m_db.Execute("DELETE FROM ""mtAddress""")
                    count = m_db.CopyRows("mtAddress", data)
                End Sub)
            Return count
        End Function

        ''' <summary>
        ''' 郵便番号と住所で検索する
        ''' </summary>
        ''' <param name="zipCode">郵便番号("123-4567" などハイフン・空白があってもよい。数字の前方一致。空なら条件なし)</param>
        ''' <param name="address">住所(都道府県+市区町村+町域の部分一致。空なら条件なし)</param>
        ''' <returns>ZipCode, Address1, Address2, Address3 の表(郵便番号順。両方空なら全件)</returns>
        Public Function Search(ByVal zipCode As String, ByVal address As String) As DataTable
            ' The zip code goes through the same digit filter as the import, so "123-4567", "123
            ' 4567" and "1234567" all search for "1234567". Nothing becomes an empty string, which
            ' turns the condition off.
            Dim zipDigits As String = DigitsOf(If(zipCode, String.Empty))
            Dim addressText As String = If(address, String.Empty).Trim
            ' An empty parameter disables its condition through the "= ''" test. The zip is a
            ' prefix match: "123" finds "1234567". The address parts are joined with no separator,
            ' so one search text can span the prefecture and the city. strpos gives 0 when the
            ' text is absent, and it treats % and _ literally.
            Return m_db.Fill("SELECT ""ZipCode"", ""Address1"", ""Address2"", ""Address3"" FROM ""mtAddress"" " & _
                             "WHERE (@p0 = '' OR ""ZipCode"" LIKE @p0 || '%') " & _
                             "AND (@p1 = '' OR strpos(""Address1"" || ""Address2"" || ""Address3"", @p1) > 0) " & _
                             "ORDER BY ""ZipCode"", ""Address1"", ""Address2"", ""Address3""", _
                             zipDigits, addressText)
        End Function

        ''' <summary>
        ''' 数字だけを取り出す
        ''' </summary>
        Private Shared Function DigitsOf(ByVal value As String) As String
            ' Only ASCII 0 to 9 are kept, so full-width digits and every other character are
            ' dropped. Callers always pass a non-null string.
            Dim sb As New StringBuilder()
            For Each c As Char In value
                If c >= "0"c AndAlso c <= "9"c Then sb.Append(c)
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' 値を文字列にする(DBNull は空文字)
        ''' </summary>
        Private Shared Function TextOf(ByVal value As Object) As String
            ' Both Nothing and DBNull map to an empty string, so callers can trim and compare
            ' without null checks.
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            Return value.ToString
        End Function

    End Class

End Namespace
