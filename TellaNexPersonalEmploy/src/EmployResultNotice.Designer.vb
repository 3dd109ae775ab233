<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployResultNotice
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvEmployResultInfo = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cboEmployTest = New Smart.Common.ControlLibrary.ComboBox()
        Me.txtAddress = New Smart.Common.ControlLibrary.TextBox()
        Me.txtExamineeNoTo = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.lblEntryDateFromToTitle = New System.Windows.Forms.Label()
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label()
        Me.lblApplicantNoTitle = New System.Windows.Forms.Label()
        Me.lblFirstNameTitle = New System.Windows.Forms.Label()
        Me.lblAddressTitle = New System.Windows.Forms.Label()
        Me.txtEntryDateFrom = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtEntryDateTo = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.lblNameKanaTitle = New System.Windows.Forms.Label()
        Me.lblApplicantNoFromToTitle = New System.Windows.Forms.Label()
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox()
        Me.txtExamineeNoFrom = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox()
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label()
        Me.lblSearchResult = New System.Windows.Forms.Label()
        Me.lblSearchResultTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestTitle = New System.Windows.Forms.Label()
        Me.lblEntryDateTitle = New System.Windows.Forms.Label()
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInputLogTitle
        '
        Me.lblInputLogTitle.Location = New System.Drawing.Point(865, 112)
        '
        'lstInputLog
        '
        Me.lstInputLog.Location = New System.Drawing.Point(868, 126)
        '
        'btnF9
        '
        Me.btnF9.Text = "不採用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通知" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF10
        '
        Me.btnF10.Text = "合格" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通知" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F10"
        '
        'btnF11
        '
        Me.btnF11.Text = "採用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通知" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "内定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "受託書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = "検索実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "採用試験結果通知"
        '
        'dgvEmployResultInfo
        '
        Me.dgvEmployResultInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEmployResultInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column5})
        Me.dgvEmployResultInfo.Location = New System.Drawing.Point(39, 273)
        Me.dgvEmployResultInfo.MultiSelect = False
        Me.dgvEmployResultInfo.Name = "dgvEmployResultInfo"
        Me.dgvEmployResultInfo.RowHeadersVisible = False
        Me.dgvEmployResultInfo.RowTemplate.Height = 21
        Me.dgvEmployResultInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEmployResultInfo.Size = New System.Drawing.Size(895, 403)
        Me.dgvEmployResultInfo.TabIndex = 9
        '
        'Column1
        '
        Me.Column1.HeaderText = "指定"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 45
        '
        'Column2
        '
        Me.Column2.HeaderText = "受験者"
        Me.Column2.MaxInputLength = 40
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "性別"
        Me.Column3.MaxInputLength = 2
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 45
        '
        'Column4
        '
        Me.Column4.HeaderText = "生年月日"
        Me.Column4.MaxInputLength = 10
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 90
        '
        'Column6
        '
        Me.Column6.HeaderText = "xxxx"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "xxxx"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "xxxx"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 45
        '
        'Column9
        '
        Me.Column9.HeaderText = "xxxx"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 45
        '
        'Column10
        '
        Me.Column10.HeaderText = "xxxx"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 45
        '
        'Column11
        '
        Me.Column11.HeaderText = "xxxx"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 45
        '
        'Column12
        '
        Me.Column12.HeaderText = "xxxx"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 45
        '
        'Column13
        '
        Me.Column13.HeaderText = "xxxx"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 45
        '
        'Column14
        '
        Me.Column14.HeaderText = "xxxx"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 45
        '
        'Column15
        '
        Me.Column15.HeaderText = "xxxx"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "採用"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 45
        '
        'cboEmployTest
        '
        Me.cboEmployTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployTest.FormattingEnabled = True
        Me.cboEmployTest.Location = New System.Drawing.Point(118, 208)
        Me.cboEmployTest.Name = "cboEmployTest"
        Me.cboEmployTest.Size = New System.Drawing.Size(305, 21)
        Me.cboEmployTest.TabIndex = 8
        '
        'txtAddress
        '
        Me.txtAddress.AllSelected = True
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress.InputLogKeepLimitxCounts = 5
        Me.txtAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddress.InputLogSave = True
        Me.txtAddress.Location = New System.Drawing.Point(118, 174)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(463, 20)
        Me.txtAddress.TabIndex = 7
        Me.txtAddress.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtExamineeNoTo
        '
        Me.txtExamineeNoTo.AllSelected = True
        Me.txtExamineeNoTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtExamineeNoTo.InputLogKeepLimitxCounts = 5
        Me.txtExamineeNoTo.InputLogOutputListBox = Me.lstInputLog
        Me.txtExamineeNoTo.InputLogSave = True
        Me.txtExamineeNoTo.Location = New System.Drawing.Point(246, 128)
        Me.txtExamineeNoTo.Mask = "9999999999"
        Me.txtExamineeNoTo.Name = "txtExamineeNoTo"
        Me.txtExamineeNoTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtExamineeNoTo.Size = New System.Drawing.Size(81, 20)
        Me.txtExamineeNoTo.TabIndex = 2
        Me.txtExamineeNoTo.Text = "9999999999"
        Me.txtExamineeNoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEntryDateFromToTitle
        '
        Me.lblEntryDateFromToTitle.AutoSize = True
        Me.lblEntryDateFromToTitle.Location = New System.Drawing.Point(212, 155)
        Me.lblEntryDateFromToTitle.Name = "lblEntryDateFromToTitle"
        Me.lblEntryDateFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblEntryDateFromToTitle.TabIndex = 0
        Me.lblEntryDateFromToTitle.Text = "～"
        Me.lblEntryDateFromToTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSearchConditionTitle
        '
        Me.lblSearchConditionTitle.AutoSize = True
        Me.lblSearchConditionTitle.Location = New System.Drawing.Point(23, 107)
        Me.lblSearchConditionTitle.Name = "lblSearchConditionTitle"
        Me.lblSearchConditionTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchConditionTitle.TabIndex = 0
        Me.lblSearchConditionTitle.Text = "検索条件"
        '
        'lblApplicantNoTitle
        '
        Me.lblApplicantNoTitle.AutoSize = True
        Me.lblApplicantNoTitle.Location = New System.Drawing.Point(36, 132)
        Me.lblApplicantNoTitle.Name = "lblApplicantNoTitle"
        Me.lblApplicantNoTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblApplicantNoTitle.TabIndex = 0
        Me.lblApplicantNoTitle.Text = "受付番号"
        '
        'lblFirstNameTitle
        '
        Me.lblFirstNameTitle.AutoSize = True
        Me.lblFirstNameTitle.Location = New System.Drawing.Point(717, 112)
        Me.lblFirstNameTitle.Name = "lblFirstNameTitle"
        Me.lblFirstNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFirstNameTitle.TabIndex = 0
        Me.lblFirstNameTitle.Text = "名"
        '
        'lblAddressTitle
        '
        Me.lblAddressTitle.AutoSize = True
        Me.lblAddressTitle.Location = New System.Drawing.Point(36, 178)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressTitle.TabIndex = 0
        Me.lblAddressTitle.Text = "住所"
        '
        'txtEntryDateFrom
        '
        Me.txtEntryDateFrom.AllSelected = True
        Me.txtEntryDateFrom.InputLogKeepLimitxCounts = 5
        Me.txtEntryDateFrom.InputLogOutputListBox = Me.lstInputLog
        Me.txtEntryDateFrom.InputLogSave = True
        Me.txtEntryDateFrom.Location = New System.Drawing.Point(118, 151)
        Me.txtEntryDateFrom.Mask = "0000/00/00"
        Me.txtEntryDateFrom.Name = "txtEntryDateFrom"
        Me.txtEntryDateFrom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtEntryDateFrom.Size = New System.Drawing.Size(81, 20)
        Me.txtEntryDateFrom.TabIndex = 3
        Me.txtEntryDateFrom.Text = "99999999"
        Me.txtEntryDateFrom.ValidatingType = GetType(Date)
        '
        'txtEntryDateTo
        '
        Me.txtEntryDateTo.AllSelected = True
        Me.txtEntryDateTo.InputLogKeepLimitxCounts = 5
        Me.txtEntryDateTo.InputLogOutputListBox = Me.lstInputLog
        Me.txtEntryDateTo.InputLogSave = True
        Me.txtEntryDateTo.Location = New System.Drawing.Point(246, 151)
        Me.txtEntryDateTo.Mask = "0000/00/00"
        Me.txtEntryDateTo.Name = "txtEntryDateTo"
        Me.txtEntryDateTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtEntryDateTo.Size = New System.Drawing.Size(81, 20)
        Me.txtEntryDateTo.TabIndex = 4
        Me.txtEntryDateTo.Text = "99999999"
        Me.txtEntryDateTo.ValidatingType = GetType(Date)
        '
        'lblNameKanaTitle
        '
        Me.lblNameKanaTitle.AutoSize = True
        Me.lblNameKanaTitle.Location = New System.Drawing.Point(415, 132)
        Me.lblNameKanaTitle.Name = "lblNameKanaTitle"
        Me.lblNameKanaTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNameKanaTitle.TabIndex = 0
        Me.lblNameKanaTitle.Text = "フリガナ"
        '
        'lblApplicantNoFromToTitle
        '
        Me.lblApplicantNoFromToTitle.AutoSize = True
        Me.lblApplicantNoFromToTitle.Location = New System.Drawing.Point(212, 132)
        Me.lblApplicantNoFromToTitle.Name = "lblApplicantNoFromToTitle"
        Me.lblApplicantNoFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblApplicantNoFromToTitle.TabIndex = 0
        Me.lblApplicantNoFromToTitle.Text = "～"
        Me.lblApplicantNoFromToTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFirstNameKana
        '
        Me.txtFirstNameKana.AllSelected = True
        Me.txtFirstNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFirstNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFirstNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstNameKana.InputLogSave = True
        Me.txtFirstNameKana.Location = New System.Drawing.Point(652, 128)
        Me.txtFirstNameKana.Name = "txtFirstNameKana"
        Me.txtFirstNameKana.Size = New System.Drawing.Size(151, 20)
        Me.txtFirstNameKana.TabIndex = 6
        Me.txtFirstNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtExamineeNoFrom
        '
        Me.txtExamineeNoFrom.AllSelected = True
        Me.txtExamineeNoFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtExamineeNoFrom.InputLogKeepLimitxCounts = 5
        Me.txtExamineeNoFrom.InputLogOutputListBox = Me.lstInputLog
        Me.txtExamineeNoFrom.InputLogSave = True
        Me.txtExamineeNoFrom.Location = New System.Drawing.Point(118, 128)
        Me.txtExamineeNoFrom.Mask = "9999999999"
        Me.txtExamineeNoFrom.Name = "txtExamineeNoFrom"
        Me.txtExamineeNoFrom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtExamineeNoFrom.Size = New System.Drawing.Size(81, 20)
        Me.txtExamineeNoFrom.TabIndex = 1
        Me.txtExamineeNoFrom.Text = "9999999999"
        Me.txtExamineeNoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFamilyNameKana
        '
        Me.txtFamilyNameKana.AllSelected = True
        Me.txtFamilyNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFamilyNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFamilyNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyNameKana.InputLogSave = True
        Me.txtFamilyNameKana.Location = New System.Drawing.Point(492, 128)
        Me.txtFamilyNameKana.Name = "txtFamilyNameKana"
        Me.txtFamilyNameKana.Size = New System.Drawing.Size(151, 20)
        Me.txtFamilyNameKana.TabIndex = 5
        Me.txtFamilyNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'lblFamilyNameTitle
        '
        Me.lblFamilyNameTitle.AutoSize = True
        Me.lblFamilyNameTitle.Location = New System.Drawing.Point(557, 112)
        Me.lblFamilyNameTitle.Name = "lblFamilyNameTitle"
        Me.lblFamilyNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFamilyNameTitle.TabIndex = 0
        Me.lblFamilyNameTitle.Text = "姓"
        '
        'lblSearchResult
        '
        Me.lblSearchResult.Location = New System.Drawing.Point(115, 253)
        Me.lblSearchResult.Name = "lblSearchResult"
        Me.lblSearchResult.Size = New System.Drawing.Size(81, 13)
        Me.lblSearchResult.TabIndex = 0
        Me.lblSearchResult.Text = "999,999 件"
        Me.lblSearchResult.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSearchResultTitle
        '
        Me.lblSearchResultTitle.AutoSize = True
        Me.lblSearchResultTitle.Location = New System.Drawing.Point(23, 253)
        Me.lblSearchResultTitle.Name = "lblSearchResultTitle"
        Me.lblSearchResultTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchResultTitle.TabIndex = 0
        Me.lblSearchResultTitle.Text = "検索結果"
        '
        'lblEmployTestTitle
        '
        Me.lblEmployTestTitle.AutoSize = True
        Me.lblEmployTestTitle.Location = New System.Drawing.Point(36, 211)
        Me.lblEmployTestTitle.Name = "lblEmployTestTitle"
        Me.lblEmployTestTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblEmployTestTitle.TabIndex = 0
        Me.lblEmployTestTitle.Text = "採用試験"
        '
        'lblEntryDateTitle
        '
        Me.lblEntryDateTitle.AutoSize = True
        Me.lblEntryDateTitle.Location = New System.Drawing.Point(36, 154)
        Me.lblEntryDateTitle.Name = "lblEntryDateTitle"
        Me.lblEntryDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryDateTitle.TabIndex = 0
        Me.lblEntryDateTitle.Text = "受付日"
        '
        'EmployResultNotice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblEmployTestTitle)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtExamineeNoTo)
        Me.Controls.Add(Me.lblEntryDateFromToTitle)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblApplicantNoTitle)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.txtEntryDateFrom)
        Me.Controls.Add(Me.txtEntryDateTo)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblApplicantNoFromToTitle)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.txtExamineeNoFrom)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.cboEmployTest)
        Me.Controls.Add(Me.dgvEmployResultInfo)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EmployResultNotice"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.btnEsc, 0)
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF2, 0)
        Me.Controls.SetChildIndex(Me.btnF3, 0)
        Me.Controls.SetChildIndex(Me.btnF4, 0)
        Me.Controls.SetChildIndex(Me.btnF5, 0)
        Me.Controls.SetChildIndex(Me.btnF6, 0)
        Me.Controls.SetChildIndex(Me.btnF7, 0)
        Me.Controls.SetChildIndex(Me.btnF8, 0)
        Me.Controls.SetChildIndex(Me.btnF9, 0)
        Me.Controls.SetChildIndex(Me.btnF10, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.btnF12, 0)
        Me.Controls.SetChildIndex(Me.lblFormTitle, 0)
        Me.Controls.SetChildIndex(Me.dgvEmployResultInfo, 0)
        Me.Controls.SetChildIndex(Me.cboEmployTest, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoFrom, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNoFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateTo, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateFrom, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoTo, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResult, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestTitle, 0)
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvEmployResultInfo As System.Windows.Forms.DataGridView
    Friend WithEvents cboEmployTest As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents txtAddress As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtExamineeNoTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblEntryDateFromToTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents lblApplicantNoTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents txtEntryDateFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtEntryDateTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblNameKanaTitle As System.Windows.Forms.Label
    Friend WithEvents lblApplicantNoFromToTitle As System.Windows.Forms.Label
    Friend WithEvents txtFirstNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtExamineeNoFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtFamilyNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblFamilyNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestTitle As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblEntryDateTitle As System.Windows.Forms.Label
End Class
