<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamineeDutyHistory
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
        Me.lblExamineeNo = New Smart.Common.ControlLibrary.Label
        Me.lblReceptionNoTitle = New Smart.Common.ControlLibrary.Label
        Me.lblNameTitle = New Smart.Common.ControlLibrary.Label
        Me.lblSexTitle = New Smart.Common.ControlLibrary.Label
        Me.lblName = New Smart.Common.ControlLibrary.Label
        Me.lblSex = New Smart.Common.ControlLibrary.Label
        Me.lblBirthdayTitle = New Smart.Common.ControlLibrary.Label
        Me.lblAge2Title = New Smart.Common.ControlLibrary.Label
        Me.lblAge = New Smart.Common.ControlLibrary.Label
        Me.lblJapaneaseCalenderTitle = New Smart.Common.ControlLibrary.Label
        Me.lblBirthday = New Smart.Common.ControlLibrary.Label
        Me.lblBirthdayJpn = New Smart.Common.ControlLibrary.Label
        Me.lblAgeTitle = New Smart.Common.ControlLibrary.Label
        Me.lblExamineeCompanyHistoryTitle = New Smart.Common.ControlLibrary.Label
        Me.lblDutyHistoryTitle = New Smart.Common.ControlLibrary.Label
        Me.dgvDutyHistory = New System.Windows.Forms.DataGridView
        Me.lblDutyNameTitle = New Smart.Common.ControlLibrary.Label
        Me.lblDutyDetailsTitle = New Smart.Common.ControlLibrary.Label
        Me.lblDutyPeriodTitle = New Smart.Common.ControlLibrary.Label
        Me.lblCompanyNameTitle = New Smart.Common.ControlLibrary.Label
        Me.lblSectionNameTitle = New Smart.Common.ControlLibrary.Label
        Me.txtDutyName = New Smart.Common.ControlLibrary.TextBox
        Me.txtDutyDetails = New Smart.Common.ControlLibrary.TextBox
        Me.txtStartDate = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtEndDate = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblFromToTitle = New Smart.Common.ControlLibrary.Label
        Me.lblPeriodTitle = New Smart.Common.ControlLibrary.Label
        Me.txtPeriod = New Smart.Common.ControlLibrary.TextBox
        Me.txtCompanyName = New Smart.Common.ControlLibrary.TextBox
        Me.txtSectionName = New Smart.Common.ControlLibrary.TextBox
        Me.lblResultsTitle = New Smart.Common.ControlLibrary.Label
        Me.txtResults = New Smart.Common.ControlLibrary.TextBox
        Me.txtSelfAdvertisement = New Smart.Common.ControlLibrary.TextBox
        Me.lblSelfAdvertisementTitle = New Smart.Common.ControlLibrary.Label
        Me.lstExamineeCompanyHistory = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDeleteDutyHistory = New System.Windows.Forms.Button
        Me.btnUpdateDutyHistory = New System.Windows.Forms.Button
        Me.txtDutyHistoryID = New Smart.Common.ControlLibrary.TextBox
        CType(Me.dgvDutyHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnF8
        '
        Me.btnF8.Text = "一括削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F8"
        '
        'btnF9
        '
        Me.btnF9.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF11
        '
        Me.btnF11.Text = "登録終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF3
        '
        Me.btnF3.Text = "新規" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "職務経歴"
        '
        'lblExamineeNo
        '
        Me.lblExamineeNo.Location = New System.Drawing.Point(91, 97)
        Me.lblExamineeNo.Name = "lblExamineeNo"
        Me.lblExamineeNo.Size = New System.Drawing.Size(77, 13)
        Me.lblExamineeNo.TabIndex = 0
        Me.lblExamineeNo.Text = "9999999999"
        Me.lblExamineeNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReceptionNoTitle
        '
        Me.lblReceptionNoTitle.AutoSize = True
        Me.lblReceptionNoTitle.Location = New System.Drawing.Point(22, 97)
        Me.lblReceptionNoTitle.Name = "lblReceptionNoTitle"
        Me.lblReceptionNoTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblReceptionNoTitle.TabIndex = 0
        Me.lblReceptionNoTitle.Text = "受付番号"
        '
        'lblNameTitle
        '
        Me.lblNameTitle.AutoSize = True
        Me.lblNameTitle.Location = New System.Drawing.Point(22, 118)
        Me.lblNameTitle.Name = "lblNameTitle"
        Me.lblNameTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblNameTitle.TabIndex = 0
        Me.lblNameTitle.Text = "氏名"
        '
        'lblSexTitle
        '
        Me.lblSexTitle.AutoSize = True
        Me.lblSexTitle.Location = New System.Drawing.Point(445, 118)
        Me.lblSexTitle.Name = "lblSexTitle"
        Me.lblSexTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblSexTitle.TabIndex = 0
        Me.lblSexTitle.Text = "性別"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(91, 118)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(287, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.Location = New System.Drawing.Point(490, 118)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(35, 13)
        Me.lblSex.TabIndex = 0
        Me.lblSex.Text = "xxxx"
        '
        'lblBirthdayTitle
        '
        Me.lblBirthdayTitle.AutoSize = True
        Me.lblBirthdayTitle.Location = New System.Drawing.Point(22, 139)
        Me.lblBirthdayTitle.Name = "lblBirthdayTitle"
        Me.lblBirthdayTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblBirthdayTitle.TabIndex = 0
        Me.lblBirthdayTitle.Text = "生年月日"
        '
        'lblAge2Title
        '
        Me.lblAge2Title.AutoSize = True
        Me.lblAge2Title.Location = New System.Drawing.Point(520, 139)
        Me.lblAge2Title.Name = "lblAge2Title"
        Me.lblAge2Title.Size = New System.Drawing.Size(21, 13)
        Me.lblAge2Title.TabIndex = 0
        Me.lblAge2Title.Text = "歳"
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.Location = New System.Drawing.Point(490, 139)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(28, 13)
        Me.lblAge.TabIndex = 0
        Me.lblAge.Text = "999"
        Me.lblAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJapaneaseCalenderTitle
        '
        Me.lblJapaneaseCalenderTitle.AutoSize = True
        Me.lblJapaneaseCalenderTitle.Location = New System.Drawing.Point(224, 139)
        Me.lblJapaneaseCalenderTitle.Name = "lblJapaneaseCalenderTitle"
        Me.lblJapaneaseCalenderTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblJapaneaseCalenderTitle.TabIndex = 0
        Me.lblJapaneaseCalenderTitle.Text = "和暦"
        '
        'lblBirthday
        '
        Me.lblBirthday.AutoSize = True
        Me.lblBirthday.Location = New System.Drawing.Point(91, 139)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(77, 13)
        Me.lblBirthday.TabIndex = 0
        Me.lblBirthday.Text = "9999/99/99"
        '
        'lblBirthdayJpn
        '
        Me.lblBirthdayJpn.AutoSize = True
        Me.lblBirthdayJpn.Location = New System.Drawing.Point(265, 139)
        Me.lblBirthdayJpn.Name = "lblBirthdayJpn"
        Me.lblBirthdayJpn.Size = New System.Drawing.Size(119, 13)
        Me.lblBirthdayJpn.TabIndex = 0
        Me.lblBirthdayJpn.Text = "年号99年99月99日"
        '
        'lblAgeTitle
        '
        Me.lblAgeTitle.AutoSize = True
        Me.lblAgeTitle.Location = New System.Drawing.Point(445, 139)
        Me.lblAgeTitle.Name = "lblAgeTitle"
        Me.lblAgeTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAgeTitle.TabIndex = 0
        Me.lblAgeTitle.Text = "年齢"
        '
        'lblExamineeCompanyHistoryTitle
        '
        Me.lblExamineeCompanyHistoryTitle.AutoSize = True
        Me.lblExamineeCompanyHistoryTitle.Location = New System.Drawing.Point(22, 175)
        Me.lblExamineeCompanyHistoryTitle.Name = "lblExamineeCompanyHistoryTitle"
        Me.lblExamineeCompanyHistoryTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblExamineeCompanyHistoryTitle.TabIndex = 0
        Me.lblExamineeCompanyHistoryTitle.Text = "職歴情報"
        '
        'lblDutyHistoryTitle
        '
        Me.lblDutyHistoryTitle.AutoSize = True
        Me.lblDutyHistoryTitle.Location = New System.Drawing.Point(22, 369)
        Me.lblDutyHistoryTitle.Name = "lblDutyHistoryTitle"
        Me.lblDutyHistoryTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblDutyHistoryTitle.TabIndex = 0
        Me.lblDutyHistoryTitle.Text = "職務経歴"
        '
        'dgvDutyHistory
        '
        Me.dgvDutyHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDutyHistory.Location = New System.Drawing.Point(30, 385)
        Me.dgvDutyHistory.MultiSelect = False
        Me.dgvDutyHistory.Name = "dgvDutyHistory"
        Me.dgvDutyHistory.ReadOnly = True
        Me.dgvDutyHistory.RowHeadersVisible = False
        Me.dgvDutyHistory.RowTemplate.Height = 21
        Me.dgvDutyHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDutyHistory.Size = New System.Drawing.Size(976, 149)
        Me.dgvDutyHistory.TabIndex = 0
        Me.dgvDutyHistory.TabStop = False
        '
        'lblDutyNameTitle
        '
        Me.lblDutyNameTitle.AutoSize = True
        Me.lblDutyNameTitle.Location = New System.Drawing.Point(22, 556)
        Me.lblDutyNameTitle.Name = "lblDutyNameTitle"
        Me.lblDutyNameTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblDutyNameTitle.TabIndex = 0
        Me.lblDutyNameTitle.Text = "業務内容"
        '
        'lblDutyDetailsTitle
        '
        Me.lblDutyDetailsTitle.AutoSize = True
        Me.lblDutyDetailsTitle.Location = New System.Drawing.Point(22, 576)
        Me.lblDutyDetailsTitle.Name = "lblDutyDetailsTitle"
        Me.lblDutyDetailsTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblDutyDetailsTitle.TabIndex = 0
        Me.lblDutyDetailsTitle.Text = "業務詳細"
        '
        'lblDutyPeriodTitle
        '
        Me.lblDutyPeriodTitle.AutoSize = True
        Me.lblDutyPeriodTitle.Location = New System.Drawing.Point(22, 639)
        Me.lblDutyPeriodTitle.Name = "lblDutyPeriodTitle"
        Me.lblDutyPeriodTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblDutyPeriodTitle.TabIndex = 0
        Me.lblDutyPeriodTitle.Text = "業務期間"
        '
        'lblCompanyNameTitle
        '
        Me.lblCompanyNameTitle.AutoSize = True
        Me.lblCompanyNameTitle.Location = New System.Drawing.Point(22, 663)
        Me.lblCompanyNameTitle.Name = "lblCompanyNameTitle"
        Me.lblCompanyNameTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblCompanyNameTitle.TabIndex = 0
        Me.lblCompanyNameTitle.Text = "会社名"
        '
        'lblSectionNameTitle
        '
        Me.lblSectionNameTitle.AutoSize = True
        Me.lblSectionNameTitle.Location = New System.Drawing.Point(22, 687)
        Me.lblSectionNameTitle.Name = "lblSectionNameTitle"
        Me.lblSectionNameTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblSectionNameTitle.TabIndex = 0
        Me.lblSectionNameTitle.Text = "部署名"
        '
        'txtDutyName
        '
        Me.txtDutyName.AllSelected = True
        Me.txtDutyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDutyName.InputLogKeepLimitxCounts = 5
        Me.txtDutyName.InputLogOutputListBox = Me.lstInputLog
        Me.txtDutyName.InputLogSave = True
        Me.txtDutyName.Location = New System.Drawing.Point(94, 552)
        Me.txtDutyName.Name = "txtDutyName"
        Me.txtDutyName.Size = New System.Drawing.Size(290, 20)
        Me.txtDutyName.TabIndex = 1
        Me.txtDutyName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtDutyDetails
        '
        Me.txtDutyDetails.AllSelected = True
        Me.txtDutyDetails.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDutyDetails.InputLogKeepLimitxCounts = 5
        Me.txtDutyDetails.InputLogOutputListBox = Me.lstInputLog
        Me.txtDutyDetails.InputLogSave = True
        Me.txtDutyDetails.Location = New System.Drawing.Point(94, 576)
        Me.txtDutyDetails.Multiline = True
        Me.txtDutyDetails.Name = "txtDutyDetails"
        Me.txtDutyDetails.Size = New System.Drawing.Size(346, 55)
        Me.txtDutyDetails.TabIndex = 2
        '
        'txtStartDate
        '
        Me.txtStartDate.AllSelected = True
        Me.txtStartDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartDate.InputLogOutputListBox = Me.lstInputLog
        Me.txtStartDate.Location = New System.Drawing.Point(94, 635)
        Me.txtStartDate.Mask = "0000/00/00"
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtStartDate.Size = New System.Drawing.Size(79, 20)
        Me.txtStartDate.TabIndex = 3
        Me.txtStartDate.Text = "99999999"
        Me.txtStartDate.ValidatingType = GetType(Date)
        '
        'txtEndDate
        '
        Me.txtEndDate.AllSelected = True
        Me.txtEndDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEndDate.InputLogOutputListBox = Me.lstInputLog
        Me.txtEndDate.Location = New System.Drawing.Point(193, 635)
        Me.txtEndDate.Mask = "0000/00/00"
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtEndDate.Size = New System.Drawing.Size(79, 20)
        Me.txtEndDate.TabIndex = 4
        Me.txtEndDate.Text = "99999999"
        Me.txtEndDate.ValidatingType = GetType(Date)
        '
        'lblFromToTitle
        '
        Me.lblFromToTitle.AutoSize = True
        Me.lblFromToTitle.Location = New System.Drawing.Point(172, 639)
        Me.lblFromToTitle.Name = "lblFromToTitle"
        Me.lblFromToTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFromToTitle.TabIndex = 0
        Me.lblFromToTitle.Text = "～"
        '
        'lblPeriodTitle
        '
        Me.lblPeriodTitle.AutoSize = True
        Me.lblPeriodTitle.Location = New System.Drawing.Point(285, 639)
        Me.lblPeriodTitle.Name = "lblPeriodTitle"
        Me.lblPeriodTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblPeriodTitle.TabIndex = 0
        Me.lblPeriodTitle.Text = "期間"
        '
        'txtPeriod
        '
        Me.txtPeriod.AllSelected = True
        Me.txtPeriod.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPeriod.InputLogKeepLimitxCounts = 5
        Me.txtPeriod.InputLogOutputListBox = Me.lstInputLog
        Me.txtPeriod.InputLogSave = True
        Me.txtPeriod.Location = New System.Drawing.Point(326, 635)
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.Size = New System.Drawing.Size(86, 20)
        Me.txtPeriod.TabIndex = 5
        Me.txtPeriod.Text = "xxxxxxxxxO"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AllSelected = True
        Me.txtCompanyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCompanyName.InputLogKeepLimitxCounts = 5
        Me.txtCompanyName.InputLogOutputListBox = Me.lstInputLog
        Me.txtCompanyName.InputLogSave = True
        Me.txtCompanyName.Location = New System.Drawing.Point(95, 659)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(290, 20)
        Me.txtCompanyName.TabIndex = 6
        Me.txtCompanyName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtSectionName
        '
        Me.txtSectionName.AllSelected = True
        Me.txtSectionName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSectionName.InputLogKeepLimitxCounts = 5
        Me.txtSectionName.InputLogOutputListBox = Me.lstInputLog
        Me.txtSectionName.InputLogSave = True
        Me.txtSectionName.Location = New System.Drawing.Point(94, 683)
        Me.txtSectionName.Name = "txtSectionName"
        Me.txtSectionName.Size = New System.Drawing.Size(290, 20)
        Me.txtSectionName.TabIndex = 7
        Me.txtSectionName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblResultsTitle
        '
        Me.lblResultsTitle.AutoSize = True
        Me.lblResultsTitle.Location = New System.Drawing.Point(481, 576)
        Me.lblResultsTitle.Name = "lblResultsTitle"
        Me.lblResultsTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblResultsTitle.TabIndex = 0
        Me.lblResultsTitle.Text = "実績"
        '
        'txtResults
        '
        Me.txtResults.AllSelected = True
        Me.txtResults.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtResults.InputLogKeepLimitxCounts = 5
        Me.txtResults.InputLogOutputListBox = Me.lstInputLog
        Me.txtResults.InputLogSave = True
        Me.txtResults.Location = New System.Drawing.Point(550, 576)
        Me.txtResults.Multiline = True
        Me.txtResults.Name = "txtResults"
        Me.txtResults.Size = New System.Drawing.Size(346, 55)
        Me.txtResults.TabIndex = 8
        '
        'txtSelfAdvertisement
        '
        Me.txtSelfAdvertisement.AllSelected = True
        Me.txtSelfAdvertisement.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSelfAdvertisement.InputLogKeepLimitxCounts = 5
        Me.txtSelfAdvertisement.InputLogOutputListBox = Me.lstInputLog
        Me.txtSelfAdvertisement.InputLogSave = True
        Me.txtSelfAdvertisement.Location = New System.Drawing.Point(550, 635)
        Me.txtSelfAdvertisement.Multiline = True
        Me.txtSelfAdvertisement.Name = "txtSelfAdvertisement"
        Me.txtSelfAdvertisement.Size = New System.Drawing.Size(346, 55)
        Me.txtSelfAdvertisement.TabIndex = 9
        '
        'lblSelfAdvertisementTitle
        '
        Me.lblSelfAdvertisementTitle.AutoSize = True
        Me.lblSelfAdvertisementTitle.Location = New System.Drawing.Point(481, 635)
        Me.lblSelfAdvertisementTitle.Name = "lblSelfAdvertisementTitle"
        Me.lblSelfAdvertisementTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSelfAdvertisementTitle.TabIndex = 0
        Me.lblSelfAdvertisementTitle.Text = "自己ＰＲ"
        '
        'lstExamineeCompanyHistory
        '
        Me.lstExamineeCompanyHistory.FormattingEnabled = True
        Me.lstExamineeCompanyHistory.Location = New System.Drawing.Point(30, 204)
        Me.lstExamineeCompanyHistory.Name = "lstExamineeCompanyHistory"
        Me.lstExamineeCompanyHistory.Size = New System.Drawing.Size(468, 160)
        Me.lstExamineeCompanyHistory.TabIndex = 199
        Me.lstExamineeCompanyHistory.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(380, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "区分"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(322, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "年月"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(27, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(295, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "会社名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDeleteDutyHistory
        '
        Me.btnDeleteDutyHistory.Location = New System.Drawing.Point(940, 573)
        Me.btnDeleteDutyHistory.Name = "btnDeleteDutyHistory"
        Me.btnDeleteDutyHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnDeleteDutyHistory.TabIndex = 11
        Me.btnDeleteDutyHistory.TabStop = False
        Me.btnDeleteDutyHistory.Text = "削除(&B)"
        Me.btnDeleteDutyHistory.UseVisualStyleBackColor = True
        '
        'btnUpdateDutyHistory
        '
        Me.btnUpdateDutyHistory.Location = New System.Drawing.Point(940, 551)
        Me.btnUpdateDutyHistory.Name = "btnUpdateDutyHistory"
        Me.btnUpdateDutyHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnUpdateDutyHistory.TabIndex = 10
        Me.btnUpdateDutyHistory.TabStop = False
        Me.btnUpdateDutyHistory.Text = "登録(&A)"
        Me.btnUpdateDutyHistory.UseVisualStyleBackColor = True
        '
        'txtDutyHistoryID
        '
        Me.txtDutyHistoryID.Location = New System.Drawing.Point(390, 552)
        Me.txtDutyHistoryID.Name = "txtDutyHistoryID"
        Me.txtDutyHistoryID.Size = New System.Drawing.Size(78, 20)
        Me.txtDutyHistoryID.TabIndex = 0
        Me.txtDutyHistoryID.TabStop = False
        Me.txtDutyHistoryID.Text = "xxxxxxxxx0"
        Me.txtDutyHistoryID.Visible = False
        '
        'ExamineeDutyHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.txtDutyHistoryID)
        Me.Controls.Add(Me.btnDeleteDutyHistory)
        Me.Controls.Add(Me.btnUpdateDutyHistory)
        Me.Controls.Add(Me.lstExamineeCompanyHistory)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSectionName)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtPeriod)
        Me.Controls.Add(Me.lblPeriodTitle)
        Me.Controls.Add(Me.txtEndDate)
        Me.Controls.Add(Me.dgvDutyHistory)
        Me.Controls.Add(Me.lblSectionNameTitle)
        Me.Controls.Add(Me.lblFromToTitle)
        Me.Controls.Add(Me.lblCompanyNameTitle)
        Me.Controls.Add(Me.lblDutyPeriodTitle)
        Me.Controls.Add(Me.lblSelfAdvertisementTitle)
        Me.Controls.Add(Me.lblResultsTitle)
        Me.Controls.Add(Me.lblDutyDetailsTitle)
        Me.Controls.Add(Me.lblDutyNameTitle)
        Me.Controls.Add(Me.lblDutyHistoryTitle)
        Me.Controls.Add(Me.lblExamineeCompanyHistoryTitle)
        Me.Controls.Add(Me.lblBirthdayTitle)
        Me.Controls.Add(Me.lblAge2Title)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.lblAgeTitle)
        Me.Controls.Add(Me.lblJapaneaseCalenderTitle)
        Me.Controls.Add(Me.lblSex)
        Me.Controls.Add(Me.lblBirthdayJpn)
        Me.Controls.Add(Me.txtSelfAdvertisement)
        Me.Controls.Add(Me.txtStartDate)
        Me.Controls.Add(Me.txtResults)
        Me.Controls.Add(Me.txtDutyDetails)
        Me.Controls.Add(Me.txtDutyName)
        Me.Controls.Add(Me.lblBirthday)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblNameTitle)
        Me.Controls.Add(Me.lblSexTitle)
        Me.Controls.Add(Me.lblExamineeNo)
        Me.Controls.Add(Me.lblReceptionNoTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ExamineeDutyHistory"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.lblReceptionNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNo, 0)
        Me.Controls.SetChildIndex(Me.lblSexTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.lblBirthday, 0)
        Me.Controls.SetChildIndex(Me.txtDutyName, 0)
        Me.Controls.SetChildIndex(Me.txtDutyDetails, 0)
        Me.Controls.SetChildIndex(Me.txtResults, 0)
        Me.Controls.SetChildIndex(Me.txtStartDate, 0)
        Me.Controls.SetChildIndex(Me.txtSelfAdvertisement, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayJpn, 0)
        Me.Controls.SetChildIndex(Me.lblSex, 0)
        Me.Controls.SetChildIndex(Me.lblJapaneaseCalenderTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAgeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAge, 0)
        Me.Controls.SetChildIndex(Me.lblAge2Title, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeCompanyHistoryTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDutyHistoryTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDutyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDutyDetailsTitle, 0)
        Me.Controls.SetChildIndex(Me.lblResultsTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSelfAdvertisementTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDutyPeriodTitle, 0)
        Me.Controls.SetChildIndex(Me.lblCompanyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFromToTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSectionNameTitle, 0)
        Me.Controls.SetChildIndex(Me.dgvDutyHistory, 0)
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
        Me.Controls.SetChildIndex(Me.txtEndDate, 0)
        Me.Controls.SetChildIndex(Me.lblPeriodTitle, 0)
        Me.Controls.SetChildIndex(Me.txtPeriod, 0)
        Me.Controls.SetChildIndex(Me.txtCompanyName, 0)
        Me.Controls.SetChildIndex(Me.txtSectionName, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.lstExamineeCompanyHistory, 0)
        Me.Controls.SetChildIndex(Me.btnUpdateDutyHistory, 0)
        Me.Controls.SetChildIndex(Me.btnDeleteDutyHistory, 0)
        Me.Controls.SetChildIndex(Me.txtDutyHistoryID, 0)
        CType(Me.dgvDutyHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblExamineeNo As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblReceptionNoTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblSexTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblName As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblSex As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblBirthdayTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAge2Title As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAge As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblJapaneaseCalenderTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblBirthday As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblBirthdayJpn As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAgeTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblExamineeCompanyHistoryTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblDutyHistoryTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents dgvDutyHistory As System.Windows.Forms.DataGridView
    Friend WithEvents lblDutyNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblDutyDetailsTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblDutyPeriodTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblCompanyNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblSectionNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtDutyName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtStartDate As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtEndDate As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblFromToTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblPeriodTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtPeriod As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtCompanyName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtSectionName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblResultsTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtResults As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtSelfAdvertisement As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblSelfAdvertisementTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtDutyDetails As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lstExamineeCompanyHistory As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteDutyHistory As System.Windows.Forms.Button
    Friend WithEvents btnUpdateDutyHistory As System.Windows.Forms.Button
    Friend WithEvents txtDutyHistoryID As Smart.Common.ControlLibrary.TextBox
End Class
