' Lets the user search examinees by number range, entry-date range, kana name and address, then
' pick exactly one examinee from the results and hand that examinee's number back to the caller.
' Load fills tooltips, clears the fields, sets defaults that cover every record, and binds an
' empty four-column table to the grid. F5 validates the criteria and then replaces the grid
' contents with a fresh search. F12 requires exactly one checked row and stores its number in
' m_ExamineeNO, which the shadowed ShowDialog returns once the form closes. The grid column order
' must match ViewPhyColumn because several methods read cells by position.
Imports TellaNex
Imports TellaNex.Business
Imports TellaNex.Common
Imports TellaNex.Common.Exceptions

''' <summary>
''' Modal picker form. Call it through a reference typed as ExamineeSearch so that the
''' Decimal-returning ShowDialog is the one invoked.
''' </summary>
Public Class ExamineeSearch
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    ''' <summary>照会対象ビュー：論理項目名</summary>
    ''' <remarks>新しいインデックスを挿入する際は照会対象ビュー[設計書]と照合すること</remarks>
    Private Enum ViewLogColumn As Integer
        指定
        受付番号
        受付日
        氏名
        住所
        会社説明会
        会社説明会ID
    End Enum

    ''' <summary>照会対象ビュー：フィルター内での物理Index</summary>
    Private Enum ViewPhyColumn As Integer
        ''' <summary>
        ''' The first four members name both the DataTable columns and the grid columns, in this
        ''' order. GetCheckedCount and btnF12_Click read Cells(0) as RowState and Cells(1) as
        ''' ExamineeNo, so reordering these members or the grid columns breaks them.
        ''' </summary>
        RowState
        ExamineeNo
        EntryDate
        Name
        City
        BriefingName
        BriefingID
    End Enum

    ''' <summary>照会する際の戻り値として使用します</summary>
    Private m_ExamineeNO As Decimal

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String)

        '念の為初期化
        m_ExamineeNO = Nothing

        '画面項目の生成
        InitializeComponent()

        ' The login info is held in decrypted form. btnF1_Click encrypts it again before passing
        ' it to RequestInput.
        Me.m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        '念の為初期化
        m_ExamineeNO = Nothing

        '画面項目の生成
        InitializeComponent()

        Me.m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)
        ' SetToolTip reads OwnerFormTitle to word the Esc tooltip. The first constructor never
        ' sets it.
        Me.OwnerFormTitle = ownerFormTitle

    End Sub
    ''' <summary>
    ''' 画面のロード完了後の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExamineeSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'ステータスバーに説明を表示する処理
            SetToolTip()

            '入力に関する項目をクリアする
            ClearFormView()

            '画面初期時のデフォルト処理
            '*********************************

            txtExamineeNoFrom.Text = CStr(1L)
            ' The default upper bound has ten digits, matching the ten-character limit given in
            ' the examinee-number tooltips. With 1 as the lower bound, the defaults match every
            ' examinee number.
            txtExamineeNoTo.Text = CStr(9999999999L)
            ' The date defaults span the full Date range, so an unchanged search filters on
            ' nothing. They also satisfy the required-input and date-format checks in
            ' CheckBeforeSearch.
            txtEntryDateFrom.Text = Date.MinValue.ToString("yyyy/MM/dd")
            txtEntryDateTo.Text = Date.MaxValue.ToString("yyyy/MM/dd")

            '*********************************

            '入力支援をデータグリッドに設定する
            InitializeDataGridViewStyle()


        Catch ex As Exception

            ' Any failure during setup is shown to the user and the form stays open.
            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub


    ''' <summary>
    ''' カナの文字列を256ft⇔128ftに変換する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtKanaWide_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFamilyNameKana.Validated, txtFirstNameKana.Validated

        Dim txtBox As Smart.Common.ControlLibrary.TextBox
        Try

            txtBox = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Trims first, then converts hiragana to katakana, then widens half-width characters.
            ' For example, "やまだ" becomes "ヤマダ" and "ﾔﾏﾀﾞ" becomes "ヤマダ", so either spelling
            ' searches the same way.
            txtBox.Text = StrConv(StrConv(txtBox.Text.Trim(), vbKatakana), vbWide)

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            txtBox = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 文字列を半角⇔全角に変換する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtWide_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.Validated

        Dim txtBox As Smart.Common.ControlLibrary.TextBox
        Try

            txtBox = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Only widens the text, with no kana conversion. For example, "1-2" becomes "１－２".
            txtBox.Text = StrConv(txtBox.Text.Trim, vbWide)

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            txtBox = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Flowpanelがフォーカスを得た時に呼ばれる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub flp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
                            btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnEsc.Enter, _
                            btnF10.Enter, btnF11.Enter, btnF12.Enter, dgvExamineeInfo.Enter

        ' Entering a function key or the grid hides the input-log list, so it does not cover them.
        lstInputLog.Visible = False

    End Sub

    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        Try

            ' Closing without setting m_ExamineeNO leaves it at the value set in the constructor,
            ' which is Nothing and therefore 0 for a Decimal. ShowDialog then returns 0.
            Me.Close()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub

    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click

        Try
            Dim siLoginInfo As String = TellaNex.Common.Classes.EncryptLoginInfo(Me.m_loginInfo)

            ' The form is hidden while RequestInput is open. The Finally block makes it visible
            ' again even if the dialog throws.
            Me.Hide()
            Using frmRequestInput As New TellaNex.Common.Forms.RequestInput(siLoginInfo, Me.FormTitle)
                frmRequestInput.ShowDialog()

            End Using
        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally

            '要望入力が終わった場合には表示する
            Me.Visible = True

        End Try

    End Sub


    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click

        Try

            ' Any exception raised by a check propagates to the Catch below, so its message is
            ' shown and SearchExamineeData never runs. That matters because SearchExamineeData
            ' calls CDec on the number fields without further checks.
            CheckBeforeSearch()

            ''入力データを表示する
            SearchExamineeData()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click

        Try

            ' Same as Esc: closing here leaves the return value at 0.
            Me.Close()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub

    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click

        Try

            Dim row As DataGridViewRow
            CheckBeforeFormMove()

            '指定が一件の場合の処理
            For Each row In dgvExamineeInfo.Rows
                ' Cells(0) is the RowState check box. Because CheckBeforeFormMove has just ensured
                ' exactly one checked row, the first match found is the only one.
                If CBool(row.Cells(0).Value) Then
                    ' Cells(1) holds ExamineeNo stored as text, since MakeExamineeTable creates it
                    ' as a String column, so CDec converts it back to a number.
                    Me.m_ExamineeNO = CDec(row.Cells(1).Value)
                    Exit For
                End If
            Next

            ' Closing ends MyBase.ShowDialog, and the shadowed ShowDialog then returns the number
            ' set here.
            Me.Close()

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try

    End Sub

    ''' <summary>
    ''' フォームの説明欄に文言を出力するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles btnEsc.Enter, btnF1.Enter, txtExamineeNoFrom.Enter, _
                    txtExamineeNoTo.Enter, txtFamilyNameKana.Enter, txtFirstNameKana.Enter, _
                    txtEntryDateFrom.Enter, txtEntryDateTo.Enter, txtAddress.Enter, _
                    btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, _
                    btnF10.Enter, btnF11.Enter, btnF12.Enter

        ' Copies the focused control's tooltip into the status bar. This depends on SetToolTip
        ' having run during Load; a control with no tooltip shows empty text.
        tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

    End Sub

    ''' <summary>
    ''' ステータスバーに説明を表示する処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTip()
        Dim ttip As ToolTip = Me.ttipDescription


        Try
            ' With no owner title, the Esc tooltip says it returns to the menu. Otherwise it names
            ' the owner screen.
            If Me.OwnerFormTitle = String.Empty Then
                ttip.SetToolTip(btnEsc, "メニューに戻ります")
            Else
                ttip.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            ttip.SetToolTip(btnF1, "要望入力画面に遷移します")
            ' Unused keys get a single full-width space, so focusing them replaces the previous
            ' status text with that space.
            ttip.SetToolTip(btnF2, "　")
            ttip.SetToolTip(btnF3, "　")
            ttip.SetToolTip(btnF4, "　")
            ttip.SetToolTip(btnF5, "受験者データを検索します")
            ttip.SetToolTip(btnF6, "　")
            ttip.SetToolTip(btnF7, "　")
            ttip.SetToolTip(btnF8, "　")
            ttip.SetToolTip(btnF9, "　")
            ttip.SetToolTip(btnF10, "　")
            ttip.SetToolTip(btnF11, "ｷｬﾝｾﾙして採用試験受付に戻ります")
            ttip.SetToolTip(btnF12, "選択して採用試験受付に戻ります")

            ttip.SetToolTip(txtExamineeNoFrom, String.Format("{0}(開始)は{1}文字以下で入力してください", _
                                                              Me.lblExamineeNoTitle.Text, 10))

            ttip.SetToolTip(txtExamineeNoTo, String.Format("{0}(終了)は{1}文字以下で入力してください", _
                                                            Me.lblExamineeNoTitle.Text, 10))

            ' The tooltip states 20 while CheckBeforeSearch passes 40 to CheckLengthExceeds. This
            ' is the same two-to-one ratio as the address field, where 68 becomes 34.
            ttip.SetToolTip(txtFamilyNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", _
                                                                Me.lblNameKanaTitle.Text, Me.lblFamilyNameTitle.Text, Fix(20.0)))

            ttip.SetToolTip(txtFirstNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", _
                                                            Me.lblNameKanaTitle.Text, Me.lblFirstNameTitle.Text, Fix(20.0)))

            ttip.SetToolTip(txtEntryDateFrom, String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", _
                                                             Me.lblEntryDateTitle.Text))

            ttip.SetToolTip(txtEntryDateTo, String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", _
                                                            Me.lblEntryDateTitle.Text))

            ' Fix(68) / 2 evaluates to 34, so the tooltip shows 34 while CheckLengthExceeds
            ' receives 68.
            ttip.SetToolTip(txtAddress, String.Format("{0}は{1}文字以下で入力してください", _
                                                             Me.lblAddressTitle.Text, Fix(68) / 2))

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 受験者照会処理の事前チェックを行う
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub CheckBeforeSearch()

        '検索前は何も指定されていない状態なので、各項目での入力チェックを行う

        Using chp As New CheckLibrary(Me.ttipDescription)
            Try

                '------------------
                ' 検索条件
                '------------------
                '受付（開始）
                chp.CheckNotInput(Me.txtExamineeNoFrom)
                ' For each number bound, presence is checked before numeric form, so a blank field
                ' is reported as missing rather than as non-numeric.
                chp.CheckNotNumeric(Me.txtExamineeNoFrom, String.Format("{0}(開始)", Me.lblExamineeNoTitle.Text))

                '受付（終了）
                chp.CheckNotInput(Me.txtExamineeNoTo)
                chp.CheckNotNumeric(Me.txtExamineeNoTo, String.Format("{0}(終了)", Me.lblExamineeNoTitle.Text))

                '受付（大小関係チェック）
                chp.CheckGreater(Me.txtExamineeNoFrom, Me.txtExamineeNoTo, Me.lblExamineeNoTitle.Text)

                '受付日（開始）
                chp.CheckNotInput(Me.txtEntryDateFrom)
                ' A yyyy/MM/dd value is exactly 10 characters long. The length and date checks
                ' then run before the From and To values are compared.
                chp.CheckLengthExceeds(Me.txtEntryDateFrom, 10)
                chp.CheckNotDate(Me.txtEntryDateFrom, String.Format("{0}(開始)", Me.lblEntryDateTitle.Text))

                '受付日（終了）
                chp.CheckNotInput(Me.txtEntryDateTo)
                chp.CheckLengthExceeds(Me.txtEntryDateTo, 10)
                chp.CheckNotDate(Me.txtEntryDateTo, String.Format("{0}(終了)", Me.lblEntryDateTitle.Text))

                '受付日（大小関係チェック）
                chp.CheckGreater(Me.txtEntryDateFrom, Me.txtEntryDateTo, Me.lblEntryDateTitle.Text)

                ' Kana and address fields are optional. Only their length is checked.
                chp.CheckLengthExceeds(Me.txtFamilyNameKana, 40)
                chp.CheckLengthExceeds(Me.txtFirstNameKana, 40)
                chp.CheckLengthExceeds(Me.txtAddress, 68)

            Catch ex As InputItemCheckException
                ' Check failures and all other exceptions are rethrown unchanged to btnF5_Click.
                Throw
            Catch ex As Exception
                Throw
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' フォーム移動する際に入力が正しいかどうかをチェックする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckBeforeFormMove()

        Using chp As New CheckLibrary(Me.ttipDescription)
            Try

                'チェック区分@ 指定件数
                Select Case GetCheckedCount()
                    ' Exactly one checked row passes. Zero or two or more rows raise
                    ' InputItemCheckException against the grid, and btnF12_Click then shows it
                    ' instead of closing.
                    Case 1
                        'OK

                    Case Else
                        '上記以外の場合はチェックNG
                        Throw New InputItemCheckException(Me.dgvExamineeInfo, "1件指定してください")

                End Select

            Catch ex As InputItemCheckException
                Throw
            Catch ex As Exception
                Throw
            End Try

        End Using


    End Sub

    ''' <summary>
    ''' 受験者情報を検索する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchExamineeData()

        Dim dtRow As DataRow
        Dim dtExaminee As DataTable = Nothing
        Dim dtExamineeB As dtExamineeB = Nothing
        Dim examineeData As DataTable = Nothing

        Try

            ' Clone copies only the column structure of the bound table, so each search starts
            ' from an empty table and fully replaces earlier results.
            dtExaminee = CType(dgvExamineeInfo.DataSource, DataTable).Clone()
            ' Setting AllowDelete and AllowNew to False on the DefaultView stops the grid from
            ' adding or removing rows. Only the check box is meant to change.
            dtExaminee.DefaultView.AllowDelete = False
            dtExaminee.DefaultView.AllowNew = False

            ' Date bounds lose their slashes and become eight-digit yyyyMMdd text. Kana and
            ' address text pass through Classes.FormatLIKEString. Only the first table of the
            ' returned set is read.
            dtExamineeB = New dtExamineeB

            '検索
            examineeData = dtExamineeB.SearchExamineeInfo(CDec(txtExamineeNoFrom.Text), CDec(txtExamineeNoTo.Text), _
                                                          txtEntryDateFrom.Text.Replace("/", String.Empty), txtEntryDateTo.Text.Replace("/", String.Empty), _
                                                          Classes.FormatLIKEString(txtFamilyNameKana.Text), Classes.FormatLIKEString(txtFirstNameKana.Text), Classes.FormatLIKEString(txtAddress.Text)).Tables(0)

            'データグリッドに表示
            For Each Row As DataRow In examineeData.Rows

                dtRow = dtExaminee.NewRow()

                ' Every result row starts unchecked, so a new search clears any earlier selection.
                dtRow(ViewPhyColumn.RowState.ToString) = False

                With Row
                    dtRow(ViewPhyColumn.ExamineeNo.ToString) = .Item("ExamineeNO").ToString()
                    ' The stored yyyyMMdd value is reformatted to yyyy/MM/dd for display.
                    dtRow(ViewPhyColumn.EntryDate.ToString) = Smart.Common.ClassLibrary.ConvertUtility.ConvertDate(.Item("EntryDate").ToString(), "yyyyMMdd", "yyyy/MM/dd")
                    ' The family and first names are joined with two half-width spaces. The result
                    ' columns are named ExamineeNO, EntryDate, FamilyName and FirstName, not the
                    ' ViewPhyColumn names.
                    dtRow(ViewPhyColumn.Name.ToString) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                End With

                dtExaminee.Rows.Add(dtRow)

            Next

            ' AcceptChanges marks the added rows as unchanged, so the freshly loaded table starts
            ' with no pending edits.
            dtExaminee.AcceptChanges()

            dgvExamineeInfo.DataSource = dtExaminee
            InitializeColumnWidth()                                             'データグリッドビューの表示幅の初期化
            ' The grid takes part in Tab order only when it has rows to select.
            If dtExaminee.Rows.Count > 0 Then dgvExamineeInfo.TabStop = True Else dgvExamineeInfo.TabStop = False
            ' The count uses group separators, so 1234 shows as "1,234 件" and an empty result
            ' shows as "0 件".
            lblSearchResult.Text = String.Format("{0} 件", dtExaminee.Rows.Count.ToString("###,##0"))

        Catch ex As Exception
            Throw

        Finally
            If Not dtExaminee Is Nothing Then
                dtExaminee.Dispose()             '' Fortify 対応 20111107
                dtExaminee = Nothing
            End If

            If Not examineeData Is Nothing Then
                examineeData.Dispose()           '' Fortify 対応 20111107
                examineeData = Nothing
            End If

            dtExamineeB = Nothing

            dtRow = Nothing

        End Try


    End Sub

    ''' <summary>
    ''' データテーブルを作成する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function MakeExamineeTable() As DataTable

        Try
            Using dtExaminee As New DataTable("dtExaminee")

                ' Only RowState is typed Boolean. The other three columns take the DataTable
                ' default type, String, which is why SearchExamineeData writes them as text.
                dtExaminee.Columns.Add(ViewPhyColumn.RowState.ToString, GetType(Boolean))
                ' These four columns must match those added in InitializeDataGridViewStyle,
                ' because SearchExamineeData clones this structure.
                dtExaminee.Columns.Add(ViewPhyColumn.ExamineeNo.ToString)
                dtExaminee.Columns.Add(ViewPhyColumn.EntryDate.ToString)
                dtExaminee.Columns.Add(ViewPhyColumn.Name.ToString)

                Return dtExaminee

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 指定されている行数を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCheckedCount() As Integer

        Dim intChecked As Integer = 0

        Try

            For Each row As DataGridViewRow In dgvExamineeInfo.Rows
                ' Counts rows whose RowState check box is True. CheckBeforeFormMove uses this
                ' count to require exactly one.
                If CBool(row.Cells(0).Value) Then intChecked += 1
            Next

            Return intChecked

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DataGridView の設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeDataGridViewStyle()

        Dim dtExaminee As DataTable = Nothing
        Try

            'グリッドコントロール初期設定時には必要の無い列（主キー）については生成しない
            With dgvExamineeInfo.Columns
                ' Existing columns are removed first, so repeated calls do not duplicate them.
                If 0 < .Count Then .Clear()
                ' Each column is named after its ViewPhyColumn member and headed with the matching
                ' ViewLogColumn name. The widths are 45, 90, 90 and 250.
                .Add(Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.RowState.ToString, ViewLogColumn.指定.ToString, 45, False, True, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, ""))
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString, ViewLogColumn.受付番号.ToString, 90, True, True, DataGridViewContentAlignment.MiddleRight, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, Short.MaxValue, ""))
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.EntryDate.ToString, ViewLogColumn.受付日.ToString, 90, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, Short.MaxValue, ""))
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.Name.ToString, ViewLogColumn.氏名.ToString, 250, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, True, DataGridViewColumnSortMode.Automatic, Short.MaxValue, ""))
            End With

            '初期値設定のため、検索データ用データテーブルを生成してグリッドにセットする
            dtExaminee = MakeExamineeTable()
            ' Binding an empty table here gives SearchExamineeData a DataSource whose structure it
            ' can clone.
            dtExaminee.DefaultView.AllowNew = False
            dgvExamineeInfo.DataSource = dtExaminee
            dgvExamineeInfo.TabStop = False


        Catch ex As Exception
            Throw

        Finally
            If Not dtExaminee Is Nothing Then
                dtExaminee.Dispose()             '' Fortify 対応 20111107
                dtExaminee = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 表示列の幅を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeColumnWidth()

        Try
            With Me.dgvExamineeInfo

                ' Looks the column up by the name "Name" rather than by position, and restores its
                ' width of 250 after each rebinding.
                .Columns.Item(ViewPhyColumn.Name.ToString).Width = 250
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' 画面項目のクリア処理
    ''' </summary>
    ''' <remarks>画面項目クリア</remarks>
    Private Sub ClearFormView()

        txtExamineeNoFrom.Clear()
        txtExamineeNoTo.Clear()
        txtEntryDateFrom.Clear()
        txtEntryDateTo.Clear()
        txtFamilyNameKana.Clear()
        txtFirstNameKana.Clear()
        txtAddress.Clear()
        lblSearchResult.Text = String.Empty
        ' Unbinds the grid. InitializeDataGridViewStyle, called later in Load, rebinds a fresh
        ' empty table.
        dgvExamineeInfo.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' 他機能から実行するためのShowDialog処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Function ShowDialog() As Decimal
        ' Shadows rather than overrides, so a caller holding this form as a base Form type gets
        ' the ordinary DialogResult version instead.
        MyBase.ShowDialog()
        ' Returns the examinee number set by btnF12_Click, or 0 when the form was closed another
        ' way.
        Return m_ExamineeNO
    End Function

End Class
