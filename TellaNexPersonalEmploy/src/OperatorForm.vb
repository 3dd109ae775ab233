#Region "自社Import"
Imports TellaNex.Common.Utility
Imports TellaNex.Common.Forms
Imports TellaNex.Business
Imports Smart.Common.ClassLibrary
Imports TellaNex.Personal.Employ.Reports
Imports Define = TellaNex.Define
#End Region

''' <summary>
''' 操作者追加削除画面
''' </summary>
''' <remarks></remarks>
''' <histories>
''' 2009-xx-xx  新規作成
''' </histories>
Public Class OperatorForm
    Inherits BaseForm

    ' 編集モード
    Private m_editMode As DataRowState

    ' 操作者データ
    Private m_operatorData As DataTable

#Region "New"
    ''' <summary>
    ''' Decodes the encrypted login string into m_loginInfo. UpdateInfo can then refresh the
    ''' logged-in operator's account ID and name, and DeleteLoginInfo can refuse to delete that
    ''' operator.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)

    End Sub

    ''' <summary>
    ''' ShowDialog
    ''' </summary>
    ''' <returns>ログイン情報</returns>
    ''' <remarks>
    ''' ログイン情報エンクリプト
    ''' </remarks>
    Public Overloads Function ShowDialog() As String

        ' The base ShowDialog blocks until the form closes. While the form is open, UpdateInfo may
        ' change m_loginInfo, so the caller gets back the re-encrypted and possibly updated login
        ' data rather than the string it passed in.
        MyBase.ShowDialog()

        ' The encryption format matches the one the constructor decodes, so the caller can hand
        ' the result to the next form unchanged.
        Return TellaNex.Common.Classes.EncryptLoginInfo(m_loginInfo)

    End Function
#End Region

