' Lets the user search examinees by number range, entry-date range, kana name and address, and
' lists them in a left grid that can show a pass flag from a chosen earlier test. A right-hand
' list holds the examinees for the current test, and that list can be saved. Load fills the two
' recruitment-test combo boxes, and changing their selection fills the matching test combo boxes;
' both grids start bound to empty DataTables keyed on the examinee number. Searching (F5) stores
' the current-test IDs in fields and rebinds both grids with unchanged rows, after which Add, All
' Add, Delete and All Delete change the right table, whose row states record the edits. Saving
' (F11/F12) sends only the changed rows, tagged with the IDs from the last search, and runs the
' search again so the lists match what was stored.
Imports TellaNex.Common
Imports TellaNex.Common.Exceptions
Imports Smart.Common.InheritFormLibrary

Public Class ExamineeList
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    ''' <summary>
    ''' Current recruitment-test ID, captured when the search runs rather than when the combo
    ''' changes. EntryExaminee writes it into every saved record and reselects it afterwards, so a
    ''' save uses the IDs of the last search even if the combo was changed since.
    ''' </summary>
    Private m_thisTimeEmployTestID As Decimal
    ''' <summary>
    ''' Current test ID, set and used together with the field above; it is 0 when the blank first
    ''' item was chosen.
    ''' </summary>
    Private m_thisTimeTestID As Decimal

    ''' <summary>
    ''' Decrypts the passed login string into the inherited m_loginInfo; btnF1 encrypts it again
    ''' before handing it to the request form.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)

    End Sub
    ''' <summary>
    ''' Same as the other constructor, plus the owner form title, which SetToolTip puts into the Esc
    ''' and F11 descriptions instead of the menu wording.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
        Me.OwnerFormTitle = ownerFormTitle

    End Sub

    ''' <summary>
    ''' Order matters. Tooltips come first, then the controls are cleared, then the recruitment-test
    ''' combos are bound, and binding raises SelectedIndexChanged, which loads the test combos. The
    ''' default search ranges follow, and last come the empty grids that SearchExamineeData later
    ''' clones. Any failure is shown as a message and the form stays open, partly set up.
    ''' </summary>
    Private Sub ExamineeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            '共通フォームの設定
            SetToolTip()

            'フォームの初期化
            ClearFormView()

            '採用試験一覧選択状態の設定
            SetEmployTestComboBox()

            '制御の初期値共通設定
            txtExamineeNoFrom.Text = CStr(1L)
            ' The defaults span the widest range the checks accept. Numbers run from 1 to
            ' 9999999999, which is ten digits and matches the ten-character limit in the tooltip.
            ' Dates run from Date.MinValue to Date.MaxValue, so an unchanged F5 does not narrow by
            ' number or date.
            txtExamineeNoTo.Text = CStr(9999999999L)

            txtEntryDateFrom.Text = Date.MinValue.ToString("yyyy/MM/dd")
            txtEntryDateTo.Text = Date.MaxValue.ToString("yyyy/MM/dd")

            '一覧の初期化
            InitializeDataGridViewStyle()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' Normalises the kana name boxes after validation: trims, turns hiragana into katakana, then
    ''' half-width characters into full-width, so " かな " becomes "カナ" and "ｶﾅ" also becomes "カナ".
    ''' </summary>
    Private Sub txtKanaWide_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtFamilyNameKana.Validated, _
        txtFirstNameKana.Validated

        Dim targetControl As Smart.Common.ControlLibrary.TextBox
        Try '全角かな文字に変換
            targetControl = CType(sender, Smart.Common.ControlLibrary.TextBox)
            '前後に余白があった場合は余白を除去する
            targetControl.Text = StrConv(StrConv(targetControl.Text.Trim(), VbStrConv.Katakana), VbStrConv.Wide)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            targetControl = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Trims the address and widens half-width characters, so "1-2" becomes "１－２" before the search
    ''' passes it through FormatLIKEString.
    ''' </summary>
    Private Sub txtAddress_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtAddress.Validated

        Dim targetControl As Smart.Common.ControlLibrary.TextBox
        Try '全角文字に変換
            targetControl = CType(sender, Smart.Common.ControlLibrary.TextBox)
            '前後に余白があった場合は余白を除去する
            targetControl.Text = StrConv(targetControl.Text.Trim(), VbStrConv.Wide)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            targetControl = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Shows the chosen earlier recruitment test's name, date and site and reloads the earlier-test
    ''' combo for it. The blank first item (ID 0) leaves the labels empty but still calls
    ''' SetTestComboBox with 0, so the test list from the previous choice is replaced.
    ''' </summary>
    Private Sub cboEmployTestLastTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployTestLastTime.SelectedIndexChanged

        Dim selectedRow As DataRow = Nothing

        Try

            Dim id As Decimal

            lblEmployTestNameLastTime.Text = String.Empty
            lblEmployTestDateLastTime.Text = String.Empty
            lblEmployTestSiteLastTime.Text = String.Empty

            ' SelectedIndex is -1 while the combo has nothing selected, for example before it is
            ' bound; nothing is loaded then.
            If (-1 < cboEmployTestLastTime.SelectedIndex) Then

                id = CType(cboEmployTestLastTime.SelectedValue, Decimal)

                If (0 < id) Then

                    ' SelectedItem is a DataRowView because the combo is bound to a DataTable; its
                    ' Row gives access to the columns not used as DisplayMember or ValueMember.
                    selectedRow = CType(cboEmployTestLastTime.SelectedItem, DataRowView).Row

                    lblEmployTestNameLastTime.Text = selectedRow("EmployTestName").ToString()

                    ' EmployTestDate is stored as "yyyyMMdd" text and EmployTestTime as "HHmm". A
                    ' time of "0930" is shown as "09:30" after the slashed date, with two spaces
                    ' between them. A value in any other format throws, and the Catch below
                    ' reports it.
                    lblEmployTestDateLastTime.Text = _
                        String.Format("{0}  {1}", DateTime.ParseExact(selectedRow("EmployTestDate").ToString(), "yyyyMMdd", Nothing).ToString("yyyy/MM/dd"), _
                                                Date.ParseExact(selectedRow("EmployTestTime").ToString(), "HHmm", Nothing).ToString("HH:mm"))

                    lblEmployTestSiteLastTime.Text = selectedRow("EmployTestSite").ToString()

                End If

                SetTestComboBox(TestTypes.LastTime, id)

            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            selectedRow = Nothing


        End Try

    End Sub
    ''' <summary>
    ''' Mirror of the earlier-test handler for the current recruitment test; it fills the
    ''' current-test labels and the current-test combo.
    ''' </summary>
    Private Sub cboEmployTestThisTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployTestThisTime.SelectedIndexChanged

        Dim selectedRow As DataRow = Nothing

        Try

            Dim id As Decimal

            lblEmployTestNameThisTime.Text = String.Empty
            lblEmployTestDateThisTime.Text = String.Empty
            lblEmployTestSiteThisTime.Text = String.Empty

            If (-1 < cboEmployTestThisTime.SelectedIndex) Then

                id = CType(cboEmployTestThisTime.SelectedValue, Decimal)

                If (0 < id) Then

                    selectedRow = CType(cboEmployTestThisTime.SelectedItem, DataRowView).Row

                    lblEmployTestNameThisTime.Text = selectedRow("EmployTestName").ToString()

                    lblEmployTestDateThisTime.Text = _
                        String.Format("{0}  {1}", DateTime.ParseExact(selectedRow("EmployTestDate").ToString(), "yyyyMMdd", Nothing).ToString("yyyy/MM/dd"), _
                                            DateTime.ParseExact(selectedRow("EmployTestTime").ToString(), "HHmm", Nothing).ToString("HH:mm"))

                    lblEmployTestSiteThisTime.Text = selectedRow("EmployTestSite").ToString()

                End If

                SetTestComboBox(TestTypes.ThisTime, id)

            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            selectedRow = Nothing


        End Try

    End Sub
    ''' <summary>
    ''' Copies the selected left-grid rows into the right grid's table. Cells 0 and 1 are the
    ''' examinee number and name, in the column order built by InitializeDataGridViewStyle.
    ''' Rows.Contains looks up the table's primary key, the examinee number, so an examinee already
    ''' listed is skipped and adding twice creates no duplicate.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim dt As DataTable = Nothing
        Dim rowBO As DataRow = Nothing
        Dim row As Windows.Forms.DataGridViewRow

        Try

            ' With no selection nothing happens and no message is shown.
            If 0 < Me.dgvExamineeInfoLastTime.SelectedRows.Count Then

                ' dt is the right grid's own bound table, so rows added to it appear in the grid
                ' at once.
                dt = CType(Me.dgvExamineeInfoThisTime.DataSource, DataTable)

                For Each row In Me.dgvExamineeInfoLastTime.SelectedRows

                    If Not (dt.Rows.Contains(row.Cells(0).Value)) Then

                        ' The new row's state is Added, and EntryExaminee sends that state name
                        ' with the record.
                        rowBO = dt.NewRow()

                        rowBO(0) = row.Cells(0).Value
                        rowBO(1) = row.Cells(1).Value

                        dt.Rows.Add(rowBO)

                    End If

                Next

                Me.dgvExamineeInfoThisTime.DataSource = dt

            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            If (dt IsNot Nothing) Then
                dt.Dispose()
                dt = Nothing
            End If

            rowBO = Nothing

        End Try

    End Sub
    ''' <summary>
    ''' Same as btnAdd_Click but over every left-grid row regardless of selection; an empty left
    ''' grid adds nothing.
    ''' </summary>
    Private Sub btnAllAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllAdd.Click

        Dim dt As DataTable = Nothing
        Dim rowBO As DataRow = Nothing
        Dim row As Windows.Forms.DataGridViewRow

        Try

            dt = CType(Me.dgvExamineeInfoThisTime.DataSource, DataTable)

            For Each row In Me.dgvExamineeInfoLastTime.Rows

                If Not (dt.Rows.Contains(row.Cells(0).Value)) Then

                    rowBO = dt.NewRow()

                    rowBO(0) = row.Cells(0).Value
                    rowBO(1) = row.Cells(1).Value

                    dt.Rows.Add(rowBO)

                End If

            Next

            Me.dgvExamineeInfoThisTime.DataSource = dt

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            If (dt IsNot Nothing) Then
                dt.Dispose()
                dt = Nothing
            End If

            rowBO = Nothing

        End Try

    End Sub
    ''' <summary>
    ''' Deleting through DataRowView marks rows loaded by the last search as Deleted, and they are
    ''' sent at save time. A row added since the last search and not yet saved becomes Detached
    ''' instead and is dropped, so no record is sent for it.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim row As DataGridViewRow
        Try

            If 0 < dgvExamineeInfoThisTime.SelectedRows.Count Then

                For Each row In dgvExamineeInfoThisTime.SelectedRows
                    ' The row is deleted in the bound table (the save reads its RowState); Mono's
                    ' Rows.Remove drops a grid row but leaves the table as it was.
                    DirectCast(row.DataBoundItem, DataRowView).Delete()
                Next

            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' Walks from the last row to the first because each Delete takes the row out of the grid's
    ''' view, shifting the indexes of the rows after it. Counting upward would skip rows and run
    ''' past the end.
    ''' </summary>
    Private Sub btnAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllDelete.Click

        Try

            With Me.dgvExamineeInfoThisTime.Rows

                For rowIndex As Integer = .Count - 1 To 0 Step -1
                    DirectCast(.Item(rowIndex).DataBoundItem, DataRowView).Delete()
                Next

            End With
        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the right grid in the tab order only while it has rows, so Tab skips an empty list.
    ''' </summary>
    Private Sub dgvExamineeInfoThisTime_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvExamineeInfoThisTime.RowsAdded

        Try

            If 0 < dgvExamineeInfoThisTime.Rows.Count Then

                If False = dgvExamineeInfoThisTime.TabStop Then
                    dgvExamineeInfoThisTime.TabStop = True
                End If

            Else

                dgvExamineeInfoThisTime.TabStop = False

            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub
    ''' <summary>
    ''' Same TabStop rule after rows leave the grid, for example when a Delete hides them.
    ''' </summary>
    Private Sub dgvExamineeInfoThisTime_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvExamineeInfoThisTime.RowsRemoved

        Try

            If 0 < dgvExamineeInfoThisTime.Rows.Count Then

                If False = dgvExamineeInfoThisTime.TabStop Then
                    dgvExamineeInfoThisTime.TabStop = True
                End If

            Else

                dgvExamineeInfoThisTime.TabStop = False

            End If


        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub
    ''' <summary>
    ''' The context-menu items reuse the button handlers through PerformClick, so the add and delete
    ''' logic lives in one place.
    ''' </summary>
    Private Sub tsmiThisTimeAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiThisTimeAdd.Click
        btnAdd.PerformClick()

    End Sub
    Private Sub tsmiThisTimeAllAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiThisTimeAllAdd.Click
        btnAllAdd.PerformClick()

    End Sub
    Private Sub tsmiThisTimeDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiThisTimeDelete.Click
        btnDelete.PerformClick()

    End Sub

    Private Sub tsmiThiTimeAllDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiThiTimeAllDelete.Click
        btnAllDelete.PerformClick()

    End Sub
    ''' <summary>
    ''' Hides the input log list whenever focus reaches a button, grid or combo box. The text boxes
    ''' are not in this list, so focusing them leaves the log's visibility unchanged.
    ''' </summary>
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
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
       btnEsc.Enter, _
       dgvExamineeInfoThisTime.Enter, _
       dgvExamineeInfoLastTime.Enter, _
       btnAdd.Enter, _
       btnAllAdd.Enter, _
       btnDelete.Enter, _
       btnAllDelete.Enter, _
       cboEmployTestLastTime.Enter, _
       cboTestLastTime.Enter, _
       cboEmployTestThisTime.Enter, _
       cboTestThisTime.Enter

        Me.lstInputLog.Visible = False

    End Sub


