' Sets the tooltips of the employee entry form and handles its photo box and record navigation.
' Tooltip texts are built from the form's own label and tab captions plus AppRule limits, so a
' renamed caption changes the hint with it. The photo comes from a file picked in a dialog, from a
' byte array, or from an embedded placeholder, and each of those three paths first disposes the
' image the picture box already holds. The Move methods fetch a DataSet through dtExamineeB when
' their guard allows, hand it to SetInfo and dispose it in Finally. DeleteApplicationData chains
' them to choose the record shown after a delete.
Option Explicit On

Imports System.IO
Imports Smart.Common.ControlLibrary
Imports Smart.Common.ClassLibrary
Imports TellaNex.Define
Imports TellaNex.Business
Imports Smart.Common.Utility
Imports TellaNex.Common.Utility

Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "メソッド"

    ''' <summary>
    ''' ツールチップの設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTip()
        ' Each of these is the loop variable of a For Each over a flow panel's Controls, so every
        ' child of that panel is cast to RadioButton; a child of any other type raises an
        ' InvalidCastException, which the Catch rethrows.
        Dim rbtMadatory As RadioButton
        Dim rbtSex As RadioButton
        Dim rbtNotice As RadioButton
        Dim rbtMarriedCheck As RadioButton
        Dim rbtDependentCheck As RadioButton
        Try
            '閉じるボタン
            If Me.OwnerFormTitle = String.Empty Then
                ' The close button's hint names the calling screen when one is known; for example,
                ' an owner title of 照会 gives 照会画面に戻ります, and an empty title falls back to the menu
                ' wording.
                Me.ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If
            '要望入力ボタン
            Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")
            'コピーボタン
            Me.ttipDescription.SetToolTip(btnF2, "データをコピーして新規作成します")
            'クリアボタン
            Me.ttipDescription.SetToolTip(btnF3, "データをクリアして新規作成します")
            'エントリー指定ボタン
            Me.ttipDescription.SetToolTip(btnF4, "エントリー指定画面に遷移します")
            '照会ボタン
            Me.ttipDescription.SetToolTip(btnF5, "照会画面に遷移します")
            '←ボタン
            Me.ttipDescription.SetToolTip(btnF6, "前のレコードに移動します")
            '→ボタン
            Me.ttipDescription.SetToolTip(btnF7, "次のレコードに移動します")
            '削除ボタン
            Me.ttipDescription.SetToolTip(btnF8, "データを削除します")
            'クリアボタン
            Me.ttipDescription.SetToolTip(btnF9, "入力データをクリアします")
            '編集ボタン
            Me.ttipDescription.SetToolTip(btnF10, "職務経歴編集画面に遷移します")
            '戻るボタン
            If Me.OwnerFormTitle = String.Empty Then
                ' Same owner-title switch as the close button, but this text also says the input
                ' is registered before returning.
                Me.ttipDescription.SetToolTip(btnF11, "入力データを登録し、メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(btnF11, String.Format("入力データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
            End If
            '登録ボタン
            Me.ttipDescription.SetToolTip(btnF12, "入力データを登録します")
            '現住所検索
            Me.ttipDescription.SetToolTip(btnAddressSearchP, "住所を検索します")
            '連絡先住所検索
            Me.ttipDescription.SetToolTip(btnAddressSearchC, "住所を検索します")
            '資格情報の登録
            Me.ttipDescription.SetToolTip(btnUpdateExamineeQualification, "資格情報をリストに登録します")
            '資格情報の削除
            Me.ttipDescription.SetToolTip(btnDeleteExamineeQualification, "資格情報をリストから削除します")
            '資格情報の検索
            Me.ttipDescription.SetToolTip(btnSearchExamineeQualification, "資格情報を検索します")
            '学歴情報の登録
            Me.ttipDescription.SetToolTip(btnUpdateExamineeSchoolHistory, "学歴情報をリストに登録します")
            '学歴情報の削除
            Me.ttipDescription.SetToolTip(btnDeleteExamineeSchoolHistory, "学歴情報をリストから削除します")
            '職歴情報の登録
            Me.ttipDescription.SetToolTip(btnUpdateExamineeCompanyHistory, "職歴情報をリストに登録します")
            '職歴情報の削除
            Me.ttipDescription.SetToolTip(btnDeleteExamineeCompanyHistory, "職歴情報をリストから削除します")
            '参照
            Me.ttipDescription.SetToolTip(btnReference, "取り込む写真を参照指定します")

            '受験者その他情報の編集
            Me.ttipDescription.SetToolTip(btnExamineeOtherEdit, "受験者その他情報の編集をします")

            '必須項目「エントリー指定」
            For Each rbtMadatory In flpEntryClass.Controls
                ' Each radio button and its panel get the same text, so the hint also appears when
                ' the pointer rests on the gaps between the buttons.
                Me.ttipDescription.SetToolTip(rbtMadatory, String.Format("必須項目です。{0}は必ず選択してください", lblEntryClassTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpEntryClass, String.Format("必須項目です。{0}は必ず選択してください", lblEntryClassTitle.Text))
            '紹介者
            Me.ttipDescription.SetToolTip(txtIntroducer, String.Format("{0}は{1}文字以下で入力してください", lblIntroducerTitle.Text, AppRule.TEXT_INTRODUCER_LENGTH))
            '必須項目「氏名」　「姓」
            Me.ttipDescription.SetToolTip(txtFamilyName, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", lblNameTitle.Text, lblFamilyNameTitle.Text, AppRule.TEXT_FAMILY_NAME_LENGTH))
            '必須項目「名」
            Me.ttipDescription.SetToolTip(txtFirstName, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", lblNameTitle.Text, lblFirstNameTitle.Text, AppRule.TEXT_FIRST_NAME_LENGTH))
            '必須項目「フリガナ」　「姓」
            Me.ttipDescription.SetToolTip(txtFamilyNameKana, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", lblNameKanaTitle.Text, lblFamilyNameTitle.Text, AppRule.TEXT_FAMILY_NAME_KANA_LENGTH))
            '必須項目「フリガナ」　「名」
            Me.ttipDescription.SetToolTip(txtFirstNameKana, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", lblNameKanaTitle.Text, lblFirstNameTitle.Text, AppRule.TEXT_FIRST_NAME_KANA_LENGTH))
            '必須項目「性別」
            For Each rbtSex In flpSex.Controls
                Me.ttipDescription.SetToolTip(rbtSex, String.Format("必須項目です。{0}は必ず選択してください", lblSexTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpSex, String.Format("必須項目です。{0}は必ず選択してください", lblSexTitle.Text))
            '必須項目「生年月日」
            Me.ttipDescription.SetToolTip(txtBirthday, String.Format("必須項目です。{0}は""yyyy/MM/dd""形式で入力してください", lblBirthdayTitle.Text))
            ' The era limit reads "or fewer" (以下), while the year, month and day limits read as
            ' exact lengths (文字で). The tooltip only states these limits and does not check the
            ' input itself.
            Me.ttipDescription.SetToolTip(txtBirthdayEra, String.Format("和暦年号は{0}文字以下で入力してください", AppRule.TEXT_BIRTHDAY_ERA_LENGTH))
            Me.ttipDescription.SetToolTip(txtBirthdayYear, String.Format("和暦年は{0}文字で入力してください", AppRule.TEXT_BIRTHDAY_YEAR_LENGTH))
            Me.ttipDescription.SetToolTip(txtBirthdayMonth, String.Format("月は{0}文字で入力してください", AppRule.TEXT_BIRTHDAY_MONTH_LENGTH))
            Me.ttipDescription.SetToolTip(txtBirthdayDay, String.Format("日は{0}文字で入力してください", AppRule.TEXT_BIRTHDAY_DAY_LENGTH))
            '写真画像
            Me.ttipDescription.SetToolTip(picPhoto, "写真を取り込んでください")
            '現住所タブ　
            Me.ttipDescription.SetToolTip(tbpParrentAddress, "現住所を入力してください")
            Me.ttipDescription.SetToolTip(tbpParrentAddress, String.Format("{0}を入力してください", tbpParrentAddress.Text))
            '現住所　郵便番号
            Me.ttipDescription.SetToolTip(txtZipCodeP, String.Format("{0} {1}は{2}文字で入力してください", tbpParrentAddress.Text, lblZipCodePTitle.Text, AppRule.TEXT_ZIP_CODE1_LENGTH + AppRule.TEXT_ZIP_CODE2_LENGTH))
            '現住所　都道府県
            Me.ttipDescription.SetToolTip(txtPrefectureP, String.Format("{0} {1}は{2}文字以下で入力してください", tbpParrentAddress.Text, lblAllPrefecturesPTitle.Text, AppRule.TEXT_ADDRESS1_LENGTH))
            '現住所　市区町村
            Me.ttipDescription.SetToolTip(txtCityP, String.Format("{0} {1}は{2}文字以下で入力してください", tbpParrentAddress.Text, lblAddress1PTitle.Text, AppRule.TEXT_ADDRESS2_LENGTH))
            '現住所　番地
            Me.ttipDescription.SetToolTip(txtAddressNOP, String.Format("{0} {1}は{2}文字以下で入力してください", tbpParrentAddress.Text, lblAddress2PTitle.Text, AppRule.TEXT_ADDRESS3_LENGTH))
            '現住所　建物名等
            Me.ttipDescription.SetToolTip(txtAddressOtherP, String.Format("{0} {1}は{2}文字以下で入力してください", tbpParrentAddress.Text, lblAddress3PTitle.Text, AppRule.TEXT_ADDRESS4_LENGTH))
            '現住所　電話
            Me.ttipDescription.SetToolTip(txtTelephoneP, String.Format("{0} {1}は{2}文字以下で入力してください", tbpParrentAddress.Text, lblTelephonePTitle.Text, AppRule.TEXT_TELEPHONE_LENGTH))
            '連絡先住所タブ
            Me.ttipDescription.SetToolTip(tbpContactAddress, String.Format("{0}を入力してください", tbpContactAddress.Text))
            '連絡先住所　郵便番号
            Me.ttipDescription.SetToolTip(txtZipCodeC, String.Format("{0} {1}は{2}文字で入力してください", tbpContactAddress.Text, lblZipCodeCTitle.Text, AppRule.TEXT_ZIP_CODE1_LENGTH + AppRule.TEXT_ZIP_CODE2_LENGTH))
            '連絡先住所　都道府県
            Me.ttipDescription.SetToolTip(txtPrefectureC, String.Format("{0} {1}は{2}文字以下で入力してください", tbpContactAddress.Text, lblAllPrefecturesCTitle.Text, AppRule.TEXT_ADDRESS1_LENGTH))
            '連絡先住所　市区町村
            Me.ttipDescription.SetToolTip(txtCityC, String.Format("{0} {1}は{2}文字以下で入力してください", tbpContactAddress.Text, lblAddress1CTitle.Text, AppRule.TEXT_ADDRESS2_LENGTH))
            '連絡先住所　番地
            Me.ttipDescription.SetToolTip(txtAddressNOC, String.Format("{0} {1}は{2}文字以下で入力してください", tbpContactAddress.Text, lblAddress2CTitle.Text, AppRule.TEXT_ADDRESS3_LENGTH))
            '連絡先住所　建物名等
            Me.ttipDescription.SetToolTip(txtAddressOtherC, String.Format("{0} {1}は{2}文字以下で入力してください", tbpContactAddress.Text, lblAddress3CTitle.Text, AppRule.TEXT_ADDRESS4_LENGTH))
            '連絡先住所　電話
            Me.ttipDescription.SetToolTip(txtTelephoneC, String.Format("{0} {1}は{2}文字以下で入力してください", tbpContactAddress.Text, lblTelephoneCTitle.Text, AppRule.TEXT_TELEPHONE_LENGTH))
            '携帯電話
            Me.ttipDescription.SetToolTip(txtPortablephone, String.Format("{0}は{1}文字以下で入力してください", lblPortableTitle.Text, AppRule.TEXT_PORTABLE_LENGTH))
            '連絡先(自宅)メールアドレス
            Me.ttipDescription.SetToolTip(txtMailAddress, String.Format("{0}は{1}文字以下で入力してください", lblMailHouseTitle.Text, AppRule.TEXT_MAILADDRESS_LENGTH))
            '連絡先(携帯)メールアドレス
            Me.ttipDescription.SetToolTip(txtPortableMailAddress, String.Format("{0}は{1}文字以下で入力してください", lblMailPortableTitle.Text, AppRule.TEXT_MAILADDRESS_LENGTH))
            '必須項目「通知区分」
            For Each rbtNotice In flpNoticeClass.Controls
                Me.ttipDescription.SetToolTip(rbtNotice, String.Format("必須項目です。{0}は必ず選択してください", lblNoticeClassTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpNoticeClass, String.Format("必須項目です。{0}は必ず選択してください", lblNoticeClassTitle.Text))

            '扶養者数 
            Me.ttipDescription.SetToolTip(txtQualificationName, String.Format("{0} {1}は{2}文字以下で入力してください", lblFamilyInformationTitle.Text, lblDependentCountTitle.Text, AppRule.TEXT_DEPENDENT_COUNT_LENGTH))

            '必須項目「婚姻状況」
            For Each rbtMarriedCheck In flpMarriedCheck.Controls
                ' Group and item captions are joined with a space, so captions A and B give
                ' 必須項目です。A Bは必ず選択してください for every button and for the panel.
                Me.ttipDescription.SetToolTip(rbtMarriedCheck, String.Format("必須項目です。{0} {1}は必ず選択してください", lblFamilyInformationTitle.Text, lblMarriedCheckTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpMarriedCheck, String.Format("必須項目です。{0} {1}は必ず選択してください", lblFamilyInformationTitle.Text, lblMarriedCheckTitle.Text))

            '必須項目「扶養者の有無」
            For Each rbtDependentCheck In flpDependentCheck.Controls
                Me.ttipDescription.SetToolTip(rbtDependentCheck, String.Format("必須項目です。{0} {1}は必ず選択してください", lblFamilyInformationTitle.Text, lblDependentCheckTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpDependentCheck, String.Format("必須項目です。{0} {1}は必ず選択してください", lblFamilyInformationTitle.Text, lblDependentCheckTitle.Text))

            '資格情報
            '資格情報タブ
            Me.ttipDescription.SetToolTip(tbpExamineeQualification, String.Format("{0}を入力してください", tbpExamineeQualification.Text))
            '資格情報の入力
            Me.ttipDescription.SetToolTip(txtQualificationName, String.Format("{0} {1}は{2}文字以下で入力してください", tbpExamineeQualification.Text, lblQualificationNameTitle.Text, AppRule.TEXT_QUALIFICATION_NAME_LENGTH))
            ' Date hints use a fixed format literal instead of an AppRule constant. The doubled
            ' quotes put literal quotation marks around yyyy/MM in the text.
            Me.ttipDescription.SetToolTip(txtTimingQ, String.Format("{0} {1}は""yyyy/MM""形式で入力してください", tbpExamineeQualification.Text, lblQualificationTimingTitle.Text))

            '学歴情報
            '学歴情報タブ
            Me.ttipDescription.SetToolTip(tbpExamineeSchoolHistory, String.Format("{0}を入力してください", tbpExamineeSchoolHistory.Text))
            '学校名
            Me.ttipDescription.SetToolTip(txtSchoolName, String.Format("{0} {1}は{2}文字以下で入力してください", tbpExamineeSchoolHistory.Text, lblSchoolNameTitle.Text, AppRule.TEXT_SCHOOL_NAME_LENGTH))
            '入学・卒業年月
            Me.ttipDescription.SetToolTip(txtTimingS, String.Format("{0} {1}は""yyyy/MM""形式で入力してください", tbpExamineeSchoolHistory.Text, lblSchoolTimingTitle.Text))
            '学校区分
            Me.ttipDescription.SetToolTip(cboSchoolHistoryClass, String.Format("{0} {1}は候補より選択してください", tbpExamineeSchoolHistory.Text, lblSchoolClassTitle.Text))

            '職歴情報
            '職歴情報タブ
            Me.ttipDescription.SetToolTip(tbpExamineeCompanyHistory, String.Format("{0}を入力してください", tbpExamineeCompanyHistory.Text))
            '会社名
            Me.ttipDescription.SetToolTip(txtCompanyName, String.Format("{0} {1}は{2}文字以下で入力してください", tbpExamineeCompanyHistory.Text, lblCompanyNameTitle.Text, AppRule.TEXT_COMPANY_NAME_LENGTH))
            '入社・退社年月
            Me.ttipDescription.SetToolTip(txtTimingC, String.Format("{0} {1}は""yyyy/MM""形式で入力してください", tbpExamineeCompanyHistory.Text, lblCompanyTimingTitle.Text))
            '会社区分
            Me.ttipDescription.SetToolTip(cboCompanyHistoryClass, String.Format("{0} {1}は候補より選択してください", tbpExamineeCompanyHistory.Text, lblCompanyClassTitle.Text))

            '志望職名(店舗名)
            Me.ttipDescription.SetToolTip(txtAmbition, String.Format("{0}は{1}文字以下で入力してください", lblAmbitionTitle.Text, AppRule.TEXT_AMBITION_LENGTH / 2))
            '趣味
            Me.ttipDescription.SetToolTip(txtHobby, String.Format("{0}は{1}文字以下で入力してください", lblHobbyTitle.Text, AppRule.TEXT_HOBBY_LENGTH / 2))

            '要望「勤務場所」
            Me.ttipDescription.SetToolTip(txtRequestDutyPlace, String.Format("{0}は{1}文字以下で入力してください", lblRequestDutyPlaceTitle.Text, AppRule.TEXT_REQUEST_DUTYPLACE_LENGTH / 2))
            '要望「その他」
            Me.ttipDescription.SetToolTip(txtRequestOther, String.Format("{0}は{1}文字以下で入力してください", lblRequestOtherTitle.Text, AppRule.TEXT_REQUEST_OTHER_LENGTH / 2))
            '重要事項
            Me.ttipDescription.SetToolTip(txtImportantNotice, String.Format("{0}は{1}文字以下で入力してください", lblImportantNoticeTitle.Text, AppRule.TEXT_IMPORTANT_NOTICE_LENGTH / 2))
        Catch ex As Exception
            ' A bare Throw passes the error up with its original stack trace. Tooltips set before
            ' the failing line stay in place.
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 変更メニュー選択時のイベント
    ''' </summary>
    ''' <param name="sender">呼出し元コントロール</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub tsmiChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiChange.Click
        ' Reuses the reference button's dialog path rather than duplicating it. PerformClick
        ' raises Click only when the button can be selected, so a hidden or disabled reference
        ' button makes this menu item do nothing.
        btnReference.PerformClick()
    End Sub

    ''' <summary>
    ''' 削除メニュー選択時のイベント
    ''' </summary>
    ''' <param name="sender">呼出し元コントロール</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub tsmiClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClear.Click
        Try
            ' Besides showing the placeholder, SetDefaultImage deletes the saved photo file for
            ' the current examinee number. Choosing this menu item therefore removes that file
            ' from disk, not just the image on screen.
            SetDefaultImage()
        Catch ex As Exception
            ' Errors are shown in a message box here instead of propagating, so a failed clear
            ' leaves the form open.
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
        End Try
    End Sub

    '--------------------------------------------------------------------
    '参照ボタンをクリックした時の処理
    '--------------------------------------------------------------------
    ''' <summary>
    ''' 参照ボタンクリック時の処理
    ''' </summary> 
    ''' <param name="sender">呼出し元コントロール</param>
    ''' <param name="e">イベントデータ</param> 
    ''' <remarks></remarks>
    Private Sub btnReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReference.Click
        Try
            ' Using disposes the dialog when the block ends, whether SetFileImage succeeds or
            ' throws.
            Using dlgOpen As New OpenFileDialog
                ' 設定
                With dlgOpen
                    '初期表示するフォルダを設定する
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    'ファイルフィルタを設定する
                    .Filter = "イメージファイル(*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png)|*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png|すべてのファイル(*.*)|*.*"
                    'フィルタインデックスでは1番目のフィルタを使用
                    .FilterIndex = 1
                    'タイトル設定
                    .Title = "表示する写真画像を選択してください"
                    '最後に選択したフォルダを記憶する
                    .RestoreDirectory = True
                    '存在しないファイルの名前が指定されたとき警告を表示する
                    .CheckFileExists = True
                    '存在しないパスが指定されたとき警告を表示する
                    .CheckPathExists = True

                    'ダイアログを表示する
                    If .ShowDialog() = DialogResult.OK Then
                        ' FileName is read only when the user confirms with OK. Cancelling leaves
                        ' the current photo untouched.
                        SetFileImage(.FileName)
                    End If
                End With
            End Using
        Catch ex As Exception
            ' Because the "all files" filter lets any file be chosen, a file that is not an image
            ' surfaces here. Image.FromStream throws, and the message is shown to the user.
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' 受験者写真画像を表示する
    ''' </summary>
    ''' <param name="imageFilePath">写真イメージデータの入っているファイルパス</param>
    ''' <remarks></remarks>
    Private Sub SetFileImage(ByVal imageFilePath As String)

        'データベース(バイナリ)用
        Dim imgExportBmp As Image = Nothing

        Try
            'イメージクリア
            If Not picPhoto.Image Is Nothing Then
                ' The old image is released before loading starts. If the new file then fails to
                ' load, the picture box is left with no image rather than the previous one.
                picPhoto.Image.Dispose()
                picPhoto.Image = Nothing
            End If
            'バイナリデータ作成
            Using fs As New FileStream(imageFilePath, FileMode.Open, FileAccess.Read)
                ' GDI+ needs the source stream to stay open for as long as an image read by
                ' FromStream is in use. Copying it into a new Bitmap lets the FileStream close at
                ' the end of the Using without affecting the displayed photo or keeping the file
                ' locked.
                imgExportBmp = Image.FromStream(fs)
                picPhoto.Image = New Bitmap(imgExportBmp)
            End Using
        Catch ex As Exception
            Throw
        Finally
            ' Only the intermediate image read from the stream is disposed here. The copy now
            ' owned by the picture box stays alive.
            If Not imgExportBmp Is Nothing Then
                imgExportBmp.Dispose()
            End If
            imgExportBmp = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' 受験者写真画像を表示する
    ''' </summary>
    ''' <param name="buff">写真イメージのバイナリデータ</param>
    ''' <remarks></remarks>
    Private Sub SetBinaryImage(ByVal buff As Byte())

        'データベース(バイナリ)用
        Dim imgExportBmp As Bitmap = Nothing

        Try
            'イメージクリア
            If Not picPhoto.Image Is Nothing Then
                picPhoto.Image.Dispose()
                picPhoto.Image = Nothing
            End If
            'バイナリデータ作成
            Using ms As New MemoryStream(buff)
                ' A Nothing buffer makes the MemoryStream constructor throw ArgumentNullException,
                ' and bytes that do not form an image make FromStream throw ArgumentException.
                ' Either way the picture box has already been cleared above.
                imgExportBmp = Image.FromStream(ms)
                picPhoto.Image = New Bitmap(imgExportBmp)
            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not imgExportBmp Is Nothing Then
                imgExportBmp.Dispose()
            End If
            imgExportBmp = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' 初期化（データがない場合）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDefaultImage()

        Dim filePath As String
        Dim selfAssembly As System.Reflection.Assembly

        Try
            'イメージクリア
            If Not picPhoto.Image Is Nothing Then
                ' Releases the current image's GDI+ resources before the placeholder replaces it.
                ' Without this step they would wait for finalization.
                picPhoto.Image.Dispose()
                picPhoto.Image = Nothing
            End If

            '（イメージ画像を読み込む）
            Dim resourceName As String = String.Format("{0}.{1}", "TellaNex.Personal.Employ", "noimage.jpg")
            '実行中のアセンブリ
            selfAssembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' The resource name must equal the namespace plus file name, e.g.
            ' "TellaNex.Personal.Employ.noimage.jpg". If no resource has that name, this
            ' returns Nothing and the Bitmap constructor below throws.
            Dim fs As System.IO.Stream = selfAssembly.GetManifestResourceStream(resourceName)
            picPhoto.Image = New Bitmap(fs)

            'ルート写真ファイルが存在する場合、削除
            filePath = String.Format("{0}\{1}.jpg", VariableDefine.g_systemDataDirPath, lblExamineeNo.Text)
            ' The saved photo path is the examinee number plus .jpg under the system data
            ' directory; examinee 123 maps to <g_systemDataDirPath>\123.jpg. File.Exists keeps an
            ' absent file from being an error.
            If System.IO.File.Exists(filePath) Then
                System.IO.File.Delete(filePath)
            End If

        Catch ex As Exception
            Throw
        Finally
            ' Only the local reference is cleared.
            selfAssembly = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 最新の受験者データを取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MoveLastExamineeData()

        Dim businessExaminee As dtExamineeB = Nothing
        Dim dsExamineeData As DataSet = Nothing

        Try
            ' Unlike MoveExamineeData, this clears the form before loading, so no values from the
            ' previous record remain on screen.
            ClearFormView()

            '受験者情報取得
            businessExaminee = New dtExamineeB
            dsExamineeData = businessExaminee.GetLastExamineeData()

            'フォーム
            SetInfo(dsExamineeData, True)

        Catch ex As Exception
            Throw
        Finally
            ' The DataSet is disposed on both success and error, after SetInfo has returned.
            If dsExamineeData IsNot Nothing Then
                dsExamineeData.Dispose()
                dsExamineeData = Nothing
            End If
            businessExaminee = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 受験者データを取得する
    ''' </summary>
    ''' <param name="examineeNo"></param>
    ''' <remarks></remarks>
    Private Sub MoveExamineeData(ByVal examineeNo As Decimal)

        Dim businessExaminee As dtExamineeB = Nothing
        Dim dsExamineeData As DataSet = Nothing

        Try
            '受験者情報取得
            businessExaminee = New dtExamineeB
            dsExamineeData = businessExaminee.GetExamineeData(examineeNo)

            'フォーム
            SetInfo(dsExamineeData, True)

        Catch ex As Exception
            Throw
        Finally
            If dsExamineeData IsNot Nothing Then
                dsExamineeData.Dispose()
                dsExamineeData = Nothing
            End If
            businessExaminee = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' 新規用の画面情報を取得する
    ''' </summary>
    ''' <param name="isFormClear">フォームのクリアフラグ</param>
    ''' <remarks></remarks>
    Private Sub MoveNewExamineeData(ByVal isFormClear As Boolean)

        Dim businessExaminee As dtExamineeB = Nothing
        Dim dsExamineeData As DataSet = Nothing

        Try
            ' Callers pass False when the form should keep its current contents while the empty
            ' record's data is applied through SetInfo.
            If isFormClear = True Then
                ClearFormView()
            End If

            '受験者情報取得
            businessExaminee = New dtExamineeB
            dsExamineeData = businessExaminee.GetEmptyExamineeData()

            'フォーム
            SetInfo(dsExamineeData, True)

        Catch ex As Exception
            Throw
        Finally
            If dsExamineeData IsNot Nothing Then
                dsExamineeData.Dispose()
                dsExamineeData = Nothing
            End If
            businessExaminee = Nothing

        End Try
    End Sub
    ''' <summary>
    ''' 前の受験者データを取得する
    ''' </summary>
    ''' <param name="examineeNo"></param>
    ''' <remarks></remarks>
    Private Function MovePreviousExamineeData(ByVal examineeNo As Decimal) As Boolean

        Dim businessExaminee As dtExamineeB = Nothing
        Dim dsExaminee As DataSet = Nothing
        ' blnRet starts False and is passed to SetInfo as its second argument. The function
        ' returns whatever blnRet holds once SetInfo is done.
        Dim blnRet As Boolean = False

        Try
            ' For examinee number 1 or lower there is no lookup and the result is False, so
            ' examinee 1 never triggers a query for a previous record.
            If examineeNo > 1 Then
                '受験者情報取得
                businessExaminee = New dtExamineeB
                dsExaminee = businessExaminee.GetPreviousExamineeData(examineeNo)

                'フォーム
                SetInfo(dsExaminee, blnRet)
            End If

            Return blnRet

        Catch ex As Exception
            Throw
        Finally
            If dsExaminee IsNot Nothing Then
                dsExaminee.Dispose()
                dsExaminee = Nothing
            End If
            businessExaminee = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 次の受験者データを取得する
    ''' </summary>
    '''<param name="examineeNo">受験者コード</param>
    ''' <remarks></remarks>
    Private Function MoveNextExamineeData(ByVal examineeNo As Decimal) As Boolean

        Dim businessExaminee As dtExamineeB = Nothing
        Dim dsExaminee As DataSet = Nothing
        Dim blnRet As Boolean = False

        Try
            ' A next record is looked up only when the form is in Modified mode. In any other edit
            ' mode this returns False without querying.
            If m_editMode = DataRowState.Modified Then
                '受験者情報取得
                businessExaminee = New dtExamineeB
                dsExaminee = businessExaminee.GetNextExamineeData(examineeNo)

                'フォーム
                SetInfo(dsExaminee, blnRet)
            End If

            Return blnRet

        Catch ex As Exception
            Throw
        Finally
            If dsExaminee IsNot Nothing Then
                dsExaminee.Dispose()
                dsExaminee = Nothing
            End If
            businessExaminee = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 受験者データを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateApplicationData()

        Dim businessExaminee As dtExamineeB

        Try
            '受験者情報取得
            GetExamineeInfo()
            GetExamineeQualificationInfo()
            GetExamineeAddressInfo()
            GetExamineeSchoolHistoryInfo()
            GetExamineeCompanyHistoryInfo()

            '受験者情報登録(Insert/Update/Delete)
            businessExaminee = New dtExamineeB
            businessExaminee.ExcuteExamineeData(m_examineeData)

            '編集モード設定
            SetEditMode(DataRowState.Modified)

            ' The label shows the enum name of m_editMode as it stands after SetEditMode, for
            ' example Modified.
            lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        Finally
            businessExaminee = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 受験者データを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteApplicationData()

        Dim businessDutyHistory As dtDutyHistoryB
        Dim businessExaminee As dtExamineeB
        Dim businessExamineeTest As dtExamineeTestB
        Dim examineeNo As Decimal
        Dim blnChange As Boolean
        Try
            ' CType throws InvalidCastException when the label text is not a number, and in that
            ' case nothing below it runs.
            examineeNo = CType(lblExamineeNo.Text, Decimal)

            '職務経歴データ
            businessDutyHistory = New dtDutyHistoryB
            businessExamineeTest = New dtExamineeTestB
            businessExaminee = New dtExamineeB
            ' Duty history and test records are deleted first and the examinee record last. Each
            ' step runs only if the previous one did not throw.
            businessDutyHistory.DeleteDutyHistoryInfo(examineeNo)
            businessExamineeTest.DeleteExamineeTestInfo(examineeNo)
            businessExaminee.DeleteExamineeData(examineeNo)

            '次の受験者データからセット
            blnChange = MoveNextExamineeData(examineeNo)
            If Not blnChange Then
                blnChange = MovePreviousExamineeData(examineeNo)
                If Not blnChange Then
                    MoveNewExamineeData(True)
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            businessExaminee = Nothing
            businessDutyHistory = Nothing
            businessExamineeTest = Nothing
        End Try
    End Sub

#End Region

End Class