#Region "ロードイベント"
    ''' <summary>
    ''' ロードイベント<br/>
    ''' 操作者の最終データを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-05-xx  新規作成
    ''' </histories>
    ''' <seelaso>MoveLastOperatorData</seelaso>
    Private Sub OperatorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Tooltips are set before any data is shown. Both helpers rethrow, so any failure,
        ' including one from the data layer, ends here as a message box. The form then stays open
        ' in whatever state it had reached.
        Try
            'ツールチップ部
            SetToolTip()

            ' 最終データ表示
            MoveLastOperatorData()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub
#End Region

#Region "クリックイベント"

    ''' <summary>
    ''' ESCボタンクリックイベント<br/>
    ''' メニュー画面に戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-03-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        ' Closing the form returns control to ShowDialog, which passes the current login info back
        ' to the caller.
        Try
            ' メニュー画面に戻る
            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    '''  F1ボタンクリックイベント<br/>
    '''  要望入力に遷移する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        ' Holds the login info re-encrypted in the same format this form received, so the request
        ' input form can decode it the same way.
        Dim loginInfo As String

        Try
            ' ログイン情報の受け渡し
            loginInfo = Common.Classes.EncryptLoginInfo(m_loginInfo)

            ' 画面を隠す
            Me.Hide()

            ' The Using block disposes the child form once its modal dialog returns. The Finally
            ' below makes this form visible again even if the child form throws.
            Using form As New RequestInput(loginInfo, MyBase.FormTitle)
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            ' 隠した画面を復旧する
            Me.Visible = True

        End Try


    End Sub

    ''' <summary>
    '''  F2ボタンクリックイベント<br/>
    '''  コピー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click

        ' Copying only works from a stored record (Modified mode). MoveNewOperatorInfo(False)
        ' keeps the name, account and password text boxes as they are and only assigns a new ID,
        ' so the next save inserts a copy. In Added mode the button does nothing.
        Try
            ' ステータスチェック
            If m_editMode = DataRowState.Modified Then
                ' 全て新規で値をコピー

                ' データ情報取得
                MoveNewOperatorInfo(False)
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F3ボタンクリックイベント<br/>
    ''' 新規作成.画面をクリアする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click

        ' Works like F2, but MoveNewOperatorInfo(True) empties the three input boxes before the
        ' new ID is assigned. Pressing F3 while already in Added mode does nothing.
        Try
            ' ステータスチェック
            If m_editMode = DataRowState.Modified Then
                ' 全てクリアで新規状態にする

                ' データ情報取得
                MoveNewOperatorInfo(True)
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' F6ボタンクリックイベント<br/>
    ''' 操作者の前のデータを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-03-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.Click
        ' The ID label is parsed as Decimal, so non-numeric label text throws into the Catch. A
        ' False result means no earlier record was shown. For example, ID 1 never reaches the
        ' database, because MovePreviousOperatorInfo only searches when the ID is above 1.
        Dim stateFlag As Boolean = False
        Try
            ' 「前へ」ボタン押下時の処理

            ' 現在の操作者ID取得
            Dim id As Decimal = CType(lblOperatorID.Text, Decimal)
            ' 操作者取得
            stateFlag = MovePreviousOperatorInfo(id)

            ' The notice is shown only when the message text is non-empty. An empty Msg0004
            ' silently ignores a failed move.
            If stateFlag = False AndAlso Msg0004 <> String.Empty Then
                ' 取得できなかった場合はエラーメッセージを表示
                Me.ShowExclamationMessage(Msg0004, FormTitle, 100)
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F7ボタンクリックイベント<br/>
    ''' 操作者の次のデータを表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-03-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ' Mirrors F6. MoveNextOperatorInfo only searches in Modified mode, so on an unsaved new
        ' record this always returns False and Msg0005 is shown if it is set.
        Dim stateFlag As Boolean = False
        Try
            ' 「次へ」ボタン押下時の処理

            ' 現在の操作者ID取得
            Dim id As Decimal = CType(lblOperatorID.Text, Decimal)
            ' 操作者取得
            stateFlag = MoveNextOperatorInfo(id)

            If stateFlag = False AndAlso Msg0005 <> String.Empty Then
                ' 取得できなかった場合はエラーメッセージを表示
                Me.ShowExclamationMessage(Msg0005, FormTitle, 100)
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F8ボタンクリックイベント<br/>
    ''' データを削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-04-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.Click
        ' Starts as OK so that deletion goes ahead when no question is asked.
        Dim result As DialogResult = Windows.Forms.DialogResult.OK

        Try
            ' A record in Added mode has never been stored, so there is nothing to delete and the
            ' button does nothing.
            If m_editMode <> DataRowState.Added Then
                ' 確認メッセージを表示
                If "削除しますか？" <> String.Empty Then
                    ' Choosing Cancel skips DeleteLoginInfo and leaves both the screen and the
                    ' stored record unchanged.
                    result = Me.ShowQuestionMessage("削除しますか？", FormTitle, MessageBoxButtons.OKCancel, 100)
                End If

                ' メッセージ応答が「はい」
                If result = Windows.Forms.DialogResult.OK Then
                    ' 削除処理を呼ぶ
                    DeleteLoginInfo()

                    ' 完了メッセージ
                    If Msg0012 <> String.Empty Then
                        ' By this point DeleteLoginInfo has already moved the screen to the next
                        ' record, the previous record or a new blank one.
                        Me.ShowInformationMessage(Msg0012, FormTitle, 100)
                    End If

                End If
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F9ボタンクリックイベント<br/>
    ''' 入力内容を全てクリアする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Click

        ' Only the three text boxes are cleared. The ID label and edit mode stay, so a later save
        ' still targets the displayed ID, in the same mode.
        Try
            ' 画面全クリア
            ClearFormView()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F11ボタンクリックイベント
    ''' 入力データを登録し、画面を閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
        ' Starts as OK so that the save goes ahead when no confirmation text is configured.
        Dim result As DialogResult = Windows.Forms.DialogResult.OK

        Try
            ' 確認メッセージを表示
            If Msg0050 <> String.Empty Then
                ' Choosing Cancel skips validation, saving and closing entirely.
                result = Me.ShowQuestionMessage(Msg0050, FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            ' メッセージ応答が「はい」
            If result = Windows.Forms.DialogResult.OK Then
                'チェック完了状態でアップデート処理を呼ぶ
                CheckInputItem()
                ' The order matters. The input check and the login check run before UpdateInfo,
                ' and an exception from either skips the save and Close and lands in the Catch.
                ' The form stays open with the typed values intact.
                CheckLogin()
                UpdateInfo()

                ' 登録が完了しました。
                If "完了しました" <> String.Empty Then
                    ' Shown only after UpdateInfo returns without an exception, just before the
                    ' form closes.
                    Me.ShowInformationMessage("完了しました", FormTitle, 100)
                End If

                ' 画面を閉じる
                Me.Close()
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            result = Windows.Forms.DialogResult.None

        End Try
    End Sub

    ''' <summary>
    ''' F12ボタンクリックイベント <br/>
    ''' 操作者データを登録する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-04-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        ' Does the same as F11 but keeps the form open. Because UpdateInfo switches to Modified
        ' mode, saving again updates the stored record instead of inserting another one.
        Dim result As DialogResult = Windows.Forms.DialogResult.OK

        Try
            '  確認メッセージを表示
            If Msg0050 <> String.Empty Then
                ' Without a non-empty Msg0050 there is no confirmation, and result stays OK.
                result = Me.ShowQuestionMessage(Msg0050, FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            ' メッセージ応答が「はい」
            If result = Windows.Forms.DialogResult.OK Then
                'チェック完了状態でアップデート処理を呼ぶ

                CheckInputItem()
                ' The same order as F11. A failed input or login check prevents UpdateInfo from
                ' running.
                CheckLogin()
                UpdateInfo()

                ' 登録が完了しました。
                If "完了しました" <> String.Empty Then
                    ' After this message the form stays in Modified mode on the saved ID.
                    Me.ShowInformationMessage("完了しました", FormTitle, 100)
                End If
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            result = Windows.Forms.DialogResult.None

        End Try
    End Sub
#End Region

#Region "コントロールイベント"

    ''' <summary>
    ''' コントロールエンター時のイベント<br/>
    ''' 説明文に、対象コントロールの説明を設定する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-02-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOperatorName.Enter, _
                                                                                           txtAccountID.Enter, _
                                                                                           txtAccountPassword.Enter, _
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
                                                                                           btnEsc.Enter

        ' All the listed controls share this handler. The status bar shows the ToolTip text
        ' assigned in SetToolTip, so changing a tooltip there also changes the status text shown
        ' when that control gets focus.
        Try
            ' ToolTip文章を説明用ステータスバーに代入
            tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub
#End Region

#Region "プライベートメソッド"
    ''' <summary>
    ''' ツールチップを設定します
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-04-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub SetToolTip()

        ' Exceptions are rethrown to the Load handler, which shows them as a message.
        Try

            '特別な意味付けを行う
            If OwnerFormTitle = String.Empty Then
                ' メニュー画面に戻ります
                Me.ttipDescription.SetToolTip(Me.btnEsc, "メニューに戻ります")
            Else
                ' { 0 } 画面に戻ります
                Me.ttipDescription.SetToolTip(Me.btnEsc, String.Format("{0}画面に戻ります", OwnerFormTitle))
            End If

            ' These texts are what Control_Enter copies into the status bar when the matching
            ' button gets focus.
            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")

            Me.ttipDescription.SetToolTip(Me.btnF2, "データをコピーして新規作成します")
            Me.ttipDescription.SetToolTip(Me.btnF3, "データをクリアして新規作成します")
            ' F4, F5 and F10 get a full-width space, so their status text looks blank without
            ' being empty.
            Me.ttipDescription.SetToolTip(Me.btnF4, "　")
            Me.ttipDescription.SetToolTip(Me.btnF5, "　")
            Me.ttipDescription.SetToolTip(Me.btnF6, "前のレコードに移動します")
            Me.ttipDescription.SetToolTip(Me.btnF7, "次のレコードに移動します")
            Me.ttipDescription.SetToolTip(Me.btnF8, "データを削除します")
            Me.ttipDescription.SetToolTip(Me.btnF9, "入力データをクリアします")
            Me.ttipDescription.SetToolTip(Me.btnF10, "　")
            Me.ttipDescription.SetToolTip(Me.btnF11, "入力データを登録し、メニューに戻ります")
            Me.ttipDescription.SetToolTip(Me.btnF12, "入力データを登録します")

            ' The field names are taken from the title labels at run time, so renaming a label
            ' also changes the wording of its tooltip.
            Me.ttipDescription.SetToolTip(Me.txtOperatorName, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblOperatorNameTitle.Text, Fix(20.0)))
            Me.ttipDescription.SetToolTip(Me.txtAccountID, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblAccountIDTitle.Text, 20))
            Me.ttipDescription.SetToolTip(Me.txtAccountPassword, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblAccountPasswordTitle.Text, 20))

        Catch ex As Exception
            Throw
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' 最終データ表示<br/>
    ''' 空データの場合、新規データを表示する
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2008-08-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub MoveLastOperatorData()
        ' Shows the record returned by GetLastOperatorData, or builds a placeholder new record
        ' with ID 1 when the query returns no rows. Either way m_operatorData ends up holding this
        ' table, whose schema GetOperatorInfo later reuses.
        Dim exData As mtOperatorB = Nothing
        Dim dt As DataTable = Nothing
        Dim dr As DataRow = Nothing

        Try
            ' 画面をクリア
            ClearFormView()

            ' 取得したデータを表示する
            exData = New mtOperatorB
            ' The returned table supplies the column schema (at least OperatorID and RowState are
            ' used here) as well as the data.
            dt = exData.GetLastOperatorData

            ' Only the first row is displayed, even if the query returns more.
            If 0 < dt.Rows.Count Then
                ' データがあれば先頭データを表示する
                SetOperatorInfo(dt.Rows(0))
                SetEditMode(DataRowState.Modified)
            Else
                ' データなしなら新規データを生成する
                dr = dt.NewRow()

                With dr
                    ' When there are no rows yet, the first operator gets ID 1. This matches
                    ' MovePreviousOperatorInfo, which treats 1 as the lowest ID.
                    .Item("OperatorID") = 1L
                    .Item("RowState") = DataRowState.Added.ToString
                    ' 操作者IDを表示する
                    lblOperatorID.Text = .Item("OperatorID").ToString

                End With
                ' The placeholder row is added so the table is not empty. GetOperatorInfo clears
                ' it and adds the real row at save time.
                dt.Rows.Add(dr)

                ' 新規モード
                SetEditMode(DataRowState.Added)

            End If

            ' 退避
            m_operatorData = dt

            ' Shows the enum name, for example "Added" or "Modified". SetEditMode separately sets
            ' the coloured title label.
            lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ前へ移動<br/>
    ''' 前の操作者を取得し情報を表示する
    ''' </summary>
    ''' <param name="operatorID">操作者ID</param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Function MovePreviousOperatorInfo(ByVal operatorID As Decimal) As Boolean
        Dim exData As mtOperatorB = Nothing
        Dim dt As DataTable = Nothing
        Dim returnFlag As Boolean = False

        ' IDs of 1 or less return False without any database access. For example, on ID 1 the
        ' screen stays as it is.
        Try
            ' 操作者ＩＤが1より大きい場合に処理
            If operatorID > 1 Then

                exData = New mtOperatorB
                dt = exData.GetPreviousOperatorData(operatorID)

                ' An empty result means there is no earlier operator. The display, edit mode and
                ' m_operatorData stay unchanged and False is returned.
                If 0 < dt.Rows.Count Then
                    ' 表示
                    SetOperatorInfo(dt.Rows(0))

                    ' 変更モード
                    SetEditMode(DataRowState.Modified)

                    ' 再表示用の情報
                    m_operatorData = dt

                    ' Reached only when a row was found, so the mode label always reads "Modified"
                    ' here.
                    lblEditMode.Text = m_editMode.ToString

                    ' 成功
                    returnFlag = True
                End If

            End If

            ' 結果
            Return returnFlag

        Catch ex As Exception
            Throw
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If
            exData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' データ次へ移動<br/>
    ''' 次の操作者を取得し、データを表示する
    ''' </summary>
    ''' <param name="operatorID">操作者ID</param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Function MoveNextOperatorInfo(ByVal operatorID As Decimal) As Boolean
        Dim exData As mtOperatorB = Nothing
        Dim dt As DataTable = Nothing
        Dim returnFlag As Boolean = False

        ' The search runs only in Modified mode. DeleteLoginInfo passes the ID it just deleted as
        ' the anchor, and since F8 never deletes in Added mode, the mode is still Modified when
        ' that happens.
        Try
            ' 編集モードが「Modified:更新」の場合のみ処理する
            If m_editMode = DataRowState.Modified Then
                exData = New mtOperatorB
                dt = exData.GetNextOperatorData(operatorID)

                ' With no later row, nothing on screen changes and the caller decides what to do
                ' with the False result.
                If 0 < dt.Rows.Count Then
                    ' 表示
                    SetOperatorInfo(dt.Rows(0))

                    ' 変更モード
                    SetEditMode(DataRowState.Modified)

                    ' 再表示用の情報
                    m_operatorData = dt

                    lblEditMode.Text = m_editMode.ToString

                    ' 成功
                    returnFlag = True
                End If
            End If

            ' 結果
            Return returnFlag

        Catch ex As Exception
            Throw
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If
            exData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' データ移動(新規)<br/>
    ''' 新しい操作者情報を設定する
    ''' </summary>
    ''' <param name="isFormClear">True:クリアする。</param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub MoveNewOperatorInfo(ByVal isFormClear As Boolean)
        ' Gives the screen a fresh ID in Added mode, optionally clearing the inputs first. The
        ' table stored in m_operatorData serves later only for its schema.
        Dim exData As mtOperatorB = Nothing
        Dim dt As DataTable = Nothing
        Dim dr As DataRow = Nothing

        Try
            ' 画面をクリア指示がある場合
            If isFormClear = True Then
                ClearFormView()
            End If

            ' 新規
            exData = New mtOperatorB
            ' The new row built below is not added to this table. GetOperatorInfo clears the
            ' table's rows at save time, so only the schema carries over.
            dt = exData.GetLastOperatorData

            ' 最新の操作者IDに1加算する
            dr = dt.NewRow()
            With dr
                ' The new ID is the current maximum plus one. For example, with a maximum of 7 the
                ' label shows 8.
                .Item("OperatorID") = exData.GetMaxOperatorID + 1
                .Item("RowState") = DataRowState.Added.ToString
                ' 最大操作者IDに1を足した数値を設定する
                lblOperatorID.Text = .Item("OperatorID").ToString
            End With

            ' 変更モード
            SetEditMode(DataRowState.Added)

            ' Always shows "Added" here, because SetEditMode was just called with Added.
            lblEditMode.Text = m_editMode.ToString

            ' 再表示用の情報
            m_operatorData = dt

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 更新処理<br/>
    ''' #DBアクセス#
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2008-10-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub UpdateInfo()
        Dim exData As mtOperatorB = Nothing

        ' GetOperatorInfo must run first, because it replaces m_operatorData's rows with a single
        ' row built from the screen. Excute then receives that row, with its RowState column
        ' holding the mode as text.
        Try

            ' 操作者情報更新処理
            ' 情報取得
            GetOperatorInfo()

            exData = New mtOperatorB
            exData.Excute(m_operatorData)

            ' 更新されたデータがログイン者なら情報を更新する
            If CType(lblOperatorID.Text, Decimal) = m_loginInfo.OperatorID Then
                ' When the saved record is the logged-in operator, the login info is refreshed so
                ' ShowDialog and F1 pass on the new account ID and name.
                m_loginInfo.LoginID = txtAccountID.Text
                m_loginInfo.OperatorName = txtOperatorName.Text
            End If

            ' After a save, even a new record becomes Modified, which enables copy, new, next and
            ' delete for it.
            SetEditMode(DataRowState.Modified)

            lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' データ削除処理<br/>
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2008-10-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub DeleteLoginInfo()
        Dim nextFlag As Boolean
        Dim exData As mtOperatorB = Nothing

        ' Deleting the logged-in operator throws an ArgumentException, which the F8 handler shows
        ' as a message. Otherwise the record is deleted and the screen moves to a neighbouring
        ' record.
        Try
            ' 削除操作者情報決定
            Dim id As Decimal = CType(lblOperatorID.Text, Decimal)

            ' ログイン操作者自身は削除できない
            If id <> m_loginInfo.OperatorID Then

                ' 操作者削除処理
                exData = New mtOperatorB
                ' The delete runs before navigation, so the neighbour searches below use the
                ' deleted ID only as an anchor.
                exData.DeleteOperatorData(id)

                ' 次のデータが取得できなければ、前のデータを取得する
                nextFlag = MoveNextOperatorInfo(id)
                ' Fallback order: next record, then previous record, then a cleared new record.
                ' For example, deleting the highest ID shows the record just below it.
                If nextFlag = False Then
                    ' If the deleted record was ID 1 or the only one left, this returns False and
                    ' a new blank record follows.
                    nextFlag = MovePreviousOperatorInfo(id)
                    If nextFlag = False Then
                        ' 上記のどれも取得できなければ、新規データ作成
                        MoveNewOperatorInfo(True)
                    End If
                End If
            Else
                ' ログイン中の操作者は削除できません。
                Throw New ArgumentException("ログイン中の操作者は削除できません")
            End If

        Catch ex As Exception
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' 必須入力チェック<br/>
    ''' nullや空白があるかチェックする
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub CheckInputItem()
        ' Any exception from a check propagates through the Catch to the save handler, which then
        ' skips CheckLogin and UpdateInfo.
        Dim checkLib As Common.CheckLibrary = Nothing

        Try
            ' The check library receives this form's ToolTip component.
            checkLib = New Common.CheckLibrary(ttipDescription)

            ' Limits: name up to 40 characters, account ID up to 20, password up to 20. All three
            ' checks run in screen order.
            checkLib.CheckNotInput(txtOperatorName)
            checkLib.CheckLengthExceeds(txtOperatorName, 40)
            checkLib.CheckNotInput(txtAccountID)
            checkLib.CheckLengthExceeds(txtAccountID, 20)
            ' 保存したパスワードは読み戻さないので、既存の操作者では空のまま登録すると変わらない
            If m_editMode = DataRowState.Added Then checkLib.CheckNotInput(txtAccountPassword)
            ' The length check applies in both modes, while the required check applies only to new
            ' records. An empty password therefore passes for Modified records.
            checkLib.CheckLengthExceeds(txtAccountPassword, 20)

        Catch ex As Exception
            Throw
        Finally
            checkLib = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' ログインチェック
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-04-xx  新規作成
    ''' </histories>
    Private Sub CheckLogin()
        Dim dr As DataRow = Nothing
        Dim exData As mtOperatorB = Nothing

        Try
            exData = New mtOperatorB
            ' Looks up an account using the typed account ID and password together.
            dr = exData.GetAccountInfo(txtAccountID.Text, txtAccountPassword.Text)

            ' アカウントとパスワードがなんらかのレコードとヒットする場合、そのIDは現在のものと同じでなくてはならない
            If dr IsNot Nothing Then
                ' Compares the IDs as Decimal. For example, typing the account ID and password of
                ' operator 3 while editing ID 5 is rejected. A match on ID 5 itself, or no match
                ' at all, passes.
                If CType(dr.Item("OperatorID").ToString, Decimal) <> CType(lblOperatorID.Text, Decimal) Then
                    ' パスワードが適切ではありません
                    Throw New ArgumentException("パスワードが適切ではありません")
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            ' 後処理
            dr = Nothing
            exData = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 画面クリア
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-03-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub ClearFormView()

        ' 操作者情報
        txtOperatorName.Clear()
        ' Only the name, account ID and password boxes are cleared. The ID label, edit mode and
        ' m_operatorData are left untouched.
        txtAccountID.Clear()
        txtAccountPassword.Clear()

    End Sub

    ''' <summary>
    ''' 画面項目内容から登録用情報を取得する<br/>
    ''' </summary>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub GetOperatorInfo()
        Dim dr As DataRow
        Dim i As Integer = 0

        Try
            ' NewRow uses m_operatorData's schema, so one of the Move methods must have set
            ' m_operatorData before the first save.
            dr = m_operatorData.NewRow

            With dr
                .Item("OperatorID") = CType(lblOperatorID.Text, Decimal)
                .Item("OperatorName") = txtOperatorName.Text
                .Item("AccountID") = txtAccountID.Text
                .Item("AccountPassword") = txtAccountPassword.Text
                ' Every operator saved from this form gets authority "9".
                .Item("Authority") = "9"
                ' Holds the mode as text, "Added" or "Modified", matching the text written by the
                ' Move methods.
                .Item("RowState") = m_editMode.ToString
            End With

            ' 退避
            m_operatorData.Rows.Clear()
            ' The rows are cleared first, so the table passed to Excute holds exactly one row: the
            ' screen's values.
            m_operatorData.Rows.Add(dr)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 変更モード<br/>
    ''' メンバーに保持し、表示制御する
    ''' </summary>
    ''' <param name="editMode">変更モード</param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-03-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub SetEditMode(ByVal editMode As DataRowState)

        ' 編集モード記憶
        m_editMode = editMode

        ' モードで色を変える
        ' 変更モードの内容にて制御
        Select Case m_editMode
            ' Only Added and Modified change the title label. Any other state stores the mode but
            ' leaves the label's colour and text as they were.
            Case DataRowState.Added
                lblEditModeTitle.BackColor = Color.Blue
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "新規"
            Case DataRowState.Modified
                lblEditModeTitle.BackColor = Color.Orange
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "更新"
        End Select

    End Sub

    ''' <summary>
    ''' データを画面表示する<br/>
    ''' </summary>
    ''' <param name="dr">表示するデータセット</param>
    ''' <remarks></remarks>
    ''' <histories>
    ''' 2009-xx-xx  新規作成
    ''' </histories>
    ''' <seealso></seealso>
    Private Sub SetOperatorInfo(ByVal dr As DataRow)

        Try
            ' データ項目の表示
            With dr
                ' Each value goes through ToString, so a DBNull column shows as an empty box
                ' instead of throwing.
                lblOperatorID.Text = .Item("OperatorID").ToString
                txtOperatorName.Text = .Item("OperatorName").ToString
                txtAccountID.Text = .Item("AccountID").ToString
                txtAccountPassword.Text = .Item("AccountPassword").ToString
            End With

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Sub
#End Region

End Class
