' Maintains company briefing session records on a single screen: it shows the newest record when
' it opens, steps backward and forward by ID, starts a new record by copying or clearing the
' inputs, and saves, deletes, or assigns the shown briefing to applicants who have none. The save,
' delete and bulk-update handlers share one order: an optional confirmation, then a Check method
' that can stop the action by throwing, then a call through dtBriefingB or dtApplicantB. Any
' exception is shown as a warning. The current record is kept in m_briefingData and m_editMode.
' The Move methods replace both, SetEditMode keeps the mode label in step, and GetBriefingInfo
' copies the inputs back into m_briefingData just before a save.
Imports TellaNex.Common
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Exceptions

Imports TellaNex.Business

''' <summary>
''' Data-entry form for one briefing record at a time. It uses FormTitle and OwnerFormTitle from
''' InputLogBaseForm for message captions and tooltip wording.
''' </summary>
Public Class BriefingPreparations
    Inherits Common.Forms.InputLogBaseForm

#Region "プロパティ的なフィールド"
    ''' <summary>
    ''' Says whether the shown record is new (Added) or already stored (Modified). Only SetEditMode
    ''' writes it. F2, F3, the forward move, delete, the bulk update and the duplicate-name check
    ''' all branch on it.
    ''' </summary>
    Private m_editMode As DataRowState
    ''' <summary>
    ''' Table holding the current record, replaced by each successful Move method. GetBriefingInfo
    ''' empties it and adds one row built from the inputs, and this table is what UpdateBriefingData
    ''' passes to ExcuteBriefingData.
    ''' </summary>
    Private m_briefingData As DataTable
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Decrypts the login string passed in and keeps the plain form in m_loginInfo. F1 and F5
    ''' encrypt it again before handing it to the next screen. With no owner title set, the Esc and
    ''' F11 tooltips name the menu as the destination.
    ''' </summary>
    Sub New(ByVal loginInfo As String)
        MyBase.New()

        InitializeComponent()
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
    End Sub
    ''' <summary>
    ''' Same as the other constructor, but it also records the caller's screen title. SetToolTip
    ''' then tells the user that Esc and F11 return to that screen.
    ''' </summary>
    Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
        MyBase.New()

        InitializeComponent()
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
        MyBase.OwnerFormTitle = ownerFormTitle
    End Sub
#End Region

#Region "フォームイベント"
    ''' <summary>
    ''' Tooltips are set before the newest record is loaded. An exception from either step is shown
    ''' as a warning, and the form stays open with whatever had been set up to that point.
    ''' </summary>
    Private Sub BriefingPreparations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '***********************************************************************
            '   　データ初期化
            '***********************************************************************
            'ツールチップ設定
            SetToolTip()
            '***********************************************************************
            '   　メイン処理
            '***********************************************************************
            MoveLastBriefingData()

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub
#End Region

#Region "コントロールイベント"
    '*****************************************************************************
    'イベント　　　　：ボタンのEnterイベント
    '機能　　　　　　：履歴リストボックスを非表示にする
    '特記事項        : 
    '*****************************************************************************
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles btnEsc.Enter, btnF1.Enter, btnF10.Enter, _
                                    btnF11.Enter, btnF12.Enter, btnF2.Enter, btnF3.Enter, _
                                    btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, _
                                    btnF8.Enter, btnF9.Enter, btnAddressSearch.Enter
        '履歴リストボックスを非表示にする
        Me.lstInputLog.Visible = False
    End Sub

    '*****************************************************************************
    'イベント　　　　：Escボタンの押下
    '機能　　　　　　：閉じる
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            'フォーム終了

            Me.Close()

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try

    End Sub
    '*****************************************************************************
    'イベント　　　　：F1ボタンの押下
    '機能　　　　　　：要望入力画面に遷移する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            '要望入力画面へ
            Dim loginInfo As String = EncryptLoginInfo(m_loginInfo)
            ' The form hides while the request screen is open modally. The Finally block makes it
            ' visible again even if the child form throws.
            Me.Hide()
            ' The Using block disposes the child form once ShowDialog returns. The child receives
            ' the re-encrypted login string and this form's title.
            Using frmRequestInput As New Common.Forms.RequestInput(loginInfo, MyBase.FormTitle)
                frmRequestInput.ShowDialog()
            End Using

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            Me.Visible = True
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F2ボタンの押下
    '機能　　　　　　：データコピーに新規作成する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' F2 starts a new record from a stored one and acts only in Modified mode. It passes
            ' False, so the inputs keep the current values as a starting copy while a new ID is
            ' assigned and shown.
            If m_editMode = DataRowState.Modified Then
                MoveNewBriefingData(False)
            End If
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F3ボタンの押下
    '機能　　　　　　：データクリア新規作成する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' F3 works the same way but passes True, so every input is cleared before the new ID
            ' appears. While the screen is already in Added mode, both F2 and F3 do nothing.
            If m_editMode = DataRowState.Modified Then
                MoveNewBriefingData(True)
            End If
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F4ボタンの押下
    '機能　　　　　　：会社説明会情報未設定者一括更新
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim rst As DialogResult = DialogResult.OK
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            '確認メッセージ表示
            If "" <> String.Empty Then
                ' rst starts as OK, so when no question is asked the bulk update goes ahead. When
                ' the question is shown, any answer other than OK returns at the next check.
                rst = Me.ShowQuestionMessage("", MyBase.FormTitle)
            End If

            If rst <> DialogResult.OK Then
                Exit Sub
            End If

            ' CheckBeforeUpdate throws while the screen is in Added mode. The bulk update
            ' therefore runs only for a record in Modified mode, which is one that was loaded from
            ' the database or has just been saved.
            CheckBeforeUpdate()
            '未設定者の更新
            UpdateNoBriefingData()

            If "完了しました" <> String.Empty Then
                'メッセージ表示
                ShowInformationMessage("完了しました", Me.FormTitle)
            End If
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            ' Reached on success, on the early Exit Sub and after an exception alike.
            rst = DialogResult.None
        End Try

    End Sub

    '*****************************************************************************
    'イベント　　　　：F5ボタンの押下
    '機能　　　　　　：エントリー一覧に遷移する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            '   次の画面へ
            Dim loginInfo As String = Classes.EncryptLoginInfo(m_loginInfo)
            ' As with F1, this form is hidden while the next screen is open and is shown again in
            ' Finally, whatever happens in between.
            Me.Hide()
            ' EntryList is opened modally with the re-encrypted login string and this form's
            ' title, then disposed when the Using block ends.
            Using frmEntryList As New EntryList(loginInfo, MyBase.FormTitle)
                frmEntryList.ShowDialog()
            End Using

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            Me.Visible = True
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F6ボタンの押下
    '機能　　　　　　：前のレコードに移動する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim BriefingID As Decimal
        Dim result As Boolean = False


        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' The ID label text is converted implicitly to Decimal. Text that is not a number
            ' raises an exception, which the Catch below turns into a warning.
            BriefingID = lblBriefingID.Text

            ' MovePreviousBriefingData returns False when the ID is 1 or less, or when no earlier
            ' record comes back. In that case the screen keeps the current record unchanged. The
            ' warning is raised only when its message text is non-empty.
            result = MovePreviousBriefingData(BriefingID)
            If Not result AndAlso "" <> String.Empty Then
                ShowExclamationMessage("", Me.FormTitle)
            End If

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F7ボタンの押下
    '機能　　　　　　：次のレコードに移動する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click

        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim BriefingID As Decimal
        Dim result As Boolean = False
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' Same implicit Decimal conversion as F6. A non-numeric label ends in the warning from
            ' the Catch.
            BriefingID = lblBriefingID.Text

            ' MoveNextBriefingData returns False in Added mode or when no later record comes back.
            ' The current inputs, mode and m_briefingData are then left exactly as they were.
            result = MoveNextBriefingData(BriefingID)
            If Not result AndAlso "" <> String.Empty Then
                ShowExclamationMessage("", Me.FormTitle)
            End If

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F8ボタンの押下
    '機能　　　　　　：データを削除する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim rst As DialogResult = DialogResult.OK

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' A record in Added mode is only on screen and has nothing to delete. For such a
            ' record the handler does nothing, with no question and no message.
            If m_editMode <> DataRowState.Added Then
                '確認メッセージ表示
                If "削除しますか？" <> String.Empty Then
                    ' The question decides whether to continue. rst keeps its initial OK only when
                    ' no question is shown.
                    rst = Me.ShowQuestionMessage("削除しますか？", MyBase.FormTitle)
                End If

                ' Any answer other than OK, such as Cancel or closing the dialog, returns before
                ' anything is deleted.
                If rst <> DialogResult.OK Then
                    Exit Sub
                End If

                '削除処理
                DeleteBriefingData()

                ' By the time this message appears, DeleteBriefingData has already moved the
                ' screen to a neighbouring record or to a fresh new one.
                If "削除しました" <> String.Empty Then
                    'メッセージ表示
                    ShowInformationMessage("削除しました", Me.FormTitle)
                End If
            End If
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            rst = DialogResult.None
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F9ボタン
    '機能　　　　　　：クリアボタン。入力内容をすべてクリアする
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            ' F9 clears only the text inputs. The ID label, m_editMode and m_briefingData stay as
            ' they were, so a later save still targets the same ID in the same mode.
            ClearFormView()

        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F11ボタンの押下
    '機能　　　　　　：入力内容が正しい場合、データベースに書き込み、画面を閉じる
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF11.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim rst As DialogResult = DialogResult.OK

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            '確認メッセージ表示
            If "" <> String.Empty Then
                ' Same confirmation pattern as F4. rst stays OK when no question is shown, so
                ' validation and the save run straight away.
                rst = Me.ShowQuestionMessage("", MyBase.FormTitle)
            End If

            If rst <> DialogResult.OK Then
                Exit Sub
            End If

            ' A failing check throws. That skips the save, the completion message and the Close,
            ' and the Catch shows the exception's message.
            CheckBeforeEntry()

            '会社説明会情報の更新
            UpdateBriefingData()

            If "完了しました" <> String.Empty Then
                'メッセージ表示
                ShowInformationMessage("完了しました", Me.FormTitle)
            End If

            ' The form closes only after the save and the message have completed. Any exception
            ' jumps to Catch instead, leaving the form open with the inputs intact.
            Me.Close()
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            rst = DialogResult.None
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：F12ボタンの押下
    '機能　　　　　　：入力内容が正しい場合、データベースに書き込む
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF12.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim rst As DialogResult = DialogResult.OK

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            '確認メッセージ表示
            If "" <> String.Empty Then
                ' Same confirmation pattern as F11. Only an OK result, or no question at all,
                ' continues to validation.
                rst = Me.ShowQuestionMessage("", MyBase.FormTitle)
            End If

            If rst <> DialogResult.OK Then
                Exit Sub
            End If

            ' F12 runs the same validation and save as F11 but keeps the form open. After a
            ' successful save the mode is Modified, so F2, F3, F7, delete and the bulk update
            ' become usable for this record.
            CheckBeforeEntry()

            '会社説明会情報の更新
            UpdateBriefingData()

            ' Shown only after UpdateBriefingData returns. A failed save goes to Catch and shows
            ' the error instead.
            If "完了しました" <> String.Empty Then
                'メッセージ表示
                ShowInformationMessage("完了しました", Me.FormTitle)
            End If
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            rst = DialogResult.None
        End Try
    End Sub

    '*****************************************************************************
    'イベント　　　　：住所検索ボタンの押下
    '機能　　　　　　：住所検索を起動する
    '特記事項        : 
    '*****************************************************************************
    Private Sub btnAddressSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressSearch.Click
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim currentAddress As String

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            '   現在の郵便番号、住所を取得する
            Dim zipCode As String = txtZipCode.Text
            ' Prefecture and city are joined without a separator to form the address the search
            ' screen starts from. For example, prefecture "A" and city "B" are passed as "AB".
            currentAddress = String.Format("{0}{1}", txtPrefecture.Text, txtCity.Text)

            ' Using disposes the selection form whether or not the user picked an entry.
            Using frmAddresSearchSelect As New Common.Forms.AddressSelect
                ' This ShowDialog is an overload on AddressSelect that takes the zip code and the
                ' current address. Only an OK result copies the selection back; any other result
                ' leaves all five address inputs untouched.
                If frmAddresSearchSelect.ShowDialog(zipCode, currentAddress) = Windows.Forms.DialogResult.OK Then

                    '   選択されたアイテムの郵便番号と住所を表示する
                    txtZipCode.Text = frmAddresSearchSelect.SelectedZipcode
                    ' Address1 fills the prefecture box. Address2 and Address3 are joined without
                    ' a separator into the city box, so the split of the address matches the two
                    ' inputs that formed the search address.
                    txtPrefecture.Text = frmAddresSearchSelect.SelectedAddress1
                    txtCity.Text = String.Format("{0}{1}", frmAddresSearchSelect.SelectedAddress2, frmAddresSearchSelect.SelectedAddress3)

                    '   番地と建物は引き継がない
                    txtAddressNO.Clear()
                    txtAddressOther.Clear()
                End If
            End Using
        Catch ex As Exception
            '例外が発生した時
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try

    End Sub

    '*****************************************************************************
    'イベント　　　　：Controlがフォーカスされた時
    '機能　　　　　　：親フォームのステータスバーにControlのDescriptionを表示する
    '特記事項        : 
    '*****************************************************************************
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles txtBriefingName.Enter, txtBriefingDate.Enter, _
                                         txtBriefingTime.Enter, txtBriefingSite.Enter, txtZipCode.Enter, txtPrefecture.Enter, txtCity.Enter, _
                                         txtAddressNO.Enter, txtAddressOther.Enter, _
                                         btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
                                         btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, _
                                         btnF12.Enter, btnAddressSearch.Enter

        ' The status bar shows the tooltip of whichever text box or button gained focus. The
        ' tooltip strings set in SetToolTip are therefore also the running help text the user sees
        ' while tabbing through the form.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

    End Sub
#End Region

#Region "フォームメソッド"
    '*****************************************************************************
    'メソッド　　　　：ツールチップ設定
    '機能　　　　　　：ツールチップを設定する
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub SetToolTip()
        ' Tooltips double as status-bar text through Control_Enter, so the wording here is what
        ' the user reads on focus, not only on hover.
        Try

            'Escボタン
            If MyBase.OwnerFormTitle = String.Empty Then
                ' With no owner title, as when the first constructor was used, Esc names the menu
                ' as its destination. Otherwise the caller's title is placed into the hint.
                ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")
            Else
                ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", MyBase.OwnerFormTitle))
            End If

            ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")
            ttipDescription.SetToolTip(btnF2, "データをコピーして新規作成します")
            ttipDescription.SetToolTip(btnF3, "データをクリアして新規作成します")
            ttipDescription.SetToolTip(btnF4, "未設定者を一括更新します")
            ttipDescription.SetToolTip(btnF5, "エントリー一覧画面に遷移します")
            ttipDescription.SetToolTip(btnF6, "前のレコードに移動します")
            ttipDescription.SetToolTip(btnF7, "次のレコードに移動します")
            ttipDescription.SetToolTip(btnF8, "データを削除します")
            ttipDescription.SetToolTip(btnF9, "入力データをクリアします")
            ' F10 gets a single full-width space, so focusing it replaces the status text with an
            ' almost blank line.
            ttipDescription.SetToolTip(btnF10, "　")

            ' The F11 hint follows the same owner-title rule as Esc, because F11 closes the form
            ' after saving.
            If Me.OwnerFormTitle = String.Empty Then
                'F11ボタン
                ttipDescription.SetToolTip(btnF11, "入力データを登録し、メニューに戻ります")
            Else
                'F11ボタン
                ttipDescription.SetToolTip(btnF11, String.Format("入力データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            '*****************************************************
            '実行ボタン名設定
            '*****************************************************

            ttipDescription.SetToolTip(btnF12, "入力データを登録します")

            '*****************************************************
            '入力項目
            '*****************************************************
            ttipDescription.SetToolTip(btnAddressSearch, "住所を検索します")
            ' The lengths in these hints are fixed literals, kept apart from the limits
            ' CheckBeforeEntry enforces. Changing a limit in one place does not change the other.
            ttipDescription.SetToolTip(txtBriefingName, String.Format("必須項目です。{0}は{1}文字以下で入力してください", lblBriefingNameTitle.Text, 20))
            ' The date and time hints state the same patterns GetBriefingInfo parses, yyyy/MM/dd
            ' and HH:mm. Only the name and date hints say the input is required, matching the two
            ' CheckNotInput calls.
            ttipDescription.SetToolTip(txtBriefingDate, String.Format("必須項目です。{0}は""yyyy/MM/dd""形式で入力してください", lblBriefingDateTitle.Text))
            ttipDescription.SetToolTip(txtBriefingTime, String.Format("{0}は""HH:mm""形式で入力してください", lblBriefingTimeTitle.Text))
            ttipDescription.SetToolTip(txtBriefingSite, String.Format("{0}は{1}文字以下で入力してください", lblBriefingPlaceTitle.Text, 20))
            ' The zip code is the only input with an exact length instead of a maximum. This
            ' matches the CheckLengthNotEqual call in CheckBeforeEntry.
            ttipDescription.SetToolTip(txtZipCode, String.Format("{0}は{1}文字で入力してください", lblZipCodeTitle.Text, 8))
            ttipDescription.SetToolTip(txtPrefecture, String.Format("{0}は{1}文字以下で入力してください", lblPrefectureTitle.Text, 4))
            ttipDescription.SetToolTip(txtCity, String.Format("{0}は{1}文字以下で入力してください", lblCityTitle.Text, 30))
            ttipDescription.SetToolTip(txtAddressNO, String.Format("{0}は{1}文字以下で入力してください", lblAddressNOTitle.Text, 30))
            ttipDescription.SetToolTip(txtAddressOther, String.Format("{0}は{1}文字以下で入力してください", lblAddressOtherTitle.Text, 30))


        Catch ex As Exception
            '例外が発生した時
            Throw
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：MoveLastBriefingData
    '機能　　　　　　：最終レコードを画面に返すメッソド
    '引数　　　　　　：なし
    '特記事項        : 
    '*****************************************************************************
    Private Sub MoveLastBriefingData()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB = Nothing
        Dim drBriefing As DataRow
        Dim dtbBriefing As DataTable = Nothing

        drBriefing = Nothing
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            'フォームクリア
            ClearFormView()

            ' A new dtBriefingB is created for each load; none is kept between calls.
            dtsBriefingB = New dtBriefingB
            ' Only the first returned row is displayed. Its ID becomes the starting point for F6
            ' and F7.
            dtbBriefing = dtsBriefingB.GetLastBriefingData()
            ' A returned record puts the screen in Modified mode. An empty result starts a first
            ' record instead, in Added mode.
            If dtbBriefing.Rows.Count > 0 Then
                '   既存データを表示する
                SetBriefingInfo(dtbBriefing.Rows(0))
                SetEditMode(DataRowState.Modified)
            Else
                '   新規行を作成し、最初のIDを表示する
                drBriefing = dtbBriefing.NewRow()
                With drBriefing
                    ' When nothing is returned, the new record gets ID 1. Its RowState column gets
                    ' the text "Added", which is what DataRowState.Added.ToString() produces.
                    .Item("BriefingID") = 1L
                    .Item("RowState") = DataRowState.Added.ToString()
                    lblBriefingID.Text = .Item("BriefingID").ToString()
                End With

                ' The row is added so the table holds the new record with the right columns.
                ' GetBriefingInfo later empties and refills this same table from the inputs before
                ' saving.
                dtbBriefing.Rows.Add(drBriefing)
                SetEditMode(DataRowState.Added)
            End If

            ' m_briefingData and the mode label are replaced only after a branch finished. An
            ' exception leaves the previous m_briefingData in place, although ClearFormView has
            ' already emptied the inputs.
            m_briefingData = dtbBriefing
            ' lblEditMode shows the enum name, for example "Modified", next to the coloured title
            ' that SetEditMode set.
            lblEditMode.Text = m_editMode.ToString()

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not dtbBriefing Is Nothing Then
                dtbBriefing.Dispose()
                dtbBriefing = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：MoveBriefingData
    '機能　　　　　　：指定されたIDの会社説明会情報を画面上に表示する
    '引数　　　　　　：ブリーフィングID
    '特記事項        : 取得できない場合は、レコードを作成する
    '*****************************************************************************
    Private Sub MoveBriefingData(ByVal BriefingID As Decimal)
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB = Nothing
        Dim drBriefing As DataRow
        Dim dtbBriefing As DataTable = Nothing

        drBriefing = Nothing
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            'フォームクリア
            ClearFormView()

            ' Loads a record by ID. Its display and new-record handling match
            ' MoveLastBriefingData.
            dtsBriefingB = New dtBriefingB
            ' On an empty result the new record is numbered 1, whatever ID was requested.
            dtbBriefing = dtsBriefingB.GetBriefingData(BriefingID)
            If dtbBriefing.Rows.Count > 0 Then
                '   既存データを表示する
                SetBriefingInfo(dtbBriefing.Rows(0))
                SetEditMode(DataRowState.Modified)
            Else
                '   新規行を作成し、最初のIDを表示する
                drBriefing = dtbBriefing.NewRow()
                With drBriefing
                    .Item("BriefingID") = 1L
                    .Item("RowState") = DataRowState.Added.ToString()
                    lblBriefingID.Text = .Item("BriefingID").ToString()
                End With

                dtbBriefing.Rows.Add(drBriefing)
                SetEditMode(DataRowState.Added)
            End If

            m_briefingData = dtbBriefing
            lblEditMode.Text = m_editMode.ToString()

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not dtbBriefing Is Nothing Then
                dtbBriefing.Dispose()
                dtbBriefing = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：MoveNewBriefingData
    '機能　　　　　　：既存データの新しいアイテム
    '引数　　　　　　：フォームをクリアするかどうか
    '特記事項        : 
    '*****************************************************************************
    Private Sub MoveNewBriefingData(ByVal isFormClear As Boolean)
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB = Nothing
        Dim drBriefing As DataRow
        Dim dtbBriefing As DataTable = Nothing

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' With isFormClear False the inputs keep their current text, which is what makes F2 a
            ' copy. ClearFormView does not touch the ID label either way; it is overwritten below.
            If isFormClear Then
                'フォームクリア
                ClearFormView()
            End If

            dtsBriefingB = New dtBriefingB
            ' The table supplies the briefing columns, and NewRow builds a row matching them.
            dtbBriefing = dtsBriefingB.GetEmptyBriefingData()
            drBriefing = dtbBriefing.NewRow()

            '新しいIDを取得して表示する 
            With drBriefing
                ' The new ID is one above the highest stored ID, for example 8 when the largest
                ' existing ID is 7. GetBriefingInfo later reads it back from lblBriefingID when
                ' saving.
                .Item("BriefingID") = dtsBriefingB.GetMaxBriefingID() + 1
                .Item("RowState") = DataRowState.Added.ToString()
                lblBriefingID.Text = .Item("BriefingID").ToString()
            End With

            ' Added mode turns off F2, F3, forward moves, delete and the bulk update until the
            ' record is saved. It also makes CheckBeforeEntry look for a duplicate name.
            SetEditMode(DataRowState.Added)

            m_briefingData = dtbBriefing
            lblEditMode.Text = m_editMode.ToString()

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not dtbBriefing Is Nothing Then
                dtbBriefing.Dispose()
                dtbBriefing = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：MovePreviousBriefingData
    '機能　　　　　　：前のレコードを画面に返すメッソド
    '引数　　　　　　：現在のID 
    '特記事項        : 
    '*****************************************************************************
    Private Function MovePreviousBriefingData(ByVal BriefingID As Decimal) As Boolean
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB = Nothing
        Dim dtbBriefing As DataTable = Nothing
        Dim result As Boolean = False

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' With an ID of 1 or less the query is skipped and False is returned. This also stops
            ' DeleteBriefingData from looking backward from the first ID.
            If BriefingID > 1 Then
                dtsBriefingB = New dtBriefingB
                dtbBriefing = dtsBriefingB.GetPreviousBriefingData(BriefingID)

                ' Only a non-empty result changes the screen. SetBriefingInfo overwrites every
                ' input, so no clearing is needed first. Otherwise the inputs, mode and
                ' m_briefingData stay untouched.
                If dtbBriefing.Rows.Count > 0 Then
                    '   既存データを表示する
                    SetBriefingInfo(dtbBriefing.Rows(0))
                    SetEditMode(DataRowState.Modified)

                    m_briefingData = dtbBriefing
                    lblEditMode.Text = m_editMode.ToString()
                    result = True
                End If
            End If

            Return result

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not dtbBriefing Is Nothing Then
                dtbBriefing.Dispose()
                dtbBriefing = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Function

    '*****************************************************************************
    'メソッド　　　　：MoveNextBriefingData
    '機能　　　　　　：次のレコードを画面に返すメッソド
    '引数　　　　　　：現在のID
    '特記事項        : 
    '*****************************************************************************
    Private Function MoveNextBriefingData(ByVal BriefingID As Decimal) As Boolean
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB = Nothing
        Dim dtbBriefing As DataTable = Nothing
        Dim result As Boolean = False
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            ' Forward moves run only in Modified mode. In Added mode the query is skipped and
            ' False is returned. DeleteBriefingData relies on the mode still being Modified right
            ' after a delete.
            If m_editMode = DataRowState.Modified Then
                dtsBriefingB = New dtBriefingB
                dtbBriefing = dtsBriefingB.GetNextBriefingData(BriefingID)

                ' As in MovePreviousBriefingData, an empty result leaves the screen as it was and
                ' the function returns False.
                If dtbBriefing.Rows.Count > 0 Then
                    '   既存データを表示する
                    SetBriefingInfo(dtbBriefing.Rows(0))
                    SetEditMode(DataRowState.Modified)

                    m_briefingData = dtbBriefing
                    lblEditMode.Text = m_editMode.ToString()
                    result = True
                End If
            End If

            Return result

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not dtbBriefing Is Nothing Then
                dtbBriefing.Dispose()
                dtbBriefing = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Function

    '*****************************************************************************
    'メソッド　　　　：CheckBeforeEntry
    '機能　　　　　　：エントリー時のチェック処理
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub CheckBeforeEntry()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB
        Dim chkLib As CheckLibrary = Nothing

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            'チェックライブラリのインスタンス生成
            chkLib = New CheckLibrary(Me.ttipDescription)

            ' Name and date are required. The date is also limited to 10 characters and checked by
            ' CheckNotDate, which receives the date title for its message. GetBriefingInfo parses
            ' this date text when the record is saved.
            chkLib.CheckNotInput(txtBriefingName)
            chkLib.CheckLengthExceeds(txtBriefingName, 40)
            chkLib.CheckNotInput(txtBriefingDate)
            chkLib.CheckLengthExceeds(txtBriefingDate, 10)
            chkLib.CheckNotDate(txtBriefingDate, lblBriefingDateTitle.Text)
            chkLib.CheckLengthExceeds(txtBriefingTime, 5)
            chkLib.CheckLengthExceeds(txtBriefingSite, 40)
            ' The zip code must be exactly 8 characters. Every other address field is only capped
            ' in length.
            chkLib.CheckLengthNotEqual(txtZipCode, 8)
            chkLib.CheckLengthExceeds(txtPrefecture, 8)
            chkLib.CheckLengthExceeds(txtCity, 60)
            chkLib.CheckLengthExceeds(txtAddressNO, 60)
            chkLib.CheckLengthExceeds(txtAddressOther, 60)

            ' Duplicate names are looked up only for a new record. Saving a stored record under
            ' another existing name is not checked here.
            If m_editMode = DataRowState.Added Then
                dtsBriefingB = New dtBriefingB
                If dtsBriefingB.Containts(txtBriefingName.Text) Then
                    Dim message As String = String.Format("入力した{0}{1}は既に存在します", "会社説明会", "名称")
                    ' The exception carries the name box along with a message saying the entered
                    ' briefing name already exists. The caller shows that message.
                    Throw New InputItemCheckException(txtBriefingName, message)
                End If
            End If


        Catch ex As InputItemCheckException
            'エラー時、制御権を返す
            Throw
        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            ' The check library is disposed whether the checks pass or throw.
            If Not chkLib Is Nothing Then
                chkLib.Dispose()
                chkLib = Nothing
            End If
            dtsBriefingB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：CheckBeforeUpdate
    '機能　　　　　　：更新時のチェック処理
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub CheckBeforeUpdate()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim chkLib As CheckLibrary = Nothing

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            'チェックライブラリのインスタンス生成
            chkLib = New CheckLibrary(Me.ttipDescription)

            ' The bulk update needs a stored briefing, so Added mode is refused. The exception
            ' names the ID label as the input at fault.
            If m_editMode = DataRowState.Added Then
                Throw New InputItemCheckException(lblBriefingID, "新規作成中は一括更新できません")
            End If

        Catch ex As InputItemCheckException
            'エラー時、制御権を返す
            Throw
        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            If Not chkLib Is Nothing Then
                chkLib.Dispose()
                chkLib = Nothing
            End If
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：UpdateBriefingData
    '機能　　　　　　：データベースに会社説明会情報を登録
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub UpdateBriefingData()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim dtsBriefingB As dtBriefingB

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' The inputs are copied into m_briefingData first. The row sent to ExcuteBriefingData
            ' then carries the current text and the RowState text of the current mode, "Added" or
            ' "Modified".
            GetBriefingInfo()
            dtsBriefingB = New dtBriefingB()
            dtsBriefingB.ExcuteBriefingData(m_briefingData)

            '編集モード更新後の変更
            SetEditMode(DataRowState.Modified)
            ' Reached only after ExcuteBriefingData returned. The record now counts as stored, so
            ' the next save of the same ID runs in Modified mode and skips the duplicate-name
            ' check.
            lblEditMode.Text = m_editMode.ToString()

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            dtsBriefingB = Nothing
        End Try
    End Sub

    '****************************************************************************
    'メソッド　　　　：UpdateNoBriefingData
    '機能　　　　　　：データベースに会社説明会ＩＤ登録
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub UpdateNoBriefingData()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim BriefingID As Decimal
        Dim dtsApplicantB As dtApplicantB

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            ' The displayed ID decides which briefing the applicants receive, not the contents of
            ' m_briefingData. A non-numeric label throws before any update.
            BriefingID = lblBriefingID.Text
            dtsApplicantB = New dtApplicantB

            '未設定者に会社説明会ＩＤを設定
            dtsApplicantB.UpdateNoBriefingID(BriefingID)

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            dtsApplicantB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：DeleteBriefingData
    '機能　　　　　　：データ削除する
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub DeleteBriefingData()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim BriefingID As Decimal
        Dim result As Boolean = False
        Dim dtsBriefingB As dtBriefingB

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' The ID comes from the label, so the record deleted is the one shown on screen.
            BriefingID = lblBriefingID.Text
            dtsBriefingB = New dtBriefingB()

            'データ削除
            dtsBriefingB.DeleteBriefingData(BriefingID)

            ' After the delete, the screen moves to the next record. The mode is still Modified
            ' here, so MoveNextBriefingData does query for a later ID.
            result = MoveNextBriefingData(BriefingID)
            If Not result Then
                ' With no later record, the previous one is tried. That step is skipped when the
                ' deleted ID was 1 or less.
                result = MovePreviousBriefingData(BriefingID)

                If Not result Then
                    ' If neither neighbour exists, a cleared new record is started. Its ID is one
                    ' above the highest remaining, and the mode switches to Added.
                    MoveNewBriefingData(True)
                End If
            End If

        Catch ex As Exception
            '例外が発生した時
            Throw
        Finally
            dtsBriefingB = Nothing
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：GetBriefingInfo
    '機能　　　　　　：会社説明会情報読み込み
    '引数　　　　　　：なし
    '特記事項        : 
    '*****************************************************************************
    Private Sub GetBriefingInfo()
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************
        Dim drBriefing As DataRow
        Dim cntr As Integer = 0

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try

            'パラメーターにデータを作成し、返す
            drBriefing = m_briefingData.NewRow()

            ' Every input is read as text. The same row also gets the RowState text used by the
            ' save.
            With drBriefing
                .Item("BriefingID") = lblBriefingID.Text
                .Item("BriefingName") = txtBriefingName.Text
                ' The date is stored as eight digits. Input in yyyy/MM/dd form is parsed and
                ' rewritten as yyyyMMdd, the same layout SetBriefingInfo parses when loading. Text
                ' that does not match throws FormatException before any database call.
                .Item("BriefingDate") = Date.ParseExact(txtBriefingDate.Text, "yyyy/MM/dd", Nothing).ToString("yyyyMMdd")
                ' The time is stored as four digits; for example, 09:30 is stored as 0930. Text
                ' not in HH:mm form throws FormatException, and nothing is saved.
                .Item("BriefingTime") = Date.ParseExact(txtBriefingTime.Text, "HH:mm", Nothing).ToString("HHmm")
                .Item("BriefingSite") = txtBriefingSite.Text
                .Item("ZipCode") = txtZipCode.Text
                .Item("Prefecture") = txtPrefecture.Text
                .Item("City") = txtCity.Text
                .Item("AddressNO") = txtAddressNO.Text
                .Item("AddressOther") = txtAddressOther.Text
                ' Written as the enum name, "Added" or "Modified", the same text the Move methods
                ' put in the RowState column.
                .Item("RowState") = m_editMode.ToString
            End With

            '内容設定
            m_briefingData.Rows.Clear()
            ' Clearing the rows first means m_briefingData holds exactly one row, the one just
            ' built, whatever a Move method had loaded.
            m_briefingData.Rows.Add(drBriefing)


        Catch ex As Exception
            '例外が発生した時
            Throw
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：SetBriefingInfo
    '機能　　　　　　：会社説明会情報データを画面上に表示する 
    '引数　　　　　　：会社説明会行
    '特記事項        : 
    '*****************************************************************************
    Private Sub SetBriefingInfo(ByVal dr As DataRow)
        '***********************************************************************
        '   　データ初期化
        '***********************************************************************

        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        Try
            ' ID and name are filled before the date is parsed. A bad stored date therefore leaves
            ' these two updated and the later inputs unchanged.
            lblBriefingID.Text = dr("BriefingID").ToString()
            txtBriefingName.Text = dr("BriefingName").ToString()
            ' A stored yyyyMMdd date is shown as yyyy/MM/dd. A stored value not in that
            ' eight-digit layout throws, and the caller's mode and m_briefingData are not updated.
            txtBriefingDate.Text = Date.ParseExact(dr("BriefingDate").ToString(), "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
            ' The time is shown as stored, with no conversion back to HH:mm. GetBriefingInfo
            ' parses this box as HH:mm when the record is saved.
            txtBriefingTime.Text = dr("BriefingTime").ToString()
            txtBriefingSite.Text = dr("BriefingSite").ToString()
            txtZipCode.Text = dr("ZipCode").ToString()
            txtPrefecture.Text = dr("Prefecture").ToString()
            txtCity.Text = dr("City").ToString()
            txtAddressNO.Text = dr("AddressNO").ToString()
            txtAddressOther.Text = dr("AddressOther").ToString()

        Catch ex As Exception
            '例外が発生した時
            Throw
        End Try
    End Sub

    '*****************************************************************************
    'メソッド　　　　：SetEditMode
    '機能　　　　　　：編集モードを表示する 
    '引数　　　　　　：データの編集モード
    '特記事項        : 
    '*****************************************************************************
    Private Sub SetEditMode(ByVal editMode As DataRowState)
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        m_editMode = editMode
        ' Only Added and Modified change the title label. Any other state is still stored in
        ' m_editMode but leaves the label's colour and text as they were.
        Select Case m_editMode
            Case DataRowState.Added
                ' Blue with the word for "new" marks an unsaved record. Orange with the word for
                ' "update" marks a stored one.
                lblEditModeTitle.BackColor = Color.Blue
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "新規"
            Case DataRowState.Modified
                lblEditModeTitle.BackColor = Color.Orange
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "更新"
        End Select
    End Sub

    '*****************************************************************************
    'メソッド　　　　：ClearFormView
    '機能　　　　　　：すべてのコントロールをクリアする
    '引数　　　　　　：必要な時に記述する
    '特記事項        : 
    '*****************************************************************************
    Private Sub ClearFormView()
        '***********************************************************************
        '   　メイン処理
        '***********************************************************************
        txtBriefingName.Clear()
        ' ClearFormView leaves lblBriefingID, lblEditMode and the mode title alone. Callers that
        ' start a new record set those themselves.
        txtBriefingDate.Clear()
        txtBriefingTime.Clear()
        txtBriefingSite.Clear()
        txtZipCode.Clear()
        txtPrefecture.Clear()
        txtCity.Clear()
        txtAddressNO.Clear()
        txtAddressOther.Clear()

    End Sub

#End Region

End Class
