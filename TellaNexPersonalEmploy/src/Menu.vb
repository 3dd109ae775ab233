' Main menu form of the employment module: it opens on a decrypted login record, shows the notice
' text and license status, and sends the user to each sub-screen. Every button that opens another
' form follows the same sequence. It re-encrypts the shared m_loginInfo, hides the menu, shows the
' child form modally, and makes the menu visible again in a Finally block. Load runs SetToolTip,
' SetInfo and then CheckLicense, and CheckLicense always ends in GetLicenseDays, which copies the
' license state into m_loginInfo and the window title. The notice text is read and written through
' the same environment record id (20), by SetInfo and by txtNews_Validated.
Imports TellaNex.Common
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Exceptions
Imports TellaNex.Define
Imports TellaNex.Business
Imports System.Windows.Forms
Imports Smart.Common
Imports Smart.Common.ClassLibrary
Imports Smart.Common.InheritFormLibrary
Imports Smart.Common.ControlLibrary
Imports Smart.Common.ConfigurationSettings


''' <summary>
''' Modal menu whose overloaded ShowDialog tells the caller whether the user chose to end the
''' program (Esc) rather than log out (F12 or closing the window).
''' </summary>
Public Class Menu

#Region " Field "
    ''' <summary>アプリケーション終了フラグ</summary>
    Private m_applicationExit As Boolean = False
    ''' <summary>ライセンス認証オブジェクト</summary>
    Private m_licenseAttestation As TellaNex.Common.LicenseAttestation = Nothing
#End Region

#Region " Constructor "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="LoginInfo">ログイン情報</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal loginInfo As String)
        InitializeComponent()
        ' The caller passes the login record in encrypted string form, and it is kept decrypted
        ' for the form's lifetime. Each navigation handler turns it back into a string with
        ' EncryptLoginInfo before passing it on.
        m_loginInfo = DecryptLoginInfo(loginInfo)
    End Sub
#End Region

#Region " Method "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ダイアログ表示
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function ShowDialog() As Boolean
        ' Blocks until the menu closes, and discards the base DialogResult.
        MyBase.ShowDialog()
        ' True only when btnEsc_Click set the flag before closing. F12 logout and any other close
        ' leave it False.
        Return m_applicationExit
    End Function
#End Region

