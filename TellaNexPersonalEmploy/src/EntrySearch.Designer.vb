<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntrySearch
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
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label
        Me.lblApplicantNoTitle = New System.Windows.Forms.Label
        Me.lblAddressTitle = New System.Windows.Forms.Label
        Me.txtEntryDateFrom = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtEntryDateTo = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtAddress = New Smart.Common.ControlLibrary.TextBox
        Me.lblApplicantNoFromToTitle = New System.Windows.Forms.Label
        Me.lblEntryDateFromToTitle = New System.Windows.Forms.Label
        Me.lblNameKanaTitle = New System.Windows.Forms.Label
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label
        Me.lblFirstNameTitle = New System.Windows.Forms.Label
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.lblBriefingTitle = New System.Windows.Forms.Label
        Me.flpBriefing = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoBriefing1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoBriefing2 = New Smart.Common.ControlLibrary.RadioButton
        Me.txtBriefingName = New Smart.Common.ControlLibrary.TextBox
        Me.dgvEntryInfo = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblEntryDateTitle = New System.Windows.Forms.Label
        Me.txtApplicantNoFrom = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtApplicantNoTo = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblSearchResultTitle = New System.Windows.Forms.Label
        Me.lblSearchResult = New System.Windows.Forms.Label
        Me.flpBriefing.SuspendLayout()
        CType(Me.dgvEntryInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInputLogTitle
        '
        Me.lblInputLogTitle.Location = New System.Drawing.Point(865, 114)
        '
        'lstInputLog
        '
        Me.lstInputLog.Location = New System.Drawing.Point(868, 128)
        '
        'btnF11
        '
        Me.btnF11.Text = "ｷｬﾝｾﾙ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = "検索実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "エントリー指定"
        Me.ttipDescription.SetToolTip(Me.lblFormTitle, " ")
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
        Me.txtEntryDateFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        Me.txtEntryDateTo.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'lblApplicantNoFromToTitle
        '
        Me.lblApplicantNoFromToTitle.AutoSize = True
        Me.lblApplicantNoFromToTitle.Location = New System.Drawing.Point(212, 132)
        Me.lblApplicantNoFromToTitle.Name = "lblApplicantNoFromToTitle"
        Me.lblApplicantNoFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblApplicantNoFromToTitle.TabIndex = 109
        Me.lblApplicantNoFromToTitle.Text = "～"
        Me.lblApplicantNoFromToTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEntryDateFromToTitle
        '
        Me.lblEntryDateFromToTitle.AutoSize = True
        Me.lblEntryDateFromToTitle.Location = New System.Drawing.Point(212, 155)
        Me.lblEntryDateFromToTitle.Name = "lblEntryDateFromToTitle"
        Me.lblEntryDateFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblEntryDateFromToTitle.TabIndex = 110
        Me.lblEntryDateFromToTitle.Text = "～"
        Me.lblEntryDateFromToTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'lblFamilyNameTitle
        '
        Me.lblFamilyNameTitle.AutoSize = True
        Me.lblFamilyNameTitle.Location = New System.Drawing.Point(557, 112)
        Me.lblFamilyNameTitle.Name = "lblFamilyNameTitle"
        Me.lblFamilyNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFamilyNameTitle.TabIndex = 0
        Me.lblFamilyNameTitle.Text = "姓"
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
        'lblBriefingTitle
        '
        Me.lblBriefingTitle.AutoSize = True
        Me.lblBriefingTitle.Location = New System.Drawing.Point(36, 211)
        Me.lblBriefingTitle.Name = "lblBriefingTitle"
        Me.lblBriefingTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblBriefingTitle.TabIndex = 0
        Me.lblBriefingTitle.Text = "会社説明会"
        '
        'flpBriefing
        '
        Me.flpBriefing.AutoSize = True
        Me.flpBriefing.Controls.Add(Me.rdoBriefing1)
        Me.flpBriefing.Controls.Add(Me.rdoBriefing2)
        Me.flpBriefing.Location = New System.Drawing.Point(119, 206)
        Me.flpBriefing.Name = "flpBriefing"
        Me.flpBriefing.Size = New System.Drawing.Size(160, 23)
        Me.flpBriefing.TabIndex = 8
        '
        'rdoBriefing1
        '
        Me.rdoBriefing1.AutoSize = True
        Me.rdoBriefing1.Checked = True
        Me.rdoBriefing1.Location = New System.Drawing.Point(3, 3)
        Me.rdoBriefing1.Name = "rdoBriefing1"
        Me.rdoBriefing1.Size = New System.Drawing.Size(67, 17)
        Me.rdoBriefing1.TabIndex = 0
        Me.rdoBriefing1.TabStop = True
        Me.rdoBriefing1.Text = "未定者"
        Me.rdoBriefing1.UseVisualStyleBackColor = True
        '
        'rdoBriefing2
        '
        Me.rdoBriefing2.AutoSize = True
        Me.rdoBriefing2.Location = New System.Drawing.Point(76, 3)
        Me.rdoBriefing2.Name = "rdoBriefing2"
        Me.rdoBriefing2.Size = New System.Drawing.Size(81, 17)
        Me.rdoBriefing2.TabIndex = 1
        Me.rdoBriefing2.Text = "設定済み"
        Me.rdoBriefing2.UseVisualStyleBackColor = True
        '
        'txtBriefingName
        '
        Me.txtBriefingName.AllSelected = True
        Me.txtBriefingName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBriefingName.InputLogKeepLimitxCounts = 5
        Me.txtBriefingName.InputLogOutputListBox = Me.lstInputLog
        Me.txtBriefingName.InputLogSave = True
        Me.txtBriefingName.Location = New System.Drawing.Point(288, 208)
        Me.txtBriefingName.Name = "txtBriefingName"
        Me.txtBriefingName.Size = New System.Drawing.Size(293, 20)
        Me.txtBriefingName.TabIndex = 9
        Me.txtBriefingName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'dgvEntryInfo
        '
        Me.dgvEntryInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEntryInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dgvEntryInfo.Location = New System.Drawing.Point(39, 273)
        Me.dgvEntryInfo.Name = "dgvEntryInfo"
        Me.dgvEntryInfo.RowHeadersVisible = False
        Me.dgvEntryInfo.RowTemplate.Height = 21
        Me.dgvEntryInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEntryInfo.Size = New System.Drawing.Size(900, 403)
        Me.dgvEntryInfo.TabIndex = 10
        Me.dgvEntryInfo.TabStop = False
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "指定"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 45
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "受付番号"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 90
        '
        'Column3
        '
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "受付日"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 90
        '
        'Column4
        '
        Me.Column4.Frozen = True
        Me.Column4.HeaderText = "氏名"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 200
        '
        'Column5
        '
        Me.Column5.HeaderText = "市町村"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 250
        '
        'Column6
        '
        Me.Column6.HeaderText = "会社説明会"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 200
        '
        'lblEntryDateTitle
        '
        Me.lblEntryDateTitle.AutoSize = True
        Me.lblEntryDateTitle.Location = New System.Drawing.Point(36, 155)
        Me.lblEntryDateTitle.Name = "lblEntryDateTitle"
        Me.lblEntryDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryDateTitle.TabIndex = 0
        Me.lblEntryDateTitle.Text = "受付日"
        '
        'txtApplicantNoFrom
        '
        Me.txtApplicantNoFrom.AllSelected = True
        Me.txtApplicantNoFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtApplicantNoFrom.InputLogKeepLimitxCounts = 5
        Me.txtApplicantNoFrom.InputLogOutputListBox = Me.lstInputLog
        Me.txtApplicantNoFrom.InputLogSave = True
        Me.txtApplicantNoFrom.Location = New System.Drawing.Point(118, 128)
        Me.txtApplicantNoFrom.Mask = "9999999999"
        Me.txtApplicantNoFrom.Name = "txtApplicantNoFrom"
        Me.txtApplicantNoFrom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtApplicantNoFrom.Size = New System.Drawing.Size(81, 20)
        Me.txtApplicantNoFrom.TabIndex = 1
        Me.txtApplicantNoFrom.Text = "9999999999"
        Me.txtApplicantNoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtApplicantNoTo
        '
        Me.txtApplicantNoTo.AllSelected = True
        Me.txtApplicantNoTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtApplicantNoTo.InputLogKeepLimitxCounts = 5
        Me.txtApplicantNoTo.InputLogOutputListBox = Me.lstInputLog
        Me.txtApplicantNoTo.InputLogSave = True
        Me.txtApplicantNoTo.Location = New System.Drawing.Point(246, 128)
        Me.txtApplicantNoTo.Mask = "9999999999"
        Me.txtApplicantNoTo.Name = "txtApplicantNoTo"
        Me.txtApplicantNoTo.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtApplicantNoTo.Size = New System.Drawing.Size(81, 20)
        Me.txtApplicantNoTo.TabIndex = 2
        Me.txtApplicantNoTo.Text = "9999999999"
        Me.txtApplicantNoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'lblSearchResult
        '
        Me.lblSearchResult.Location = New System.Drawing.Point(115, 253)
        Me.lblSearchResult.Name = "lblSearchResult"
        Me.lblSearchResult.Size = New System.Drawing.Size(81, 13)
        Me.lblSearchResult.TabIndex = 0
        Me.lblSearchResult.Text = "999,999 件"
        Me.lblSearchResult.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EntrySearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.dgvEntryInfo)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtApplicantNoTo)
        Me.Controls.Add(Me.lblEntryDateFromToTitle)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.lblApplicantNoTitle)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.txtEntryDateFrom)
        Me.Controls.Add(Me.txtEntryDateTo)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblApplicantNoFromToTitle)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.txtApplicantNoFrom)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.lblBriefingTitle)
        Me.Controls.Add(Me.flpBriefing)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Controls.Add(Me.txtBriefingName)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EntrySearch"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.txtBriefingName, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.flpBriefing, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.txtApplicantNoFrom, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNoFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateTo, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateFrom, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.txtApplicantNoTo, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.dgvEntryInfo, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResult, 0)
        Me.Controls.SetChildIndex(Me.lblFormTitle, 0)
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
        Me.flpBriefing.ResumeLayout(False)
        Me.flpBriefing.PerformLayout()
        CType(Me.dgvEntryInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents lblApplicantNoTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents txtEntryDateFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtAddress As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblApplicantNoFromToTitle As System.Windows.Forms.Label
    Friend WithEvents lblEntryDateFromToTitle As System.Windows.Forms.Label
    Friend WithEvents lblNameKanaTitle As System.Windows.Forms.Label
    Friend WithEvents lblFamilyNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtFirstNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblBriefingTitle As System.Windows.Forms.Label
    Friend WithEvents flpBriefing As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents txtBriefingName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents dgvEntryInfo As System.Windows.Forms.DataGridView
    Friend WithEvents lblEntryDateTitle As System.Windows.Forms.Label
    Friend WithEvents txtApplicantNoFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtApplicantNoTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtFamilyNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtEntryDateTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents rdoBriefing1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoBriefing2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
