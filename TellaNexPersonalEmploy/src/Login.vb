Imports TellaNex.Common
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Exceptions
Imports TellaNex.Business
Imports TellaNex.Define.StructureDefine
Imports TellaNex.Define.VariableDefine

''' <summary>
''' The login window of the recruitment management application. On load it sets the tooltip texts,
''' clears the inputs, and fills the company name and notice text from environment settings 1 and
''' 20. Focusing a control copies its tooltip into the status strip. Enter in the ID or password box
''' triggers the F12 login: it validates the input, looks up the operator, hides this form and opens
''' the menu with an encrypted login string. The menu's result then either exits the application or
''' refreshes and reshows this form. F3 unlocks the notice box, and leaving that box saves its text
''' back to setting 20 and locks it again.
''' </summary>
Public Class Login

    '---------------------------------------------------------------------------
    '   処理概要:フォームロード時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception from these setup steps goes to ShowExclamationMessage instead of stopping
        ' the load, so the form still opens, possibly with empty labels.
        Try
            'ツールチップ設定
            SetToolTip()

            'データクリア処理
            ClearFormView()

            '表示情報設定処理
            SetInfo()

            ' Application.Exit only asks the message loops to end and returns, so the default ID
            ' and password assignments below still run after Cancel.
            If g_isDebug = True Then
                '画面を表示するときに警告メッセージを表示するように追加
                If ShowExclamationMessage(String.Format("ライセンスがフリーになっています{0}よろしいですか？", Chr(13) & Chr(10)), FormTitle, MessageBoxButtons.OKCancel, 100) = DialogResult.Cancel Then
                    Application.Exit()
                End If
                'debugしやすくする為デフォルトセット
                txtLoginID.Text = "administrator"
                txtPassword.Text = "<password>"
            End If

            'デバッグモードであることを表示
            lblDebugModeMessage.Visible = g_isDebug
            'ライセンス情報を表示(非表示時はデフォルト)
            lblLicenseMessage.Visible = If(g_isDebug, True, False)
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:フォーカス取得時処理
    '   備考    : ステータス領域に説明を表示する
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnEsc.Enter, _
                    btnF1.Enter, _
                    btnF2.Enter, _
                    btnF3.Enter, _
                    btnF4.Enter, _
                    btnF5.Enter, _
                    btnF6.Enter, _
                    btnF7.Enter, _
                    btnF8.Enter, _
                    btnF9.Enter, _
                    btnF10.Enter, _
                    btnF11.Enter, _
                    btnF12.Enter, _
                    txtLoginID.Enter, txtPassword.Enter, txtNews.Enter, txtNews.Enter

        ' GetToolTip returns whatever SetToolTip registered for the control. Buttons registered
        ' with a full-width space make the status strip look blank. DirectCast holds because every
        ' handled event comes from a Control.
        Try
            '各項目にポイントしたら説明表示
            tsslDescription.Text = ttipDescription.GetToolTip(DirectCast(sender, Control))

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:おしらせ確定時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub txtNews_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtNews.Validated
        Dim objChk As CheckLibrary = Nothing
        Dim drAccount As DataRow = Nothing
        Dim objProject As mtEnvironmentB = Nothing
        Dim intCount As Integer = 0

        Try
            objChk = New CheckLibrary(ttipDescription)
            ' The length check runs before the row is fetched. If it throws, the catch shows the
            ' message, nothing is updated, and the box stays editable.
            objChk.CheckLengthExceeds(txtNews, 255)

            objProject = New mtEnvironmentB
            ' Setting 20 is the same row SetInfo reads into txtNews, so the saved text is what the
            ' next SetInfo call displays.
            drAccount = objProject.GetAccountInfo(20) 'お知らせを取得
            drAccount("EnvironmentSet") = txtNews.Text

            intCount = objProject.Update(drAccount)

            ' The box is locked again only after the update succeeds. Any failure above leaves it
            ' editable so the user can correct the text.
            txtNews.ReadOnly = True

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally

            intCount = Nothing
            drAccount = Nothing
            objProject = Nothing
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:キー押下時処理
    '   備考    : Enterキー押下でログインする
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtLoginID.KeyDown, txtPassword.KeyDown

        Try
            ' This handler serves both the ID and the password boxes. PerformClick runs
            ' btnF12_Click, so Enter goes through exactly the same validation and login path as
            ' the button.
            If e.KeyCode = Keys.Enter Then
                btnF12.PerformClick()
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:終了ボタン押下時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnEsc.Click
        '終了ボタン押下時はアプリケーションを終了する
        Application.Exit()

    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:データベース接続情報ボタン押下時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnF1.Click

        Try
            ' Using disposes the connection dialog once ShowDialog returns.
            Using frmConnectInfoInput As New ConnectInfoInput(FormTitle)
                'データベース接続情報入力画面を呼び出す
                frmConnectInfoInput.ShowDialog()
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:お知らせ編集ボタン押下時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnF3.Click
        Try
            ' Unlocking and focusing the notice box arms txtNews_Validated, which saves and
            ' relocks the box when focus next leaves it.
            txtNews.ReadOnly = False
            txtNews.Focus()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理概要:ログインボタン押下時処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnF12.Click

        Dim blnResult As Boolean
        Dim strLoginInfo As String = ""

        ' CheckInputItem and CheckLogin both throw on failure. The form is therefore hidden, and
        ' the password cleared, only after both succeed.
        Try
            '入力チェック処理
            CheckInputItem()

            'ログインチェック処理
            strLoginInfo = CheckLogin()

            'フォームを閉じる
            Me.Hide()

            'パスワードクリア処理
            txtPassword.Clear()

            '指定された初期値を渡してメニュー画面を呼び出す
            Using frmMenu As New Menu(strLoginInfo)
                ' ShowDialog returns a DialogResult, and assigning it to a Boolean converts the
                ' number. DialogResult.None (0) becomes False, and any other value, such as OK (1)
                ' or Cancel (2), becomes True. Only a result of None leads to the SetInfo and
                ' reshow branch.
                blnResult = frmMenu.ShowDialog
            End Using

            'ログインフォームの入力画面を初期化
            If blnResult Then
                '終了
                Application.Exit()
            Else
                '表示情報設定処理
                SetInfo()

                '表示
                Me.Visible = True

                'ログインID入力ボックスにフォーカスをセット
                txtLoginID.Focus()
            End If

        Catch ex As Exception
            ' The form may already be hidden when the menu or SetInfo throws. Restoring visibility
            ' keeps a window on screen to carry the message.
            Me.Visible = True
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '   処理名  : 入力チェック処理
    '   機能    : 入力チェック処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub CheckInputItem()
        Dim objChk As CheckLibrary = Nothing

        ' The ID is checked before the password, so when both are invalid only the ID failure is
        ' raised. Both catch blocks simply rethrow to the caller.
        Try
            objChk = New CheckLibrary(ttipDescription)

            '未入力チェック
            objChk.CheckNotInput(txtLoginID)
            '文字数チェック
            objChk.CheckLengthExceeds(txtLoginID, 20)    '20:ログインID最大文字数

            '未入力チェック
            objChk.CheckNotInput(txtPassword)
            '文字数チェック
            objChk.CheckLengthExceeds(txtPassword, 20)    '20:パスワード最大文字数

        Catch ex As InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理名  : ツールチップ設定処理
    '   機能    : ツールチップ設定
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub SetToolTip()
        ' Every button gets a text, including the unused ones with a full-width space, so
        ' GetToolTip in Control_Enter always finds something to show.
        Try
            'C1
            ttipDescription.SetToolTip(Me.btnEsc, "プログラムを終了します")
            'C2
            ttipDescription.SetToolTip(Me.btnF1, "　")
            'C3
            ttipDescription.SetToolTip(Me.btnF2, "　")
            'C4
            ttipDescription.SetToolTip(Me.btnF3, "お知らせを編集します")
            'C5
            ttipDescription.SetToolTip(Me.btnF4, "　")
            'C6
            ttipDescription.SetToolTip(Me.btnF5, "　")
            'C7
            ttipDescription.SetToolTip(Me.btnF6, "　")
            'C8
            ttipDescription.SetToolTip(Me.btnF7, "　")
            'C9
            ttipDescription.SetToolTip(Me.btnF8, "　")
            'C10
            ttipDescription.SetToolTip(Me.btnF9, "　")
            'C11
            ttipDescription.SetToolTip(Me.btnF10, "　")
            'C12
            ttipDescription.SetToolTip(Me.btnF11, "　")
            'C13
            ttipDescription.SetToolTip(Me.btnF12, "ログインします")

            'ログインID
            ttipDescription.SetToolTip(Me.txtLoginID, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblLoginIDTitle.Text, 20))
            'パスワード
            ttipDescription.SetToolTip(Me.txtPassword, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblPasswordTitle.Text, 20))
            'おしらせ
            ttipDescription.SetToolTip(Me.txtNews, String.Format("{0}は{1}文字以下で入力してください", Me.lblNews.Text, Fix(255 / 2)))

        Catch ex As Exception
            Throw
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理名  : クリア処理
    '   機能    : フォーム表示クリア処理
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub ClearFormView()
        ' The notice box is cleared here and refilled by SetInfo, which Login_Load calls next.
        ' Swapping that order would leave it empty.
        Try
            txtLoginID.Clear()                                      'ログインID
            txtPassword.Clear()                                     'パスワード
            txtNews.Clear()                                         'おしらせ

        Catch ex As Exception
            Throw
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理名  : 表示情報設定処理
    '   機能    : フォームの表示情報を設定する
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Sub SetInfo()
        Dim drAccount As DataRow = Nothing
        Dim objMatter As mtEnvironmentB = Nothing

        Try
            '画面項目設定
            objMatter = New mtEnvironmentB

            ' Settings are fetched by numeric key, and the EnvironmentSet column holds the value.
            ' ToString turns a DBNull into an empty string, which leaves the label blank.
            drAccount = objMatter.GetAccountInfo(1) '会社名
            lblCompanyName.Text = drAccount.Item("EnvironmentSet").ToString

            drAccount = objMatter.GetAccountInfo(20)    'お知らせを取得
            txtNews.Text = drAccount.Item("EnvironmentSet").ToString

            ' The system name is fixed text rather than a stored setting.
            lblSystemName.Text = "採用管理システム"

        Catch ex As Exception
            Throw
        Finally
            drAccount = Nothing
            objMatter = Nothing
        End Try

    End Sub

    '---------------------------------------------------------------------------
    '   処理名  : ログインチェック処理
    '   機能    :
    '   備考    :
    '   変更履歴:
    '---------------------------------------------------------------------------
    Private Function CheckLogin() As String
        Dim drAccount As DataRow = Nothing
        Dim infLoginInfo As LoginInfoStructure = Nothing
        Dim objOperator As mtOperatorB = Nothing

        Try
            '各機能を呼び出す
            objOperator = New mtOperatorB

            ' The ID and password are looked up together as typed, with no trimming here.
            drAccount = objOperator.GetAccountInfo(txtLoginID.Text, txtPassword.Text)

            'アカウントの存在チェック(存在しない場合はnothingがかえる)
            If drAccount Is Nothing Then
                ' This message reaches btnF12_Click's catch block, which keeps the form visible
                ' and shows it.
                Throw New ArgumentException("入力されたログイン情報が正しくありません")
            End If

            '操作者情報に書き込み
            infLoginInfo.OperatorID = CType(drAccount("OperatorID"), Decimal)                 '操作者ID
            infLoginInfo.OperatorName = drAccount("OperatorName").ToString                    '操作者氏名
            infLoginInfo.LoginID = drAccount("AccountID").ToString                            'ログインID
            infLoginInfo.Authority = drAccount("Authority").ToString                          '権限
            ' SystemDate records the moment of login. The filled structure goes to
            ' EncryptLoginInfo, and the resulting string is what btnF12_Click passes to the Menu
            ' constructor.
            infLoginInfo.SystemDate = Now                                                     'システム日時

            'ログイン情報暗号化処理
            Return EncryptLoginInfo(infLoginInfo)

        Catch ex As Exception
            Throw
        Finally
            ' The references are cleared whether the lookup returned, failed or threw.
            drAccount = Nothing
            objOperator = Nothing
        End Try

    End Function

End Class
