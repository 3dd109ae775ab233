' Keeps the applicant's company history and qualification entries on the input form aligned
' between what the user sees and the hidden lists that carry database state. Qualifications use
' three list boxes: lstExamineeQualification shows "padded name, space, backspace, timing", and at
' the same index lstQualificationID holds "ID, backspace, timing without slashes, backspace, name,
' backspace, DataRowState name". lstQualificationDelete collects records marked Deleted.
' Context-menu items, double-clicks and the clear-all item route through the update, edit and
' delete handlers with PerformClick, so every change to the lists takes the same path.
Imports TellaNex.Business
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Utility.CommonExcelUtility
Imports TellaNex.Define.DefineClass
Imports Smart.Common.ClassLibrary.StringUtility
Imports Smart.Common.InheritFormLibrary.BaseForm

Partial Public Class EmployInput
    Inherits Common.Forms.InputLogBaseForm

#Region "学歴・職歴の制御"
    ''' <summary>
    ''' Double-clicking an entry reuses the edit menu item's handler, and only when a row is
    ''' selected, since that handler indexes the list with SelectedIndex.
    ''' </summary>
    Private Sub lstExamineeCompanyHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExamineeCompanyHistory.DoubleClick
        If lstExamineeCompanyHistory.SelectedIndex > -1 Then tsmiCompanyHistoryEdit.PerformClick()
    End Sub

    ''' <summary>
    ''' Edit and delete are enabled only while a row is selected; this handler leaves the clear-all
    ''' item alone.
    ''' </summary>
    Private Sub cmsCompanyHistory_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsCompanyHistory.Opening
        Me.tsmiCompanyHistoryEdit.Enabled = (Me.lstExamineeCompanyHistory.SelectedIndex > -1)
        Me.tsmiCompanyHistoryDelete.Enabled = (Me.lstExamineeCompanyHistory.SelectedIndex > -1)
    End Sub

    ''' <summary>
    ''' Fills the company name, timing and class inputs from the selected entry, whose fields are
    ''' separated by the backspace control character; an entry with fewer than three fields throws,
    ''' and the exception text is shown instead.
    ''' </summary>
    Private Sub tsmiCompanyHistoryEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCompanyHistoryEdit.Click
        Dim ItemsTmp As String
        Dim ItemsSplit() As String
        Try
            'リスト情報を元に 教育・職歴情報 テキストボックスに表示させる。
            ItemsTmp = Me.lstExamineeCompanyHistory.Items(Me.lstExamineeCompanyHistory.SelectedIndex).ToString
            ItemsSplit = ItemsTmp.Split(ControlChars.Back)
            Me.txtCompanyName.Text = ItemsSplit(0).Trim
            Me.txtTimingC.Text = ItemsSplit(1).Trim
            Me.cboCompanyHistoryClass.Text = ItemsSplit(2).Trim
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates to the delete button so the menu and the button share one removal path.
    ''' </summary>
    Private Sub tsmiCompanyHistoryDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCompanyHistoryDelete.Click
        Me.btnDeleteExamineeCompanyHistory.PerformClick()
    End Sub

    ''' <summary>
    ''' Empties the visible history list and lstCompanyName together so the two stay the same
    ''' length; no per-row state is kept here, unlike the qualification lists.
    ''' </summary>
    Private Sub tsmiCompanyHistoryAllDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiCompanyHistoryAllDelete.Click
        '学歴・職歴リストをクリアする
        Me.lstExamineeCompanyHistory.Items.Clear()
        Me.lstCompanyName.Items.Clear()
    End Sub
#End Region

