Imports System.IO

Namespace ClassLibrary

    ''' <summary>
    ''' 判定処理をまとめたクラス
    ''' </summary>
    Public NotInheritable Class CheckUtility

        ''' <summary>
        ''' インスタンスは作らない
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' このプログラムがすでに別のプロセスで起動しているかどうか
        ''' </summary>
        ''' <returns>自分以外に同じプログラムのプロセスがあれば True</returns>
        ''' <remarks>
        ''' Windows ではプロセス名と実行ファイルのパスで比べる。
        ''' Mono（Linux）ではプロセス名がすべて "mono" になるので、/proc/[pid]/cmdline の引数に
        ''' このプログラムの実行ファイル名（エントリアセンブリのファイル名）があるプロセスを探す。
        ''' </remarks>
        Public Shared Function IsMultipleBoot() As Boolean
            ' Detects whether another copy of the entry program is running, and tests whether text
            ' is half-width. IsMultipleBoot picks its method by whether /proc exists. Without
            ' /proc, it compares processes that share the current process name by main-module path
            ' through IsSameExecutable. With /proc, it reads each numeric entry's cmdline through
            ' CommandLineRuns, which uses GetFileNameSafe to compare the arguments with the entry
            ' assembly's file name. IsNarrow walks a string through IsNarrowChar, which
            ' StringUtility also uses to count widths when Shift-JIS is unavailable.
            Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
            ' Without an entry assembly or a file location there is no name to match, so the check
            ' reports no other copy rather than failing.
            If entry Is Nothing OrElse String.IsNullOrEmpty(entry.Location) Then
                Return False
            End If

            ' Only the file name is kept, so a full path and a relative path to the same assembly
            ' in a command line both reduce to the same name.
            Dim exeName As String = Path.GetFileName(entry.Location)
            Dim currentId As Integer

            Using current As Process = Process.GetCurrentProcess()
                ' The id is copied out because the current Process object is disposed before the
                ' /proc scan, which still needs the id to skip its own entry.
                currentId = current.Id

                ' The presence of /proc is the platform test. Without it, the name-based branch
                ' runs and returns from inside, so the /proc scan below runs only where /proc
                ' exists.
                If Directory.Exists("/proc") = False Then
                    ' Windows：同じ名前・同じ実行ファイルのプロセス
                    For Each other As Process In Process.GetProcessesByName(current.ProcessName)
                        ' Each Process returned by GetProcessesByName is disposed after its check,
                        ' including the entry for this process.
                        Using other
                            If other.Id <> currentId AndAlso IsSameExecutable(other, current) Then
                                Return True
                            End If
                        End Using
                    Next
                    Return False
                End If
            End Using

            ' Linux（Mono）：コマンドラインの引数で探す
            For Each procDir As String In Directory.GetDirectories("/proc")
                Dim pid As Integer
                ' Only directories named by a number are processes. Entries such as self fail
                ' TryParse and are skipped, as is this process's own pid.
                If Integer.TryParse(Path.GetFileName(procDir), pid) = False OrElse pid = currentId Then
                    Continue For
                End If
                If CommandLineRuns(Path.Combine(procDir, "cmdline"), exeName) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' 2 つのプロセスの実行ファイルが同じか（取得できないときは同じとみなす）
        ''' </summary>
        Private Shared Function IsSameExecutable(ByVal other As Process, ByVal current As Process) As Boolean
            Try
                ' The paths are compared case-insensitively, so paths that differ only in letter
                ' case count as the same file.
                Return String.Equals(other.MainModule.FileName, current.MainModule.FileName, StringComparison.OrdinalIgnoreCase)
            Catch ex As Exception
                ' Any exception while reading either main module counts as a match, so the check
                ' leans toward reporting a duplicate.
                Return True
            End Try
        End Function

        ''' <summary>
        ''' /proc/[pid]/cmdline のプロセスが、exeName を実行しているか
        ''' </summary>
        ''' <param name="cmdlinePath">cmdline ファイルのパス</param>
        ''' <param name="exeName">実行ファイル名</param>
        ''' <returns>先頭の引数が mono（または実行ファイルそのもの）で、引数に exeName があれば True</returns>
        Private Shared Function CommandLineRuns(ByVal cmdlinePath As String, ByVal exeName As String) As Boolean
            Dim args As String()
            Try
                ' cmdline holds the arguments separated by NUL characters. An empty file, as for
                ' kernel threads, leaves nothing to match.
                Dim bytes As Byte() = File.ReadAllBytes(cmdlinePath)
                If bytes.Length = 0 Then
                    Return False
                End If
                ' RemoveEmptyEntries drops the empty piece after the trailing NUL and any empty
                ' arguments, so args(0) is the first real argument.
                args = Text.Encoding.UTF8.GetString(bytes).Split(New Char() {ChrW(0)}, StringSplitOptions.RemoveEmptyEntries)
            Catch ex As Exception
                ' 終了したプロセスや読めないプロセスは対象外
                Return False
            End Try
            If args.Length = 0 Then
                Return False
            End If

            ' The first argument is reduced to its file name. If it is the program itself, run
            ' directly, that alone is a match.
            Dim first As String = Path.GetFileName(args(0))
            If String.Equals(first, exeName, StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            ' Otherwise the remaining arguments are searched only when the first one starts with
            ' mono. For example, "/usr/bin/mono-sgen", "--debug", "Foo.exe" becomes mono-sgen,
            ' passes this test, and then matches Foo.exe at index 2.
            If first.StartsWith("mono", StringComparison.OrdinalIgnoreCase) = False Then
                Return False
            End If
            For i As Integer = 1 To args.Length - 1
                ' GetFileNameSafe keeps an argument with invalid path characters from throwing out
                ' of the whole scan.
                If String.Equals(GetFileNameSafe(args(i)), exeName, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' パスとして扱えない文字を含む引数でも例外にしないファイル名の取得
        ''' </summary>
        Private Shared Function GetFileNameSafe(ByVal value As String) As String
            Try
                Return Path.GetFileName(value)
            Catch ex As ArgumentException
                ' An argument that Path.GetFileName rejects yields an empty name, which then fails
                ' the comparison against any non-empty exeName.
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' 文字列がすべて半角文字かどうか
        ''' </summary>
        ''' <param name="value">調べる文字列</param>
        ''' <returns>すべて半角（ASCII、半角カナ、Shift-JIS で 1 バイトの文字）なら True。空文字は True</returns>
        Public Shared Function IsNarrow(ByVal value As String) As Boolean
            ' Nothing is treated like an empty string: it has no characters, so every character
            ' counts as narrow.
            If value Is Nothing Then
                Return True
            End If
            For Each c As Char In value
                If IsNarrowChar(c) = False Then
                    Return False
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' 半角（Shift-JIS で 1 バイト）の文字かどうか
        ''' </summary>
        Friend Shared Function IsNarrowChar(ByVal c As Char) As Boolean
            Dim code As Integer = AscW(c)
            ' Everything up to 0x7F, control characters included, is one byte in Shift-JIS.
            If code <= &H7F Then
                Return True
            End If
            ' 半角カナ・半角句読点（｡～ﾟ）
            If code >= &HFF61 AndAlso code <= &HFF9F Then
                Return True
            End If
            ' Shift-JIS の 0x5C と 0x7E に当たる円記号とオーバーライン
            Return code = &HA5 OrElse code = &H203E
        End Function

    End Class

End Namespace
