Imports System.Text

Namespace ClassLibrary

    ''' <summary>
    ''' 文字列処理をまとめたクラス
    ''' </summary>
    Public NotInheritable Class StringUtility

        ''' <summary>Shift-JIS（取得できない環境では Nothing）</summary>
        Private Shared ReadOnly s_shiftJis As Encoding = GetShiftJis()

        ''' <summary>
        ''' インスタンスは作らない
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 文字列の右側を指定の文字で埋めて、指定のバイト数（Shift-JIS）にする
        ''' </summary>
        ''' <param name="value">元の文字列（Nothing は空文字として扱う）</param>
        ''' <param name="totalWidth">埋めた後のバイト数（全角 1 文字は 2 バイト）</param>
        ''' <param name="paddingChar">埋める文字</param>
        ''' <returns>埋めた文字列。すでに totalWidth 以上のときは元の文字列のまま（切り詰めない）</returns>
        ''' <remarks>全角文字を含む名前でも後ろの列がそろうよう、文字数ではなくバイト数で数える。</remarks>
        Public Shared Function PadRight(ByVal value As String, ByVal totalWidth As Integer, ByVal paddingChar As Char) As String
            ' Pads text on the right to a Shift-JIS byte width so that columns line up when
            ' full-width characters are present. PadRight measures the value and the padding
            ' character with GetByteCount. GetByteCount uses the code page 932 encoding loaded
            ' once into s_shiftJis. Where that encoding cannot be obtained, it counts one byte for
            ' each character CheckUtility.IsNarrowChar accepts and two for any other.
            If value Is Nothing Then
                value = String.Empty
            End If
            Dim width As Integer = GetByteCount(value)
            Dim padWidth As Integer = GetByteCount(paddingChar.ToString())
            ' A padding character that measures zero bytes would never advance the width, so the
            ' value is returned unpadded.
            If padWidth <= 0 OrElse width >= totalWidth Then
                Return value
            End If

            Dim result As New StringBuilder(value, totalWidth)
            Do While width + padWidth <= totalWidth
                result.Append(paddingChar)
                width += padWidth
            Loop
            Return result.ToString()
        End Function

        ''' <summary>
        ''' 文字列の Shift-JIS でのバイト数
        ''' </summary>
        Friend Shared Function GetByteCount(ByVal value As String) As Integer
            If String.IsNullOrEmpty(value) Then
                Return 0
            End If
            If s_shiftJis IsNot Nothing Then
                Return s_shiftJis.GetByteCount(value)
            End If
            ' Shift-JIS が使えないときは、半角 1・全角 2 で数える
            Dim count As Integer = 0
            For Each c As Char In value
                count += If(CheckUtility.IsNarrowChar(c), 1, 2)
            Next
            Return count
        End Function

        ''' <summary>
        ''' Shift-JIS（コードページ 932）を取得する
        ''' </summary>
        Private Shared Function GetShiftJis() As Encoding
            Try
                ' The lookup can fail where the runtime lacks code page 932. The field then stays
                ' Nothing, and GetByteCount uses its own count.
                Return Encoding.GetEncoding(932)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Class

End Namespace