#Region "[F1]~[F12]:ファンクションキーボタン処理"

    ''' <summary>
    ''' Closes the form; the Esc tooltip names the menu or owner screen it returns to.
    ''' </summary>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        Try


            Me.Close()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the request input form modally while this form is hidden. The login info is handed
    ''' over encrypted, the same kind of string this form's constructors receive. Finally makes this
    ''' form visible again even if the dialog fails to open.
    ''' </summary>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        Dim encryptLoginInfo As String


        Try

            encryptLoginInfo = Classes.EncryptLoginInfo(Me.m_loginInfo)

            Me.Hide()

            '要望入力画面の呼び出し
            Using frm = New Common.Forms.RequestInput(encryptLoginInfo, Me.FormTitle)
                frm.ShowDialog()
            End Using

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            Me.Visible = True

        End Try


    End Sub

    ''' <summary>
    ''' Validation runs first. An exception from any check skips SearchExamineeData and its message
    ''' is shown, leaving both grids as they were.
    ''' </summary>
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click

        Try

            '画面入力項目のチェック
            CheckBeforeSearch()

            '検索実行
            SearchExamineeData()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' Saves and then closes. The confirmation is asked only when MESSAGE_BEFOR_ENTRY is non-empty;
    ''' otherwise result keeps its OK default and the save proceeds. Cancel, a failed check or a
    ''' failed save all leave the form open, and the last two also show a message.
    ''' </summary>
    Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click

        Dim result As DialogResult = DialogResult.OK ' 確認ダイアログの結果

        Try

            '確認ダイアログの表示
            If MESSAGE_BEFOR_ENTRY <> String.Empty Then
                result = ShowQuestionMessage(MESSAGE_BEFOR_ENTRY, Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            If result = DialogResult.OK Then

                '画面入力項目のチェック
                CheckBeforeEntry()

                EntryExaminee()

                ' Reached only after EntryExaminee returns without throwing.
                Me.Close()

            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            result = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Same as F11 but the form stays open. EntryExaminee itself reruns the search, so afterwards
    ''' the lists show what was stored.
    ''' </summary>
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click

        Dim result As DialogResult = DialogResult.OK ' 確認ダイアログの結果

        Try
            '確認ダイアログの表示
            If MESSAGE_BEFOR_ENTRY <> String.Empty Then
                result = ShowQuestionMessage(MESSAGE_BEFOR_ENTRY, Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            If result = DialogResult.OK Then

                '画面入力項目のチェック
                CheckBeforeEntry()

                EntryExaminee()


            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally

            result = Nothing

        End Try

    End Sub


#End Region


    ''' <summary>
    ''' Shows the focused control's tooltip in the status strip description. Function keys with no
    ''' action carry a full-width space as their tooltip, so their description looks empty.
    ''' </summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _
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
       btnEsc.Enter, _
       dgvExamineeInfoThisTime.Enter, _
       dgvExamineeInfoLastTime.Enter, _
       btnAdd.Enter, _
       btnAllAdd.Enter, _
       btnDelete.Enter, _
       btnAllDelete.Enter, _
       cboEmployTestLastTime.Enter, _
       cboTestLastTime.Enter, _
       cboEmployTestThisTime.Enter, _
       cboTestThisTime.Enter, _
       txtFamilyNameKana.Enter, _
       txtFirstNameKana.Enter, _
       txtAddress.Enter, _
       txtExamineeNoFrom.Enter, _
       txtExamineeNoTo.Enter, _
       txtEntryDateFrom.Enter, _
       txtEntryDateTo.Enter

        '説明欄に現在フォーカスのあるコントロールの説明文を表示する
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

    End Sub


#Region "コントロールの設定"

    ''' <summary>
    ''' Sets the texts that Control_Enter copies into the status strip; the same ttipDescription is
    ''' passed to CheckLibrary by both check methods. The owner-title wording is chosen by comparing
    ''' OwnerFormTitle with an empty string. Errors are rethrown to ExamineeList_Load.
    ''' </summary>
    Private Sub SetToolTip()

        Try

            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(Me.btnEsc, "メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(Me.btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If


            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")

            '設定なし
            Me.ttipDescription.SetToolTip(Me.btnF2, "　")
            Me.ttipDescription.SetToolTip(Me.btnF3, "　")
            Me.ttipDescription.SetToolTip(Me.btnF4, "　")
            Me.ttipDescription.SetToolTip(Me.btnF5, "受験者データを検索します")
            Me.ttipDescription.SetToolTip(Me.btnF6, "　")
            Me.ttipDescription.SetToolTip(Me.btnF7, "　")
            Me.ttipDescription.SetToolTip(Me.btnF8, "　")
            Me.ttipDescription.SetToolTip(Me.btnF9, "　")
            Me.ttipDescription.SetToolTip(Me.btnF10, "　")

            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(Me.btnF11, "今回試験試験データを登録し、メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(Me.btnF11, String.Format("今回試験試験データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
            End If
            Me.ttipDescription.SetToolTip(Me.btnF12, "採用試験結果データを登録します")

            Me.ttipDescription.SetToolTip(Me.btnAdd, "今回の試験の受験者として追加します")
            Me.ttipDescription.SetToolTip(Me.btnAllAdd, "今回の試験の受験者として全て追加します")
            Me.ttipDescription.SetToolTip(Me.btnDelete, "今回の試験の受験者から外します")
            Me.ttipDescription.SetToolTip(Me.btnAllDelete, "今回の試験の受験者から全て外します")

            ' The ten-character limit shown here matches the ten digits of the default upper bound
            ' 9999999999.
            Me.ttipDescription.SetToolTip(Me.txtExamineeNoFrom, String.Format("必須項目です。{0}(開始)は{1}文字以下で入力してください", Me.lblExamineeNoTitle.Text, 10))
            Me.ttipDescription.SetToolTip(Me.txtExamineeNoTo, String.Format("必須項目です。{0}(終了)は{1}文字以下で入力してください", Me.lblExamineeNoTitle.Text, 10))

            ' The limit shown is Fix(40 / 2) = 20, while CheckBeforeSearch passes 40 to
            ' CheckLengthExceeds; likewise the address shows Fix(68 / 2) = 34 against 68.
            Me.ttipDescription.SetToolTip(Me.txtFamilyNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFamilyNameTitle.Text, Fix(40 / 2)))
            Me.ttipDescription.SetToolTip(Me.txtFirstNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFirstNameTitle.Text, Fix(40 / 2)))

            Me.ttipDescription.SetToolTip(Me.txtEntryDateFrom, String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))
            Me.ttipDescription.SetToolTip(Me.txtEntryDateTo, String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))

            Me.ttipDescription.SetToolTip(Me.txtAddress, String.Format("{0}は{1}文字以下で入力してください", Me.lblAddressTitle.Text, Fix(68 / 2)))

            Me.ttipDescription.SetToolTip(Me.cboEmployTestLastTime, String.Format("{0}は候補から選択してください", Me.lblEmployTestLastTimeTitle.Text))
            Me.ttipDescription.SetToolTip(Me.cboTestLastTime, String.Format("{0}は候補から選択してください", Me.lblTestLastTimeTitle.Text))
            Me.ttipDescription.SetToolTip(Me.cboEmployTestThisTime, String.Format("{0}は候補から選択してください", Me.lblEmployTestThisTimeTitle.Text))
            Me.ttipDescription.SetToolTip(Me.cboTestThisTime, String.Format("{0}は候補から選択してください", Me.lblTestThisTimeTitle.Text))

        Catch ex As Exception

            Throw

        End Try

    End Sub
