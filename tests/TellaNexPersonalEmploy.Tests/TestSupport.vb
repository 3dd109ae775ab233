Imports System.IO
Imports System.Reflection
Imports TellaNex.Business

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a database of the tests' own made from create.sql, access to the forms' fields,
''' and answers to the message boxes and dialogs a screen opens.
''' </summary>
Public Module TestSupport

    ' TELLANEX_TEST_DB names another test database, so that two test runs on one machine stay apart.
    Private ReadOnly TestDataBaseName As String = If(System.Environment.GetEnvironmentVariable("TELLANEX_TEST_DB"), "tellanex_employ_test")
    Private s_ready As Boolean = False
    Private s_depth As Integer = 0

    ''' <summary>Drops and makes the test database from create.sql, once per run, and points the data folder at it.</summary>
    Public Sub UseTestDatabase()
        If s_ready Then Return
        Dim dataDir As String = Path.Combine(Path.GetTempPath(), "tellanex-test-" & Process.GetCurrentProcess().Id.ToString()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Path.Combine(dataDir, "Personal", "Employ"))
        Dim source As String = FindRepositoryFile("TellaNexPersonalEmploy", "data")
        Dim server As New DataBaseB("PostgreSQL", "/var/run/postgresql", String.Empty, String.Empty, String.Empty)
        server.Execute("DROP DATABASE IF EXISTS " & TestDataBaseName)
        server.Execute("CREATE DATABASE " & TestDataBaseName)
        File.WriteAllText(dataDir & "app.config", File.ReadAllText(Path.Combine(source, "app.config")).Replace("""tellanex_employ""", """" & TestDataBaseName & """"))
        File.Copy(Path.Combine(source, "create.sql"), dataDir & "create.sql", True)
        ' The program's folders as setup.sh registers them; then the data folder of the tests.
        CallStartup("ReadRegistry", "Personal", "Employ")
        TellaNex.Define.VariableDefine.g_rootDirDataDirPath = dataDir
        ' The start-up steps of StaticClassLibrary.Main: tables from create.sql, then the seed.
        CallStartup("CreateTable", "Personal", "Employ")
        CallStartup("StartupSystem")
        s_ready = True
    End Sub

    ''' <summary>Runs one of the program's own start-up steps (private to StaticClassLibrary).</summary>
    Public Function CallStartup(ByVal name As String, ParamArray args() As Object) As Object
        Dim method As MethodInfo = GetType(TellaNex.Personal.Employ.StaticClassLibrary).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static)
        Try
            Return method.Invoke(Nothing, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Private Function FindRepositoryFile(ParamArray parts() As String) As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim candidate As String = Path.Combine(dir.FullName, Path.Combine(parts))
            If Directory.Exists(candidate) OrElse File.Exists(candidate) Then Return candidate
            dir = dir.Parent
        End While
        Throw New FileNotFoundException(Path.Combine(parts))
    End Function

    ''' <summary>A field of an object, searched up its class chain (controls, private state).</summary>
    Public Function GetField(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim type As System.Type = target.GetType()
        While type IsNot Nothing
            Dim field As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If field IsNot Nothing Then Return CType(field.GetValue(target), T)
            Dim prop As PropertyInfo = type.GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If prop IsNot Nothing Then Return CType(prop.GetValue(target, Nothing), T)
            type = type.BaseType
        End While
        Throw New MissingMemberException(target.GetType().Name, name)
    End Function

    ''' <summary>Calls a method (private too) of an object.</summary>
    Public Function CallMethod(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim type As System.Type = target.GetType()
        While type IsNot Nothing
            For Each method As MethodInfo In type.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If method.Name = name AndAlso method.GetParameters().Length = args.Length Then
                    Try
                        Return method.Invoke(target, args)
                    Catch ex As TargetInvocationException
                        Throw ex.InnerException
                    End Try
                End If
            Next
            type = type.BaseType
        End While
        Throw New MissingMethodException(target.GetType().Name, name)
    End Function

    ''' <summary>Presses a button of the form (Esc, F1..F12 or any other) by its field name.</summary>
    Public Sub Press(ByVal form As Form, ByVal buttonName As String)
        GetField(Of Button)(form, buttonName).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Picks a file in an open-file dialog as a user types its path and presses OK.</summary>
    Public Sub ChooseFile(ByVal dialog As Form, ByVal file As String)
        Dim all As New List(Of Control)
        Dim queue As New Queue(Of Control)({dialog})
        While queue.Count > 0
            Dim c As Control = queue.Dequeue()
            all.Add(c)
            For Each child As Control In c.Controls
                queue.Enqueue(child)
            Next
        End While
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        all.OfType(Of Button)().First(Function(b) b Is dialog.AcceptButton).PerformClick()
    End Sub

    ''' <summary>Writes a Windows metafile (placeable WMF, 100 x 100, one rectangle), a type the image dialogs offer; returns its path.</summary>
    Public Function WriteMetafile() As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "tellanex-test-" & Guid.NewGuid().ToString("N") & ".wmf")
        System.IO.File.WriteAllBytes(file, Convert.FromBase64String("183GmgAAAAAAAGQAZACgBQAAAACxUgEACQAAAygAAAABAAcAAAAAAAUAAAALAgAAAAAFAAAADAJkAGQABwAAAPwCAAD/AAAAAAAEAAAALQEAAAcAAAAbBFoAWgAKAAoAAwAAAAAA"))
        Return file
    End Function

    ''' <summary>What a screen showed while an action ran: message texts, and the types of the other forms it opened.</summary>
    Public Class Shown
        Public ReadOnly Messages As New List(Of String)
        Public ReadOnly Forms As New List(Of String)
    End Class

    ''' <summary>
    ''' Runs an action on a form; every message box it shows is answered with the next answer
    ''' (OK when none is left) and every other dialog that opens is handed to onDialog (or closed).
    ''' </summary>
    Public Function Answering(ByVal action As Action, ByVal answers() As DialogResult, Optional ByVal onDialog As Action(Of Form) = Nothing) As Shown
        Dim shown As New Shown()
        Dim queue As New Queue(Of DialogResult)(If(answers, New DialogResult() {}))
        Dim known As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim handled As New HashSet(Of Form)()
        Dim failure As Exception = Nothing
        Dim active As Boolean = True
        ' Only the innermost Answering answers, so that a nested one sees its own message boxes.
        s_depth += 1
        Dim level As Integer = s_depth
        Dim scan As Action = Sub()
                                 If Not active OrElse level <> s_depth Then Return
                                 For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If known.Contains(open) OrElse handled.Contains(open) OrElse Not open.Visible Then Continue For
                                     handled.Add(open)
                                     If open.GetType().Name = "MessageBoxForm" Then
                                         shown.Messages.Add(GetField(Of String)(open, "msgbox_text"))
                                         open.DialogResult = If(queue.Count > 0, queue.Dequeue(), DialogResult.OK)
                                     Else
                                         shown.Forms.Add(open.GetType().Name)
                                         ' A failed assertion inside a dialog is kept and thrown once the action is back.
                                         Try
                                             If onDialog IsNot Nothing Then onDialog(open)
                                         Catch ex As Exception
                                             If failure Is Nothing Then failure = ex
                                         End Try
                                         If open.Visible Then open.Close()
                                     End If
                                 Next
                             End Sub
        ' A thread timer posts the scan to this thread's message loop, so that it also runs inside
        ' the nested loops of dialogs that onDialog opens (a Forms timer does not re-enter).
        Using marshal As New Control()
            Dim handle As IntPtr = marshal.Handle
            Using timer As New System.Threading.Timer(Sub(state)
                                                          Try
                                                              If active Then marshal.BeginInvoke(scan)
                                                          Catch ex As Exception
                                                          End Try
                                                      End Sub, Nothing, 50, 50)
                Try
                    action()
                    Application.DoEvents()
                Finally
                    active = False
                    s_depth -= 1
                End Try
            End Using
        End Using
        If failure IsNot Nothing Then Throw New Exception("In a dialog: " & failure.Message, failure)
        Return shown
    End Function

    ''' <summary>Same, answering every message box with OK.</summary>
    Public Function Answering(ByVal action As Action) As Shown
        Return Answering(action, Nothing)
    End Function

End Module
