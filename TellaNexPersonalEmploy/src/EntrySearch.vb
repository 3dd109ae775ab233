' Lets a user filter applicant entries by number range, entry-date range, kana name, address and
' briefing session, shows the matches in a check-box grid, and hands back the applicant number of
' the one checked row. Load fills default ranges and binds an empty table to the grid. F5 runs
' CheckBeforeSearch and, only if it raises nothing, SearchEntryData, which replaces the grid's
' table with rows built from the business-layer query. F12 requires exactly one checked row,
' stores its number in m_ApplicantNO and closes, and the ShowDialog overload returns that field to
' the caller. Several methods read cells by index, so column order in the grid, the bound table
' and both enums must stay the same.
Imports TellaNex.Common
Public Class EntrySearch
    Inherits Common.Forms.InputLogBaseForm

    ''' <summary>データ上の列名</summary>
    Private Enum ViewPhyColumn As Integer
        ''' <summary>
        ''' Member names serve as both DataTable column names and grid column keys, and their order
        ''' is the cell index: 0 is the check box read by GetCheckedCount and btnF12_Click, and 1 is
        ''' the applicant number read by btnF12_Click.
        ''' </summary>
        RowState = 0
        ApplicantNo
        EntryDate
        Name
        Address
        BriefingName
        BriefingID
    End Enum

    ''' <summary>表示上の列名</summary>
    Private Enum ViewLogColumn As Integer
        指定 = 0
        受付番号
        受付日
        氏名
        住所
        会社説明会
        会社説明会ID
    End Enum


    'メンバ変数
    Private m_ApplicantNO As Decimal = Nothing


    Public Sub New(ByVal loginInfo As String)

        InitializeComponent()

        ' The caller passes encrypted login info, which is decrypted and kept in m_loginInfo so
        ' btnF1_Click can encrypt it again for the next screen.
        m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)

    End Sub

    '前画面からのパラメータ(ユーザーID,画面名)を受け取ります
    '応募先検索から遷移してくる
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        InitializeComponent()

        m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)
        ' OwnerFormTitle feeds the Esc tooltip in SetToolTip; when it is empty, the tooltip names
        ' the menu instead.
        Me.OwnerFormTitle = ownerFormTitle

    End Sub

#Region " eventhandlers "

    Private Sub EntrySearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            '初期処理
            SetToolTip()
            ' ClearFormView empties every box, selects rdoBriefing2 and unbinds the grid, so the
            ' defaults below are written onto a blank form.
            ClearFormView()

            ' The default applicant-number range is 1 to 9999999999, so a search with untouched
            ' boxes does not narrow by number.
            txtApplicantNoFrom.Text = CStr(1L)
            txtApplicantNoTo.Text = CStr(9999999999L)

            ' This is the widest possible date range, written as "0001/01/01" and "9999/12/31".
            ' Both are 10 characters long, which passes the length-10 check in CheckBeforeSearch.
            txtEntryDateFrom.Text = Date.MinValue.ToString("yyyy/MM/dd")
            txtEntryDateTo.Text = Date.MaxValue.ToString("yyyy/MM/dd")

            ' This must run after ClearFormView, which set DataSource to Nothing, because
            ' SearchEntryData clones the DataTable bound here.
            InitializeDataGridViewStyle()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    '取得後にトリムして、カタカナ・全角変換
    Private Sub txtKanaWide_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstNameKana.Validated, txtFamilyNameKana.Validated
        Dim txt As Smart.Common.ControlLibrary.TextBox
        Try
            txt = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Hiragana is converted to katakana first, then narrow characters to full-width, so
            ' "あい" and half-width "ｱｲ" both become "アイ" before a search uses them.
            txt.Text = StrConv(StrConv(txt.Text.Trim(), VbStrConv.Katakana), VbStrConv.Wide)
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            txt = Nothing
        End Try
    End Sub

    '取得後にトリムして、全角変換
    Private Sub txtWide_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Validated, txtBriefingName.Validated
        Dim txt As Smart.Common.ControlLibrary.TextBox
        Try
            txt = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Applies the same trim and full-width conversion as the kana boxes, but without the
            ' katakana step.
            txt.Text = StrConv(txt.Text.Trim(), VbStrConv.Wide)
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            txt = Nothing
        End Try
    End Sub


    '''<summary>ツールチップのコントロールイベント(Enter)</summary>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      txtApplicantNoFrom.Enter, _
      txtApplicantNoTo.Enter, _
      txtFamilyNameKana.Enter, _
      txtEntryDateFrom.Enter, _
      txtEntryDateTo.Enter, _
      txtFirstNameKana.Enter, _
      rdoBriefing1.Enter, _
      rdoBriefing2.Enter, _
      txtAddress.Enter, _
      txtBriefingName.Enter, _
      btnEsc.Enter, _
      btnF1.Enter, _
      btnF10.Enter, _
      btnF11.Enter, _
      btnF12.Enter, _
      btnF2.Enter, _
      btnF3.Enter, _
      btnF4.Enter, _
      btnF5.Enter, _
      btnF6.Enter, _
      btnF7.Enter, _
      btnF8.Enter, _
      btnF9.Enter

        ' The status strip shows the focused control's tooltip, so the texts set in SetToolTip
        ' also serve as field help.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))
    End Sub

    '<summary>入力ログ一覧を非表示にします</summary>
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        btnEsc.Enter, _
        btnF1.Enter, _
        btnF10.Enter, _
        btnF11.Enter, _
        btnF12.Enter, _
        btnF2.Enter, _
        btnF3.Enter, _
        btnF4.Enter, _
        btnF5.Enter, _
        btnF6.Enter, _
        btnF7.Enter, _
        btnF8.Enter, _
        btnF9.Enter, _
        flpBriefing.Enter, _
        dgvEntryInfo.Enter

        ' lstInputLog is hidden whenever focus moves to a function key, the briefing radio panel
        ' or the grid, that is, away from the text inputs.
        lstInputLog.Visible = False

    End Sub

    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try

            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Try

            ' m_loginInfo holds the decrypted form, so it is encrypted again before being passed
            ' to the next form's constructor.
            Dim loginToken As String = Common.Classes.EncryptLoginInfo(m_loginInfo)

            ' This form stays hidden while RequestInput is open modally. The Finally block makes
            ' it visible again whether the dialog closes normally or throws.
            Me.Hide()
            Using openForm As New Common.Forms.RequestInput(loginToken, Me.FormTitle)
                openForm.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        Finally
            Me.Visible = True

        End Try

    End Sub

    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        Try
            ' An exception from any check skips SearchEntryData and is shown as a message, so the
            ' previous results stay in the grid.
            CheckBeforeSearch()
            SearchEntryData()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
        Try

            ' Closing here leaves m_ApplicantNO unset, so ShowDialog returns 0, the Decimal
            ' default, for a cancel.
            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Try

            ' Throws unless exactly one row is checked, so the loop below always finds a row and
            ' the form closes only with a selection.
            CheckBeforeFormMove()

            'チェックされた行を取得
            For Each row As DataGridViewRow In dgvEntryInfo.Rows
                If CType(row.Cells(0).Value, Boolean) = True Then
                    'エントリー受付番号を返す
                    m_ApplicantNO = CType(row.Cells(1).Value, Decimal)
                    Exit For
                End If
            Next

            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