#Region "資格の制御"
    ''' <summary>
    ''' Adds a qualification, or updates the timing of one already listed, keeping the display list
    ''' and lstQualificationID at matching indexes. Example: entering 簿記2級 with timing 2010/04 when
    ''' the list already holds it as 2009/10 with ID 5 and state Unchanged moves the display entry
    ''' to the top and replaces its ID record with "5, 201004, 簿記2級, Modified", also at the top.
    ''' </summary>
    Private Sub btnQualificationEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateExamineeQualification.Click
        Dim prmResult As Integer                                            '実行結果
        Dim prmListData As String = String.Empty                            '追加するデータの文字列
        Dim mtQualificationB As mtQualificationB = Nothing                  '資格の共通情報処理クラス
        Dim prmLastNumber As Decimal = -1D                                  '新規追加、または更新される資格ID
        Dim tmpQualificationID As String() = Nothing                        '資格ID
        Dim i As Integer                                                    'インデックス格納用ワーク
        Dim Work_QualificationName As String = String.Empty                 '資格名
        Dim Work_Timing As String = String.Empty                            '時期
        Dim tmpExamineeQualificationIndex As Integer = -1                   '資格情報のインデックスを格納する。
        Dim displayEntryMoved As Boolean = False                            '表示側の資格を先頭に移したか
        Dim j As Integer

        ' When either input is blank nothing changes except refocusing the name box; the timing is
        ' accepted only if it parses as a date once "/01" is appended, e.g. "2010/04" becomes
        ' "2010/04/01".
        Try
            'データが入力されている場合
            If Me.txtQualificationName.Text <> String.Empty AndAlso Me.txtTimingQ.Text <> String.Empty Then
                '日付型のチェック
                If IsDate(String.Format("{0}/01", Me.txtTimingQ.Text)) Then
                    '資格名を40文字までになるまで空白で足す
                    prmListData = PadRight(Me.txtQualificationName.Text.Trim, 40, " "c)

                    'リスト情報を取得(NEW)
                    For i = 0 To Me.lstExamineeQualification.Items.Count - 1
                        ' An existing entry is found by prefix on the padded name, so the timing
                        ' part is ignored in the match; the first match wins.
                        If Me.lstExamineeQualification.Items(i).ToString.StartsWith(prmListData) = True Then
                            tmpExamineeQualificationIndex = i
                            Exit For
                        End If
                    Next

                    '資格の格納
                    prmListData = String.Format("{0} {1}{2}", prmListData, ControlChars.Back, Me.txtTimingQ.Text)

                    '入力された資格名を保存
                    Work_QualificationName = Me.txtQualificationName.Text.Trim

                    '指定された資格情報の更新(NEW)
                    If tmpExamineeQualificationIndex > -1 Then
                        ' The entry moves to the top only when its text differs, which with the
                        ' same name means the timing changed; displayEntryMoved records this so
                        ' the ID record can follow it later.
                        If Not Me.lstExamineeQualification.Items(tmpExamineeQualificationIndex).Equals(prmListData) Then
                            Me.lstExamineeQualification.Items.RemoveAt(tmpExamineeQualificationIndex)
                            Me.lstExamineeQualification.Items.Insert(0, prmListData)
                            displayEntryMoved = True
                        End If

                        '資格IDを取得する
                        tmpQualificationID = Me.lstQualificationID.Items(tmpExamineeQualificationIndex).ToString.Split(ControlChars.Back)
                        ' The ID is the first field of the ID record at the same index as the
                        ' display entry, which relies on both lists being changed at matching
                        ' positions.
                        prmLastNumber = CDec(tmpQualificationID(0))
                    Else
                        '資格IDを取得する
                        mtQualificationB = New mtQualificationB
                        ' A new entry looks up the master ID by name; -1 means no master row
                        ' exists, so Insert is called with prmLastNumber, whose value the
                        ' following code then uses as the ID.
                        prmLastNumber = mtQualificationB.GetQualificationID(Work_QualificationName)

                        'IDがない場合
                        If prmLastNumber = -1D Then
                            '資格を新規追加し、その資格IDを取得する
                            prmResult = mtQualificationB.Insert(Work_QualificationName, prmLastNumber)
                        End If
                        ' New entries go to the top of the display list; the matching ID record is
                        ' inserted at index 0 further down so the indexes stay paired.
                        Me.lstExamineeQualification.Items.Insert(0, prmListData)
                    End If

                    '時期のバックアップ
                    Work_Timing = Me.txtTimingQ.Text.Replace("/", String.Empty)

                    'データを編集(NEW)
                    prmListData = String.Format("{1}{0}{2}{0}{3}", ControlChars.Back, prmLastNumber, Work_Timing, Work_QualificationName)

                    '資格情報の取得
                    If tmpExamineeQualificationIndex > -1 Then
                        '情報の再取得
                        tmpQualificationID = Me.lstQualificationID.Items(tmpExamineeQualificationIndex).ToString.Split(ControlChars.Back)

                        '日付の判断/日付が一緒の場合は保持している状態に設定
                        Select Case CType([Enum].Parse(GetType(DataRowState), tmpQualificationID(3)), DataRowState)
                            ' The prior state decides the new one: Added stays Added and Modified
                            ' stays Modified, while Unchanged becomes Modified only when the
                            ' slash-free timing differs from the stored one, so re-entering the
                            ' same date leaves the row Unchanged.
                            Case DataRowState.Added
                                '追加状態に設定
                                'データを編集
                                prmListData = String.Format("{1}{0}{2}", ControlChars.Back, prmListData, DataRowState.Added.ToString)
                            Case DataRowState.Modified
                                prmListData = String.Format("{1}{0}{2}", ControlChars.Back, prmListData, DataRowState.Modified.ToString)
                            Case DataRowState.Unchanged
                                '取得日付が一緒でない場合、状態を修正に切り替える
                                If Work_Timing.Equals(tmpQualificationID(1)) = False Then
                                    'データを編集
                                    prmListData = String.Format("{1}{0}{2}", ControlChars.Back, prmListData, DataRowState.Modified.ToString)
                                Else
                                    'データを編集
                                    prmListData = String.Format("{1}{0}{2}", ControlChars.Back, prmListData, DataRowState.Unchanged.ToString)
                                End If
                        End Select

                        '資格情報を指定のインデックスより削除して先頭に追加
                        ' The updated ID record goes to the same position as its display entry.
                        If displayEntryMoved Then
                            ' Mirrors the display list: if the display entry moved to index 0 the
                            ' ID record moves there too; otherwise it is replaced in place.
                            Me.lstQualificationID.Items.RemoveAt(tmpExamineeQualificationIndex)
                            Me.lstQualificationID.Items.Insert(0, prmListData)
                        Else
                            Me.lstQualificationID.Items(tmpExamineeQualificationIndex) = prmListData
                        End If
                    Else
                        'データを編集
                        prmListData = String.Format("{1}{0}{2}", ControlChars.Back, prmListData, DataRowState.Added.ToString)
                        '削除データリストの中に現在追加しようとしているデータが
                        '有るかどうかを確認
                        For j = 0 To Me.lstQualificationDelete.Items.Count - 1
                            ' A qualification found in the delete list by its name in field 2 is
                            ' taken back: its old ID replaces the looked-up one, it leaves the
                            ' delete list, and its state becomes Modified instead of Added.
                            tmpQualificationID = Me.lstQualificationDelete.Items(j).ToString.Split(ControlChars.Back)
                            If tmpQualificationID(2).Equals(Work_QualificationName) = True Then
                                'あった場合は削除データリストから外し、状態を修正に変更する
                                prmLastNumber = CDec(tmpQualificationID(0))
                                Me.lstQualificationDelete.Items.RemoveAt(j)
                                tmpQualificationID = prmListData.Split(ControlChars.Back)
                                tmpQualificationID(3) = DataRowState.Modified.ToString
                                prmListData = Join(tmpQualificationID, vbBack)
                                Exit For
                            End If
                        Next
                        '資格情報をリスト"lstQualificationID"に追加
                        Me.lstQualificationID.Items.Insert(0, prmListData)
                    End If

                    ' Inputs are cleared only after a successful add or update, so an invalid date
                    ' keeps the user's text for correction.
                    Me.txtQualificationName.Clear()                     '資格用のテキストボックスを空にする
                    Me.txtTimingQ.Clear()                               '時期用のテキストボックスを空にする
                Else
                    ShowExclamationMessage("取得年月の形式が正しくありません", Me.FormTitle, 100)
                End If
            End If

            ' Focus returns to the name box after an add, an update, a date error or blank input
            ' alike.
            Me.txtQualificationName.Focus()                         '資格用のテキストボックスにフォーカスを設定する
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            mtQualificationB = Nothing
            tmpQualificationID = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected qualification; the ID record is read at the same index after the
    ''' display entry is gone, which works because lstQualificationID has not shifted yet.
    ''' </summary>
    Private Sub btnDeleteExamineeQualification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteExamineeQualification.Click
        Dim tmpSelectedIndex As Integer     '選択されたリストのインデックスを格納する。(NEW)
        Dim tmpExamineeQualificationState() As String = Nothing  '資格情報の状態を格納する。(NEW)

        Try
            '資格リストのインデックスを取得し、インデックスの妥当性を検証する。
            tmpSelectedIndex = Me.lstExamineeQualification.SelectedIndex

            'インデックスが指定されている場合
            If tmpSelectedIndex > -1 Then

                '資格を削除する。
                Me.lstExamineeQualification.Items.RemoveAt(tmpSelectedIndex)

                'リスト"lstQualificationID"を基に削除する。
                tmpExamineeQualificationState = Me.lstQualificationID.Items(tmpSelectedIndex).ToString.Split(ControlChars.Back)

                '状態に合わせる
                Select Case CType([Enum].Parse(GetType(DataRowState), tmpExamineeQualificationState(3)), DataRowState)
                    ' An Added record is simply dropped, while an Unchanged or Modified one is
                    ' re-marked Deleted and placed at the top of lstQualificationDelete, where the
                    ' update handler can revive it by name.
                    Case DataRowState.Added
                        Me.lstQualificationID.Items.RemoveAt(tmpSelectedIndex)
                    Case DataRowState.Unchanged, DataRowState.Modified
                        tmpExamineeQualificationState(3) = DataRowState.Deleted.ToString

                        '指定された資格情報をリスト"lstQualificationID"より削除し、リスト"lstQualificationDelete"に追加する。
                        Me.lstQualificationID.Items.RemoveAt(tmpSelectedIndex)
                        Me.lstQualificationDelete.Items.Insert(0, Join(tmpExamineeQualificationState, vbBack))
                End Select
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            tmpExamineeQualificationState = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over mtQualification, listing QualificationName ordered by
    ''' QualificationID ascending; on OK the chosen name fills the name box and focus moves to the
    ''' timing box, otherwise focus returns to the name box.
    ''' </summary>
    Private Sub btnQualificationSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchExamineeQualification.Click

        Dim prmDialogResult As DialogResult         'ダイアログの戻り値を格納する。
        Dim prmOrderby As String                    '検索時にソートするフィールド名を格納する。
        Dim prmForm As SearchForm

        Try
            '検索時にソートするフィールド名を格納
            prmOrderby = String.Format("{0} ASC", "QualificationID")

            '検索画面の初期化
            prmForm = New SearchForm

            ' Using disposes the dialog when done, including when an exception is thrown inside
            ' the block.
            Using prmForm
                '検索画面の表示
                With prmForm
                    prmDialogResult = .ShowDialog("資格", "mtQualification", New String() {"QualificationName"}, New String() {"QualificationID"}, prmOrderby)
                End With

                '検索画面の戻り値が[OK]である場合
                If prmDialogResult = System.Windows.Forms.DialogResult.OK Then
                    '資格名を設定
                    Me.txtQualificationName.Text = prmForm.SelectedText
                    '資格の時期名にフォーカスを設定する。
                    Me.txtTimingQ.Focus()
                Else
                    '資格名にフォーカスを設定する。
                    Me.txtQualificationName.Focus()
                End If
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    Private Sub lstQualificationInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExamineeQualification.DoubleClick
        If lstExamineeQualification.SelectedIndex > -1 Then tsmiQualificationEdit.PerformClick()
    End Sub

    Private Sub cmsQualification_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsQualification.Opening
        tsmiQualificationEdit.Enabled = (lstExamineeQualification.SelectedIndex > -1)  '資格情報のリストが選択されている場合
        tsmiQualificationDelete.Enabled = (lstExamineeQualification.SelectedIndex > -1) ' 編集と削除を可能とする
    End Sub

    ''' <summary>
    ''' Splits the display entry on the backspace character; Trim removes the 40-character padding
    ''' and the separator space, so the name box gets the bare name.
    ''' </summary>
    Private Sub tsmiEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiQualificationEdit.Click
        Dim tmpExamineeQualificationInfo As String = Nothing    '資格情報の一時格納用変数
        Dim tmpExamineeQualificationInfoSplit() As String = Nothing      '資格情報の分割と格納用変数

        Try
            'リスト情報を元に 資格情報 テキストボックスに表示させる。
            tmpExamineeQualificationInfo = Me.lstExamineeQualification.Items(Me.lstExamineeQualification.SelectedIndex).ToString
            tmpExamineeQualificationInfoSplit = tmpExamineeQualificationInfo.Split(ControlChars.Back)
            Me.txtQualificationName.Text = tmpExamineeQualificationInfoSplit(0).Trim
            Me.txtTimingQ.Text = tmpExamineeQualificationInfoSplit(1).Trim
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    Private Sub tsmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiQualificationDelete.Click
        ' Same path as the delete button, so the three lists change in step.
        Me.btnDeleteExamineeQualification.PerformClick()
    End Sub

    ''' <summary>
    ''' Clears the qualifications by selecting each row and invoking the delete button, so every
    ''' record goes through the same state handling and previously saved ones end up in
    ''' lstQualificationDelete.
    ''' </summary>
    Private Sub tsmiAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiQualificationAllDelete.Click
        Dim i As Integer
        Try
            Me.lstExamineeQualification.BeginUpdate()
            ' Runs from the last row down because each delete removes a row, which would shift the
            ' later indexes in a forward loop; BeginUpdate holds repainting, and EndUpdate in
            ' Finally runs even on error.
            For i = Me.lstExamineeQualification.Items.Count - 1 To 0 Step -1
                Me.lstExamineeQualification.SelectedIndex = i
                Me.btnDeleteExamineeQualification.PerformClick()
            Next
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.lstExamineeQualification.EndUpdate()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Shows the tooltip text of the control being entered, or of the photo box being hovered, in
    ''' the status strip label, giving one shared description area for every listed control.
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Enter, btnF1.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, txtIntroducer.Enter, rdoEntryClass1.Enter, rdoEntryClass2.Enter, rdoEntryClass3.Enter, rdoEntryClass4.Enter, txtBirthday.Enter, txtFirstName.Enter, txtFamilyNameKana.Enter, rdoSex1.Enter, rdoSex2.Enter, txtFirstNameKana.Enter, txtFamilyName.Enter, tbpParrentAddress.Enter, tbpContactAddress.Enter, txtAddressOtherP.Enter, txtAddressNOP.Enter, txtCityP.Enter, txtPrefectureP.Enter, txtZipCodeP.Enter, txtAddressOtherC.Enter, txtAddressNOC.Enter, txtCityC.Enter, txtPrefectureC.Enter, txtZipCodeC.Enter, txtMailAddress.Enter, picPhoto.MouseHover, btnReference.Enter, txtDependentCount.Enter, rdoMarriedCheck2.Enter, rdoNoticeClass1.Enter, rdoNoticeClass2.Enter, rdoNoticeClass3.Enter, tbpExamineeSchoolHistory.Enter, tbpExamineeCompanyHistory.Enter, txtTimingS.Enter, txtSchoolName.Enter, btnDeleteExamineeSchoolHistory.Enter, btnUpdateExamineeSchoolHistory.Enter, tbpExamineeQualification.Enter, txtTimingQ.Enter, txtQualificationName.Enter, btnDeleteExamineeQualification.Enter, btnExamineeOtherEdit.Enter, txtAmbition.Enter, txtHobby.Enter, txtRequestDutyPlace.Enter, txtRequestOther.Enter, txtImportantNotice.Enter, txtPortableMailAddress.Enter, txtBirthdayDay.Enter, txtBirthdayMonth.Enter, txtBirthdayYear.Enter, txtBirthdayEra.Enter, txtTelephoneP.Enter, txtTelephoneC.Enter, txtPortablephone.Enter, rdoDependentCheck2.Enter, txtTimingC.Enter, txtCompanyName.Enter, btnDeleteExamineeCompanyHistory.Enter, btnUpdateExamineeCompanyHistory.Enter, btnSearchExamineeQualification.Enter, btnAddressSearchP.Enter, btnAddressSearchC.Enter, cboSchoolHistoryClass.Enter, cboCompanyHistoryClass.Enter, rdoMarriedCheck1.Enter, rdoDependentCheck1.Enter
        'コメント書き換え
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))
    End Sub

End Class
