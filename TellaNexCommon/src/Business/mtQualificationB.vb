Imports System.Data

Namespace Business

    ''' <summary>
    ''' 資格マスタ(mtQualification)の処理クラス
    ''' </summary>
    ''' <remarks>列 QualificationID、QualificationName(一意)。</remarks>
    Public Class mtQualificationB

        ''' <summary>データベース処理</summary>
        Private m_db As DataBaseB

        ''' <summary>
        ''' 設定ファイルの接続情報で初期化する
        ''' </summary>
        Public Sub New()
            m_db = New DataBaseB()
        End Sub

        ''' <summary>
        ''' 資格名から資格IDを取得する
        ''' </summary>
        ''' <param name="qualificationName">資格名(完全一致)</param>
        ''' <returns>資格ID(登録されていなければ -1)</returns>
        Public Function GetQualificationID(ByVal qualificationName As String) As Decimal
            ' The name must match exactly. Nothing becomes '' before the query.
            Dim value As Object = m_db.Scalar("SELECT ""QualificationID"" FROM ""mtQualification"" WHERE ""QualificationName"" = @p0", _
                                              If(qualificationName, String.Empty))
            ' No matching row gives -1 rather than an exception.
            If value Is Nothing OrElse IsDBNull(value) Then Return -1D
            Return CDec(value)
        End Function

        ''' <summary>
        ''' 資格を登録し、新しい資格ID(最大+1)を返す
        ''' </summary>
        ''' <param name="qualificationName">資格名</param>
        ''' <param name="qualificationID">登録した資格ID(既に同じ名前があるときはその資格ID)</param>
        ''' <returns>登録した件数</returns>
        Public Function Insert(ByVal qualificationName As String, ByRef qualificationID As Decimal) As Integer
            ' Nothing is treated as an empty name, which is then stored as ''.
            Dim name As String = If(qualificationName, String.Empty)
            Dim count As Integer = 0
            ' newID and count are set inside the lambda and read after RunInTransaction returns.
            Dim newID As Decimal = -1D
            m_db.RunInTransaction( _
                Sub()
                    ' 同時に登録されないよう表をロックする
                    m_db.Execute("LOCK TABLE ""mtQualification"" IN SHARE ROW EXCLUSIVE MODE")
                    ' SHARE ROW EXCLUSIVE conflicts with itself in PostgreSQL. A concurrent Insert
                    ' therefore waits at the lock until this transaction ends, and then its lookup
                    ' and MAX below see the row added here.
                    Dim existing As Object = m_db.Scalar("SELECT ""QualificationID"" FROM ""mtQualification"" WHERE ""QualificationName"" = @p0", name)
                    If existing IsNot Nothing AndAlso Not IsDBNull(existing) Then
                        newID = CDec(existing)
                        ' Return leaves only the lambda. count stays 0 and the existing ID is
                        ' passed out, so callers can tell an existing name (0) from a new one (1).
                        Return
                    End If
                    ' The next ID is the largest plus one, and gaps are not reused. IDs 1, 2, 5
                    ' give 6, and an empty table gives 1.
                    newID = CDec(m_db.Scalar("SELECT COALESCE(MAX(""QualificationID""), 0) + 1 FROM ""mtQualification"""))
                    count = m_db.Execute("INSERT INTO ""mtQualification"" (""QualificationID"", ""QualificationName"") VALUES (@p0, @p1)", newID, name)
                End Sub)
            ' The ByRef result is set after the callback, because a ByRef parameter cannot be
            ' assigned inside a lambda.
            qualificationID = newID
            Return count
        End Function

    End Class

End Namespace