#End Region

#Region "Checkメソッド"

    ''' <summary>
    ''' 検索条件入力項目チェック処理
    ''' </summary>
    Private Sub CheckBeforeSearch()

        ' Checks run in screen order, and any exception from one propagates to btnF5_Click, so the
        ' later checks and the search are skipped. Only the current-test combos are required; the
        ' earlier-test combos may stay blank (ID 0), in which case the search hides the pass
        ' column. The CheckLibrary is disposed in Finally whether or not a check fails.
        Dim objCheck As CheckLibrary = Nothing

        Try
            'チェッククラスの生成
            objCheck = New CheckLibrary(Me.ttipDescription)

            '受付番号
            objCheck.CheckNotInput(txtExamineeNoFrom)
            objCheck.CheckNotNumeric(txtExamineeNoFrom, String.Format("{0}(開始)", Me.lblExamineeNoTitle.Text))

            objCheck.CheckNotInput(txtExamineeNoTo)
            objCheck.CheckNotNumeric(txtExamineeNoTo, String.Format("{0}(終了)", Me.lblExamineeNoTitle.Text))

            ' The two ends are compared only after each has passed the input and numeric checks.
            objCheck.CheckGreater(txtExamineeNoFrom, txtExamineeNoTo, Me.lblExamineeNoTitle.Text)

            '受付日
            objCheck.CheckNotInput(txtEntryDateFrom)
            ' Ten characters is exactly the length of "yyyy/MM/dd", the form the date check and
            ' the search's slash removal work with.
            objCheck.CheckLengthExceeds(txtEntryDateFrom, 10)
            objCheck.CheckNotDate(txtEntryDateFrom, String.Format("{0}(開始)", Me.lblEntryDateTitle.Text))

            objCheck.CheckNotInput(txtEntryDateTo)
            objCheck.CheckLengthExceeds(txtEntryDateTo, 10)
            objCheck.CheckNotDate(txtEntryDateTo, String.Format("{0}(終了)", Me.lblEntryDateTitle.Text))

            ' Same order for the date range: input, length and date checks on each end come before
            ' the two are compared.
            objCheck.CheckGreater(txtEntryDateFrom, txtEntryDateTo, Me.lblEntryDateTitle.Text)

            '氏名（かな）
            '  姓
            objCheck.CheckLengthExceeds(txtFamilyNameKana, 40)

            '  名
            objCheck.CheckLengthExceeds(txtFirstNameKana, 40)

            '住所
            objCheck.CheckLengthExceeds(txtAddress, 68)

            '今回採用試験
            objCheck.CheckNotInput(cboEmployTestThisTime)

            '今回実施試験
            objCheck.CheckNotInput(cboTestThisTime)

        Catch exIPT As InputItemCheckException

            'チェックエラーが発生した旨の再スロー
            Throw

        Catch ex As Exception

            Throw

        Finally

            If objCheck IsNot Nothing Then objCheck.Dispose()
            objCheck = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 登録試験前入力項目チェック処理
    ''' </summary>
    Private Sub CheckBeforeEntry()

        ' Checks the right grid's rows through CheckNotExistsRow; an exception from it reaches the
        ' F11/F12 handler before EntryExaminee runs.
        Dim objCheck As CheckLibrary = Nothing

        Try

            'チェッククラスの生成
            objCheck = New CheckLibrary(Me.ttipDescription)

            '一覧の受験者チェック
            objCheck.CheckNotExistsRow(Me.dgvExamineeInfoThisTime, "今回試験受験者")

        Catch exIPT As InputItemCheckException

            'チェックエラーが発生した旨の再スロー
            Throw

        Catch ex As Exception

            Throw

        Finally

            If objCheck IsNot Nothing Then objCheck.Dispose()
            objCheck = Nothing

        End Try

    End Sub

