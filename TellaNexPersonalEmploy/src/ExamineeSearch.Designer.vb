<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamineeSearch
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
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label
        Me.lblExamineeNoTitle = New System.Windows.Forms.Label
        Me.txtEntryDateFrom = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtEntryDateTo = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblExamineeNoFromToTitle = New System.Windows.Forms.Label
        Me.lblEntryDateFromToTitle = New System.Windows.Forms.Label
        Me.lblNameKanaTitle = New System.Windows.Forms.Label
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label
        Me.lblFirstNameTitle = New System.Windows.Forms.Label
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.dgvExamineeInfo = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblEntryDateTitle = New System.Windows.Forms.Label
        Me.txtExamineeNoFrom = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtExamineeNoTo = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblSearchResultTitle = New System.Windows.Forms.Label
        Me.lblSearchResult = New System.Windows.Forms.Label
        Me.txtAddress = New Smart.Common.ControlLibrary.TextBox
        Me.lblAddressTitle = New System.Windows.Forms.Label
        CType(Me.dgvExamineeInfo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblFormTitle.Text = "受験者照会"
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
        'lblExamineeNoTitle
        '
        Me.lblExamineeNoTitle.AutoSize = True
        Me.lblExamineeNoTitle.Location = New System.Drawing.Point(36, 132)
        Me.lblExamineeNoTitle.Name = "lblExamineeNoTitle"
        Me.lblExamineeNoTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblExamineeNoTitle.TabIndex = 0
        Me.lblExamineeNoTitle.Text = "受付番号"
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
        'lblExamineeNoFromToTitle
        '
        Me.lblExamineeNoFromToTitle.AutoSize = True
        Me.lblExamineeNoFromToTitle.Location = New System.Drawing.Point(212, 132)
        Me.lblExamineeNoFromToTitle.Name = "lblExamineeNoFromToTitle"
        Me.lblExamineeNoFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblExamineeNoFromToTitle.TabIndex = 0
        Me.lblExamineeNoFromToTitle.Text = "～"
        Me.lblExamineeNoFromToTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'dgvExamineeInfo
        '
        Me.dgvExamineeInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvExamineeInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.dgvExamineeInfo.Location = New System.Drawing.Point(39, 273)
        Me.dgvExamineeInfo.MultiSelect = False
        Me.dgvExamineeInfo.Name = "dgvExamineeInfo"
        Me.dgvExamineeInfo.RowHeadersVisible = False
        Me.dgvExamineeInfo.RowTemplate.Height = 21
        Me.dgvExamineeInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvExamineeInfo.Size = New System.Drawing.Size(496, 403)
        Me.dgvExamineeInfo.TabIndex = 8
        Me.dgvExamineeInfo.TabStop = False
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
        Me.Column4.Width = 250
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
        'lblAddressTitle
        '
        Me.lblAddressTitle.AutoSize = True
        Me.lblAddressTitle.Location = New System.Drawing.Point(36, 178)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressTitle.TabIndex = 0
        Me.lblAddressTitle.Text = "住所"
        '
        'ExamineeSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.dgvExamineeInfo)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtExamineeNoTo)
        Me.Controls.Add(Me.lblEntryDateFromToTitle)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.lblExamineeNoTitle)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.txtEntryDateFrom)
        Me.Controls.Add(Me.txtEntryDateTo)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblExamineeNoFromToTitle)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.txtExamineeNoFrom)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ExamineeSearch"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoFrom, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNoFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateTo, 0)
        Me.Controls.SetChildIndex(Me.txtEntryDateFrom, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.txtExamineeNoTo, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.dgvExamineeInfo, 0)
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
        CType(Me.dgvExamineeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents lblExamineeNoTitle As System.Windows.Forms.Label
    Friend WithEvents txtEntryDateFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblExamineeNoFromToTitle As System.Windows.Forms.Label
    Friend WithEvents lblEntryDateFromToTitle As System.Windows.Forms.Label
    Friend WithEvents lblNameKanaTitle As System.Windows.Forms.Label
    Friend WithEvents lblFamilyNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtFirstNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents dgvExamineeInfo As System.Windows.Forms.DataGridView
    Friend WithEvents lblEntryDateTitle As System.Windows.Forms.Label
    Friend WithEvents txtExamineeNoFrom As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtExamineeNoTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtFamilyNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtEntryDateTo As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents txtAddress As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
