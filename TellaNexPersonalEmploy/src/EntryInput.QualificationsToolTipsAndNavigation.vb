' Manages the qualification list on the applicant entry form, the help text of its controls, and
' moving between applicant records. Two list boxes stay aligned by index. lstQualificationInfo
' shows the padded name plus the acquisition month. lstQualificationID holds the ID, the month
' without its slash, the name and a DataRowState name, all joined with ControlChars.Back. Saved
' rows that are removed move to lstQualificationDelete with state Deleted, so inserts, updates and
' deletes stay distinguishable. The context menu and double-click reach the button handlers
' through PerformClick, and tooltips set by SetToolTip double as status-strip help on focus. The
' Move methods load an applicant data set through dtApplicantB, fill the form, set the edit mode
' and keep the set in m_applicantData.
Option Explicit On 

Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data

Imports Smart.Common.ClassLibrary
Imports Smart.Common.ConfigurationSettings
Imports Smart.Common.InheritFormLibrary
Imports Smart.Common.ControlLibrary
Imports TellaNex.Business
Imports TellaNex.Define
Imports TellaNex.Common.Forms

Partial Public Class EntryInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "変数定義"


#End Region

    '-------------------------------------
    '資格情報登録ボタン
    '-------------------------------------
    Private Sub btnQualificationEntry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQualificationEntry.Click
        ' Adds or replaces one qualification taken from the name and month boxes. Nothing happens
        ' unless both boxes are non-empty, and the month must pass IsDate once "/01" is appended,
        ' e.g. "2015/04" becomes "2015/04/01". The edited entry always ends up at index 0 of both
        ' lists, which keeps the two lists aligned by position.
        Dim procResult As Integer
        Dim qualificationData As String = String.Empty
        Dim mQualification As mtQualificationB = Nothing

        ' -1 doubles as the "not found" answer of GetQualificationID, which is checked further
        ' down.
        Dim qualificationID As Decimal = -1
        Dim tmpArray() As String
        Dim qualificationName As String = String.Empty
        Dim qualificationTiming As String = String.Empty

        ' Index of an existing entry with the same name, valid in both lists, or -1 when the name
        ' is new.
        Dim checkIndex As Integer = -1

        Try

            If Not (txtQualificationName.Text = String.Empty) AndAlso _
            Not (txtTiming.Text = String.Empty) Then

                '日付チェック
                If IsDate(String.Format("{0}/01", txtTiming.Text)) Then

                    '資格情報表示用データの作成
                    qualificationData = StringUtility.PadRight(txtQualificationName.Text.Trim, 40, " "c)
                    'リストから同じデータが存在するかをチェック
                    'Containsメソッドは完全一致にしか反応しない
                    For i As Integer = 0 To lstQualificationInfo.Items.Count - 1
                        ' The padded 40-column name is matched as a prefix, so only the name part
                        ' of each shown item is compared. An entry with the same name and a
                        ' different month is still found. A name that is only the start of a
                        ' longer name is not matched, because the padding spaces must match too.
                        If lstQualificationInfo.Items(i).ToString.StartsWith(qualificationData) Then
                            checkIndex = i
                            Exit For
                        End If
                    Next

                    ' Display form is the padded name, a space, a Back character as field
                    ' separator, then the month as typed, e.g. "Bookkeeping" padded to 40 columns
                    ' followed by " \b2015/04".
                    qualificationData = String.Format("{0} {1}{2}", qualificationData, ControlChars.Back, txtTiming.Text)

                    '入力された資格名称の取得（比較用）
                    qualificationName = txtQualificationName.Text.Trim

                    ' An existing entry moves to the top of the display list whether or not its
                    ' month changed. The ID list is reordered later from the same checkIndex,
                    ' which still points at the old ID row because that list has not been touched
                    ' yet.
                    If 0 <= checkIndex Then
                        If Not (lstQualificationInfo.Items(checkIndex).Equals(qualificationData)) Then
                            lstQualificationInfo.Items.RemoveAt(checkIndex)
                            lstQualificationInfo.Items.Insert(0, qualificationData)

                            '資格IDの取得
                            tmpArray = lstQualificationID.Items(checkIndex).ToString.Split(ControlChars.Back)
                            qualificationID = CDec(tmpArray(0))
                        Else
                            '資格情報IDリストと並びを合わせる
                            lstQualificationInfo.Items.RemoveAt(checkIndex)
                            lstQualificationInfo.Items.Insert(0, qualificationData)
                        End If


                        '資格IDの取得
                        tmpArray = lstQualificationID.Items(checkIndex).ToString.Split(ControlChars.Back)
                        ' Field 0 of the ID row is the stored qualification ID, reused so the
                        ' replaced entry keeps its identity.
                        qualificationID = CDec(tmpArray(0))
                    Else
                        '「登録されていない資格」であれば、「mtQualification]に資格名称を登録
                        '資格名称がDBに存在せず、リスト見に表示されない場合はDBに資格を登録する
                        mQualification = New mtQualificationB
                        ' Only reached for names not already in the list; the name is looked up in
                        ' the master table, where -1 means absent.
                        qualificationID = mQualification.GetQualificationID(qualificationName)

                        '存在していなかった場合、新規に登録
                        If qualificationID = -1 Then
                            ' A name missing from the master table is inserted there at once,
                            ' before the applicant itself is saved, with the ID variable handed to
                            ' Insert together with the name.
                            procResult = mQualification.Insert(qualificationName, qualificationID)
                        End If

                        ' Goes to the top of the display list to match the ID row that is inserted
                        ' at index 0 below.
                        lstQualificationInfo.Items.Insert(0, qualificationData)
                    End If

                    '資格情報IDリスト表示用データ
                    qualificationTiming = txtTiming.Text.Replace("/", String.Empty)
                    ' ID row layout is ID, month without slash, then name, with the state appended
                    ' below; e.g. ID 12, "2015/04" and "Bookkeeping" give 12\b201504\bBookkeeping.
                    qualificationData = String.Format("{1}{0}{2}{0}{3}", ControlChars.Back, qualificationID, qualificationTiming, qualificationName)
                    '資格情報IDリスト表示用データのステータス
                    If 0 <= checkIndex Then
                        tmpArray = lstQualificationID.Items(checkIndex).ToString.Split(ControlChars.Back)
                        ' The old row's state decides the new one. Added stays Added because the
                        ' row is still unsaved, and Modified stays Modified. Unchanged becomes
                        ' Modified only when the slashless month differs from field 1, e.g. 201504
                        ' stored against 201604 typed.
                        Select Case CType([Enum].Parse(GetType(DataRowState), tmpArray(3)), DataRowState)
                            Case DataRowState.Added
                                qualificationData = String.Format("{1}{0}{2}", ControlChars.Back, qualificationData, DataRowState.Added.ToString)
                            Case DataRowState.Modified
                                qualificationData = String.Format("{1}{0}{2}", ControlChars.Back, qualificationData, DataRowState.Modified.ToString)
                            Case DataRowState.Unchanged
                                If (qualificationTiming.Equals(tmpArray(1))) Then
                                    qualificationData = String.Format("{1}{0}{2}", ControlChars.Back, qualificationData, DataRowState.Unchanged.ToString)
                                Else
                                    qualificationData = String.Format("{1}{0}{2}", ControlChars.Back, qualificationData, DataRowState.Modified.ToString)
                                End If
                        End Select

                        ' Removing and reinserting at 0 mirrors the move already made in
                        ' lstQualificationInfo.
                        lstQualificationID.Items.RemoveAt(checkIndex)
                        lstQualificationID.Items.Insert(0, qualificationData)

                    Else
                        ' A name not yet in the list starts out as Added.
                        qualificationData = String.Format("{1}{0}{2}", ControlChars.Back, qualificationData, DataRowState.Added.ToString)

                        '削除リストから探し追加リストにもあればModifyに変更する
                        For i As Integer = 0 To lstQualificationDelete.Items.Count - 1
                            ' Delete-list rows use the same four-field layout, with the name in
                            ' field 2.
                            tmpArray = lstQualificationDelete.Items(i).ToString.Split(ControlChars.Back)

                            ' Re-adding a qualification that was removed from a saved row revives
                            ' that row. Its old ID replaces the one looked up above, and the state
                            ' becomes Modified instead of Added. E.g. deleting saved ID 12 and
                            ' entering it again yields 12\b...\bModified, with nothing left in the
                            ' delete list.
                            If tmpArray(2).Equals(qualificationName) Then
                                qualificationID = CDec(tmpArray(0))

                                'データを削除し
                                lstQualificationDelete.Items.RemoveAt(i)

                                '追加して入るデータのステータスを変更する
                                tmpArray = qualificationData.Split(ControlChars.Back)
                                tmpArray(3) = DataRowState.Modified.ToString
                                qualificationData = Join(tmpArray, ControlChars.Back)

                                ' Leaving right after RemoveAt keeps the loop from reading past
                                ' the shortened list.
                                Exit For
                            End If

                        Next

                        lstQualificationID.Items.Insert(0, qualificationData)
                    End If

                    '入力項目をクリア
                    txtQualificationName.Clear()
                    ' The boxes are cleared only after a successful entry; a rejected month keeps
                    ' the input for correction.
                    txtTiming.Clear()
                Else
                    ShowExclamationMessage("取得年月の形式が正しくありません", Me.FormTitle, 100)
                End If

            End If

            ' Focus returns to the name box on every path without an exception, including when a
            ' box was empty.
            txtQualificationName.Focus()

        Catch ex As Exception
            ' Any failure is shown as a message instead of being raised, such as a non-numeric ID
            ' field in CDec or an unknown state name in Enum.Parse.
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            mQualification = Nothing
            tmpArray = Nothing
        End Try

    End Sub

    '-------------------------------------
    '資格情報削除ボタン
    '-------------------------------------
    Private Sub btnQualificationDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQualificationDelete.Click
        ' Removes the selected qualification; with no selection (-1) nothing changes. The same
        ' index addresses both lists, so the display item is removed first and the ID row is then
        ' read at that index. Rows never saved (Added) are simply dropped. Saved rows (Unchanged
        ' or Modified) are marked Deleted and kept at the top of lstQualificationDelete, where the
        ' entry handler can revive them.
        Dim selectedIndex As Integer
        Dim tmpArray() As String

        Try
            'リストボックスの選択を削除
            selectedIndex = lstQualificationInfo.SelectedIndex
            If 0 <= selectedIndex Then

                lstQualificationInfo.Items.RemoveAt(selectedIndex)

                tmpArray = lstQualificationID.Items(selectedIndex).ToString.Split(ControlChars.Back)

                '保存された行（登録ボタン後）の場合、削除ボタンを押したら削除情報を記憶
                Select Case CType([Enum].Parse(GetType(DataRowState), tmpArray(3)), DataRowState)
                    Case DataRowState.Added
                        '追加行の場合・・・リストビューと資格情報リストから該当データを削除
                        lstQualificationID.Items.RemoveAt(selectedIndex)
                    Case DataRowState.Unchanged, DataRowState.Modified
                        '保存済みの場合・・・資格情報リスト（該当データのステータスをDeleteにして）削除リストに移す
                        tmpArray(3) = DataRowState.Deleted.ToString
                        lstQualificationID.Items.RemoveAt(selectedIndex)
                        lstQualificationDelete.Items.Insert(0, Join(tmpArray, ControlChars.Back))
                    Case Else
                        'ないとは思うが・・・
                End Select
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            tmpArray = Nothing
        End Try

    End Sub

    '-------------------------------------
    '資格情報検索ボタン
    '[見るだけの検索窓]
    '-------------------------------------
    Private Sub btnQualificationSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQualificationSearch.Click
        ' Opens the lookup dialog over the mtQualification master, listing QualificationName
        ' ordered by QualificationID ascending. Choosing an entry only fills the name box and
        ' moves focus to the month box; nothing reaches the lists until the entry button is
        ' pressed. Cancel or an error puts focus back on the name box.
        Dim dlgResult As DialogResult
        Dim orderBy As String

        Try
            'ダイアログ生成
            orderBy = String.Format("{0} ASC", "QualificationID")
            ' Using disposes the dialog once its result and SelectedText have been read.
            Using dlgSearchForm As New SearchForm

                dlgResult = dlgSearchForm.ShowDialog("資格", "mtQualification", New String() {"QualificationName"}, New String() {"QualificationID"}, orderBy)

                If DialogResult.OK = dlgResult Then
                    txtQualificationName.Text = dlgSearchForm.SelectedText
                    txtTiming.Focus()
                Else
                    txtQualificationName.Focus()
                End If

            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
            txtQualificationName.Focus()
        End Try

    End Sub


    '-------------------------------------
    '資格情報リストボックスダブルクリック
    '-------------------------------------
    Private Sub lstQualificationInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstQualificationInfo.DoubleClick

        ' Double-click shares the context menu's edit handler, but only with an item selected,
        ' because tsmiEdit_Click indexes by SelectedIndex.
        If 0 <= lstQualificationInfo.SelectedIndex Then
            tsmiEdit.PerformClick()
        End If

    End Sub

    '-------------------------------------
    '資格情報リスト・コンテキストメニュー表示
    '-------------------------------------
    Private Sub cmsQualification_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsQualification.Opening
        ' Edit and delete are enabled only while an item is selected; the all-delete item is not
        ' changed here.
        tsmiEdit.Enabled = (0 <= lstQualificationInfo.SelectedIndex)
        tsmiDelete.Enabled = (0 <= lstQualificationInfo.SelectedIndex)
    End Sub

    '-------------------------------------
    '資格情報編集（クリック）
    '-------------------------------------
    Private Sub tsmiEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEdit.Click
        ' Copies the selected entry back into the input boxes. Splitting on Back gives the padded
        ' name and the month, both trimmed, e.g. "Bookkeeping    \b2015/04" yields "Bookkeeping"
        ' and "2015/04". Pressing the entry button afterwards replaces that same entry, because
        ' the name prefix still matches.
        Dim tmpValue As String
        Dim tmpArray() As String

        Try
            'リストビューより値を取得し、分割を行う。
            tmpValue = lstQualificationInfo.Items(lstQualificationInfo.SelectedIndex).ToString

            tmpArray = tmpValue.Split(ControlChars.Back)
            txtQualificationName.Text = tmpArray(0).Trim
            txtTiming.Text = tmpArray(1).Trim

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    '-------------------------------------
    '資格情報削除（クリック）
    '-------------------------------------
    Private Sub tsmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiDelete.Click
        ' Goes through the button handler, so the same Added and saved-row rules apply.
        btnQualificationDelete.PerformClick()
    End Sub

    '-------------------------------------
    '資格情報全件削除
    '-------------------------------------
    Private Sub tsmiAllDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAllDelete.Click
        ' Walks from the last index down to 0, selecting each item and clicking delete, so each
        ' removal only shifts items already handled; with 3 items the order is 2, 1, 0. Every item
        ' thus follows the same Added and saved-row rules as a single delete.
        Try
            ' BeginUpdate suppresses repainting during the loop; EndUpdate in Finally restores it
            ' even after an error.
            lstQualificationInfo.BeginUpdate()

            For index As Integer = lstQualificationInfo.Items.Count() - 1 To 0 Step -1

                lstQualificationInfo.SelectedIndex = index
                btnQualificationDelete.PerformClick()
            Next

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            lstQualificationInfo.EndUpdate()
        End Try

    End Sub