#Region " Control Event "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub Menu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All four steps share one handler, so a failure in an early step skips the later ones.
        ' For example, if SetInfo throws, CheckLicense never runs and the title keeps its designer
        ' text.
        Try
            ' Starts the management date at today. ShowForm later parses this box with the same
            ' "yyyy/MM/dd" pattern, so the two formats must stay identical.
            txtSystemDate.Text = Now.ToString("yyyy/MM/dd")
            SetToolTip()
            SetInfo()
            ' Runs last so that the title and license fields are set after the notice and tooltips
            ' are in place.
            CheckLicense(True)
        Catch ex As Exception
            ' Errors rethrown by the helpers end up here and are only shown. The form still opens.
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' お知らせ欄 検証繰り返しイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub txtNews_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNews.Validated

        Dim check As CheckLibrary = Nothing
        Dim row As DataRow = Nothing
        Dim business As mtEnvironmentB = Nothing
        Dim updateRecordCount As Integer = 0

        ' Runs each time the notice box passes validation, not only after F3 unlocks it, so the
        ' current text is written back to the record every time.
        Try
            'チェック処理用クラスのインスタンス化
            check = New CheckLibrary(ttipDescription)
            'チェック処理実行
            check.CheckLengthExceeds(txtNews, 255)

            'データ取得
            business = New mtEnvironmentB
            ' Record 20 is the same environment row that SetInfo reads. Its EnvironmentSet column
            ' holds the notice text.
            row = business.GetAccountInfo(20)

            'データセット
            row.Item("EnvironmentSet") = txtNews.Text

            '環境設定データ更新
            updateRecordCount = business.Update(row)

            ' The box is locked again only after the check and the update both succeed. On any
            ' failure it stays editable so the user can correct the text.
            txtNews.ReadOnly = True
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            updateRecordCount = 0
            row = Nothing
            business = Nothing
        End Try

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ESCボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        'アプリケーション終了
        m_applicationExit = True
        ' The flag must be set before Close, because ShowDialog reads it only after the dialog has
        ' returned.
        Close()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F1ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Dim loginInfo As String

        Try
            ' Encrypting before Hide means that if encryption throws, the menu never disappears.
            ' The same order is used by F6 to F10.
            loginInfo = EncryptLoginInfo(m_loginInfo)
            ' Hiding makes the menu's modal loop give way to the child dialog. The Finally block
            ' below restores it, whether the child closes normally or throws.
            Me.Hide()

            '要望入力フォーム表示
            Using form As New RequestInput(loginInfo, FormTitle)
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            ' Runs on every path, so the menu cannot be left hidden after an error.
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F3ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Try
            txtNews.ReadOnly = False
            ' Focus lands in the box that was just unlocked. Leaving it triggers
            ' txtNews_Validated, which saves the text and locks the box again.
            txtNews.Focus()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F6ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.Click
        Dim loginInfo As String

        Try
            loginInfo = EncryptLoginInfo(m_loginInfo)
            Me.Hide()

            '環境設定フォーム表示
            Using form As New Forms.Environment(loginInfo)
                ' Environment settings form. Its result is ignored, so m_loginInfo is not
                ' refreshed here as it is after F7.
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            ' Restores the menu even if the settings form throws.
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F7ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.Click
        Dim dialogResult As String
        Dim loginInfo As String

        Try
            loginInfo = EncryptLoginInfo(m_loginInfo)
            Me.Hide()

            '操作者追加・削除フォーム表示
            Using form As New OperatorForm(loginInfo)
                ' OperatorForm's ShowDialog result is stored as a string and decrypted back into
                ' m_loginInfo on the next line, replacing the login record. If the form throws,
                ' that line is skipped and the old record is kept.
                dialogResult = form.ShowDialog()
            End Using

            'ログイン情報を更新(環境情報が更新されていないかもしれないので)
            m_loginInfo = DecryptLoginInfo(dialogResult)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F8ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.Click
        Dim loginInfo As String

        Try
            loginInfo = EncryptLoginInfo(m_loginInfo)
            Me.Hide()

            'パスワード変更フォーム表示
            Using form As New PasswordChange(loginInfo)
                ' Password change form. The returned value is not used.
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F9ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Click
        Dim loginInfo As String

        Try
            loginInfo = EncryptLoginInfo(m_loginInfo)
            Me.Hide()

            '郵便番号・住所取り込みフォーム表示
            Using form As New Forms.ZipFileImport(loginInfo)
                ' Zip code and address import form, opened with the current encrypted login info.
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            ' Restores the menu on both success and failure of the import form.
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F10ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Dim loginInfo As String

        Try
            loginInfo = EncryptLoginInfo(m_loginInfo)
            Me.Hide()

            'ライセンスファイル入力フォーム表示
            Using form As New LicenseFileEntry(loginInfo, "Personal", "Employ")
                ' When this dialog closes, CheckLicense(False) re-evaluates the license, so the
                ' title and login info reflect whatever was entered.
                form.ShowDialog()
            End Using

            'ライセンス認証
            CheckLicense(False)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Visible = True
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F11ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
        Dim loginInfo As String

        Try
            ' Unlike the other F-key handlers, this one does not hide the menu, so the version
            ' dialog opens on top of it and no Finally is needed.
            loginInfo = EncryptLoginInfo(m_loginInfo)

            'バージョン情報フォーム表示
            Using form As New SystemVersion(loginInfo)
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' F12ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Dim result As DialogResult

        Try
            'ログアウト確認フォームを表示
            result = ShowQuestionMessage("ログアウトします　よろしいですか？", FormTitle, 100)

            'OKならログアウト
            If result = Windows.Forms.DialogResult.OK Then
                ' Closes without setting m_applicationExit, so ShowDialog returns False. This is
                ' how the caller tells logout apart from Esc.
                Me.Close()
            End If

        Catch ex As Exception
            ' Failures here use the error style of message, while the other handlers use the
            ' exclamation style.
            ShowErrorMessage(ex.Message, FormTitle, 100)
        Finally
            result = Nothing
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' コントロールEnterイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub Control_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                    btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
                    btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, _
                    btnF12.Enter, txtSystemDate.Enter, btnCalender.Enter, _
                    btnEntryInput.Enter, btnEntryList.Enter, btnBriefingPreparations.Enter, _
                    btnEmployInput.Enter, btnExamineeList.Enter, btnEmployPreparations.Enter, _
                    btnEmployResultInput.Enter, btnEmployResultJudgment.Enter, btnEmployResultNotice.Enter, _
                    txtNews.Enter
        ' Mirrors the focused control's tooltip into the status strip, so keyboard users see the
        ' same help text as mouse users. Controls whose tooltip is a full-width space show a blank
        ' line.
        tsslDescription.Text = ttipDescription.GetToolTip(CType(sender, Control))
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ツールチップの設定
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub SetToolTip()
        ' F2, F4, F5 and F10 get a full-width space as their tip, so the status strip shows
        ' nothing for them. The txtNews tip states Fix(255 / 2) = Fix(127.5) = 127 characters,
        ' while the length check in txtNews_Validated is passed 255.
        Try
            'Esc
            ttipDescription.SetToolTip(btnEsc, "プログラムを終了します")

            '機能キー
            ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")
            ttipDescription.SetToolTip(btnF2, "　")
            ttipDescription.SetToolTip(btnF3, "お知らせを編集します")
            ttipDescription.SetToolTip(btnF4, "　")
            ttipDescription.SetToolTip(btnF5, "　")
            ttipDescription.SetToolTip(btnF6, "環境設定画面に遷移します")
            ttipDescription.SetToolTip(btnF7, "操作者 追加･削除画面に遷移します")
            ttipDescription.SetToolTip(btnF8, "パスワード変更画面に遷移します")
            ttipDescription.SetToolTip(btnF9, "郵便番号･住所取り込み画面に遷移します")
            ttipDescription.SetToolTip(btnF10, "　")
            ttipDescription.SetToolTip(btnF11, "バージョン情報を表示します")
            ttipDescription.SetToolTip(btnF12, "ログアウトします")

            'その他ボタン
            ttipDescription.SetToolTip(btnCalender, "管理日付選択用のカレンダーを表示します")

            '各種遷移ボタン
            ttipDescription.SetToolTip(btnEntryInput, "エントリー受付画面に遷移します")
            ttipDescription.SetToolTip(btnEntryList, "エントリー一覧画面に遷移します")
            ttipDescription.SetToolTip(btnBriefingPreparations, "会社説明会準備画面に遷移します")
            ttipDescription.SetToolTip(btnEmployInput, "採用試験受付画面に遷移します")
            ttipDescription.SetToolTip(btnExamineeList, "受験者指定画面に遷移します")
            ttipDescription.SetToolTip(btnEmployPreparations, "採用試験準備画面に遷移します")
            ttipDescription.SetToolTip(btnEmployResultInput, "採用試験結果入力画面に遷移します")
            ttipDescription.SetToolTip(btnEmployResultJudgment, "合否登録画面に遷移します")
            ttipDescription.SetToolTip(btnEmployResultNotice, "採用試験結果通知画面に遷移します")

            'テキストボックス
            ttipDescription.SetToolTip(txtNews, String.Format("{0}は{1}文字以下で入力してください", lblNews.Text, Fix(255 / 2)))
            ttipDescription.SetToolTip(txtSystemDate, String.Format("{0}は""yyyy/MM/dd""形式で入力してください", lblSystemDateTitle.Text))

        Catch ex As Exception
            ' Rethrows to Menu_Load, which shows the message. Any tooltips after the failing call
            ' stay unset.
            Throw
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' エントリー受付ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEntryInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntryInput.Click
        Try
            ' Each process button passes the target form's full type name to ShowForm, which
            ' creates the form from that name. Renaming a form class breaks the button with a
            ' runtime exception, not a compile error.
            ShowForm("TellaNex.Personal.Employ.EntryInput")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' エントリー一覧ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEntryList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntryList.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EntryList")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 受験者指定ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnExamineeList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExamineeList.Click
        Try
            ShowForm("TellaNex.Personal.Employ.ExamineeList")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 採用試験準備ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEmployPreparations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployPreparations.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EmployPreparations")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 採用試験受付ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEmployInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployInput.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EmployInput")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 採用試験結果入力ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEmployResultInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployResultInput.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EmployResultInput")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 合否登録ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEmployResultJudgment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployResultJudgment.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EmployResultJudgment")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 採用試験結果通知ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnEmployResultNotice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployResultNotice.Click
        Try
            ShowForm("TellaNex.Personal.Employ.EmployResultNotice")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 会社説明会準備ボタン クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール自身</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btnBriefingPreparations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBriefingPreparations.Click
        Try
            ShowForm("TellaNex.Personal.Employ.BriefingPreparations")
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' お知らせの設定
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub SetInfo()
        Dim row As DataRow = Nothing
        Dim business As mtEnvironmentB = Nothing

        Try
            'データ取得
            business = New mtEnvironmentB
            ' Same record id as txtNews_Validated, so the text shown is the text last saved there.
            row = business.GetAccountInfo(20)

            ' ToString turns a DBNull value into an empty box rather than throwing.
            txtNews.Text = row.Item("EnvironmentSet").ToString
        Catch ex As Exception
            Throw
        Finally
            row = Nothing
            business = Nothing
        End Try
    End Sub

