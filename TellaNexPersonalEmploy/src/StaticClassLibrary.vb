' Starts the application. It reads install paths from the machine registry, checks that a database
' connection works, and asks the user for connection details when it does not. It then creates
' tables on first run, seeds master data when no operator exists, and shows the login form. Each
' step stores or reads values in shared static fields, so the registry must be read before the
' settings file or table-creation steps run. Any exception on this path is shown in a message box
' and ends the application. A separate reflection helper builds an object from a type-name string.
Imports Microsoft.Win32
Imports System.IO
Imports System.Data
Imports System.Text
Imports System.Windows.Forms

Imports TellaNex.Common.Forms
Imports TellaNex.Define
Imports TellaNex.Business
Imports Smart.Common.ClassLibrary
Imports Smart.Common.ConfigurationSettings

' ******************************************************************************/
' * System Name    : Smart ERPシリーズ
' * Program Name   : StaticClassLibrary
' * Program Outline: 静的クラスライブラリ
' *
' *
' * Version        : 1.00
' * Date           : 2008.06.04
' * Conponent      : StaticClassLibrary.vb
' * **************************************************************************

Public Class StaticClassLibrary

    ''' <summary>
    ''' プロセスエントリポイント
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> _
    Public Shared Sub Main()

        ' A failure in registry reading, database checks, table creation or seeding lands in the
        ' single Catch below. Startup then stops with a message instead of opening the login form.
        Try

            ' Windows XP のコントロール等を表示
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
            ' Debug mode is forced off before the registry is read, so the release registry root
            ' is used and registry errors get the generic installation message.
            TellaNex.Define.VariableDefine.g_isDebug = False
            ' レジストリ読み込み
            ReadRegistry("Personal", "Employ")
            ' Order matters: the settings file path comes from the registry, and seeding needs the
            ' tables that CreateTable makes.
            '二重起動チェック
            If CheckUtility.IsMultipleBoot Then
                ' When another instance is already running, the application ends here without
                ' touching the database.
                Application.Exit()
            ElseIf CheckSqlServerSetup() = True Then
                ' テーブル作成チェック
                CreateTable("Personal", "Employ")
                'システム起動
                StartupSystem()
                ' Run blocks until the login form's message loop ends.
                System.Windows.Forms.Application.Run(New Login())
            Else
                ' Reached when the connection dialog is not confirmed with OK; no tables are
                ' created or seeded.
                System.Windows.Forms.Application.Exit()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "採用管理システム")
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' レジストリ読み込み処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub ReadRegistry(ByVal solutionName As String, ByVal systemName As String)
        ' Opens two HKLM keys read-only. The base key gives the root data folder. The base key
        ' plus \solutionName\systemName gives the system data and exe folders, so Personal and
        ' Employ yield SOFTWARE\TellaNex\Personal\Employ.
        Dim key As RegistryKey = Nothing
        Dim registryPath As New StringBuilder

        Try
            ' TellaNex 基底
            If TellaNex.Define.VariableDefine.g_isDebug = False Then
                registryPath.Append(String.Format("SOFTWARE\{0}", _
                                              "TellaNex"))
            Else
                registryPath.Append("SOFTWARE\TellaNexDebug")
            End If
            key = Registry.LocalMachine.OpenSubKey(registryPath.ToString, False)
            If key Is Nothing Then
                ' A missing key is raised as ArgumentException so the Catch below can turn it into
                ' the installation message.
                Throw New ArgumentException(String.Format("レジストリキーが存在しません{0}{1}", vbCrLf, registryPath.ToString))
            End If
            TellaNex.Define.VariableDefine.g_rootDirDataDirPath = CType(key.GetValue("AppFolder"), String)

            ' システム
            registryPath.Append(String.Format("\{0}\{1}", solutionName, systemName))
            ' The first key is closed before the variable is reused, because the Finally only
            ' closes whichever key is held last.
            key.Close()
            key = Registry.LocalMachine.OpenSubKey(registryPath.ToString, False)
            If key Is Nothing Then
                Throw New ArgumentException(String.Format("レジストリキーが存在しません{0}{1}", vbCrLf, registryPath.ToString))
            End If
            VariableDefine.g_systemDataDirPath = CType(key.GetValue("AppFolder"), String)
            VariableDefine.g_systemExeDirPath = CType(key.GetValue("ExeFolder"), String)

            ' プロダクトバージョン
            VariableDefine.g_productVersion = My.Application.Info.Version.ToString

        Catch ex As ArgumentException
            If TellaNex.Define.VariableDefine.g_isDebug = True Then
                Throw
            Else
                ' Outside debug mode, the key path is replaced by a generic message; other
                ' exception types are rethrown unchanged.
                Throw New ArgumentException("正常にインストールされていない可能性があります")
            End If
        Catch ex As Exception
            Throw
        Finally
            If key IsNot Nothing Then
                key.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' SQL Serverが正常にセットアップされているか確認する
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Function CheckSqlServerSetup() As Boolean

        ' Returns True at once when app.config names both a server and a database and a DataBaseB
        ' connection succeeds. Otherwise it shows the ConnectInfoInput dialog. On OK, it rereads
        ' app.config, builds a DataBaseB from the stored type and server name, and requires a
        ' version result; any other dialog result returns False.
        Dim appSet As ApplicationSetting = Nothing
        Dim dataLayer As DataBaseB
        Dim retDt As DataTable = Nothing
        Dim verifyRow As DataRow = Nothing
        Dim reverify As Boolean = False
        Dim result As DialogResult

        Try

            ' The root path is joined without a separator, so it must already end with a backslash
            ' for the file to be found.
            Dim settingFile As String = String.Format("{0}{1}", TellaNex.Define.VariableDefine.g_rootDirDataDirPath, "app.config")
            If File.Exists(settingFile) = True Then

                ' 読み込み
                appSet = New ApplicationSetting(settingFile)
                appSet.Open()

                ' 接続情報が取得できている場合は
                If appSet.GetValue("DataBaseSettings", "ServerName").Equals(String.Empty) = False _
                    AndAlso appSet.GetValue("DataBaseSettings", "DataBaseName").Equals(String.Empty) = False Then
                    ' 接続確認
                    dataLayer = New DataBaseB
                    reverify = dataLayer.IsConnected
                End If
                appSet.Close()
            Else
                ' A missing settings file goes straight to the connection dialog.
                reverify = False
            End If

            If reverify = True Then
                Return True
            End If

            Using connect As New ConnectInfoInput
                result = connect.ShowDialog
            End Using

            If result = Windows.Forms.DialogResult.OK Then

                ' データベース接続情報を設定ファイル(app.config)から取得する
                appSet = New ApplicationSetting(settingFile)
                appSet.Open()
                ' Only the database type and server name come from the file here; the other three
                ' arguments are empty strings.
                dataLayer = New DataBaseB(appSet.GetValue("DataBaseSettings", "DataBaseType"), _
                     appSet.GetValue("DataBaseSettings", "ServerName"), String.Empty, String.Empty, String.Empty)
                appSet.Close()

                ' バージョン情報の取得
                retDt = dataLayer.GetDataBaseVersion
                If retDt Is Nothing = True Then
                    ' A Nothing version table counts as a failed setup and reaches the user
                    ' through Main's message box.
                    Throw New ArgumentException("SQL Serverが正常にセットアップされていません")
                End If
                verifyRow = retDt.Rows(0)

                Return True
            Else

                Return False

            End If

        Catch ex As Exception
            Throw
        Finally
            If appSet IsNot Nothing Then
                appSet.Dispose()
                appSet = Nothing
            End If
            If retDt IsNot Nothing Then
                retDt.Dispose()
                retDt = Nothing
            End If
            verifyRow = Nothing
            dataLayer = Nothing
            result = DialogResult.None
        End Try

    End Function

    ''' <summary>
    ''' テーブル作成処理を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub CreateTable(ByVal solutionName As String, ByVal systemName As String)

        ' CreateTable.log under root\solutionName\systemName acts as a first-run marker. The file
        ' is created empty if absent, and create.sql runs only while the log is zero bytes, so a
        ' non-empty log skips table creation on later starts. The log's folder must already exist,
        ' because File.Create does not create directories.
        Dim logFilePath As String
        Dim sqlFilePath As String

        Dim dataLayer As DataBaseB = Nothing

        Try

            logFilePath = String.Format("{0}{1}\{2}\{3}", _
                                        TellaNex.Define.VariableDefine.g_rootDirDataDirPath, _
                                        solutionName, _
                                        systemName, _
                                        "CreateTable.log")
            If File.Exists(logFilePath) = False Then
                Dim fs As FileStream = File.Create(logFilePath)
                fs.Close()
                fs.Dispose()
                fs = Nothing
            End If
            Dim fi As New FileInfo(logFilePath)
            ' The length is read after any creation above, so a freshly made log always reads 0
            ' and triggers the script.
            If fi.Length = 0 Then
                ' ログファイルが空の場合
                sqlFilePath = String.Format("{0}{1}", TellaNex.Define.VariableDefine.g_rootDirDataDirPath, "create.sql")
                dataLayer = New DataBaseB
                dataLayer.CreateTable(sqlFilePath, logFilePath)
            End If
        Catch ex As Exception
            Throw
        Finally
            dataLayer = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' システム起動時にデータの初期化処理が必要な場合に行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub StartupSystem()

        ' 初期化処理クラス
        Dim retDt As DataRow = Nothing

        ' Seeding depends only on the operator count. When it is zero, operator, environment,
        ' form, test class, standard, evaluation, test and briefing data are initialized in that
        ' order. With one or more operators nothing runs, even if other tables are empty.
        Dim dtBriefingObj As dtBriefingB = Nothing
        Dim mtEnvironmentObj As mtEnvironmentB = Nothing
        Dim mtFormObj As mtFormB = Nothing
        Dim mtMarkEvaluationObj As mtMarkEvaluationB = Nothing
        Dim mtMarkStandardObj As mtMarkStandardB = Nothing
        Dim mtOperatorObj As mtOperatorB = Nothing
        Dim mtTestObj As mtTestB = Nothing
        Dim mtTestClassObj As mtTestClassB = Nothing

        Try

            mtOperatorObj = New mtOperatorB
            If mtOperatorObj.GetOperatorCount = 0 Then

                ' オペレータの初期化
                mtOperatorObj.Initialize()

                ' 環境設定の初期化
                mtEnvironmentObj = New mtEnvironmentB
                ' Environment data is initialized only when no account row is found for key 1, so
                ' existing environment settings survive a reseed of operators.
                retDt = mtEnvironmentObj.GetAccountInfo(1D)
                If retDt Is Nothing Then
                    mtEnvironmentObj.Initialize()
                End If

                ' 受験票イメージマスタの初期生成
                mtFormObj = New mtFormB
                mtFormObj.Initialize()

                '　検査クラスマスタ
                mtTestClassObj = New mtTestClassB
                mtTestClassObj.Initialize()

                '　基準マスタ
                mtMarkStandardObj = New mtMarkStandardB
                mtMarkStandardObj.Initialize()

                '　評価マスタ
                mtMarkEvaluationObj = New mtMarkEvaluationB
                mtMarkEvaluationObj.Initialize()

                '　検査マスタ
                mtTestObj = New mtTestB
                mtTestObj.Initialize()

                '　説明会マスタ
                dtBriefingObj = New dtBriefingB
                dtBriefingObj.Initialize()

            End If

        Catch ex As Exception
            Throw
        Finally
            dtBriefingObj = Nothing
            mtEnvironmentObj = Nothing
            mtFormObj = Nothing
            mtMarkEvaluationObj = Nothing
            mtMarkStandardObj = Nothing
            mtOperatorObj = Nothing
            mtTestObj = Nothing
            mtTestClassObj = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' 文字列からオブジェクトのインスタンスを生成する
    ''' </summary>
    ''' <param name="instanceString">クラスパス付きのクラス名</param>
    ''' <param name="instanceArgs">コンストラクタに渡す値</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Shared Function CreateInstance(ByVal instanceString As String, _
                                             ByVal instanceArgs As Object()) As Object

        ' Resolves the type by name with Type.GetType, which needs an assembly-qualified name for
        ' types outside the calling and core assemblies. It then calls the constructor matching
        ' instanceArgs. An unresolved name yields Nothing, Activator then throws, and the
        ' exception is rethrown to the caller.
        Dim instType As Type
        Dim tmpInst As Object = Nothing

        Try

            instType = Type.GetType(instanceString)
            Return System.Activator.CreateInstance(instType, _
                                                     System.Reflection.BindingFlags.CreateInstance, _
                                                         Nothing, _
                                                         instanceArgs, _
                                                         Nothing)

        Catch ex As Exception
            Throw
        Finally
            instType = Nothing
            tmpInst = Nothing
        End Try

    End Function

End Class