#Region "フォーカス入りでフッダーメニューにデフォルトメッセージを設定するプロシージャ"
    ''' <summary>
    '''各コントロールのフォーカスが入ったらフッダーメニューにそのコントロールに設定されている
    '''説明内容を表示するプロシージャ
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _
        btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, _
        btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, _
        btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, _
        btnEsc.Enter, txtFamilyNameKana.Enter, txtFirstNameKana.Enter, _
        txtFamilyName.Enter, txtFirstName.Enter, txtBirthday.Enter, _
        txtZipCode.Enter, txtPrefecture.Enter, txtIntroducer.Enter, _
        txtCity.Enter, txtAddressNO.Enter, txtAddressOther.Enter, _
        txtMailAddress.Enter, txtPortableMailAddress.Enter, txtSchoolName.Enter, _
        txtSelfAdvertisement.Enter, txtRequestNotes.Enter, txtQualificationName.Enter, _
        txtTiming.Enter, btnQualificationEntry.Enter, btnQualificationDelete.Enter, _
        txtBirthdayEra.Enter, txtBirthdayDay.Enter, txtBirthdayYear.Enter, _
        txtBirthdayMonth.Enter, rdoSex1.Enter, rdoSex2.Enter, _
        rdoNewGraduateClass1.Enter, rdoNewGraduateClass2.Enter, _
        rdoGraduateClass1.Enter, rdoGraduateClass2.Enter, _
        rdoGraduateClass3.Enter, btnQualificationSearch.Enter, _
        txtTelephone.Enter, txtPortablephone.Enter, btnAddressSearch.Enter, _
        rdoEntryClass1.Enter, rdoEntryClass2.Enter, rdoEntryClass3.Enter, rdoEntryClass4.Enter

        ' The status strip shows whatever tooltip SetToolTip gave the control that just gained
        ' focus, or an empty string if it has none. A new control needs both a tooltip and an
        ' entry in the Handles list.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

    End Sub
#End Region

#Region "各コントロールに説明を持たせるプロシージャ"
    ''' <summary>
    ''' 各コントロールに説明を持たせるプロシージャ
    ''' </summary>
    Private Sub SetToolTip()

        ' Assigns help texts that also serve as status-strip messages. The Esc and F11 texts
        ' depend on OwnerFormTitle: when it is empty they point back to the menu, otherwise they
        ' name the owner screen. Most texts embed the labels' current text, so they reflect the
        ' labels as they are at the time of the call.
        Try
            '共通項目が読み込まれた場合
            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")                                                                     'F0
            Else
                Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))                                    'F0
            End If
            Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")                                                                     'F1
            Me.ttipDescription.SetToolTip(btnF2, "データをコピーして新規作成します")                                                             'F2
            Me.ttipDescription.SetToolTip(btnF3, "データをクリアして新規作成します")                                                             'F3
            Me.ttipDescription.SetToolTip(btnF4, "　")                                                                                          'F4
            Me.ttipDescription.SetToolTip(btnF5, "照会画面に遷移します")                                                                         'F5
            Me.ttipDescription.SetToolTip(btnF6, "前のレコードに移動します")                                                                     'F6
            Me.ttipDescription.SetToolTip(btnF7, "次のレコードに移動します")                                                                     'F7
            Me.ttipDescription.SetToolTip(btnF8, "データを削除します")                                                                          'F8
            Me.ttipDescription.SetToolTip(btnF9, "入力データをクリアします")                                                                     'F9
            Me.ttipDescription.SetToolTip(btnF10, "説明会通知書を出力します")                                                                    'F10
            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(btnF11, "入力データを登録し、メニューに戻ります")                                                 'F11
            Else
                Me.ttipDescription.SetToolTip(btnF11, String.Format("入力データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))                'F11
            End If
            Me.ttipDescription.SetToolTip(btnF12, "入力データを登録します")                                                                      'F12

            '就業情報
            Me.ttipDescription.SetToolTip(btnAddressSearch, "住所を検索します")                                                                 '住所検索
            Me.ttipDescription.SetToolTip(btnQualificationEntry, "資格情報をリストに登録します")                                                 '資格登録
            Me.ttipDescription.SetToolTip(btnQualificationDelete, "資格情報をリストから削除します")                                             '資格削除
            Me.ttipDescription.SetToolTip(btnQualificationSearch, "資格情報を検索します")                                                       '資格検索
            ' Every radio button in the panel gets the panel's text, so the message appears
            ' whichever option has focus. The typed loop variable requires every child of the
            ' panel to be this RadioButton type.
            For Each rdoTarget As Smart.Common.ControlLibrary.RadioButton In flpEntryClass.Controls
                Me.ttipDescription.SetToolTip(rdoTarget, String.Format("必須項目です。{0}は必ず選択してください", Me.lblEntryClassTitle.Text))    '新卒区分
            Next
            Me.ttipDescription.SetToolTip(flpEntryClass, String.Format("必須項目です。{0}は必ず選択してください", Me.lblEntryClassTitle.Text))   '新卒区分
            ' Fix truncates toward zero, so Fix(20) is simply 20.
            Me.ttipDescription.SetToolTip(txtIntroducer, String.Format("{0}は{1}文字以下で入力してください", Me.lblIntroducerTitle.Text, Fix(20)))'紹介者

            '個人情報
            Me.ttipDescription.SetToolTip(txtFamilyName, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", Me.lblNameTitle.Text, Me.lblFamilyNameTitle.Text, Fix(20)))    '氏名
            Me.ttipDescription.SetToolTip(txtFirstName, String.Format("必須項目です。{0}の{1}は{2}文字以下で入力してください", Me.lblNameTitle.Text, Me.lblFirstNameTitle.Text, Fix(20)))          '氏名
            Me.ttipDescription.SetToolTip(txtFamilyNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFamilyNameTitle.Text, Fix(20)))  'フリガナ
            Me.ttipDescription.SetToolTip(txtFirstNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFirstNameTitle.Text, Fix(20)))  'フリガナ
            For Each rdoTarget As Smart.Common.ControlLibrary.RadioButton In flpSex.Controls
                Me.ttipDescription.SetToolTip(rdoTarget, String.Format("必須項目です。{0}必ず選択してください", Me.lblSexTitle.Text))
            Next
            Me.ttipDescription.SetToolTip(flpSex, String.Format("必須項目です。{0}は必ず選択してください", Me.lblSexTitle.Text))
            Me.ttipDescription.SetToolTip(txtBirthday, String.Format("必須項目です。{0}は""yyyy/MM/dd""形式で入力してください", Me.lblBirthdayTitle.Text))                                             '生年月日
            Me.ttipDescription.SetToolTip(txtBirthdayEra, "和暦年号は2文字以下で入力してください")                                                                                      '生年月日和暦
            Me.ttipDescription.SetToolTip(txtBirthdayYear, "和暦年は2文字で入力してください")                                                                                              '生年月日年
            Me.ttipDescription.SetToolTip(txtBirthdayMonth, "月は2文字で入力してください")                                                                                                 '生年月日月
            Me.ttipDescription.SetToolTip(txtBirthdayDay, "日は2文字で入力してください")                                                                                                   '生年月日日

            '連絡先
            Me.ttipDescription.SetToolTip(txtZipCode, String.Format("{0} {1}は{2}文字で入力してください", Me.lblContactTitle.Text, Me.lblZipCodeTitle.Text, 8))               '郵便番号
            Me.ttipDescription.SetToolTip(txtPrefecture, String.Format("{0} {1}は{2}文字で入力してください", Me.lblContactTitle.Text, Me.lblPrefecturesTitle.Text, Fix(4)))             '都道府県
            Me.ttipDescription.SetToolTip(txtCity, String.Format("{0} {1}は{2}文字で入力してください", Me.lblContactTitle.Text, Me.lblCityTitle.Text, Fix(30)))                           '市区町村
            Me.ttipDescription.SetToolTip(txtAddressNO, String.Format("{0} {1}は{2}文字で入力してください", Me.lblContactTitle.Text, Me.lblAddressNOTitle.Text, Fix(30)))                 '町・番地
            Me.ttipDescription.SetToolTip(txtAddressOther, String.Format("{0} {1}は{2}文字で入力してください", Me.lblContactTitle.Text, Me.lblAddressOtherTitle.Text, Fix(30)))           '建物名
            Me.ttipDescription.SetToolTip(txtTelephone, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblTelephoneTitle.Text, 15))                       '電話番号
            Me.ttipDescription.SetToolTip(txtPortablephone, String.Format("{0}は{1}文字以下で入力してください", Me.lblPortablephoneTitle.Text, 15))                             '携帯
            ' The panel text states the rule that at least one of the two phone numbers must be
            ' given.
            Me.ttipDescription.SetToolTip(pnlPhone, String.Format("{0}と{1}のどちらかは必ず入力してください", Me.lblTelephoneTitle.Text, Me.lblPortablephoneTitle.Text))
            Me.ttipDescription.SetToolTip(txtMailAddress, String.Format("{0}は{1}文字以下で入力してください", Me.lblMailAddressTitle.Text, 60))                              'PCメールアドレス
            Me.ttipDescription.SetToolTip(txtPortableMailAddress, String.Format("{0}は{1}文字以下で入力してください", Me.lblPortableMailAddressTitle.Text, 60))        '携帯メールアドレス

            '最終学歴
            Me.ttipDescription.SetToolTip(txtSchoolName, String.Format("{0} {1}は{2}文字以下で入力してください", Me.lblLastEducationTitle.Text, Me.lblSchoolNameTitle.Text, 40)) '学校名
            For Each rdoTarget As Smart.Common.ControlLibrary.RadioButton In flpGraduateClass.Controls
                Me.ttipDescription.SetToolTip(rdoTarget, String.Format("{0} {1}は必ず選択してください", Me.lblLastEducationTitle.Text, Me.lblGraduateClassTitle.Text))                    '卒業区分
            Next
            Me.ttipDescription.SetToolTip(flpGraduateClass, String.Format("{0} {1}は必ず選択してください", Me.lblLastEducationTitle.Text, Me.lblGraduateClassTitle.Text))           '卒業区分

            '応募種別
            For Each rdoTarget As Smart.Common.ControlLibrary.RadioButton In flpNewGraduateClass.Controls
                Me.ttipDescription.SetToolTip(rdoTarget, String.Format("{0}必ず選択してください", Me.lblNewGraduateClassTitle.Text))                                                 '新卒区分
            Next
            Me.ttipDescription.SetToolTip(flpNewGraduateClass, String.Format("{0}は必ず選択してください", Me.lblNewGraduateClassTitle.Text))                                            '新卒区分

            '応募内容
            Me.ttipDescription.SetToolTip(txtSelfAdvertisement, String.Format("{0}は{1}文字以下で入力してください", Me.lblSelfAdvertisementTitle.Text, Fix(127.5)))        '自己PR
            ' Both long-text limits print as 127, the truncation of 127.5.
            Me.ttipDescription.SetToolTip(txtRequestNotes, String.Format("{0}は{1}文字以下で入力してください", Me.lblRequestNotesTitle.Text, Fix(127.5)))                   '要望・特記

            '資格
            Me.ttipDescription.SetToolTip(txtQualificationName, String.Format("{0} {1}は{2}文字以下で入力してください", Me.lblQualificationTitle.Text, Me.lblQualificationNameTitle.Text, 40))                          '資格名称
            Me.ttipDescription.SetToolTip(txtTiming, String.Format("{0} {1}は""yyyy/MM""形式で入力してください", Me.lblQualificationTitle.Text, Me.lblQualificationTimingTitle.Text))

        Catch ex As Exception
            ' Errors are rethrown unchanged to the caller.
            Throw
        Finally

        End Try

    End Sub
