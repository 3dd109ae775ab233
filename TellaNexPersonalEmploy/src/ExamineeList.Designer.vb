<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamineeList
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label()
        Me.lblExamineeNoTitle = New System.Windows.Forms.Label()
        Me.lblEntryDateTitle = New System.Windows.Forms.Label()
        Me.lblAddressTitle = New System.Windows.Forms.Label()
        Me.lblNoFromTo = New System.Windows.Forms.Label()
        Me.lblDateFromTo = New System.Windows.Forms.Label()
        Me.lblNameKanaTitle = New System.Windows.Forms.Label()
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label()
        Me.lblFirstNameTitle = New System.Windows.Forms.Label()
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox()
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox()
        Me.txtAddress = New Smart.Common.ControlLibrary.TextBox()
        Me.txtExamineeNoFrom = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtExamineeNoTo = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtEntryDateFrom = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtEntryDateTo = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.lblTestLastTimeTitle = New System.Windows.Forms.Label()
        Me.lblSearchResultTitle = New System.Windows.Forms.Label()
        Me.lblSearchResult = New System.Windows.Forms.Label()
        Me.dgvExamineeInfoLastTime = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmsExamineeInfoLastTime = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiThisTimeAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiThisTimeAllAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblEmployTestLastTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestNameLastTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestDateLastTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestSiteLastTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestNameLastTime = New System.Windows.Forms.Label()
        Me.lblEmployTestSiteLastTime = New System.Windows.Forms.Label()
        Me.lblEmployTestDateLastTime = New System.Windows.Forms.Label()
        Me.cboEmployTestLastTime = New Smart.Common.ControlLibrary.ComboBox()
        Me.cboTestLastTime = New Smart.Common.ControlLibrary.ComboBox()
        Me.lblTestThisTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestThisTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestNameThisTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestNameThisTime = New System.Windows.Forms.Label()
        Me.lblEmployTestDateThisTime = New System.Windows.Forms.Label()
        Me.lblEmployTestSiteThisTime = New System.Windows.Forms.Label()
        Me.lblEmployTestDateThisTimeTitle = New System.Windows.Forms.Label()
        Me.lblEmployTestSiteThisTimeTitle = New System.Windows.Forms.Label()
        Me.cboEmployTestThisTime = New Smart.Common.ControlLibrary.ComboBox()
        Me.cboTestThisTime = New Smart.Common.ControlLibrary.ComboBox()
        Me.dgvExamineeInfoThisTime = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsExamineeInfoThisTime = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiThisTimeDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiThiTimeAllDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnAllAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAllDelete = New System.Windows.Forms.Button()
        CType(Me.dgvExamineeInfoLastTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsExamineeInfoLastTime.SuspendLayout()
        CType(Me.dgvExamineeInfoThisTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsExamineeInfoThisTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInputLogTitle
        '
        Me.lblInputLogTitle.Location = New System.Drawing.Point(831, 93)
        '
        'lstInputLog
        '
        Me.lstInputLog.Location = New System.Drawing.Point(834, 107)
        '
        'btnF11
        '
        Me.btnF11.Text = "登録終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = "検索実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "受験者指定"
        '
        'lblSearchConditionTitle
        '
        Me.lblSearchConditionTitle.AutoSize = True
        Me.lblSearchConditionTitle.Location = New System.Drawing.Point(23, 107)
        Me.lblSearchConditionTitle.Name = "lblSearchConditionTitle"
        Me.lblSearchConditionTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchConditionTitle.TabIndex = 0
        Me.lblSearchConditionTitle.Text = "検索条件"
        Me.lblSearchConditionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExamineeNoTitle
        '
        Me.lblExamineeNoTitle.AutoSize = True
        Me.lblExamineeNoTitle.Location = New System.Drawing.Point(36, 132)
        Me.lblExamineeNoTitle.Name = "lblExamineeNoTitle"
        Me.lblExamineeNoTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblExamineeNoTitle.TabIndex = 0
        Me.lblExamineeNoTitle.Text = "受付番号"
        Me.lblExamineeNoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEntryDateTitle
        '
        Me.lblEntryDateTitle.AutoSize = True
        Me.lblEntryDateTitle.Location = New System.Drawing.Point(36, 155)
        Me.lblEntryDateTitle.Name = "lblEntryDateTitle"
        Me.lblEntryDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryDateTitle.TabIndex = 0
        Me.lblEntryDateTitle.Text = "受付日"
        Me.lblEntryDateTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddressTitle
        '
        Me.lblAddressTitle.AutoSize = True
        Me.lblAddressTitle.Location = New System.Drawing.Point(36, 220)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressTitle.TabIndex = 0
        Me.lblAddressTitle.Text = "住所"
        Me.lblAddressTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNoFromTo
        '
        Me.lblNoFromTo.AutoSize = True
        Me.lblNoFromTo.Location = New System.Drawing.Point(225, 133)
        Me.lblNoFromTo.Name = "lblNoFromTo"
        Me.lblNoFromTo.Size = New System.Drawing.Size(21, 13)
        Me.lblNoFromTo.TabIndex = 0
        Me.lblNoFromTo.Text = "～"
        Me.lblNoFromTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateFromTo
        '
        Me.lblDateFromTo.AutoSize = True
        Me.lblDateFromTo.Location = New System.Drawing.Point(225, 157)
        Me.lblDateFromTo.Name = "lblDateFromTo"
        Me.lblDateFromTo.Size = New System.Drawing.Size(21, 13)
        Me.lblDateFromTo.TabIndex = 0
        Me.lblDateFromTo.Text = "～"
        Me.lblDateFromTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNameKanaTitle
        '
        Me.lblNameKanaTitle.AutoSize = True
        Me.lblNameKanaTitle.Location = New System.Drawing.Point(36, 194)
        Me.lblNameKanaTitle.Name = "lblNameKanaTitle"
        Me.lblNameKanaTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNameKanaTitle.TabIndex = 0
        Me.lblNameKanaTitle.Text = "フリガナ"
        '
        'lblFamilyNameTitle
        '
        Me.lblFamilyNameTitle.AutoSize = True
        Me.lblFamilyNameTitle.Location = New System.Drawing.Point(196, 175)
        Me.lblFamilyNameTitle.Name = "lblFamilyNameTitle"
        Me.lblFamilyNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFamilyNameTitle.TabIndex = 0
        Me.lblFamilyNameTitle.Text = "姓"
        '
        'lblFirstNameTitle
        '
        Me.lblFirstNameTitle.AutoSize = True
        Me.lblFirstNameTitle.Location = New System.Drawing.Point(356, 175)
        Me.lblFirstNameTitle.Name = "lblFirstNameTitle"
        Me.lblFirstNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFirstNameTitle.TabIndex = 0
        Me.lblFirstNameTitle.Text = "名"
        '
        'txtFamilyNameKana
        '
        Me.txtFamilyNameKana.AllSelected = True
        Me.txtFamilyNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFamilyNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFamilyNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyNameKana.InputLogSave = True
        Me.txtFamilyNameKana.Location = New System.Drawing.Point(131, 191)
        Me.txtFamilyNameKana.Name = "txtFamilyNameKana"
        Me.txtFamilyNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFamilyNameKana.TabIndex = 5
        Me.txtFamilyNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtFirstNameKana
        '
        Me.txtFirstNameKana.AllSelected = True
        Me.txtFirstNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFirstNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFirstNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstNameKana.InputLogSave = True
        Me.txtFirstNameKana.Location = New System.Drawing.Point(291, 191)
        Me.txtFirstNameKana.Name = "txtFirstNameKana"
        Me.txtFirstNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFirstNameKana.TabIndex = 6
        Me.txtFirstNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtAddress
        '
        Me.txtAddress.AllSelected = True
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress.InputLogKeepLimitxCounts = 5
        Me.txtAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddress.InputLogSave = True
        Me.txtAddress.Location = New System.Drawing.Point(131, 217)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(305, 20)
        Me.txtAddress.TabIndex = 7
        Me.txtAddress.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtExamineeNoFrom
        '
        Me.txtExamineeNoFrom.AllSelected = True
        Me.txtExamineeNoFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtExamineeNoFrom.InputLogKeepLimitxCounts = 5
        Me.txtExamineeNoFrom.InputLogOutputListBox = Me.lstInputLog
        Me.txtExamineeNoFrom.InputLogSave = True
        Me.txtExamineeNoFrom.Location = New System.Drawing.Point(131, 129)
        Me.txtExamineeNoFrom.Mask = "9999999999"
        Me.txtExamineeNoFrom.Name = "txtExamineeNoFrom"
        Me.txtExamineeNoFrom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtExamineeNoFrom.Size = New System.Drawing.Size(81, 20)
        Me.txtExamineeNoFrom.TabIndex = 1
        Me.txtExamineeNoFrom.Text = "9999999999"
        Me.txtExamineeNoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExamineeNoTo
        '
        Me.txtExamineeNoTo.AllSelected = True
        Me.txtExamineeNoTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtExamineeNoTo.InputLogKeepLimitxCounts = 5
        Me.txtExamineeNoTo.InputLogOutputListBox = Me.lstInputLog
        Me.txtExamineeNoTo.InputLogSave = True
        Me.txtExamineeNoTo.Location = New System.Drawing.Point(259, 129)
        Me.txtExamineeNoTo.Mask = "9999999999"
        Me.txtExamineeNoTo.Name = "txtExamineeNoTo"
        Me.txtExamineeNoTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtExamineeNoTo.Size = New System.Drawing.Size(81, 20)
        Me.txtExamineeNoTo.TabIndex = 2
        Me.txtExamineeNoTo.Text = "9999999999"
        Me.txtExamineeNoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEntryDateFrom
        '
        Me.txtEntryDateFrom.AllSelected = True
        Me.txtEntryDateFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEntryDateFrom.InputLogKeepLimitxCounts = 5
        Me.txtEntryDateFrom.InputLogOutputListBox = Me.lstInputLog
        Me.txtEntryDateFrom.InputLogSave = True
        Me.txtEntryDateFrom.Location = New System.Drawing.Point(131, 152)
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
        Me.txtEntryDateTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEntryDateTo.InputLogKeepLimitxCounts = 5
        Me.txtEntryDateTo.InputLogOutputListBox = Me.lstInputLog
        Me.txtEntryDateTo.InputLogSave = True
        Me.txtEntryDateTo.Location = New System.Drawing.Point(259, 153)
        Me.txtEntryDateTo.Mask = "0000/00/00"
        Me.txtEntryDateTo.Name = "txtEntryDateTo"
        Me.txtEntryDateTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtEntryDateTo.Size = New System.Drawing.Size(81, 20)
        Me.txtEntryDateTo.TabIndex = 4
        Me.txtEntryDateTo.Text = "99999999"
        Me.txtEntryDateTo.ValidatingType = GetType(Date)
        '
        'lblTestLastTimeTitle
        '
        Me.lblTestLastTimeTitle.AutoSize = True
        Me.lblTestLastTimeTitle.Location = New System.Drawing.Point(36, 344)
        Me.lblTestLastTimeTitle.Name = "lblTestLastTimeTitle"
        Me.lblTestLastTimeTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblTestLastTimeTitle.TabIndex = 0
        Me.lblTestLastTimeTitle.Text = "前回実施試験"
        Me.lblTestLastTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResultTitle
        '
        Me.lblSearchResultTitle.AutoSize = True
        Me.lblSearchResultTitle.Location = New System.Drawing.Point(22, 386)
        Me.lblSearchResultTitle.Name = "lblSearchResultTitle"
        Me.lblSearchResultTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchResultTitle.TabIndex = 0
        Me.lblSearchResultTitle.Text = "検索結果"
        Me.lblSearchResultTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResult
        '
        Me.lblSearchResult.Location = New System.Drawing.Point(114, 386)
        Me.lblSearchResult.Name = "lblSearchResult"
        Me.lblSearchResult.Size = New System.Drawing.Size(81, 13)
        Me.lblSearchResult.TabIndex = 0
        Me.lblSearchResult.Text = "999,999 件"
        Me.lblSearchResult.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvExamineeInfoLastTime
        '
        Me.dgvExamineeInfoLastTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExamineeInfoLastTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column2, Me.Column16})
        Me.dgvExamineeInfoLastTime.ContextMenuStrip = Me.cmsExamineeInfoLastTime
        Me.dgvExamineeInfoLastTime.Location = New System.Drawing.Point(39, 402)
        Me.dgvExamineeInfoLastTime.Name = "dgvExamineeInfoLastTime"
        Me.dgvExamineeInfoLastTime.RowHeadersVisible = False
        Me.dgvExamineeInfoLastTime.RowTemplate.Height = 21
        Me.dgvExamineeInfoLastTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExamineeInfoLastTime.Size = New System.Drawing.Size(355, 277)
        Me.dgvExamineeInfoLastTime.TabIndex = 12
        '
        'Column3
        '
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "受験番号"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 90
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "受験者"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column16
        '
        Me.Column16.HeaderText = "合否"
        Me.Column16.Name = "Column16"
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.Width = 45
        '
        'cmsExamineeInfoLastTime
        '
        Me.cmsExamineeInfoLastTime.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiThisTimeAdd, Me.tsmiThisTimeAllAdd})
        Me.cmsExamineeInfoLastTime.Name = "cmsExamineeInfoLastTime"
        Me.cmsExamineeInfoLastTime.Size = New System.Drawing.Size(227, 48)
        '
        'tsmiThisTimeAdd
        '
        Me.tsmiThisTimeAdd.Name = "tsmiThisTimeAdd"
        Me.tsmiThisTimeAdd.Size = New System.Drawing.Size(226, 22)
        Me.tsmiThisTimeAdd.Text = "今回の試験に追加(&A)"
        '
        'tsmiThisTimeAllAdd
        '
        Me.tsmiThisTimeAllAdd.Name = "tsmiThisTimeAllAdd"
        Me.tsmiThisTimeAllAdd.Size = New System.Drawing.Size(226, 22)
        Me.tsmiThisTimeAllAdd.Text = "全員を今回の試験に追加(&S)"
        '
        'lblEmployTestLastTimeTitle
        '
        Me.lblEmployTestLastTimeTitle.AutoSize = True
        Me.lblEmployTestLastTimeTitle.Location = New System.Drawing.Point(36, 257)
        Me.lblEmployTestLastTimeTitle.Name = "lblEmployTestLastTimeTitle"
        Me.lblEmployTestLastTimeTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployTestLastTimeTitle.TabIndex = 0
        Me.lblEmployTestLastTimeTitle.Text = "前回採用試験"
        Me.lblEmployTestLastTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestNameLastTimeTitle
        '
        Me.lblEmployTestNameLastTimeTitle.AutoSize = True
        Me.lblEmployTestNameLastTimeTitle.Location = New System.Drawing.Point(64, 280)
        Me.lblEmployTestNameLastTimeTitle.Name = "lblEmployTestNameLastTimeTitle"
        Me.lblEmployTestNameLastTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestNameLastTimeTitle.TabIndex = 0
        Me.lblEmployTestNameLastTimeTitle.Text = "名称"
        Me.lblEmployTestNameLastTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestDateLastTimeTitle
        '
        Me.lblEmployTestDateLastTimeTitle.AutoSize = True
        Me.lblEmployTestDateLastTimeTitle.Location = New System.Drawing.Point(64, 301)
        Me.lblEmployTestDateLastTimeTitle.Name = "lblEmployTestDateLastTimeTitle"
        Me.lblEmployTestDateLastTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestDateLastTimeTitle.TabIndex = 0
        Me.lblEmployTestDateLastTimeTitle.Text = "日時"
        Me.lblEmployTestDateLastTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestSiteLastTimeTitle
        '
        Me.lblEmployTestSiteLastTimeTitle.AutoSize = True
        Me.lblEmployTestSiteLastTimeTitle.Location = New System.Drawing.Point(64, 322)
        Me.lblEmployTestSiteLastTimeTitle.Name = "lblEmployTestSiteLastTimeTitle"
        Me.lblEmployTestSiteLastTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestSiteLastTimeTitle.TabIndex = 0
        Me.lblEmployTestSiteLastTimeTitle.Text = "場所"
        Me.lblEmployTestSiteLastTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestNameLastTime
        '
        Me.lblEmployTestNameLastTime.AutoSize = True
        Me.lblEmployTestNameLastTime.Location = New System.Drawing.Point(128, 280)
        Me.lblEmployTestNameLastTime.Name = "lblEmployTestNameLastTime"
        Me.lblEmployTestNameLastTime.Size = New System.Drawing.Size(287, 13)
        Me.lblEmployTestNameLastTime.TabIndex = 0
        Me.lblEmployTestNameLastTime.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEmployTestSiteLastTime
        '
        Me.lblEmployTestSiteLastTime.AutoSize = True
        Me.lblEmployTestSiteLastTime.Location = New System.Drawing.Point(128, 322)
        Me.lblEmployTestSiteLastTime.Name = "lblEmployTestSiteLastTime"
        Me.lblEmployTestSiteLastTime.Size = New System.Drawing.Size(287, 13)
        Me.lblEmployTestSiteLastTime.TabIndex = 0
        Me.lblEmployTestSiteLastTime.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEmployTestDateLastTime
        '
        Me.lblEmployTestDateLastTime.AutoSize = True
        Me.lblEmployTestDateLastTime.Location = New System.Drawing.Point(128, 301)
        Me.lblEmployTestDateLastTime.Name = "lblEmployTestDateLastTime"
        Me.lblEmployTestDateLastTime.Size = New System.Drawing.Size(119, 13)
        Me.lblEmployTestDateLastTime.TabIndex = 0
        Me.lblEmployTestDateLastTime.Text = "9999/99/99 99:99"
        '
        'cboEmployTestLastTime
        '
        Me.cboEmployTestLastTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployTestLastTime.FormattingEnabled = True
        Me.cboEmployTestLastTime.Location = New System.Drawing.Point(131, 253)
        Me.cboEmployTestLastTime.Name = "cboEmployTestLastTime"
        Me.cboEmployTestLastTime.Size = New System.Drawing.Size(305, 21)
        Me.cboEmployTestLastTime.TabIndex = 8
        '
        'cboTestLastTime
        '
        Me.cboTestLastTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTestLastTime.FormattingEnabled = True
        Me.cboTestLastTime.Location = New System.Drawing.Point(131, 341)
        Me.cboTestLastTime.Name = "cboTestLastTime"
        Me.cboTestLastTime.Size = New System.Drawing.Size(305, 21)
        Me.cboTestLastTime.TabIndex = 9
        '
        'lblTestThisTimeTitle
        '
        Me.lblTestThisTimeTitle.AutoSize = True
        Me.lblTestThisTimeTitle.Location = New System.Drawing.Point(531, 344)
        Me.lblTestThisTimeTitle.Name = "lblTestThisTimeTitle"
        Me.lblTestThisTimeTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblTestThisTimeTitle.TabIndex = 0
        Me.lblTestThisTimeTitle.Text = "今回実施試験"
        Me.lblTestThisTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestThisTimeTitle
        '
        Me.lblEmployTestThisTimeTitle.AutoSize = True
        Me.lblEmployTestThisTimeTitle.Location = New System.Drawing.Point(531, 257)
        Me.lblEmployTestThisTimeTitle.Name = "lblEmployTestThisTimeTitle"
        Me.lblEmployTestThisTimeTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployTestThisTimeTitle.TabIndex = 0
        Me.lblEmployTestThisTimeTitle.Text = "今回採用試験"
        Me.lblEmployTestThisTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestNameThisTimeTitle
        '
        Me.lblEmployTestNameThisTimeTitle.AutoSize = True
        Me.lblEmployTestNameThisTimeTitle.Location = New System.Drawing.Point(559, 280)
        Me.lblEmployTestNameThisTimeTitle.Name = "lblEmployTestNameThisTimeTitle"
        Me.lblEmployTestNameThisTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestNameThisTimeTitle.TabIndex = 0
        Me.lblEmployTestNameThisTimeTitle.Text = "名称"
        Me.lblEmployTestNameThisTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestNameThisTime
        '
        Me.lblEmployTestNameThisTime.AutoSize = True
        Me.lblEmployTestNameThisTime.Location = New System.Drawing.Point(623, 280)
        Me.lblEmployTestNameThisTime.Name = "lblEmployTestNameThisTime"
        Me.lblEmployTestNameThisTime.Size = New System.Drawing.Size(287, 13)
        Me.lblEmployTestNameThisTime.TabIndex = 0
        Me.lblEmployTestNameThisTime.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEmployTestDateThisTime
        '
        Me.lblEmployTestDateThisTime.AutoSize = True
        Me.lblEmployTestDateThisTime.Location = New System.Drawing.Point(623, 301)
        Me.lblEmployTestDateThisTime.Name = "lblEmployTestDateThisTime"
        Me.lblEmployTestDateThisTime.Size = New System.Drawing.Size(119, 13)
        Me.lblEmployTestDateThisTime.TabIndex = 0
        Me.lblEmployTestDateThisTime.Text = "9999/99/99 99:99"
        '
        'lblEmployTestSiteThisTime
        '
        Me.lblEmployTestSiteThisTime.AutoSize = True
        Me.lblEmployTestSiteThisTime.Location = New System.Drawing.Point(623, 322)
        Me.lblEmployTestSiteThisTime.Name = "lblEmployTestSiteThisTime"
        Me.lblEmployTestSiteThisTime.Size = New System.Drawing.Size(287, 13)
        Me.lblEmployTestSiteThisTime.TabIndex = 0
        Me.lblEmployTestSiteThisTime.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEmployTestDateThisTimeTitle
        '
        Me.lblEmployTestDateThisTimeTitle.AutoSize = True
        Me.lblEmployTestDateThisTimeTitle.Location = New System.Drawing.Point(559, 301)
        Me.lblEmployTestDateThisTimeTitle.Name = "lblEmployTestDateThisTimeTitle"
        Me.lblEmployTestDateThisTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestDateThisTimeTitle.TabIndex = 0
        Me.lblEmployTestDateThisTimeTitle.Text = "日時"
        Me.lblEmployTestDateThisTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployTestSiteThisTimeTitle
        '
        Me.lblEmployTestSiteThisTimeTitle.AutoSize = True
        Me.lblEmployTestSiteThisTimeTitle.Location = New System.Drawing.Point(559, 322)
        Me.lblEmployTestSiteThisTimeTitle.Name = "lblEmployTestSiteThisTimeTitle"
        Me.lblEmployTestSiteThisTimeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblEmployTestSiteThisTimeTitle.TabIndex = 0
        Me.lblEmployTestSiteThisTimeTitle.Text = "場所"
        Me.lblEmployTestSiteThisTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEmployTestThisTime
        '
        Me.cboEmployTestThisTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployTestThisTime.FormattingEnabled = True
        Me.cboEmployTestThisTime.Location = New System.Drawing.Point(626, 253)
        Me.cboEmployTestThisTime.Name = "cboEmployTestThisTime"
        Me.cboEmployTestThisTime.Size = New System.Drawing.Size(305, 21)
        Me.cboEmployTestThisTime.TabIndex = 10
        '
        'cboTestThisTime
        '
        Me.cboTestThisTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTestThisTime.FormattingEnabled = True
        Me.cboTestThisTime.Location = New System.Drawing.Point(626, 341)
        Me.cboTestThisTime.Name = "cboTestThisTime"
        Me.cboTestThisTime.Size = New System.Drawing.Size(305, 21)
        Me.cboTestThisTime.TabIndex = 11
        '
        'dgvExamineeInfoThisTime
        '
        Me.dgvExamineeInfoThisTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExamineeInfoThisTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.dgvExamineeInfoThisTime.ContextMenuStrip = Me.cmsExamineeInfoThisTime
        Me.dgvExamineeInfoThisTime.Location = New System.Drawing.Point(534, 402)
        Me.dgvExamineeInfoThisTime.Name = "dgvExamineeInfoThisTime"
        Me.dgvExamineeInfoThisTime.RowHeadersVisible = False
        Me.dgvExamineeInfoThisTime.RowTemplate.Height = 21
        Me.dgvExamineeInfoThisTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExamineeInfoThisTime.Size = New System.Drawing.Size(310, 277)
        Me.dgvExamineeInfoThisTime.TabIndex = 15
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "受験番号"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 90
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "受験者"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'cmsExamineeInfoThisTime
        '
        Me.cmsExamineeInfoThisTime.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiThisTimeDelete, Me.tsmiThiTimeAllDelete})
        Me.cmsExamineeInfoThisTime.Name = "cmsExamineeInfoThisTime"
        Me.cmsExamineeInfoThisTime.Size = New System.Drawing.Size(239, 48)
        '
        'tsmiThisTimeDelete
        '
        Me.tsmiThisTimeDelete.Name = "tsmiThisTimeDelete"
        Me.tsmiThisTimeDelete.Size = New System.Drawing.Size(238, 22)
        Me.tsmiThisTimeDelete.Text = "今回の試験から削除(&D)"
        '
        'tsmiThiTimeAllDelete
        '
        Me.tsmiThiTimeAllDelete.Name = "tsmiThiTimeAllDelete"
        Me.tsmiThiTimeAllDelete.Size = New System.Drawing.Size(238, 22)
        Me.tsmiThiTimeAllDelete.Text = "全員を今回の試験から削除(&C)"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(418, 490)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(96, 23)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = ">(&A)"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnAllAdd
        '
        Me.btnAllAdd.Location = New System.Drawing.Point(418, 579)
        Me.btnAllAdd.Name = "btnAllAdd"
        Me.btnAllAdd.Size = New System.Drawing.Size(96, 23)
        Me.btnAllAdd.TabIndex = 14
        Me.btnAllAdd.TabStop = False
        Me.btnAllAdd.Text = ">>(&B)"
        Me.btnAllAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(855, 402)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(96, 23)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "削除(&C)"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAllDelete
        '
        Me.btnAllDelete.Location = New System.Drawing.Point(855, 431)
        Me.btnAllDelete.Name = "btnAllDelete"
        Me.btnAllDelete.Size = New System.Drawing.Size(96, 23)
        Me.btnAllDelete.TabIndex = 17
        Me.btnAllDelete.TabStop = False
        Me.btnAllDelete.Text = "一括削除(&D)"
        Me.btnAllDelete.UseVisualStyleBackColor = True
        '
        'ExamineeList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.cboTestLastTime)
        Me.Controls.Add(Me.cboEmployTestLastTime)
        Me.Controls.Add(Me.lblEmployTestSiteLastTimeTitle)
        Me.Controls.Add(Me.lblEmployTestDateLastTimeTitle)
        Me.Controls.Add(Me.lblEmployTestSiteLastTime)
        Me.Controls.Add(Me.lblEmployTestDateLastTime)
        Me.Controls.Add(Me.lblEmployTestNameLastTime)
        Me.Controls.Add(Me.lblEmployTestNameLastTimeTitle)
        Me.Controls.Add(Me.btnAllAdd)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblEmployTestLastTimeTitle)
        Me.Controls.Add(Me.dgvExamineeInfoLastTime)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Controls.Add(Me.txtEntryDateTo)
        Me.Controls.Add(Me.cboTestThisTime)
        Me.Controls.Add(Me.txtEntryDateFrom)
        Me.Controls.Add(Me.cboEmployTestThisTime)
        Me.Controls.Add(Me.txtExamineeNoTo)
        Me.Controls.Add(Me.lblEmployTestSiteThisTimeTitle)
        Me.Controls.Add(Me.txtExamineeNoFrom)
        Me.Controls.Add(Me.lblEmployTestDateThisTimeTitle)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblEmployTestSiteThisTime)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.btnAllDelete)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblEmployTestDateThisTime)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.lblEmployTestNameThisTime)
        Me.Controls.Add(Me.lblTestLastTimeTitle)
        Me.Controls.Add(Me.lblEmployTestNameThisTimeTitle)
        Me.Controls.Add(Me.lblEmployTestThisTimeTitle)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblDateFromTo)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.dgvExamineeInfoThisTime)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblNoFromTo)
        Me.Controls.Add(Me.lblExamineeNoTitle)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.lblTestThisTimeTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ExamineeList"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblTestThisTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNoFromTo, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.dgvExamineeInfoThisTime, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDateFromTo, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestThisTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestNameThisTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblTestLastTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestNameThisTime, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestDateThisTime, 0)
        Me.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.Controls.SetChildIndex(Me.btnAllDelete, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestSiteThisTime, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestDateThisTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoFrom, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestSiteThisTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoTo, 0)
        Me.Controls.SetChildIndex(Me.cboEmployTestThisTime, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateFrom, 0)
        Me.Controls.SetChildIndex(Me.cboTestThisTime, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateTo, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResult, 0)
        Me.Controls.SetChildIndex(Me.dgvExamineeInfoLastTime, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestLastTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.btnAllAdd, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestNameLastTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestNameLastTime, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestDateLastTime, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestSiteLastTime, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestDateLastTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestSiteLastTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.cboEmployTestLastTime, 0)
        Me.Controls.SetChildIndex(Me.cboTestLastTime, 0)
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
        CType(Me.dgvExamineeInfoLastTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsExamineeInfoLastTime.ResumeLayout(False)
        CType(Me.dgvExamineeInfoThisTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsExamineeInfoThisTime.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents lblExamineeNoTitle As System.Windows.Forms.Label
    Friend WithEvents lblEntryDateTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents lblNoFromTo As System.Windows.Forms.Label
    Friend WithEvents lblDateFromTo As System.Windows.Forms.Label
    Friend WithEvents lblNameKanaTitle As System.Windows.Forms.Label
    Friend WithEvents lblFamilyNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtFamilyNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtFirstNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAddress As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtExamineeNoFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtExamineeNoTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtEntryDateFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtEntryDateTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblTestLastTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents dgvExamineeInfoLastTime As System.Windows.Forms.DataGridView
    Friend WithEvents lblEmployTestLastTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestNameLastTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestDateLastTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestSiteLastTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestNameLastTime As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestDateLastTime As System.Windows.Forms.Label
    Friend WithEvents cboEmployTestLastTime As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents cboTestLastTime As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents lblTestThisTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestThisTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestNameThisTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestNameThisTime As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestDateThisTime As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestSiteThisTime As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestDateThisTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestSiteThisTimeTitle As System.Windows.Forms.Label
    Friend WithEvents cboEmployTestThisTime As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents cboTestThisTime As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents dgvExamineeInfoThisTime As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnAllAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAllDelete As System.Windows.Forms.Button
    Friend WithEvents lblEmployTestSiteLastTime As System.Windows.Forms.Label
    Friend WithEvents cmsExamineeInfoLastTime As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiThisTimeAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiThisTimeAllAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsExamineeInfoThisTime As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiThisTimeDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiThiTimeAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
