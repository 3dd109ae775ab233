Imports TellaNex.Common

''' <summary>
''' A password change form for the logged-in operator. The constructor decrypts the login
''' information passed in, and Load uses it to set the account label, clear the password boxes and
''' attach hint texts. F12 runs three steps in a fixed order: the input checks, then the account
''' check, then the update. Each step reports failure by throwing, and the click handler shows the
''' exception's message. F1 re-encrypts the login information, hides this form while the request
''' input dialog is open, and then shows the form again.
''' </summary>
Public Class PasswordChange
    Inherits Common.Forms.BaseForm

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報</param>
    Public Sub New(ByVal loginInfo As String)

        InitializeComponent()

        ' The decrypted value is kept for the life of the form. SetLoginInfo reads its LoginID for
        ' the account label, UpdateInfo reads its OperatorID, and F1 encrypts it again before
        ' passing it on.
        m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)
    End Sub

#End Region

#Region "イベント"

    ''' <summary>
    ''' パスワード変更 Loadイベント
    ''' </summary>
    Private Sub PasswordChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An exception from either step is shown as a message, and the form still opens.
        Try

            ' ツールヒントをセット
            SetToolTip()
            ' ログイン情報セット
            SetLoginInfo()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Escキー時処理
    ''' </summary>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        Try

            ' フォームを閉じる
            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F1キー時処理
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Dim loginInfo As String
        Try
            ' RequestInput is given the encrypted string, the same form this form's own
            ' constructor receives.
            loginInfo = Common.Classes.EncryptLoginInfo(m_loginInfo)
            ' The form is hidden only while the modal dialog runs. The Finally block makes it
            ' visible again even if creating or showing the dialog throws.
            Me.Hide()
            Using dialog = New Common.Forms.RequestInput(loginInfo, Me.FormTitle)
                dialog.ShowDialog()
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' F12キー時処理
    ''' </summary>
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click

        ' UpdateInfo is reached only if neither check throws. On any failure the message is
        ' displayed and nothing is written.
        Try
            '入力項目のチェック
            CheckInputItem()

            ' ログイン情報チェック処理
            CheckLogin()

            ' 更新時処理
            UpdateInfo()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' コントロールEnter時(ステータスラベルにToolTipの文字列セット)
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
                btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, _
                txtOldPassword.Enter, txtNewPassword.Enter, txtNewPassword2.Enter

        ' The status label shows the hint text of whichever listed control receives focus.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(sender)

    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' ツールヒントをセット
    ''' </summary>
    Private Sub SetToolTip()

        Try

            ' 各項目にEnter時のステータスバー表示文字列を設定

            ' ------------------------------
            ' エスケープボタン
            ' -----------------------------
            ttipDescription.SetToolTip(Me.btnEsc, "戻ります")

            ' ------------------------------
            ' 機能ボタン
            ' -----------------------------
            ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")
            ' F2 to F11 have a full-width space as their hint, so focusing them shows a blank
            ' status label rather than the previous text.
            ttipDescription.SetToolTip(Me.btnF2, "　")
            ttipDescription.SetToolTip(Me.btnF3, "　")
            ttipDescription.SetToolTip(Me.btnF4, "　")
            ttipDescription.SetToolTip(Me.btnF5, "　")
            ttipDescription.SetToolTip(Me.btnF6, "　")
            ttipDescription.SetToolTip(Me.btnF7, "　")
            ttipDescription.SetToolTip(Me.btnF8, "　")
            ttipDescription.SetToolTip(Me.btnF9, "　")
            ttipDescription.SetToolTip(Me.btnF10, "　")
            ttipDescription.SetToolTip(Me.btnF11, "　")
            ttipDescription.SetToolTip(Me.btnF12, "ログイン情報を登録します")

            ' ------------------------------
            ' 入力項目
            ' ------------------------------
            ttipDescription.SetToolTip(Me.txtOldPassword, _
                                       String.Format("必須項目です。{0}は{1}文字以下で入力してください", _
                                                     lblOldPasswordTitle.Text, 20))
            ' The 20-character limit named in these hints matches the limit passed to
            ' CheckLengthExceeds in CheckInputItem. Changing one without the other makes the hint
            ' wrong.
            ttipDescription.SetToolTip(Me.txtNewPassword, _
                                       String.Format("必須項目です。{0}は{1}文字以下で入力してください", _
                                                     lblNewPasswordTitle.Text, 20))
            ttipDescription.SetToolTip(Me.txtNewPassword2, _
                                       String.Format("必須項目です。{0}は{1}文字以下で入力してください", _
                                                      lblNewPassword2Title.Text, 20))
        Catch ex As Exception
            ' Rethrowing lets the Load handler show the message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 入力項目のチェック
    ''' </summary>
    Private Sub CheckInputItem()

        ' The checker is given the tooltip component. The fields are checked in order: old
        ' password, new password, then confirmation, each for being empty and then for length.
        Dim check As CheckLibrary = Nothing

        Try

            ' 入力項目チェッククラスのインスタンスを生成
            check = New CheckLibrary(ttipDescription)

            ' ------------------------------
            ' 入力項目チェック処理
            ' ------------------------------
            ' 旧パスワード
            check.CheckNotInput(Me.txtOldPassword)
            check.CheckLengthExceeds(Me.txtOldPassword, 20)

            ' 新パスワード
            check.CheckNotInput(Me.txtNewPassword)
            check.CheckLengthExceeds(Me.txtNewPassword, 20)

            ' 新パスワード確認
            check.CheckNotInput(Me.txtNewPassword2)
            check.CheckLengthExceeds(Me.txtNewPassword2, 20)

        Catch ex As Exception

            Throw
        Finally
            ' The checker is disposed in Finally, so it is released even when a check throws.
            If check IsNot Nothing Then
                check.Dispose()
                check = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ログインチェック
    ''' </summary>
    Private Sub CheckLogin()

        Dim Business As TellaNex.Business.mtOperatorB = Nothing
        Dim AccountTbl As DataRow = Nothing

        Try

            Business = New TellaNex.Business.mtOperatorB

            ' パスワードが等しくない場合
            If Not Me.txtNewPassword.Text.Equals(Me.txtNewPassword2.Text) Then
                ' The mismatch check comes before any lookup, so a typo in the confirmation never
                ' queries the account.
                Throw New ArgumentException("新パスワードが確認用と等しくありません")
            End If

            ' ログイン情報取得
            AccountTbl = Business.GetAccountInfo(lblAccountId.Text, Me.txtOldPassword.Text)
            ' A lookup by the label's account ID and the entered old password that returns Nothing
            ' is reported as a wrong old password.
            If AccountTbl Is Nothing Then
                Throw New ArgumentException("旧パスワードが正しくありません")
            End If

            ' 現在のパスワードと等しくない場合
            If Not Me.txtOldPassword.Text.Equals(Me.txtNewPassword.Text) Then
                ' The account is looked up again with the new password, and any row found rejects
                ' it. If the new password equals the old one, this lookup is skipped. For example,
                ' old "abc" and new "abc" pass, while old "abc" and new "xyz" fail if a row comes
                ' back for "xyz".
                AccountTbl = Business.GetAccountInfo(lblAccountId.Text, Me.txtNewPassword.Text)
                If Not AccountTbl Is Nothing Then
                    Throw New ArgumentException("新パスワードが適切ではありません")
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            ' The references are only cleared here; nothing is disposed.
            Business = Nothing
            AccountTbl = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' 更新時処理
    ''' </summary>
    Private Sub UpdateInfo()

        Dim OperatorTbl As DataTable = Nothing
        Dim Business As TellaNex.Business.mtOperatorB = Nothing
        Const Message As String = "完了しました"

        Try

            Business = New TellaNex.Business.mtOperatorB

            ' オペレータ情報取得
            OperatorTbl = Business.GetOperatorData(m_loginInfo.OperatorID)
            ' パスワードを設定
            OperatorTbl.Rows(0).Item("AccountPassword") = Me.txtNewPassword.Text
            ' 行ステータスを設定
            OperatorTbl.Rows(0).Item("RowState") = DataRowState.Modified

            ' オペレータテーブル更新
            Business.Excute(OperatorTbl)

            If Message <> String.Empty Then
                ' The completion message appears only after Excute returns without throwing.
                ShowInformationMessage("完了しました", FormTitle, 100)
            End If

        Catch ex As Exception
            Throw
        Finally
            ' The table is disposed whether or not the update succeeded.
            If OperatorTbl IsNot Nothing Then
                OperatorTbl.Dispose()
                OperatorTbl = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ログイン情報セット
    ''' </summary>
    Private Sub SetLoginInfo()

        ' ------------------------------
        ' 取得したログインIDを設定
        ' ------------------------------
        lblAccountId.Text = m_loginInfo.LoginID

        ' ------------------------------
        ' パスワード等
        ' ------------------------------
        txtOldPassword.Clear()
        ' All three boxes start empty, so the F12 checks require fresh input each time the form
        ' loads.
        txtNewPassword.Clear()
        txtNewPassword2.Clear()

    End Sub

#End Region

End Class