#Region " Common Method "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ライセンスの認証を行う
    ''' </summary>
    ''' <param name="isTrialCountUp"></param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub CheckLicense(ByVal isTrialCountUp As Boolean)
        Dim row As DataRow = Nothing
        Dim business As mtEnvironmentB = Nothing

        Try
            'F10ボタンの機能名(テキスト)を変更
            btnF10.Text = String.Format("{0}{0}F10", vbCrLf)
            ' Detaches btnF10_Click from F10, and the label keeps only the key name after two
            ' blank lines. RemoveHandler on a handler that is not attached does nothing, so
            ' calling this method more than once is harmless.
            RemoveHandler btnF10.Click, AddressOf btnF10_Click

            'フリー版へ
            m_licenseAttestation = New LicenseAttestation()
            ' The attestation object is replaced before SetLicenseFree runs. If the constructor
            ' throws, the field keeps its previous value, which is Nothing on the first call.
            m_licenseAttestation.SetLicenseFree()

        Catch ex As LicenseException
            ' A license failure disables the whole button panel before rethrowing, so the user
            ' cannot navigate while the license is invalid.
            pnlButtons.Enabled = False
            Throw
        Catch ex As Exception
            ' Even when an exception is rethrown, the Finally block still calls GetLicenseDays. If
            ' that call also throws, its exception replaces the original one.
            Throw
        Finally
            'ライセンス日数を取得
            GetLicenseDays()

            row = Nothing
            business = Nothing
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ライセンス日数を取得
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub GetLicenseDays()
        Try
            ' Guards the case where the first attestation attempt failed before the field was set.
            ' The title and login license fields are then left unchanged.
            If m_licenseAttestation Is Nothing Then
                Return
            End If

            'ログイン情報のライセンスタイプを設定
            m_loginInfo.LicenseType = m_licenseAttestation.LicenseType

            'フォームタイトルの作成
            Select Case m_licenseAttestation.LicenseType
                ' Each license type sets the window title suffix and the three display fields of
                ' m_loginInfo. A type not listed here changes only LicenseType.
                Case Type.Trial
                    Dim remainingDay As Long
                    Dim remainingCount As Integer

                    'フォームのタイトル表示を設定
                    Text = String.Format("{0}   (試用版)", My.Application.Info.Title)

                    '残り日数,残り起動回数を算出
                    remainingDay = m_licenseAttestation.LimitDays - m_licenseAttestation.TrialLapsedDays
                    ' Example: with LimitDays 30 and TrialLapsedDays 12, remainingDay is 18. With
                    ' LimitStartFrequency 50 and TrialStartFrequency 7, remainingCount is 43. The
                    ' limit text then reads "18日間。もしくは、43回起動". Nothing stops either value from
                    ' going negative.
                    remainingCount = m_licenseAttestation.LimitStartFrequency - m_licenseAttestation.TrialStartFrequency

                    'ログイン情報にセット
                    m_loginInfo.LicenseNo = "-"
                    m_loginInfo.Licenser = "-"
                    m_loginInfo.TimeLimit = String.Format("{0}日間。もしくは、{1}回起動", remainingDay, remainingCount)

                ' Full license: the title has no suffix, and the number, holder name and validity
                ' end date come from the attestation.
                Case Type.Licensed
                    'フォームのタイトル表示を設定
                    Text = String.Format("{0}", My.Application.Info.Title)

                    'ログイン情報にセット
                    m_loginInfo.LicenseNo = m_licenseAttestation.LicenseNo
                    m_loginInfo.Licenser = m_licenseAttestation.UserName
                    m_loginInfo.TimeLimit = String.Format("{0}まで", m_licenseAttestation.LicenseValidityTo)

                ' Same fields as the licensed case, but the title carries the monitor edition
                ' suffix.
                Case Type.Monitor
                    'フォームのタイトル表示を設定
                    Text = String.Format("{0}   (モニター版)", My.Application.Info.Title)

                    'ログイン情報にセット
                    m_loginInfo.LicenseNo = m_licenseAttestation.LicenseNo
                    m_loginInfo.Licenser = m_licenseAttestation.UserName
                    m_loginInfo.TimeLimit = String.Format("{0}まで", m_licenseAttestation.LicenseValidityTo)

                ' The title has no suffix. LicenseNo is reused to carry the error number, and the
                ' holder and limit are cleared.
                Case Type.LicenseError
                    'フォームのタイトル表示を設定
                    Text = String.Format("{0}", My.Application.Info.Title)

                    'ログイン情報にセット
                    m_loginInfo.Licenser = String.Empty
                    m_loginInfo.LicenseNo = m_licenseAttestation.ErrorNo.ToString
                    m_loginInfo.TimeLimit = String.Empty

                ' Free edition, the type that CheckLicense's SetLicenseFree call is meant to
                ' produce: all three display fields show "-".
                Case Type.Free
                    'フォームのタイトルの表示を設定
                    Text = String.Format("{0}   (フリー版)", My.Application.Info.Title)

                    'ログイン情報にセット
                    m_loginInfo.LicenseNo = "-"
                    m_loginInfo.Licenser = "-"
                    m_loginInfo.TimeLimit = "-"

            End Select

        Catch ex As LicenseException
            ' Mirrors CheckLicense: a license error locks the navigation panel before the
            ' exception goes up.
            pnlButtons.Enabled = False
            Throw
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 各種遷移ボタンからのフォーム表示処理を行う
    ''' </summary>
    ''' <param name="formClassName">起動するフォームのFullPath名</param>
    ''' <returns>フォームのShowDialogのリターン値</returns>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Function ShowForm(ByVal formClassName As String) As Object
        Dim receiveForm As Form = Nothing
        Dim loginInfo As String = Nothing

        ' The management date typed in txtSystemDate becomes SystemDate in the login info before
        ' it is encrypted, so each process form works on that date. With a Nothing provider the
        ' current culture is used, and "/" in the pattern means that culture's date separator.
        ' Text that does not match throws FormatException before Hide, so the menu stays visible
        ' and the click handler shows the message.
        Try
            'ログイン情報のシステム日付に管理日付を設定
            m_loginInfo.SystemDate = DateTime.ParseExact(txtSystemDate.Text, "yyyy/MM/dd", Nothing)
            ' Encrypted after SystemDate is set, so the child form receives the updated date.
            loginInfo = EncryptLoginInfo(m_loginInfo)
            ' Hidden only once the date has parsed and the info has been encrypted. From here on
            ' the Finally block guarantees the menu reappears.
            Me.Hide()

            '遷移先フォームのインスタンス化を行う
            receiveForm = CType(StaticClassLibrary.CreateInstance(formClassName, New Object() {loginInfo, FormTitle}), Form)

            '遷移先フォームを表示
            Return receiveForm.ShowDialog()

        Catch ex As Exception
            ' Rethrown to the button handler, which shows the message. The Finally block still
            ' runs first, restoring and disposing.
            Throw
        Finally
            ' Runs after the child's ShowDialog has returned, including on the Return path, so the
            ' menu reappears before control goes back to the caller.
            Visible = True
            ' The form is Nothing only if creation failed. Otherwise it is always disposed here,
            ' because a form shown with ShowDialog is not disposed automatically when it closes.
            If receiveForm IsNot Nothing Then
                receiveForm.Dispose()
                receiveForm = Nothing
            End If
        End Try

    End Function
#End Region

#End Region


End Class
