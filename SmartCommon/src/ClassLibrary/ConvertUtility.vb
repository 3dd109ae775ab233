Imports System.Globalization
Imports System.Text

Namespace ClassLibrary

    ''' <summary>
    ''' 変換処理をまとめたクラス（日付の書式変換・和暦変換・年齢計算）
    ''' </summary>
    ''' <remarks>
    ''' 日付書式は .NET のカスタム書式と同じ記号を使う。書式に "g"（元号）を含むときは和暦として扱い、
    ''' "y" は元号の年になる。元号は次の開始日で切り替える。
    ''' 明治 1868/09/08、大正 1912/07/30、昭和 1926/12/25、平成 1989/01/08、令和 2019/05/01
    ''' </remarks>
    Public NotInheritable Class ConvertUtility

        ''' <summary>
        ''' 元号
        ''' </summary>
        Private NotInheritable Class Era
            ''' <summary>元号名</summary>
            Public ReadOnly Name As String
            ''' <summary>略号（英字）</summary>
            Public ReadOnly Abbreviation As String
            ''' <summary>開始日</summary>
            Public ReadOnly Start As DateTime

            ''' <summary>
            ''' Converts date strings between formats, including Japanese era formats, and computes
            ''' ages. ConvertDate and the string overload of ConvertAge read input through
            ''' ParseDate, which sends formats without g to DateTime.ParseExact and era formats to
            ''' ParseEraDate. Output goes through FormatDate, which uses DateTime.ToString for plain
            ''' formats and Tokenize for era formats. Both era paths depend on s_eras being ordered
            ''' oldest first: FindEra scans it backward, and ParseEraDate checks the next entry to
            ''' bound a parsed year. The table is never modified.
            ''' </summary>
            Public Sub New(ByVal name As String, ByVal abbreviation As String, ByVal start As DateTime)
                Me.Name = name
                Me.Abbreviation = abbreviation
                Me.Start = start
            End Sub
        End Class

        ''' <summary>元号（古い順）</summary>
        Private Shared ReadOnly s_eras As Era() = { _
            New Era("明治", "M", New DateTime(1868, 9, 8)), _
            New Era("大正", "T", New DateTime(1912, 7, 30)), _
            New Era("昭和", "S", New DateTime(1926, 12, 25)), _
            New Era("平成", "H", New DateTime(1989, 1, 8)), _
            New Era("令和", "R", New DateTime(2019, 5, 1))}

        ''' <summary>
        ''' インスタンスは作らない
        ''' </summary>
        Private Sub New()
        End Sub

#Region "日付変換"

        ''' <summary>
        ''' 日付文字列の書式を変換する
        ''' </summary>
        ''' <param name="value">変換する日付文字列（前後の空白は無視する）</param>
        ''' <param name="fromFormat">value の書式（例："yyyyMMdd"、"yyyy/MM/dd"、"ggyy年MM月dd日"）</param>
        ''' <param name="toFormat">変換後の書式（例："yyyy/MM/dd"、"gg,yy,MM,dd"、"gg yy 年 MM 月 dd 日"）</param>
        ''' <returns>
        ''' 変換した文字列。value が空（空白だけ）のときは空文字。
        ''' 和暦に変換する日付が明治より前のときは value をそのまま返す。
        ''' </returns>
        ''' <exception cref="FormatException">value が fromFormat の日付として読めないとき</exception>
        ''' <exception cref="ArgumentOutOfRangeException">元号の範囲外の和暦、存在しない日付のとき</exception>
        Public Shared Function ConvertDate(ByVal value As String, ByVal fromFormat As String, ByVal toFormat As String) As String
            ' Blank input returns an empty string before any parsing, so a blank value never
            ' throws, even with an invalid format.
            If value Is Nothing OrElse value.Trim().Length = 0 Then
                Return String.Empty
            End If

            ' Parsing happens first, so a bad value throws even when the output format would not
            ' need the parsed date.
            Dim target As DateTime = ParseDate(value, fromFormat)

            ' Only an era output format needs an era. A date before the first era's start makes
            ' FindEra return Nothing, so the original text is returned unchanged.
            If IsEraFormat(toFormat) AndAlso FindEra(target) Is Nothing Then
                ' 和暦で表せない日付（明治より前）
                Return value
            End If

            Return FormatDate(target, toFormat)
        End Function

        ''' <summary>
        ''' 年齢を求める（日付文字列から）
        ''' </summary>
        ''' <param name="birthday">生年月日の文字列</param>
        ''' <param name="format">birthday の書式（和暦書式も可）</param>
        ''' <param name="baseDate">基準日</param>
        ''' <returns>基準日時点の満年齢</returns>
        ''' <exception cref="FormatException">birthday が日付として読めないとき</exception>
        Public Shared Function ConvertAge(ByVal birthday As String, ByVal format As String, ByVal baseDate As DateTime) As Integer
            ' Unlike ConvertDate, this overload treats a blank birthday as an error, since no age
            ' can be given for it.
            If birthday Is Nothing OrElse birthday.Trim().Length = 0 Then
                Throw New FormatException("生年月日が入力されていません。")
            End If
            Return ConvertAge(ParseDate(birthday, format), baseDate)
        End Function

        ''' <summary>
        ''' 年齢を求める
        ''' </summary>
        ''' <param name="birthday">生年月日</param>
        ''' <param name="baseDate">基準日</param>
        ''' <returns>基準日時点の満年齢（誕生日当日に 1 つ増える）。基準日が生年月日より前なら 0</returns>
        Public Shared Function ConvertAge(ByVal birthday As DateTime, ByVal baseDate As DateTime) As Integer
            ' Times of day are dropped, so only calendar dates count.
            Dim born As DateTime = birthday.Date
            Dim base As DateTime = baseDate.Date
            ' The age starts as the difference in years and loses one if the birthday has not yet
            ' come in the base year. For example, born 2000/05/10 with base 2024/05/09 gives 24 -
            ' 1 = 23, and base 2024/05/10 gives 24.
            Dim age As Integer = base.Year - born.Year
            ' Month and day are compared separately, so for a 29 February birthday in a non-leap
            ' base year the age rises on 1 March: born 2000/02/29 gives 22 on 2023/02/28 and 23 on
            ' 2023/03/01.
            If base.Month < born.Month OrElse (base.Month = born.Month AndAlso base.Day < born.Day) Then
                age -= 1
            End If
            ' Clamping keeps a base date before the birthday from giving a negative age.
            Return Math.Max(0, age)
        End Function

#End Region

#Region "内部処理"

        ''' <summary>
        ''' 書式が元号（g）を含むか
        ''' </summary>
        Private Shared Function IsEraFormat(ByVal format As String) As Boolean
            ' Any lowercase g anywhere in the format, even inside literal text, makes it an era
            ' format.
            Return format IsNot Nothing AndAlso format.IndexOf("g"c) >= 0
        End Function

        ''' <summary>
        ''' 日付の属する元号（明治より前なら Nothing）
        ''' </summary>
        Private Shared Function FindEra(ByVal target As DateTime) As Era
            ' Searching from the newest era, the first era whose start is not after the date is
            ' its era. For example, 1989/01/07 is before Heisei's 1989/01/08 start, so it falls to
            ' Showa.
            For i As Integer = s_eras.Length - 1 To 0 Step -1
                If target.Date >= s_eras(i).Start Then
                    Return s_eras(i)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' 書式を、同じ記号の連続（yyyy、MM、gg など）と 1 文字ずつのリテラルに分ける
        ''' </summary>
        Private Shared Function Tokenize(ByVal format As String) As List(Of String)
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            ' Letters in gyMdHhms are grouped with their repeats, so "ggyy年MM月" becomes gg, yy, 年,
            ' MM, 月. Every other character, spaces and other letters included, becomes its own
            ' one-character token.
            Do While i < format.Length
                Dim c As Char = format(i)
                Dim j As Integer = i + 1
                If "gyMdHhms".IndexOf(c) >= 0 Then
                    Do While j < format.Length AndAlso format(j) = c
                        j += 1
                    Loop
                End If
                tokens.Add(format.Substring(i, j - i))
                i = j
            Loop
            Return tokens
        End Function

        ''' <summary>
        ''' 日付を書式に従って文字列にする
        ''' </summary>
        Private Shared Function FormatDate(ByVal target As DateTime, ByVal format As String) As String
            If IsEraFormat(format) = False Then
                ' Without g, the whole format goes to .NET with the invariant culture, so y here
                ' is the Gregorian year.
                Return target.ToString(format, CultureInfo.InvariantCulture)
            End If

            ' era is never Nothing here, because ConvertDate, the only caller, returns early for
            ' dates before the first era.
            Dim era As Era = FindEra(target)
            ' The era's start year counts as year 1. For example, 2019/05/01 in Reiwa gives 2019 -
            ' 2019 + 1 = 1, and 1993/03/07 in Heisei gives 1993 - 1989 + 1 = 5.
            Dim eraYear As Integer = target.Year - era.Start.Year + 1
            Dim result As New StringBuilder
            For Each token As String In Tokenize(format)
                Select Case token(0)
                    Case "g"c
                        result.Append(era.Name)
                    Case "y"c
                        ' A y token is zero-padded to at most two digits, so both yy and yyyy
                        ' write year 5 as 05. The first year is written as a number, not as 元.
                        result.Append(eraYear.ToString(New String("0"c, Math.Min(token.Length, 2))))
                    Case "M"c, "d"c, "H"c, "h"c, "m"c, "s"c
                        ' 1 文字の書式は標準書式と区別するため "%" を付ける
                        result.Append(target.ToString(If(token.Length = 1, "%" & token, token), CultureInfo.InvariantCulture))
                    Case Else
                        ' Literal tokens and letters outside the token set are copied as they
                        ' stand, so .NET format letters such as tt are not interpreted on this
                        ' path.
                        result.Append(token)
                End Select
            Next
            Return result.ToString()
        End Function

        ''' <summary>
        ''' 日付文字列を書式に従って読む
        ''' </summary>
        ''' <exception cref="FormatException">読めないとき</exception>
        Private Shared Function ParseDate(ByVal value As String, ByVal format As String) As DateTime
            If IsEraFormat(format) = False Then
                ' Surrounding spaces are trimmed, and AllowWhiteSpaces lets ParseExact accept
                ' spaces inside the value as well.
                Return DateTime.ParseExact(value.Trim(), format, CultureInfo.InvariantCulture, _
                                           DateTimeStyles.AllowWhiteSpaces)
            End If
            Return ParseEraDate(value, format)
        End Function

        ''' <summary>
        ''' 和暦の日付文字列を読む（例："平成05年03月07日"、"平成5年3月7日"、"H05年03月07日"、"平成元年…"）
        ''' </summary>
        ''' <remarks>数字の桁は 1～2 桁、記号の前後の空白は無視する。</remarks>
        Private Shared Function ParseEraDate(ByVal value As String, ByVal format As String) As DateTime
            ' Month and day default to 1 for formats without M or d. eraYear starts at -1 so that
            ' a missing y token is caught after the loop.
            Dim era As Era = Nothing
            Dim eraYear As Integer = -1
            Dim month As Integer = 1
            Dim day As Integer = 1
            Dim pos As Integer = 0

            For Each token As String In Tokenize(format)
                If token.Trim().Length = 0 Then
                    ' 書式の空白：値の空白をいくつでも読み飛ばす
                    pos = SkipSpaces(value, pos)
                    Continue For
                End If

                ' Spaces before every non-space token are skipped too, so "平成 5 年" reads with the
                ' format "ggyy年".
                pos = SkipSpaces(value, pos)
                Select Case token(0)
                    Case "g"c
                        era = ReadEra(value, pos)
                    Case "y"c
                        ' 元 is read as year 1.
                        If pos < value.Length AndAlso value(pos) = "元"c Then
                            eraYear = 1
                            pos += 1
                        Else
                            ' ReadNumber reads at most two digits whatever the token length, so a
                            ' yyyy format still reads a one- or two-digit year.
                            eraYear = ReadNumber(value, pos, 2)
                        End If
                    Case "M"c
                        month = ReadNumber(value, pos, 2)
                    Case "d"c
                        day = ReadNumber(value, pos, 2)
                    Case Else
                        ' A literal token must match the value exactly, ordinally, at this
                        ' position. A position past the end of the value counts as a mismatch.
                        If pos >= value.Length OrElse String.CompareOrdinal(value, pos, token, 0, token.Length) <> 0 Then
                            Throw New FormatException(String.Format("日付の形式が正しくありません。（{0}）", value))
                        End If
                        pos += token.Length
                End Select
            Next

            ' After the last token only spaces may remain, and both an era and a year must have
            ' been read. A year of 0, read from "00", is rejected here.
            If SkipSpaces(value, pos) <> value.Length OrElse era Is Nothing OrElse eraYear < 1 Then
                Throw New FormatException(String.Format("日付の形式が正しくありません。（{0}）", value))
            End If

            ' 存在しない日付は ArgumentOutOfRangeException
            Dim result As New DateTime(era.Start.Year + eraYear - 1, month, day)

            ' The date must fall between its era's start and the next era's start; the newest era
            ' has no upper bound. For example, 平成1年1月7日 gives 1989/01/07, before Heisei began, and
            ' is rejected. 昭和64年2月1日 gives 1989/02/01, which lies in Heisei, and is rejected too.
            Dim index As Integer = Array.IndexOf(s_eras, era)
            If result < era.Start OrElse (index < s_eras.Length - 1 AndAlso result >= s_eras(index + 1).Start) Then
                Throw New ArgumentOutOfRangeException("value", value, "元号の範囲外の日付です。")
            End If
            Return result
        End Function

        ''' <summary>
        ''' 空白を読み飛ばす
        ''' </summary>
        Private Shared Function SkipSpaces(ByVal value As String, ByVal pos As Integer) As Integer
            Do While pos < value.Length AndAlso Char.IsWhiteSpace(value(pos))
                pos += 1
            Loop
            Return pos
        End Function

        ''' <summary>
        ''' 元号名（"平成"）、1 文字の略称（"平"）、英字の略号（"H"）を読む
        ''' </summary>
        Private Shared Function ReadEra(ByVal value As String, ByRef pos As Integer) As Era
            For Each candidate As Era In s_eras
                ' Full names are tried first, so 平成 consumes two characters before the
                ' one-character forms are considered.
                If String.CompareOrdinal(value, pos, candidate.Name, 0, candidate.Name.Length) = 0 Then
                    pos += candidate.Name.Length
                    Return candidate
                End If
            Next
            If pos < value.Length Then
                Dim c As String = value(pos).ToString()
                For Each candidate As Era In s_eras
                    ' A single character matches either the first character of an era name or its
                    ' Latin abbreviation in either case, so 平, H and h all read as 平成.
                    If c = candidate.Name.Substring(0, 1) OrElse String.Equals(c, candidate.Abbreviation, StringComparison.OrdinalIgnoreCase) Then
                        pos += 1
                        Return candidate
                    End If
                Next
            End If
            Throw New FormatException(String.Format("元号が正しくありません。（{0}）", value))
        End Function

        ''' <summary>
        ''' 1～maxDigits 桁の数字を読む（全角数字も可）
        ''' </summary>
        Private Shared Function ReadNumber(ByVal value As String, ByRef pos As Integer, ByVal maxDigits As Integer) As Integer
            Dim number As Integer = 0
            Dim digits As Integer = 0
            ' Reading stops at the first non-digit or after maxDigits digits. So "123" with
            ' maxDigits 2 reads 12 and leaves pos on the 3, which then fails the next literal
            ' match.
            Do While pos < value.Length AndAlso digits < maxDigits
                Dim c As Char = value(pos)
                Dim digit As Integer
                If c >= "0"c AndAlso c <= "9"c Then
                    digit = AscW(c) - AscW("0"c)
                ElseIf c >= "０"c AndAlso c <= "９"c Then
                    digit = AscW(c) - AscW("０"c)
                Else
                    Exit Do
                End If
                number = number * 10 + digit
                digits += 1
                pos += 1
            Loop
            ' No digit at pos is a format error, not a zero.
            If digits = 0 Then
                Throw New FormatException(String.Format("日付の形式が正しくありません。（{0}）", value))
            End If
            Return number
        End Function

#End Region

    End Class

End Namespace