#End Region

#Region "内部処理"

    ''' <summary>
    ''' 一覧データセット処理
    ''' </summary>
    Private Sub SetEmployTestComboBox()

        ' Loads recruitment-test candidates for today's date, passed as "yyyyMMdd", and binds them
        ' to both recruitment-test combos.
        Dim dtEmployTestBO As Business.dtEmployTestB
        Dim dtEmployTest As DataTable = Nothing
        Dim dr As DataRow = Nothing

        Try

            dtEmployTestBO = New Business.dtEmployTestB

            '画面項目にデータをセット
            '　試験実施の採用試験リスト
            dtEmployTest = dtEmployTestBO.GetEmployTestCandidate(Now.ToString("yyyyMMdd"), True)

            ' A blank row with ID 0 is inserted first so each combo can show no choice;
            ' SearchExamineeData and the selection handlers treat 0 as none.
            dr = dtEmployTest.NewRow()
            dr("EmployTestID") = 0
            dr("EmployTestName") = String.Empty
            dtEmployTest.Rows.InsertAt(dr, 0)
            Me.cboEmployTestLastTime.DisplayMember = "EmployTestName"
            Me.cboEmployTestLastTime.ValueMember = "EmployTestID"
            ' Each combo gets its own Copy. Binding one table to both would share its currency
            ' position through the form's BindingContext, so choosing in one combo would move the
            ' other. The copies also stay usable after the source table is disposed in Finally.
            Me.cboEmployTestLastTime.DataSource = dtEmployTest.Copy()

            Me.cboEmployTestThisTime.DisplayMember = "EmployTestName"
            Me.cboEmployTestThisTime.ValueMember = "EmployTestID"
            ' Binding selects the first row, the blank one, which raises SelectedIndexChanged and
            ' loads the current-test combo for ID 0.
            Me.cboEmployTestThisTime.DataSource = dtEmployTest.Copy()


        Catch ex As Exception

            Throw

        Finally

            If (dtEmployTest IsNot Nothing) Then
                dtEmployTest.Dispose()
                dtEmployTest = Nothing
            End If

            dr = Nothing

            dtEmployTestBO = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 一覧データセット処理
    ''' </summary>
    ''' <param name="testType">試験ステータス 1:前回実施試験 2:今回実施試験</param>
    ''' <param name="employTestID">採用試験ID</param>
    Private Sub SetTestComboBox(ByVal testType As TestTypes, _
                                 ByVal employTestID As Decimal)

        ' Loads the tests for one recruitment test and binds them, after a blank ID 0 row, to the
        ' earlier-test or current-test combo chosen by testType. Any value other than LastTime
        ' goes to the current-test combo.
        Dim dtEnforcementTestBO As Business.dtEnforcementTestB = Nothing
        Dim dtEnforcementTest As DataTable = Nothing
        Dim dr As DataRow = Nothing

        Try

            dtEnforcementTestBO = New Business.dtEnforcementTestB

            dtEnforcementTest = dtEnforcementTestBO.GetEnforcementTestCandidate(employTestID)

            ' The table is named "LastTime" or "ThisTime" from the enum name, and the Copy bound
            ' below keeps that name.
            dtEnforcementTest.TableName = testType.ToString()

            dr = dtEnforcementTest.NewRow()
            dr("TestID") = 0
            dr("TestName") = String.Empty
            dtEnforcementTest.Rows.InsertAt(dr, 0)

            If (testType = TestTypes.LastTime) Then

                Me.cboTestLastTime.DisplayMember = "TestName"
                Me.cboTestLastTime.ValueMember = "TestID"
                Me.cboTestLastTime.DataSource = dtEnforcementTest.Copy()

            Else

                Me.cboTestThisTime.DisplayMember = "TestName"
                Me.cboTestThisTime.ValueMember = "TestID"
                Me.cboTestThisTime.DataSource = dtEnforcementTest.Copy()


            End If

        Catch ex As Exception

            Throw

        Finally

            If (dtEnforcementTest IsNot Nothing) Then
                dtEnforcementTest.Dispose()
                dtEnforcementTest = Nothing
            End If

            dr = Nothing

            dtEnforcementTestBO = Nothing

        End Try

    End Sub


    ''' <summary>
    ''' 検索ボタン押下時処理
    ''' </summary>
    Private Sub SearchExamineeData()

        ' Reads the four combo values, queries examinees, then rebuilds both grids from fresh
        ' clones of their bound tables, so earlier rows and row states are dropped.
        Dim dr As DataRow = Nothing
        Dim dt As DataTable = Nothing
        Dim dtExamineeBO As Business.dtExamineeB
        Dim examineeNo As Decimal
        Dim employTestLastID As Decimal
        Dim testLastID As Decimal
        Dim dsExaminee As DataSet = Nothing
        Dim rowLastTime As DataRow
        Dim rowThisTime As DataRow

        Try

            'コントロールの値を取得
            employTestLastID = CType(cboEmployTestLastTime.SelectedValue, Decimal)
            testLastID = CType(cboTestLastTime.SelectedValue, Decimal)
            ' The current-test IDs are kept in fields because EntryExaminee needs the IDs the
            ' lists were searched with; a blank combo gives 0.
            m_thisTimeEmployTestID = CType(cboEmployTestThisTime.SelectedValue, Decimal)
            m_thisTimeTestID = CType(cboTestThisTime.SelectedValue, Decimal)

            ' The number ends are converted to Decimal, and the dates lose their slashes, so
            ' "yyyy/MM/dd" becomes "yyyyMMdd". The kana and address texts go through
            ' FormatLIKEString. The returned DataSet holds tables named "LastTime" and "ThisTime".
            dtExamineeBO = New Business.dtExamineeB


            '対象の一覧を取得
            dsExaminee = dtExamineeBO.SearchExamineeInfo(CType(Me.txtExamineeNoFrom.Text, Decimal), _
                                                        CType(Me.txtExamineeNoTo.Text, Decimal), _
                                                        Me.txtEntryDateFrom.Text.Replace("/", String.Empty), _
                                                        Me.txtEntryDateTo.Text.Replace("/", String.Empty), _
                                                        Classes.FormatLIKEString(Me.txtFamilyNameKana.Text), _
                                                        Classes.FormatLIKEString(Me.txtFirstNameKana.Text), _
                                                        Classes.FormatLIKEString(Me.txtAddress.Text), _
                                                        employTestLastID, _
                                                        testLastID, _
                                                        m_thisTimeEmployTestID, _
                                                        m_thisTimeTestID)

            ' The pass column is shown only when both earlier-test IDs are non-zero. When it is
            ' hidden, the name column takes its 45 pixels, 200 + 45 = 245. The Visible checks keep
            ' the width from being changed twice.
            If 0 = employTestLastID OrElse 0 = testLastID Then

                If True = Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.PassCheck.ToString()).Visible Then

                    Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.PassCheck.ToString()).Visible = False

                    Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.ExamineeName.ToString()).Width = 245

                End If

            Else

                If False = Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.PassCheck.ToString()).Visible Then

                    Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.PassCheck.ToString()).Visible = True

                    Me.dgvExamineeInfoLastTime.Columns(ViewPhyColumn.ExamineeName.ToString()).Width = 200

                End If

            End If

            '前回試験の設定(ここからーー)
            '前回試験ビュー型の作成
            dt = CType(Me.dgvExamineeInfoLastTime.DataSource, DataTable).Clone()
            ' Clone copies the schema and primary key but no rows. The left list is made read-only
            ' through its default view, so it cannot be edited, extended or deleted from.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False

            '前回試験のデータを取得し設定
            For Each rowLastTime In dsExaminee.Tables(TestTypes.LastTime.ToString()).Rows

                With rowLastTime

                    examineeNo = CType(.Item("ExamineeNO"), Decimal)

                    ' Contains checks the examinee-number key. When the query returns several rows
                    ' for one examinee, only the first is listed, with that row's pass flag.
                    If Not dt.Rows.Contains(examineeNo) Then

                        dr = dt.NewRow()

                        ' dr(ViewPhyColumn.ExamineeNo) indexes by the enum's integer value, so the
                        ' enum order must match the column order of MakeLastTimeExamineeTable.
                        dr(ViewPhyColumn.ExamineeNo) = examineeNo.ToString()
                        dr(ViewPhyColumn.ExamineeName) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                        ' A null pass flag is shown as unchecked.
                        If Not .IsNull("PassCheck") Then
                            dr(ViewPhyColumn.PassCheck) = CType(.Item("PassCheck"), Boolean)
                        Else
                            dr(ViewPhyColumn.PassCheck) = False
                        End If
                        dt.Rows.Add(dr)

                    End If
                End With

            Next

            ' AcceptChanges leaves every listed row Unchanged, so EntryExaminee never sends rows
            ' of the left list's kind.
            dt.AcceptChanges() '変更をやめる

            Me.dgvExamineeInfoLastTime.DataSource = dt

            ' Set here directly because the RowsAdded and RowsRemoved handlers cover only the
            ' right grid.
            If 0 < dt.Rows.Count Then
                Me.dgvExamineeInfoLastTime.TabStop = True
            Else
                Me.dgvExamineeInfoLastTime.TabStop = False
            End If
            '前回試験の設定(ここまで)

            '今回試験ビュー型の作成
            dt = CType(Me.dgvExamineeInfoThisTime.DataSource, DataTable).Clone()
            ' AllowDelete keeps its default here because the delete buttons remove rows through
            ' DataRowView.Delete on this view; editing and new rows are still blocked.
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False

            '今回試験のデータを取得し設定
            For Each rowThisTime In dsExaminee.Tables(TestTypes.ThisTime.ToString()).Rows

                With rowThisTime

                    examineeNo = CType(.Item("ExamineeNO"), Decimal)

                    If Not dt.Rows.Contains(examineeNo) Then
                        dr = dt.NewRow()

                        dr(ViewPhyColumn.ExamineeNo) = examineeNo.ToString()
                        dr(ViewPhyColumn.ExamineeName) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))

                        dt.Rows.Add(dr)
                    End If
                End With

            Next

            ' Same reset for the right list, so only rows added or deleted after this search are
            ' sent by EntryExaminee.
            dt.AcceptChanges() '変更をやめる

            Me.dgvExamineeInfoThisTime.DataSource = dt

            If 0 < dt.Rows.Count Then
                Me.dgvExamineeInfoThisTime.TabStop = True
            Else
                Me.dgvExamineeInfoThisTime.TabStop = False
            End If

            '列幅調整処理
            InitializeColumnWidth()

            ' The count is the number of search hits, the rows of the left list.
            Me.lblSearchResult.Text = String.Format("{0} 件", Me.dgvExamineeInfoLastTime.Rows.Count.ToString("###,##0"))

        Catch ex As Exception

            Throw

        Finally

            If (dt IsNot Nothing) Then
                dt.Dispose()
                dt = Nothing
            End If

            If (dsExaminee IsNot Nothing) Then
                dsExaminee.Dispose()
                dsExaminee = Nothing
            End If
            dtExamineeBO = Nothing
            dr = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 登録実行
    ''' </summary>
    Private Function EntryExaminee() As Integer

        ' Turns the right table's pending changes into a flat table for dtExamineeTestB.Excute and
        ' returns Excute's result. It then reselects the current-test combos and reruns the
        ' search. Unchanged and Detached rows are skipped, so the search's own rows are never
        ' sent.
        Dim dt As DataTable = Nothing
        Dim targetRow As DataRow = Nothing
        Dim dtExamineeTestBO As Business.dtExamineeTestB = Nothing
        Dim dtCSV As DataTable = Nothing
        Dim drCSV As DataRow

        Try

            dt = CType(dgvExamineeInfoThisTime.DataSource, DataTable)

            dtExamineeTestBO = New Business.dtExamineeTestB

            ' The schema comes from the business object. A RowState column is added for the
            ' receiver, and the primary key is removed so Rows.Add enforces no key uniqueness on
            ' these records.
            dtCSV = dtExamineeTestBO.GetTableSchema()

            dtCSV.Columns.Add("RowState")
            dtCSV.PrimaryKey = Nothing

            For Each row As DataRow In dt.Rows

                If (row.RowState <> DataRowState.Unchanged AndAlso row.RowState <> DataRowState.Detached) Then

                    drCSV = dtCSV.NewRow()

                    ' A Deleted row has no Current version, so its examinee number is read from
                    ' the Original version; reading Current there would throw.
                    If (row.RowState = DataRowState.Added OrElse row.RowState = DataRowState.Modified) Then
                        drCSV("ExamineeNO") = row("ExamineeNO", DataRowVersion.Current)
                    Else
                        If (row.RowState = DataRowState.Deleted) Then
                            drCSV("ExamineeNO") = row("ExamineeNO", DataRowVersion.Original)
                        End If
                    End If

                    ' Every record carries the IDs captured at search time, a score of 0, an empty
                    ' evaluation and "0" for the four flags.
                    drCSV("EmployTestID") = m_thisTimeEmployTestID
                    drCSV("TestID") = m_thisTimeTestID
                    drCSV("Score") = 0D
                    drCSV("Evaluation") = ""
                    drCSV("AttendCheck") = CStr(0)
                    drCSV("LateCheck") = CStr(0)
                    drCSV("OutCheck") = CStr(0)
                    drCSV("PassCheck") = CStr(0)
                    ' The state is written as its enum name, such as "Added" or "Deleted".
                    drCSV("RowState") = row.RowState.ToString()

                    dtCSV.Rows.Add(drCSV)

                End If

            Next

            ' Excute's return value becomes this function's result; the F11 and F12 handlers do
            ' not use it.
            EntryExaminee = dtExamineeTestBO.Excute(dtCSV)

            If ("完了しました" <> String.Empty) Then
                Me.ShowInformationMessage("完了しました", Me.FormTitle, 100)
            End If

            '今回試験区分のセレクトボックスの再設定 (今回実施試験)
            Me.cboEmployTestThisTime.SelectedValue = m_thisTimeEmployTestID
            ' The recruitment test is set first because its SelectedIndexChanged reloads the test
            ' combo; a test ID set before that reload would be lost.
            Me.cboTestThisTime.SelectedValue = m_thisTimeTestID

            ' PerformClick reruns the checks and the search, so the grids reload with the stored
            ' state; errors there are shown by btnF5_Click and are not returned here.
            btnF5.PerformClick()

        Catch ex As Exception

            Throw

        Finally

            If (dtCSV IsNot Nothing) Then
                dtCSV.Dispose()
                dtCSV = Nothing
            End If

            If (dt IsNot Nothing) Then
                dt.Dispose()
                dt = Nothing
            End If

            drCSV = Nothing

            dtExamineeTestBO = Nothing

        End Try

    End Function

    ''' <summary>
    ''' 前回試験一覧用データテーブルの作成処理
    ''' </summary>
    ''' <returns>前回試験一覧項目のスキーマを設定したデータテーブル</returns>
    Private Function MakeLastTimeExamineeTable() As DataTable

        ' Named "LastTime". The examinee number and name are string columns and the pass flag is
        ' Boolean, in the order ViewPhyColumn indexes them.
        Try

            Using dt As DataTable = New DataTable(TestTypes.LastTime.ToString())

                dt.Columns.Add(ViewPhyColumn.ExamineeNo.ToString())
                dt.Columns.Add(ViewPhyColumn.ExamineeName.ToString())
                dt.Columns.Add(ViewPhyColumn.PassCheck.ToString(), GetType(Boolean))

                Return dt

            End Using

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' 今回試験一覧用データテーブルの作成処理
    ''' </summary>
    ''' <returns>今回試験一覧項目のスキーマを設定したデータテーブル</returns>
    Private Function MakeThisTimeExamineeTable() As DataTable

        ' Named "ThisTime", with the same first two columns and no pass column.
        Try

            Using dt As DataTable = New DataTable(TestTypes.ThisTime.ToString())

                dt.Columns.Add(ViewPhyColumn.ExamineeNo.ToString())
                dt.Columns.Add(ViewPhyColumn.ExamineeName.ToString())

                Return dt

            End Using

        Catch ex As Exception

            Throw

        End Try


    End Function

    ''' <summary>
    ''' 一覧の性質付け
    ''' </summary>
    Private Sub InitializeDataGridViewStyle()

        ' Rebuilds both grids' columns from the ViewPhyColumn and ViewLogColumn names and binds
        ' each grid to an empty table, which SearchExamineeData later clones.
        Dim dt As DataTable = Nothing

        Try

            'スタイル指定 前回試験
            With Me.dgvExamineeInfoLastTime.Columns

                If 0 < .Count Then .Clear()

                ' Widths are 90, 200 and 45. SearchExamineeData and InitializeColumnWidth merge
                ' the 200 + 45 pair into 245 when the pass column is hidden.
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString(), _
                                                           ViewLogColumn.受付番号.ToString(), _
                                                           90, _
                                                           True, True, _
                                                           DataGridViewContentAlignment.MiddleRight, _
                                                           DataGridViewTriState.False, _
                                                           True, _
                                                           DataGridViewColumnSortMode.Automatic, _
                                                           32767, _
                                                           ""))

                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeName.ToString(), _
                                                           ViewLogColumn.受験者.ToString(), _
                                                           200, _
                                                           True, True, _
                                                           DataGridViewContentAlignment.MiddleLeft, _
                                                           DataGridViewTriState.NotSet, _
                                                           True, _
                                                           DataGridViewColumnSortMode.Automatic, _
                                                           32767, _
                                                           ""))

                .Add(Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.PassCheck.ToString(), _
                                                            ViewLogColumn.合否.ToString(), _
                                                           45, _
                                                           True, True, _
                                                           DataGridViewTriState.False, _
                                                           False, _
                                                           DataGridViewColumnSortMode.Automatic, _
                                                           ""))

                dt = MakeLastTimeExamineeTable()
                dt.DefaultView.AllowNew = False
                ' The examinee-number primary key is what Rows.Contains searches in the add
                ' handlers and SearchExamineeData, and Clone carries it to the later tables.
                dt.PrimaryKey = {dt.Columns(ViewPhyColumn.ExamineeNo.ToString())}
                Me.dgvExamineeInfoLastTime.DataSource = dt

                ' The grid starts empty, so it stays out of the tab order until a search fills it.
                Me.dgvExamineeInfoLastTime.TabStop = False

            End With

            'スタイル指定 今回試験
            With Me.dgvExamineeInfoThisTime.Columns

                If 0 < .Count Then .Clear()

                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString(), _
                                                           ViewLogColumn.受付番号.ToString(), _
                                                           90, _
                                                           True, True, _
                                                           DataGridViewContentAlignment.MiddleRight, _
                                                           DataGridViewTriState.False, _
                                                           True, _
                                                           DataGridViewColumnSortMode.Automatic, _
                                                           32767, _
                                                           ""))

                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeName.ToString(), _
                                                           ViewLogColumn.受験者.ToString(), _
                                                           200, _
                                                           True, True, _
                                                           DataGridViewContentAlignment.MiddleLeft, _
                                                           DataGridViewTriState.NotSet, _
                                                           True, _
                                                           DataGridViewColumnSortMode.Automatic, _
                                                           32767, _
                                                           ""))


                dt = MakeThisTimeExamineeTable()
                dt.DefaultView.AllowNew = False
                dt.PrimaryKey = {dt.Columns(ViewPhyColumn.ExamineeNo.ToString())}
                Me.dgvExamineeInfoThisTime.DataSource = dt

                Me.dgvExamineeInfoThisTime.TabStop = False

            End With

        Catch ex As Exception

            Throw

        Finally

            If (dt IsNot Nothing) Then
                dt.Dispose()
                dt = Nothing
            End If

        End Try

    End Sub

    ''' <summary>
    ''' 一覧の列幅調整
    ''' </summary>
    Private Sub InitializeColumnWidth()

        ' Resets both name widths to 200 and, when the left grid's pass column is hidden, adds its
        ' 45 back, giving 245.
        Try

            With Me.dgvExamineeInfoLastTime
                .Columns(ViewPhyColumn.ExamineeName.ToString()).Width = 200

                If True <> .Columns(ViewPhyColumn.PassCheck.ToString()).Visible Then
                    .Columns(ViewPhyColumn.ExamineeName.ToString()).Width += 45
                End If
            End With


            With Me.dgvExamineeInfoThisTime
                .Columns(ViewPhyColumn.ExamineeName.ToString()).Width = 200

            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面クリア処理
    ''' </summary>
    Private Sub ClearFormView()

        '前回試験
        '入力コントロール
        Me.txtExamineeNoFrom.Clear()
        ' Empties every input, label and combo and unbinds both grids. ExamineeList_Load runs this
        ' before it refills the combos and sets the default values.
        Me.txtExamineeNoTo.Clear()
        Me.txtEntryDateFrom.Clear()
        Me.txtEntryDateTo.Clear()
        Me.txtFamilyNameKana.Clear()
        Me.txtFirstNameKana.Clear()
        Me.txtAddress.Clear()

        '一覧

        Me.cboEmployTestLastTime.Items.Clear()
        Me.lblEmployTestNameLastTime.Text = String.Empty
        Me.lblEmployTestDateLastTime.Text = String.Empty
        Me.lblEmployTestSiteLastTime.Text = String.Empty

        Me.cboTestLastTime.Items.Clear()

        Me.lblSearchResult.Text = String.Empty

        Me.dgvExamineeInfoLastTime.DataSource = Nothing

        '今回試験
        '移動先一覧

        Me.cboEmployTestThisTime.Items.Clear()
        Me.lblEmployTestNameThisTime.Text = String.Empty
        Me.lblEmployTestDateThisTime.Text = String.Empty
        Me.lblEmployTestSiteThisTime.Text = String.Empty

        Me.cboTestThisTime.Items.Clear()

        Me.dgvExamineeInfoThisTime.DataSource = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' The names also serve as DataTable names and as the DataSet table keys "LastTime" and
    ''' "ThisTime", shared with the tables the search returns.
    ''' </summary>
    Private Enum TestTypes As Integer
        LastTime = 0
        ThisTime = 1
    End Enum

    ''' <summary>
    ''' The enum names are the Japanese header texts for the number, examinee and pass columns.
    ''' </summary>
    Private Enum ViewLogColumn As Integer
        受付番号 = 0
        受験者 = 1
        合否 = 2
    End Enum

    ''' <summary>
    ''' The names are the table and grid column names, and the integer values are the column indexes
    ''' used by dr(ViewPhyColumn...), so reordering either breaks how the search fills rows.
    ''' </summary>
    Private Enum ViewPhyColumn As Integer
        ExamineeNo = 0
        ExamineeName = 1
        PassCheck = 2
    End Enum

End Class