#End Region

#Region " general method "

    '''<summary>ToolTipTextの設定</summary>
    Private Sub SetToolTip()

        Try

            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")

            Me.ttipDescription.SetToolTip(btnF2, "　")
            Me.ttipDescription.SetToolTip(btnF3, "　")
            Me.ttipDescription.SetToolTip(btnF4, "　")
            Me.ttipDescription.SetToolTip(btnF5, "求職者データを検索します")
            Me.ttipDescription.SetToolTip(btnF6, "　")
            Me.ttipDescription.SetToolTip(btnF7, "　")
            Me.ttipDescription.SetToolTip(btnF8, "　")
            Me.ttipDescription.SetToolTip(btnF9, "　")
            Me.ttipDescription.SetToolTip(btnF10, "　")
            Me.ttipDescription.SetToolTip(btnF11, "ｷｬﾝｾﾙして採用試験受付に戻ります")
            Me.ttipDescription.SetToolTip(btnF12, "選択して採用試験受付に戻ります")

            ' The count in these two tooltips is the length of the box's text at the moment this
            ' runs, not a fixed limit.
            Me.ttipDescription.SetToolTip(txtApplicantNoFrom, String.Format("{0}(開始)は{1}文字以下で入力してください", Me.lblApplicantNoTitle.Text, Me.txtApplicantNoFrom.Text.Length))
            Me.ttipDescription.SetToolTip(txtApplicantNoTo, String.Format("{0}(終了)は{1}文字以下で入力してください", Me.lblApplicantNoTitle.Text, Me.txtApplicantNoTo.Text.Length))

            Me.ttipDescription.SetToolTip(txtFamilyNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFamilyNameTitle.Text, Fix(20)))
            Me.ttipDescription.SetToolTip(txtFirstNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFirstNameTitle.Text, Fix(20)))

            Me.ttipDescription.SetToolTip(txtEntryDateFrom, String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))
            Me.ttipDescription.SetToolTip(txtEntryDateTo, String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))

            ' 68 \ 2 is integer division, so the tooltip shows 34, which is half of the 68 passed
            ' to CheckLengthExceeds for the same box.
            Me.ttipDescription.SetToolTip(txtAddress, String.Format("{0}は{1}文字以下で入力してください", Me.lblAddressTitle.Text, Fix(68) \ 2))
            Me.ttipDescription.SetToolTip(txtBriefingName, String.Format("{0}は{1}文字以下で入力してください", Me.lblBriefingTitle.Text, Fix(40)))

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>入力チェック(検索前処理)</summary>
    Private Sub CheckBeforeSearch()

        Dim cCheck As CheckLibrary = Nothing

        Try
            ' CheckLibrary receives the tooltip component and is disposed in Finally whether the
            ' checks pass or throw.
            cCheck = New CheckLibrary(Me.ttipDescription)

            '受付番号
            cCheck.CheckNotInput(Me.txtApplicantNoFrom)
            cCheck.CheckNotNumeric(Me.txtApplicantNoFrom, String.Format("{0}(開始)", Me.lblApplicantNoTitle.Text))

            cCheck.CheckNotInput(Me.txtApplicantNoTo)
            cCheck.CheckNotNumeric(Me.txtApplicantNoTo, String.Format("{0}(終了)", Me.lblApplicantNoTitle.Text))

            ' Compares the start box with the end box only after each has passed its own required
            ' and numeric checks.
            cCheck.CheckGreater(Me.txtApplicantNoFrom, Me.txtApplicantNoTo, Me.lblApplicantNoTitle.Text)

            '受付日
            cCheck.CheckNotInput(Me.txtEntryDateFrom)
            ' The limit of 10 is the length of the "yyyy/MM/dd" format.
            cCheck.CheckLengthExceeds(Me.txtEntryDateFrom, 10)
            cCheck.CheckNotDate(Me.txtEntryDateFrom, String.Format("{0}(開始)", Me.lblEntryDateTitle.Text))

            cCheck.CheckNotInput(Me.txtEntryDateTo)
            cCheck.CheckLengthExceeds(Me.txtEntryDateTo, 10)
            cCheck.CheckNotDate(Me.txtEntryDateTo, String.Format("{0}(終了)", Me.lblEntryDateTitle.Text))

            cCheck.CheckGreater(Me.txtEntryDateFrom, Me.txtEntryDateTo, Me.lblEntryDateTitle.Text)

            '氏名
            cCheck.CheckLengthExceeds(Me.txtFamilyNameKana, 40)
            cCheck.CheckLengthExceeds(Me.txtFirstNameKana, 40)

            '住所
            cCheck.CheckLengthExceeds(Me.txtAddress, 68)

            '会社説明会
            cCheck.CheckNoSelect(Me.flpBriefing)
            ' The briefing-name length is checked even when rdoBriefing1 is selected, although
            ' SearchEntryData then ignores the name.
            cCheck.CheckLengthExceeds(Me.txtBriefingName, 40)


        Catch ex As Common.Exceptions.InputItemCheckException

            Throw
        Catch ex As Exception

            Throw
        Finally

            If Not cCheck Is Nothing Then
                cCheck.Dispose()

            End If

            cCheck = Nothing
        End Try

    End Sub

    ''' <summary>入力チェック(移動前処理)</summary>
    Private Sub CheckBeforeFormMove()
        Try

            ' Zero checked rows and two or more checked rows both fail here. The exception names
            ' dgvEntryInfo as the control to correct.
            If GetCheckedCount() <> 1 Then
                Throw New Common.Exceptions.InputItemCheckException(dgvEntryInfo, "1件指定してください")
            End If

        Catch ex As Common.Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>エントリーデータの検索/参照</summary>
    Private Sub SearchEntryData()

        Dim entryTable As DataTable = Nothing
        Dim resultTable As DataTable = Nothing

        Dim dt As TellaNex.Business.dtApplicantB = Nothing
        Dim dr As DataRow = Nothing, srcDr As DataRow

        Try
            '一覧の生成
            entryTable = CType(dgvEntryInfo.DataSource, DataTable).Clone
            entryTable.DefaultView.AllowDelete = False
            entryTable.DefaultView.AllowNew = False

            dt = New TellaNex.Business.dtApplicantB
            ' The number bounds are parsed to Decimal here, relying on CheckBeforeSearch having
            ' rejected non-numeric text. Slashes are stripped from the dates, so "0001/01/01" is
            ' passed as "00010101". When rdoBriefing1 is checked, an empty string goes in as the
            ' briefing filter. IIf evaluates both branches, so FormatLIKEString runs either way.
            resultTable = dt.SearchApplicantInfo(CType(txtApplicantNoFrom.Text, Decimal), _
                                                 CType(txtApplicantNoTo.Text, Decimal), _
                                                 txtEntryDateFrom.Text.Replace("/", String.Empty), _
                                                 txtEntryDateTo.Text.Replace("/", String.Empty), _
                                                 TellaNex.Common.Classes.FormatLIKEString(txtFamilyNameKana.Text), _
                                                 TellaNex.Common.Classes.FormatLIKEString(txtFirstNameKana.Text), _
                                                 TellaNex.Common.Classes.FormatLIKEString(txtAddress.Text), _
                                                 IIf(rdoBriefing1.Checked, String.Empty, TellaNex.Common.Classes.FormatLIKEString(txtBriefingName.Text)).ToString _
                                                 )

            For Each srcDr In resultTable.Rows
                '求職者一覧へデータの格納

                dr = entryTable.NewRow

                ' Every new row starts unchecked, so a new search clears any earlier selection.
                dr(ViewPhyColumn.RowState.ToString) = False
                ' EntryDate must arrive as eight-digit yyyyMMdd text, for example "00010101",
                ' which becomes "0001/01/01". Any other value makes ParseExact throw and aborts
                ' the whole search.
                With srcDr
                    dr(ViewPhyColumn.ApplicantNo.ToString) = .Item("ApplicantNO").ToString
                    '受付日にフォーマット
                    dr(ViewPhyColumn.EntryDate.ToString) = DateTime.ParseExact(.Item("EntryDate").ToString, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
                    ' Family and first name are joined with two spaces. A DBNull part is formatted
                    ' as empty text.
                    dr(ViewPhyColumn.Name.ToString) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                    ' Only the City field fills the Address column.
                    dr(ViewPhyColumn.Address.ToString) = .Item("City").ToString
                    dr(ViewPhyColumn.BriefingName.ToString) = .Item("BriefingName").ToString
                    dr(ViewPhyColumn.BriefingID.ToString) = .Item("BriefingID").ToString
                End With

                entryTable.Rows.Add(dr)
            Next

            ' AcceptChanges marks all added rows as Unchanged, so the newly bound table starts
            ' with no pending changes.
            entryTable.AcceptChanges()

            dgvEntryInfo.DataSource = entryTable

            ' Widths are reapplied after each rebinding, using the values given when the columns
            ' were created.
            Call InitializeColumnWidth()

            'TabStop
            If 0 < entryTable.Rows.Count Then
                ' The grid takes Tab focus only when there is at least one row to check. The count
                ' label below formats 1234 as "1,234 件" and zero as "0 件".
                dgvEntryInfo.TabStop = True
            Else
                dgvEntryInfo.TabStop = False
            End If

            '検索結果の格納
            lblSearchResult.Text = String.Format("{0} 件", entryTable.Rows.Count.ToString("###,##0"))


        Catch ex As Exception
            Throw
        Finally


            If Not entryTable Is Nothing Then
                entryTable.Dispose()
                entryTable = Nothing
            End If
            If Not resultTable Is Nothing Then
                resultTable.Dispose()
                resultTable = Nothing
            End If

            dt = Nothing
            dr = Nothing
        End Try

    End Sub

    ''' <summary>DataGridViewのデータソース用DataTableの作成</summary>
    Private Function MakeEntryTable() As DataTable

        Try
            Using dt As New DataTable("dtApplicant")

                ' RowState is typed Boolean to back the check-box column. The other columns get
                ' DataColumn's default String type, so numbers and dates are held as text.
                dt.Columns.Add(ViewPhyColumn.RowState.ToString, GetType(Boolean))
                dt.Columns.Add(ViewPhyColumn.ApplicantNo.ToString)
                dt.Columns.Add(ViewPhyColumn.EntryDate.ToString)
                dt.Columns.Add(ViewPhyColumn.Name.ToString)
                dt.Columns.Add(ViewPhyColumn.Address.ToString)
                dt.Columns.Add(ViewPhyColumn.BriefingName.ToString)
                dt.Columns.Add(ViewPhyColumn.BriefingID.ToString)

                Return dt

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>チェックがついた行数を返す</summary>
    Private Function GetCheckedCount() As Integer

        GetCheckedCount = 0

        Try
            For Each row As DataGridViewRow In dgvEntryInfo.Rows
                ' CType turns a Nothing cell value into False, so rows never touched count as
                ' unchecked.
                If CType(row.Cells(0).Value, Boolean) Then
                    GetCheckedCount += 1
                End If
            Next

            Return GetCheckedCount

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>DataGridViewを初期化します。</summary>
    Private Sub InitializeDataGridViewStyle()

        Dim entryTable As DataTable = Nothing

        Try

            With dgvEntryInfo
                With .Columns
                    ' Existing columns are cleared so that repeated calls do not add duplicates.
                    ' Seven columns are then added in ViewPhyColumn order, ending with the narrow
                    ' BriefingID column.
                    If 0 < .Count Then
                        .Clear()
                    End If

                    '指定
                    .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.RowState.ToString, ViewLogColumn.指定.ToString, 50, False, True, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, ""))
                    '受付番号
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.ApplicantNo.ToString, ViewLogColumn.受付番号.ToString, 90, True, True, DataGridViewContentAlignment.MiddleRight, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                    '受付日
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.EntryDate.ToString, ViewLogColumn.受付日.ToString, 90, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                    '氏名
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Name.ToString, ViewLogColumn.氏名.ToString, 200, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                    '住所
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Address.ToString, ViewLogColumn.住所.ToString, 250, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                    '会社説明会
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.BriefingName.ToString, ViewLogColumn.会社説明会.ToString, 200, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                    '会社説明会ID
                    .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.BriefingID.ToString, ViewLogColumn.会社説明会ID.ToString, 20, True, False, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.True, False, DataGridViewColumnSortMode.Automatic, 32767, ""))

                End With

                ' This empty table is bound so that SearchEntryData has a DataTable to clone on
                ' the first search.
                entryTable = MakeEntryTable()

                '不正な行追加を許可しない
                entryTable.DefaultView.AllowNew = False

                .DataSource = entryTable
                ' Tab stays off until a search returns rows.
                .TabStop = False

            End With

        Catch ex As Exception
            Throw

        Finally
            If Not entryTable Is Nothing Then
                entryTable.Dispose()
                entryTable = Nothing
            End If

        End Try

    End Sub

    ''' <summary>DataGridViewのColumnWidthを初期化する</summary>
    Private Sub InitializeColumnWidth()

        Try
            With dgvEntryInfo
                ' These are the same widths as the ones set when InitializeDataGridViewStyle built
                ' the columns.
                .Columns(ViewPhyColumn.Name.ToString).Width = 200
                .Columns(ViewPhyColumn.Address.ToString).Width = 250
                .Columns(ViewPhyColumn.BriefingName.ToString).Width = 200
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ClearFormView()

        Me.txtApplicantNoFrom.Clear()
        Me.txtApplicantNoTo.Clear()

        Me.txtEntryDateFrom.Clear()
        Me.txtEntryDateTo.Clear()

        Me.txtFamilyNameKana.Clear()
        Me.txtFirstNameKana.Clear()

        Me.txtAddress.Clear()
        ' rdoBriefing2 becomes the default, and under it SearchEntryData applies the briefing-name
        ' filter.
        Me.rdoBriefing2.Checked = True
        Me.txtBriefingName.Clear()

        Me.lblSearchResult.Text = String.Empty
        ' The grid is left unbound here. InitializeDataGridViewStyle must bind a table before
        ' SearchEntryData runs, or the Clone on its DataSource fails.
        Me.dgvEntryInfo.DataSource = Nothing

    End Sub

#End Region

    '■ 戻り値の宣言
    Public Overloads Function ShowDialog() As Decimal
        ' The base ShowDialog blocks until the form closes. m_ApplicantNO then holds the number
        ' chosen with F12, or 0 if the form closed any other way.
        MyBase.ShowDialog()
        Return m_ApplicantNO
    End Function
End Class