#End Region

    '-------------------------------------
    '最終応募者データの移動
    '編集モードをChangeに変更
    '-------------------------------------
    Private Sub MoveLastApplicantData()
        ' Loads the most recent applicant into the form after ClearFormView. If the dtApplicant
        ' table returned by dtApplicantB has a row, that first row and the
        ' dtApplicantQualification table fill the form and the mode becomes Modified. Otherwise a
        ' fresh row numbered 1 is built from the operator and system date in m_loginInfo, and the
        ' mode becomes Added. Either way the data set is stored in m_applicantData and lblEditMode
        ' shows m_editMode.
        Dim applicant As dtApplicantB = Nothing
        Dim applicantData As DataSet = Nothing
        Dim applicantRow As DataRow = Nothing

        Try

            'フォームの初期化＆データセット生成
            Call ClearFormView()
            applicant = New dtApplicantB
            applicantData = applicant.GetLastApplicantData()

            'データが存在した場合（通常データが存在）
            If (0 < applicantData.Tables("dtApplicant").Rows.Count) Then

                '応募者情報
                For Each applicantTable As DataTable In applicantData.Tables
                    ' Tables are matched by name, so table order does not matter and other tables
                    ' are ignored.
                    If (applicantTable.TableName.Equals("dtApplicant")) Then
                        Call SetApplicantInfo(applicantTable.Rows(0))
                    ElseIf (applicantTable.TableName.Equals("dtApplicantQualification")) Then
                        Call SetApplicantQualificationInfo(applicantTable)
                    End If
                Next

                '編集モード設定
                Call SetEditMode(DataRowState.Modified)

            Else

                '応募者情報が存在しなかった場合（最終応募者データの取得に失敗した場合）
                '基本情報を新規入力とする
                applicantRow = applicantData.Tables("dtApplicant").NewRow

                With applicantRow
                    ' Number 1 is used when no last applicant row comes back.
                    .Item("ApplicantNO") = 1L
                    .Item("EntryOperatorID") = m_loginInfo.OperatorID
                    .Item("OperatorName") = m_loginInfo.OperatorName
                    ' EntryDate is stored as a yyyy/MM/dd string, e.g. 2015/04/01, rather than as
                    ' a date value.
                    .Item("EntryDate") = m_loginInfo.SystemDate.ToString("yyyy/MM/dd")
                    .Item("BriefingID") = 0D
                    ' RowState is a data column holding the enum name, separate from the DataRow's
                    ' own state.
                    .Item("RowState") = DataRowState.Added.ToString

                    'フォームデータ配置
                    Me.lblApplicantNO.Text = .Item("ApplicantNO").ToString
                    Me.lblEntryOperatorID.Text = .Item("EntryOperatorID").ToString
                    Me.lblEntryOperatorName.Text = .Item("OperatorName").ToString
                    Me.lblEntryDate.Text = .Item("EntryDate").ToString

                End With

                '応募者データに新規行を追加
                applicantData.Tables("dtApplicant").Rows.Add(applicantRow)

                '編集モード設定
                Call SetEditMode(DataRowState.Added)

            End If

            '対象データを表示領域に保持
            m_applicantData = applicantData

            '編集モード表示
            Me.lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        Finally

            If Not (applicantData Is Nothing) Then
                applicantData.Dispose()
                applicantData = Nothing
            End If
            applicant = Nothing

        End Try

    End Sub

    '-------------------------------------
    '応募者データの移動
    '編集モードをChangeに変更
    '-------------------------------------
    Private Sub MoveApplicantData(ByVal applicantNo As Decimal)
        ' Follows the same flow as MoveLastApplicantData, but for the applicant numbered
        ' applicantNo. When that number yields no row, the form falls back to a new record
        ' numbered 1, not applicantNo.
        Dim applicant As dtApplicantB = Nothing
        Dim applicantData As DataSet = Nothing
        Dim applicantRow As DataRow = Nothing

        Try

            'フォームの初期化＆データセット生成
            Call ClearFormView()
            applicant = New dtApplicantB
            applicantData = applicant.GetApplicantData(applicantNo)

            'データが存在した場合（通常データが存在）
            If (0 < applicantData.Tables("dtApplicant").Rows.Count) Then

                '応募者情報
                For Each applicantTable As DataTable In applicantData.Tables
                    If (applicantTable.TableName.Equals("dtApplicant")) Then
                        Call SetApplicantInfo(applicantTable.Rows(0))
                    ElseIf (applicantTable.TableName.Equals("dtApplicantQualification")) Then
                        Call SetApplicantQualificationInfo(applicantTable)
                    End If
                Next

                '編集モード設定
                Call SetEditMode(DataRowState.Modified)

            Else

                '応募者情報が存在しなかった場合（最終応募者データの取得に失敗した場合）
                '基本情報を新規入力とする
                applicantRow = applicantData.Tables("dtApplicant").NewRow

                With applicantRow
                    .Item("ApplicantNO") = 1L
                    .Item("EntryOperatorID") = m_loginInfo.OperatorID
                    .Item("OperatorName") = m_loginInfo.OperatorName
                    .Item("EntryDate") = m_loginInfo.SystemDate.ToString("yyyy/MM/dd")
                    .Item("BriefingID") = 0D
                    .Item("RowState") = DataRowState.Added.ToString

                    'フォームデータ配置
                    Me.lblApplicantNO.Text = .Item("ApplicantNO").ToString
                    Me.lblEntryOperatorID.Text = .Item("EntryOperatorID").ToString
                    Me.lblEntryOperatorName.Text = .Item("OperatorName").ToString
                    Me.lblEntryDate.Text = .Item("EntryDate").ToString

                End With

                '応募者データに新規行を追加
                applicantData.Tables("dtApplicant").Rows.Add(applicantRow)

                '編集モード設定
                Call SetEditMode(DataRowState.Added)

            End If

            '対象データを表示領域に保持
            m_applicantData = applicantData

            '編集モード表示
            Me.lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        Finally

            If Not (applicantData Is Nothing) Then
                applicantData.Dispose()
                applicantData = Nothing
            End If
            applicant = Nothing

        End Try

    End Sub

    '-------------------------------------
    '新規データの生成
    '編集モードをAppendに変更
    '-------------------------------------
    Private Sub MoveNewApplicantData(ByVal isFormClear As Boolean)
        ' Prepares a blank record for a new applicant from the empty data set. With isFormClear
        ' False the form is not cleared, so values already on screen stay and only the number,
        ' operator and date labels are replaced. The number is one past the largest stored, e.g. a
        ' maximum of 57 gives 58.
        Dim applicant As dtApplicantB = Nothing
        Dim applicantData As DataSet = Nothing
        Dim applicantRow As DataRow = Nothing

        Try

            If (isFormClear) Then Call ClearFormView() 'フォームの初期化

            'データセット生成（空のレコードが作成された状態のデータセットを取得）
            applicant = New dtApplicantB
            applicantData = applicant.GetEmptyApplicantData()

            '応募者情報
            applicantRow = applicantData.Tables("dtApplicant").NewRow

            With applicantRow
                .Item("ApplicantNO") = applicant.GetMaxApplicantNo() + 1
                .Item("EntryOperatorID") = m_loginInfo.OperatorID
                .Item("OperatorName") = m_loginInfo.OperatorName
                .Item("EntryDate") = m_loginInfo.SystemDate.ToString("yyyy/MM/dd")
                .Item("BriefingID") = 0D
                .Item("RowState") = DataRowState.Added.ToString

                'フォームデータ配置
                Me.lblApplicantNO.Text = .Item("ApplicantNO").ToString
                Me.lblEntryOperatorID.Text = .Item("EntryOperatorID").ToString
                Me.lblEntryOperatorName.Text = .Item("OperatorName").ToString
                Me.lblEntryDate.Text = .Item("EntryDate").ToString

            End With

            '応募者データに新規行を追加
            applicantData.Tables("dtApplicant").Rows.Add(applicantRow)

            ' There is no found-or-not branch here, so the mode is always Added.
            Call SetEditMode(DataRowState.Added)

            '対象データを表示領域に保持
            m_applicantData = applicantData

            '編集モード表示
            Me.lblEditMode.Text = m_editMode.ToString

        Catch ex As Exception
            Throw
        Finally
            If Not (applicantData Is Nothing) Then
                applicantData.Dispose()
                applicantData = Nothing
            End If
            applicant = Nothing
        End Try

    End Sub

    '-------------------------------------
    '前応募者データの移動
    '編集モードをChangeに変更
    '-------------------------------------
    Private Function MovePreviousApplicantData(ByVal applicantNo As Decimal) As Boolean
        ' Moves to the applicant before applicantNo and reports whether it did. Numbers of 1 or
        ' less return False without any query. If the query returns no row, False is returned and
        ' the form, m_applicantData and the edit mode stay as they were. Unlike the other Move
        ' methods, the form is not cleared first, so fields change only when a row exists.
        Dim applicant As dtApplicantB = Nothing
        Dim applicantData As DataSet = Nothing
        Dim result As Boolean = False

        Try

            If (1 < applicantNo) Then

                'データセット生成（空のレコードが作成された状態のデータセットを取得）
                applicant = New dtApplicantB
                applicantData = applicant.GetPreviousApplicantData(applicantNo)

                'データが存在した場合（通常データが存在）
                If (0 < applicantData.Tables("dtApplicant").Rows.Count) Then

                    '応募者情報
                    For Each applicantTable As DataTable In applicantData.Tables
                        If (applicantTable.TableName.Equals("dtApplicant")) Then
                            Call SetApplicantInfo(applicantTable.Rows(0))
                        ElseIf (applicantTable.TableName.Equals("dtApplicantQualification")) Then
                            Call SetApplicantQualificationInfo(applicantTable)
                        End If
                    Next

                    '編集モード設定
                    Call SetEditMode(DataRowState.Modified)

                    '対象データを表示領域に保持
                    m_applicantData = applicantData

                    '編集モード表示
                    Me.lblEditMode.Text = m_editMode.ToString

                    result = True

                End If

            End If

            ' The Finally block still runs after this Return.
            Return result

        Catch ex As Exception
            Throw
        Finally

            If Not (applicantData Is Nothing) Then
                applicantData.Dispose()
                applicantData = Nothing
            End If
            applicant = Nothing

        End Try

    End Function

End Class
