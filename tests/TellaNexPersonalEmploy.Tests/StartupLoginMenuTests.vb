Imports System.IO
Imports TellaNex.Business
Imports TellaNex.Common
Imports TellaNex.Define.StructureDefine
Imports TellaNex.Personal.Employ

''' <summary>Start, login, notice, menu, operators, password change and the menu's framework screens.</summary>
Public Class StartupLoginMenuTests

    ''' <summary>
    ''' Each test instance calls UseTestDatabase, but it does its work only on the first call of a
    ''' run, so all tests share one database made from create.sql and see whatever rows earlier
    ''' tests left in it.
    ''' </summary>
    Public Sub New()
        UseTestDatabase()
    End Sub

    ''' <summary>
    ''' Builds the encrypted login string that the screens take in their constructors, for operator
    ''' 1 with authority "9"; the password test decrypts it, retargets it to another operator and
    ''' encrypts it again.
    ''' </summary>
    Friend Shared Function AdministratorLogin() As String
        Dim info As New LoginInfoStructure()
        info.OperatorID = 1D
        info.OperatorName = "管理者"
        info.LoginID = "administrator"
        info.Authority = "9"
        info.SystemDate = Date.Today
        Return Classes.EncryptLoginInfo(info)
    End Function

    <Fact>
    Public Sub Start_CreatesTablesOnceSeedsTheEmptyDatabaseAndFindsTheConnection()
        ' The log path is built from the data folder that UseTestDatabase set, and the test takes
        ' a non-empty log as the sign that table creation ran during setup.
        Dim logPath As String = TellaNex.Define.VariableDefine.g_rootDirDataDirPath & "Personal/Employ/CreateTable.log"
        Assert.NotEqual(0L, New FileInfo(logPath).Length)
        ' The seeded administrator logs in with the same string as ID and password, and
        ' environment rows 1 and 20 exist after seeding; the notice test later writes to row 20.
        Dim admin As DataRow = New mtOperatorB().GetAccountInfo("administrator", "administrator")
        Assert.Equal("9", admin("Authority").ToString())
        Assert.NotNull(New mtEnvironmentB().GetAccountInfo(1D))
        Assert.NotNull(New mtEnvironmentB().GetAccountInfo(20D))
        ' This returns True because the app.config copied into the data folder names the test
        ' database.
        Assert.True(CBool(CallStartup("CheckSqlServerSetup")))
    End Sub

    <Fact>
    Public Sub Start_WithoutSettingsOpensTheConnectionDialogAndCancelEndsTheProgram()
        Dim saved As String = TellaNex.Define.VariableDefine.g_rootDirDataDirPath
        ' A fresh temp folder has no app.config, so setup finds no settings; the Finally restores
        ' the path so that later tests still reach the test database.
        TellaNex.Define.VariableDefine.g_rootDirDataDirPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & "/"
        Try
            Dim result As Boolean = True
            ' result starts True, so the later False assertion shows the call really returned
            ' False; Answering is given no onDialog, so it simply closes the connection dialog,
            ' which this test treats as a cancel.
            Dim shown As Shown = Answering(Sub() result = CBool(CallStartup("CheckSqlServerSetup")))
            Assert.Equal(New String() {"ConnectInfoInput"}, shown.Forms.ToArray())
            Assert.False(result)
        Finally
            TellaNex.Define.VariableDefine.g_rootDirDataDirPath = saved
        End Try
    End Sub

    <Fact>
    Public Sub Login_RefusesAWrongPairAndOpensTheFreeMenuForTheRightOne()
        Using login As New Login()
            login.Show()
            ' With both boxes empty, F12 shows exactly one message and opens no form.
            Dim shown As Shown = Answering(Sub() Press(login, "btnF12"))
            Assert.Equal(New String() {"必須項目です。ログインIDは20文字以下で入力してください"}, shown.Messages.ToArray())

            GetField(Of Control)(login, "txtLoginID").Text = "administrator"
            GetField(Of Control)(login, "txtPassword").Text = "wrong"
            shown = Answering(Sub() Press(login, "btnF12"))
            Assert.Equal(New String() {"入力されたログイン情報が正しくありません"}, shown.Messages.ToArray())

            GetField(Of Control)(login, "txtPassword").Text = "administrator"
            Dim menuTitle As String = Nothing
            ' onDialog receives the Menu before Answering closes it, so its caption can only be
            ' read there.
            shown = Answering(Sub() Press(login, "btnF12"), Nothing, Sub(menu) menuTitle = menu.Text)
            Assert.Equal(New String() {"Menu"}, shown.Forms.ToArray())
            Assert.Contains("(フリー版)", menuTitle)
            ' After a successful login, the login form stays visible and its password box is
            ' cleared.
            Assert.True(login.Visible)
            Assert.Equal(String.Empty, GetField(Of Control)(login, "txtPassword").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Notice_IsSavedOnLeavingTheBoxAndRefusedOver255Bytes()
        Using login As New Login()
            login.Show()
            Dim news As Control = GetField(Of Control)(login, "txtNews")
            Press(login, "btnF3")
            news.Text = "説明会は10時から"
            ' The Validated handler is called through reflection instead of by moving focus;
            ' CallMethod picks it by name and by its two parameters.
            CallMethod(login, "txtNews_Validated", news, EventArgs.Empty)
            Assert.Equal("説明会は10時から", New mtEnvironmentB().GetAccountInfo(20D)("EnvironmentSet").ToString())

            ' At two bytes per character, as in code page 932, 128 of these come to 256 bytes, and
            ' to more in UTF-8, so either way the text is over 255.
            news.Text = New String("あ"c, 128)
            Dim shown As Shown = Answering(Sub() CallMethod(login, "txtNews_Validated", news, EventArgs.Empty))
            Assert.Single(shown.Messages)
            ' The refused text leaves row 20 holding the earlier notice.
            Assert.Equal("説明会は10時から", New mtEnvironmentB().GetAccountInfo(20D)("EnvironmentSet").ToString())
        End Using
    End Sub

    <Fact>
    Public Sub Menu_OpensEachScreenAndLogsOutOnlyAfterOK()
        Using menu As New Menu(AdministratorLogin())
            menu.Show()
            ' Each pair holds a button field name and the type name of the form it should open;
            ' Answering closes each opened screen, so the loop goes on while the menu stays shown.
            For Each pair As String() In New String()() { _
                    New String() {"btnF1", "RequestInput"}, New String() {"btnF6", "Environment"}, _
                    New String() {"btnF7", "OperatorForm"}, New String() {"btnF8", "PasswordChange"}, _
                    New String() {"btnF9", "ZipFileImport"}, New String() {"btnF11", "SystemVersion"}}
                Dim shown As Shown = Answering(Sub() Press(menu, pair(0)))
                Assert.Equal(New String() {pair(1)}, shown.Forms.ToArray())
                Assert.True(menu.Visible)
            Next
            ' A Cancel answer to the confirmation keeps the menu open, and the second press gets
            ' the default OK, which hides it.
            Dim logout As Shown = Answering(Sub() Press(menu, "btnF12"), New DialogResult() {DialogResult.Cancel})
            Assert.Equal(New String() {"ログアウトします　よろしいですか？"}, logout.Messages.ToArray())
            Assert.True(menu.Visible)
            Answering(Sub() Press(menu, "btnF12"))
            Assert.False(menu.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Operators_AddNewNavigateAndRefuseDeletingTheLoggedInOperator()
        Using form As New OperatorForm(AdministratorLogin())
            form.Show()
            ' F3 starts a new record, and the label shows the ID it will get; that ID is appended
            ' to the account ID and password to keep the pair apart from every other operator.
            Press(form, "btnF3")
            Dim newID As String = GetField(Of Control)(form, "lblOperatorID").Text
            GetField(Of Control)(form, "txtOperatorName").Text = "採用担当"
            GetField(Of Control)(form, "txtAccountID").Text = "saiyo" & newID
            GetField(Of Control)(form, "txtAccountPassword").Text = "pass" & newID
            Dim shown As Shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, shown.Messages.ToArray())
            ' A lookup by the new pair returns the row whose OperatorID equals the label.
            Assert.Equal(CDec(newID), CDec(New mtOperatorB().GetAccountInfo("saiyo" & newID, "pass" & newID)("OperatorID")))
            ' The password is stored hashed and not read back; an edit that leaves the box empty keeps it.
            Assert.NotEqual(CObj("pass" & newID), New DataBaseB().Scalar("SELECT ""AccountPassword"" FROM ""mtOperator"" WHERE ""OperatorID"" = @p0", CDec(newID)))
            ' F6 steps back one record and F7 steps forward again, returning to the new operator
            ' with an empty password box.
            Answering(Sub() Press(form, "btnF6"))
            Answering(Sub() Press(form, "btnF7"))
            Assert.Equal(String.Empty, GetField(Of Control)(form, "txtAccountPassword").Text)
            GetField(Of Control)(form, "txtOperatorName").Text = "採用担当者"
            ' Saving with only the name changed and the password box empty still leaves the old
            ' password working.
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, Answering(Sub() Press(form, "btnF12")).Messages.ToArray())
            Assert.NotNull(New mtOperatorB().GetAccountInfo("saiyo" & newID, "pass" & newID))

            ' The new operator is the last record, so F7 only shows a message.
            shown = Answering(Sub() Press(form, "btnF7"))
            Assert.Equal(New String() {"次のデータはありません"}, shown.Messages.ToArray())

            ' A second operator may not take a pair that already belongs to another.
            Press(form, "btnF3")
            GetField(Of Control)(form, "txtOperatorName").Text = "重複"
            GetField(Of Control)(form, "txtAccountID").Text = "administrator"
            GetField(Of Control)(form, "txtAccountPassword").Text = "administrator"
            ' The duplicate pair passes the confirmation and is then refused with a second
            ' message.
            shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"登録しますか？", "パスワードが適切ではありません"}, shown.Messages.ToArray())

            ' F6 steps back until operator 1 is shown; this depends on the seeded administrator
            ' existing.
            While GetField(Of Control)(form, "lblOperatorID").Text <> "1"
                Answering(Sub() Press(form, "btnF6"))
            End While
            ' Deletion is confirmed and then refused, because AdministratorLogin carries
            ' OperatorID 1.
            shown = Answering(Sub() Press(form, "btnF8"))
            Assert.Equal(New String() {"削除しますか？", "ログイン中の操作者は削除できません"}, shown.Messages.ToArray())
            Assert.NotNull(New mtOperatorB().GetAccountInfo("administrator", "administrator"))
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChange_ChecksConfirmationAndOldPasswordThenSaves()
        Dim operators As New mtOperatorB()
        ' The table supplies the operator columns; its rows are cleared and one new row is added,
        ' marked "Added" in its RowState column, before Excute writes it.
        Dim table As DataTable = operators.GetLastOperatorData()
        Dim row As DataRow = table.NewRow()
        ' One past the highest ID, so no existing operator is touched.
        Dim id As Decimal = operators.GetMaxOperatorID() + 1D
        row("OperatorID") = id
        row("OperatorName") = "変更者"
        row("AccountID") = "change" & id.ToString()
        row("AccountPassword") = "old"
        row("Authority") = "9"
        row("RowState") = "Added"
        table.Rows.Clear()
        table.Rows.Add(row)
        operators.Excute(table)
        ' The administrator's login is retargeted to the new operator so that the form changes
        ' that operator's password.
        Dim info As LoginInfoStructure = Classes.DecryptLoginInfo(AdministratorLogin())
        info.OperatorID = id
        info.LoginID = "change" & id.ToString()

        Using form As New PasswordChange(Classes.EncryptLoginInfo(info))
            form.Show()
            Dim oldBox As Control = GetField(Of Control)(form, "txtOldPassword")
            Dim newBox As Control = GetField(Of Control)(form, "txtNewPassword")
            Dim newBox2 As Control = GetField(Of Control)(form, "txtNewPassword2")
            ' The old password is right here, so only the mismatch between the new password and
            ' its confirmation can cause the message.
            oldBox.Text = "old" : newBox.Text = "new" : newBox2.Text = "other"
            Assert.Equal(New String() {"新パスワードが確認用と等しくありません"}, Answering(Sub() Press(form, "btnF12")).Messages.ToArray())
            ' Now the new password and its confirmation match, so the message can only come from
            ' the wrong old password.
            oldBox.Text = "bad" : newBox2.Text = "new"
            Assert.Equal(New String() {"旧パスワードが正しくありません"}, Answering(Sub() Press(form, "btnF12")).Messages.ToArray())
            oldBox.Text = "old"
            Assert.Equal(New String() {"完了しました"}, Answering(Sub() Press(form, "btnF12")).Messages.ToArray())
        End Using
        ' After the change, only the new password logs in.
        Assert.NotNull(operators.GetAccountInfo("change" & id.ToString(), "new"))
        Assert.Null(operators.GetAccountInfo("change" & id.ToString(), "old"))
    End Sub

    <Fact>
    Public Sub ConnectionSettings_AreSavedToAppConfigByOK()
        Dim saved As String = TellaNex.Define.VariableDefine.g_rootDirDataDirPath
        Try
            Using login As New Login()
                login.Show()
                ' The data folder is switched only after Login is open, so pressing OK writes
                ' app.config into an empty temp folder, which is read back below.
                TellaNex.Define.VariableDefine.g_rootDirDataDirPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & "/"
                ' onDialog fills the server and database boxes and presses F12 inside the dialog
                ' before Answering would close it.
                Dim shown As Shown = Answering(Sub() Press(login, "btnF1"), Nothing, _
                    Sub(dialog)
                        GetField(Of Control)(dialog, "txtServerName").Text = "/var/run/postgresql"
                        GetField(Of Control)(dialog, "txtDataBaseName").Text = "another_db"
                        Press(dialog, "btnF12")
                    End Sub)
                Assert.Equal(New String() {"ConnectInfoInput"}, shown.Forms.ToArray())
            End Using
            Using setting As New Smart.Common.ConfigurationSettings.ApplicationSetting(TellaNex.Define.VariableDefine.g_rootDirDataDirPath & "app.config")
                setting.Open()
                ' DataBaseType is checked although the test never entered it.
                Assert.Equal("PostgreSQL", setting.GetValue("DataBaseSettings", "DataBaseType"))
                Assert.Equal("another_db", setting.GetValue("DataBaseSettings", "DataBaseName"))
            End Using
        Finally
            TellaNex.Define.VariableDefine.g_rootDirDataDirPath = saved
        End Try
    End Sub

    <Fact>
    Public Sub EnvironmentSettings_SavesAnEditedValue()
        Using form As New TellaNex.Common.Forms.Environment(AdministratorLogin())
            form.Show()
            Dim grid As DataGridView = GetField(Of DataGridView)(form, "dgvEnvironment")
            ' The row is edited through the grid's DataTable rather than its cells; F12 then
            ' confirms and reports one row saved.
            Dim row As DataRow = DirectCast(grid.DataSource, DataTable).Select("EnvironmentID = 1")(0)
            row("EnvironmentSet") = "テスト株式会社"
            Dim shown As Shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"登録しますか？", "1 件登録しました"}, shown.Messages.ToArray())
        End Using
        Assert.Equal("テスト株式会社", New mtEnvironmentB().GetAccountInfo(1D)("EnvironmentSet").ToString())
    End Sub

    <Fact>
    Public Sub PostalCodeImport_FillsTheAddressTableFromJapanPostsLayout()
        Dim csv As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        ' Two rows of 15 columns are written in code page 932, with the postal code in the third
        ' column and the three address parts in the seventh to ninth.
        File.WriteAllText(csv, _
            "01101,""060  "",""0600000"",""ﾎｯｶｲﾄﾞｳ"",""ｻｯﾎﾟﾛｼﾁｭｳｵｳｸ"",""ｲｶﾆｹｲｻｲｶﾞﾅｲﾊﾞｱｲ"",""北海道"",""札幌市中央区"",""以下に掲載がない場合"",0,0,0,0,0,0" & vbCrLf & _
            "13101,""100  "",""1000001"",""ﾄｳｷｮｳﾄ"",""ﾁﾖﾀﾞｸ"",""ﾁﾖﾀﾞ"",""東京都"",""千代田区"",""千代田"",0,0,0,0,0,0" & vbCrLf, _
            System.Text.Encoding.GetEncoding(932))
        Using form As New TellaNex.Common.Forms.ZipFileImport(AdministratorLogin())
            form.Show()
            ' F12 opens a file dialog; ChooseFile types the CSV path and presses its accept
            ' button, and only the first, confirming message is checked.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF12"), Nothing, Sub(dialog) ChooseFile(dialog, csv))
            Assert.Equal("住所データを取り込みますか？", shown.Messages(0))
        End Using
        Dim found As DataTable = New mtAddressB().Search("1000001", String.Empty)
        Assert.Equal(New Object() {"東京都", "千代田区", "千代田"}, New Object() {found.Rows(0)("Address1"), found.Rows(0)("Address2"), found.Rows(0)("Address3")})
        ' The first row's ninth column holds placeholder text, which the import stores as an empty
        ' Address3.
        Assert.Equal(String.Empty, New mtAddressB().Search("0600000", String.Empty).Rows(0)("Address3").ToString())
    End Sub

End Class
