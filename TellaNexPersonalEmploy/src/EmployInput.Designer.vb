Option Explicit On 
Option Strict On

Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployInput))
        Me.lblIntroducerTitle = New System.Windows.Forms.Label
        Me.txtIntroducer = New Smart.Common.ControlLibrary.TextBox
        Me.lblBirthdayTitle = New System.Windows.Forms.Label
        Me.flpEntryClass = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoEntryClass1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass3 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass4 = New Smart.Common.ControlLibrary.RadioButton
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label
        Me.lblExamineeNo = New System.Windows.Forms.Label
        Me.lblApplicantNOTitle = New System.Windows.Forms.Label
        Me.lblNameTitle = New System.Windows.Forms.Label
        Me.lblNameKanaTitle = New System.Windows.Forms.Label
        Me.lblEntryDateTitle = New System.Windows.Forms.Label
        Me.lblFirstNameTitle = New System.Windows.Forms.Label
        Me.flpSex = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoSex1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoSex2 = New Smart.Common.ControlLibrary.RadioButton
        Me.lblSexTitle = New System.Windows.Forms.Label
        Me.lblEntryClassTitle = New System.Windows.Forms.Label
        Me.lblEntryOperatorIDTitle = New System.Windows.Forms.Label
        Me.tabAddress = New System.Windows.Forms.TabControl
        Me.tbpParrentAddress = New System.Windows.Forms.TabPage
        Me.btnAddressSearchP = New System.Windows.Forms.Button
        Me.txtTelephoneP = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressOtherP = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressNOP = New Smart.Common.ControlLibrary.TextBox
        Me.lblAddressPTitle = New System.Windows.Forms.Label
        Me.lblZipCodePTitle = New System.Windows.Forms.Label
        Me.lblAddress1PTitle = New System.Windows.Forms.Label
        Me.lblAddress2PTitle = New System.Windows.Forms.Label
        Me.lblAddress3PTitle = New System.Windows.Forms.Label
        Me.lblTelephonePTitle = New System.Windows.Forms.Label
        Me.txtCityP = New Smart.Common.ControlLibrary.TextBox
        Me.lblAllPrefecturesPTitle = New System.Windows.Forms.Label
        Me.txtPrefectureP = New Smart.Common.ControlLibrary.TextBox
        Me.txtZipCodeP = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.tbpContactAddress = New System.Windows.Forms.TabPage
        Me.btnAddressSearchC = New System.Windows.Forms.Button
        Me.txtTelephoneC = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressOtherC = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressNOC = New Smart.Common.ControlLibrary.TextBox
        Me.lblAddressCTitle = New System.Windows.Forms.Label
        Me.lblZipCodeCTitle = New System.Windows.Forms.Label
        Me.lblAddress1CTitle = New System.Windows.Forms.Label
        Me.lblAddress2CTitle = New System.Windows.Forms.Label
        Me.lblAddress3CTitle = New System.Windows.Forms.Label
        Me.lblTelephoneCTitle = New System.Windows.Forms.Label
        Me.lblAllPrefecturesCTitle = New System.Windows.Forms.Label
        Me.txtCityC = New Smart.Common.ControlLibrary.TextBox
        Me.txtPrefectureC = New Smart.Common.ControlLibrary.TextBox
        Me.txtZipCodeC = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblPortableTitle = New System.Windows.Forms.Label
        Me.lblMailTitle = New System.Windows.Forms.Label
        Me.lblMailPortableTitle = New System.Windows.Forms.Label
        Me.lblMailHouseTitle = New System.Windows.Forms.Label
        Me.picPhoto = New System.Windows.Forms.PictureBox
        Me.cmsImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiChange = New System.Windows.Forms.ToolStripMenuItem
        Me.tssSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiClear = New System.Windows.Forms.ToolStripMenuItem
        Me.lblPhotoTitle = New System.Windows.Forms.Label
        Me.btnReference = New System.Windows.Forms.Button
        Me.lblFamilyInformationTitle = New System.Windows.Forms.Label
        Me.lblDependentCountTitle = New System.Windows.Forms.Label
        Me.lblMarriedCheckTitle = New System.Windows.Forms.Label
        Me.lblDependentCheckTitle = New System.Windows.Forms.Label
        Me.flpMarriedCheck = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoMarriedCheck2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoMarriedCheck1 = New Smart.Common.ControlLibrary.RadioButton
        Me.lblNoticeClassTitle = New System.Windows.Forms.Label
        Me.flpNoticeClass = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoNoticeClass1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoNoticeClass2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoNoticeClass3 = New Smart.Common.ControlLibrary.RadioButton
        Me.tabHistoryInfomation = New System.Windows.Forms.TabControl
        Me.tbpExamineeSchoolHistory = New System.Windows.Forms.TabPage
        Me.cboSchoolHistoryClass = New Smart.Common.ControlLibrary.ComboBox
        Me.lstExamineeSchoolHistory = New System.Windows.Forms.ListBox
        Me.cmsSchoolHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiSchoolHistoryEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSchoolHistoryDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSchoolHistoryAllDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.lblSchoolClassTitle = New System.Windows.Forms.Label
        Me.lblSchoolTimingTitle = New System.Windows.Forms.Label
        Me.lblSchoolNameTitle = New System.Windows.Forms.Label
        Me.txtTimingS = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtSchoolName = New Smart.Common.ControlLibrary.TextBox
        Me.btnDeleteExamineeSchoolHistory = New System.Windows.Forms.Button
        Me.btnUpdateExamineeSchoolHistory = New System.Windows.Forms.Button
        Me.tbpExamineeCompanyHistory = New System.Windows.Forms.TabPage
        Me.cboCompanyHistoryClass = New Smart.Common.ControlLibrary.ComboBox
        Me.lstExamineeCompanyHistory = New System.Windows.Forms.ListBox
        Me.cmsCompanyHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiCompanyHistoryEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCompanyHistoryDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCompanyHistoryAllDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.lblCompanyClassTitle = New System.Windows.Forms.Label
        Me.lblCompanyTimingTitle = New System.Windows.Forms.Label
        Me.lblCompanyNameTitle = New System.Windows.Forms.Label
        Me.txtTimingC = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtCompanyName = New Smart.Common.ControlLibrary.TextBox
        Me.btnDeleteExamineeCompanyHistory = New System.Windows.Forms.Button
        Me.btnUpdateExamineeCompanyHistory = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbpExamineeQualification = New System.Windows.Forms.TabPage
        Me.btnSearchExamineeQualification = New System.Windows.Forms.Button
        Me.lstExamineeQualification = New System.Windows.Forms.ListBox
        Me.cmsQualification = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiQualificationEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiQualificationDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiQualificationAllDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.lblQualificationTimingTitle = New System.Windows.Forms.Label
        Me.lblQualificationNameTitle = New System.Windows.Forms.Label
        Me.txtTimingQ = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtQualificationName = New Smart.Common.ControlLibrary.TextBox
        Me.btnDeleteExamineeQualification = New System.Windows.Forms.Button
        Me.btnUpdateExamineeQualification = New System.Windows.Forms.Button
        Me.lblRequestDutyPlaceTitle = New System.Windows.Forms.Label
        Me.lblHobbyTitle = New System.Windows.Forms.Label
        Me.lblAmbitionTitle = New System.Windows.Forms.Label
        Me.lblRequestOtherTitle = New System.Windows.Forms.Label
        Me.lblImportantNoticeTitle = New System.Windows.Forms.Label
        Me.btnExamineeOtherEdit = New System.Windows.Forms.Button
        Me.ofdImage = New System.Windows.Forms.OpenFileDialog
        Me.txtImportantNotice = New Smart.Common.ControlLibrary.TextBox
        Me.txtRequestOther = New Smart.Common.ControlLibrary.TextBox
        Me.txtRequestDutyPlace = New Smart.Common.ControlLibrary.TextBox
        Me.txtHobby = New Smart.Common.ControlLibrary.TextBox
        Me.txtAmbition = New Smart.Common.ControlLibrary.TextBox
        Me.txtDependentCount = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtPortableMailAddress = New Smart.Common.ControlLibrary.TextBox
        Me.txtMailAddress = New Smart.Common.ControlLibrary.TextBox
        Me.txtBirthday = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtFirstName = New Smart.Common.ControlLibrary.TextBox
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.txtFamilyName = New Smart.Common.ControlLibrary.TextBox
        Me.lblEntryDate = New System.Windows.Forms.Label
        Me.lblEntryOperatorName = New System.Windows.Forms.Label
        Me.pnlBirthdayJpn = New System.Windows.Forms.Panel
        Me.txtBirthdayDay = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblBirthdayJpnTitle = New System.Windows.Forms.Label
        Me.txtBirthdayMonth = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblBirthdayDayTitle = New System.Windows.Forms.Label
        Me.lblBirthdayMonthTitle = New System.Windows.Forms.Label
        Me.lblAge = New System.Windows.Forms.Label
        Me.lblBirthdayYearTitle = New System.Windows.Forms.Label
        Me.txtBirthdayYear = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.lblAgeTitle = New System.Windows.Forms.Label
        Me.txtBirthdayEra = New Smart.Common.ControlLibrary.TextBox
        Me.txtPortablephone = New Smart.Common.ControlLibrary.TextBox
        Me.flpDependentCheck = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoDependentCheck2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoDependentCheck1 = New Smart.Common.ControlLibrary.RadioButton
        Me.lblEditModeTitle = New System.Windows.Forms.Label
        Me.lblEditMode = New System.Windows.Forms.Label
        Me.lblEntryOperatorID = New System.Windows.Forms.Label
        Me.lstQualificationID = New System.Windows.Forms.ListBox
        Me.lstSchoolName = New System.Windows.Forms.ListBox
        Me.lstCompanyName = New System.Windows.Forms.ListBox
        Me.lstQualificationDelete = New System.Windows.Forms.ListBox
        Me.CalenderButton1 = New Smart.Common.ControlLibrary.CalenderButton
        Me.flpEntryClass.SuspendLayout()
        Me.flpSex.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        Me.tbpParrentAddress.SuspendLayout()
        Me.tbpContactAddress.SuspendLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsImage.SuspendLayout()
        Me.flpMarriedCheck.SuspendLayout()
        Me.flpNoticeClass.SuspendLayout()
        Me.tabHistoryInfomation.SuspendLayout()
        Me.tbpExamineeSchoolHistory.SuspendLayout()
        Me.cmsSchoolHistory.SuspendLayout()
        Me.tbpExamineeCompanyHistory.SuspendLayout()
        Me.cmsCompanyHistory.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbpExamineeQualification.SuspendLayout()
        Me.cmsQualification.SuspendLayout()
        Me.pnlBirthdayJpn.SuspendLayout()
        Me.flpDependentCheck.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInputLogTitle
        '
        Me.lblInputLogTitle.Location = New System.Drawing.Point(847, 137)
        '
        'lstInputLog
        '
        Me.lstInputLog.Location = New System.Drawing.Point(850, 151)
        '
        'btnF2
        '
        Me.btnF2.Text = "コピー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F2"
        '
        'btnF4
        '
        Me.btnF4.Text = "ｴﾝﾄﾘｰ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F4"
        '
        'btnF6
        '
        Me.btnF6.Text = "前へ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F6"
        '
        'btnF7
        '
        Me.btnF7.Text = "次へ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F7"
        '
        'btnF8
        '
        Me.btnF8.Text = "削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F8"
        '
        'btnF9
        '
        Me.btnF9.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF10
        '
        Me.btnF10.Text = "職務経歴" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F10"
        '
        'btnF11
        '
        Me.btnF11.Text = "登録終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = "照会" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'btnF3
        '
        Me.btnF3.Text = "新規" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "採用試験受付"
        '
        'lblIntroducerTitle
        '
        Me.lblIntroducerTitle.AutoSize = True
        Me.lblIntroducerTitle.Location = New System.Drawing.Point(579, 110)
        Me.lblIntroducerTitle.Name = "lblIntroducerTitle"
        Me.lblIntroducerTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblIntroducerTitle.TabIndex = 0
        Me.lblIntroducerTitle.Text = "紹介者"
        '
        'txtIntroducer
        '
        Me.txtIntroducer.AllSelected = True
        Me.txtIntroducer.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtIntroducer.InputLogKeepLimitxCounts = 5
        Me.txtIntroducer.InputLogOutputListBox = Me.lstInputLog
        Me.txtIntroducer.InputLogSave = True
        Me.txtIntroducer.Location = New System.Drawing.Point(643, 107)
        Me.txtIntroducer.Name = "txtIntroducer"
        Me.txtIntroducer.Size = New System.Drawing.Size(295, 20)
        Me.txtIntroducer.TabIndex = 2
        Me.txtIntroducer.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'lblBirthdayTitle
        '
        Me.lblBirthdayTitle.AutoSize = True
        Me.lblBirthdayTitle.Location = New System.Drawing.Point(12, 196)
        Me.lblBirthdayTitle.Name = "lblBirthdayTitle"
        Me.lblBirthdayTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblBirthdayTitle.TabIndex = 0
        Me.lblBirthdayTitle.Text = "生年月日"
        '
        'flpEntryClass
        '
        Me.flpEntryClass.AutoSize = True
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass1)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass2)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass3)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass4)
        Me.flpEntryClass.Location = New System.Drawing.Point(268, 107)
        Me.flpEntryClass.Name = "flpEntryClass"
        Me.flpEntryClass.Size = New System.Drawing.Size(264, 23)
        Me.flpEntryClass.TabIndex = 1
        '
        'rdoEntryClass1
        '
        Me.rdoEntryClass1.AutoSize = True
        Me.rdoEntryClass1.Checked = True
        Me.rdoEntryClass1.Location = New System.Drawing.Point(3, 3)
        Me.rdoEntryClass1.Name = "rdoEntryClass1"
        Me.rdoEntryClass1.Size = New System.Drawing.Size(53, 17)
        Me.rdoEntryClass1.TabIndex = 0
        Me.rdoEntryClass1.TabStop = True
        Me.rdoEntryClass1.Text = "電話"
        Me.rdoEntryClass1.UseVisualStyleBackColor = True
        '
        'rdoEntryClass2
        '
        Me.rdoEntryClass2.AutoSize = True
        Me.rdoEntryClass2.Location = New System.Drawing.Point(62, 3)
        Me.rdoEntryClass2.Name = "rdoEntryClass2"
        Me.rdoEntryClass2.Size = New System.Drawing.Size(67, 17)
        Me.rdoEntryClass2.TabIndex = 1
        Me.rdoEntryClass2.Text = "メール"
        Me.rdoEntryClass2.UseVisualStyleBackColor = True
        '
        'rdoEntryClass3
        '
        Me.rdoEntryClass3.AutoSize = True
        Me.rdoEntryClass3.Location = New System.Drawing.Point(135, 3)
        Me.rdoEntryClass3.Name = "rdoEntryClass3"
        Me.rdoEntryClass3.Size = New System.Drawing.Size(67, 17)
        Me.rdoEntryClass3.TabIndex = 2
        Me.rdoEntryClass3.Text = "Ｗｅｂ"
        Me.rdoEntryClass3.UseVisualStyleBackColor = True
        '
        'rdoEntryClass4
        '
        Me.rdoEntryClass4.AutoSize = True
        Me.rdoEntryClass4.Location = New System.Drawing.Point(208, 3)
        Me.rdoEntryClass4.Name = "rdoEntryClass4"
        Me.rdoEntryClass4.Size = New System.Drawing.Size(53, 17)
        Me.rdoEntryClass4.TabIndex = 3
        Me.rdoEntryClass4.Text = "紹介"
        Me.rdoEntryClass4.UseVisualStyleBackColor = True
        '
        'lblFamilyNameTitle
        '
        Me.lblFamilyNameTitle.AutoSize = True
        Me.lblFamilyNameTitle.Location = New System.Drawing.Point(143, 130)
        Me.lblFamilyNameTitle.Name = "lblFamilyNameTitle"
        Me.lblFamilyNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFamilyNameTitle.TabIndex = 0
        Me.lblFamilyNameTitle.Text = "姓"
        '
        'lblExamineeNo
        '
        Me.lblExamineeNo.Location = New System.Drawing.Point(81, 90)
        Me.lblExamineeNo.Name = "lblExamineeNo"
        Me.lblExamineeNo.Size = New System.Drawing.Size(77, 13)
        Me.lblExamineeNo.TabIndex = 0
        Me.lblExamineeNo.Text = "9999999999"
        Me.lblExamineeNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApplicantNOTitle
        '
        Me.lblApplicantNOTitle.AutoSize = True
        Me.lblApplicantNOTitle.Location = New System.Drawing.Point(12, 90)
        Me.lblApplicantNOTitle.Name = "lblApplicantNOTitle"
        Me.lblApplicantNOTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblApplicantNOTitle.TabIndex = 0
        Me.lblApplicantNOTitle.Text = "受付番号"
        '
        'lblNameTitle
        '
        Me.lblNameTitle.AutoSize = True
        Me.lblNameTitle.Location = New System.Drawing.Point(12, 173)
        Me.lblNameTitle.Name = "lblNameTitle"
        Me.lblNameTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblNameTitle.TabIndex = 0
        Me.lblNameTitle.Text = "氏名"
        '
        'lblNameKanaTitle
        '
        Me.lblNameKanaTitle.AutoSize = True
        Me.lblNameKanaTitle.Location = New System.Drawing.Point(12, 150)
        Me.lblNameKanaTitle.Name = "lblNameKanaTitle"
        Me.lblNameKanaTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNameKanaTitle.TabIndex = 0
        Me.lblNameKanaTitle.Text = "フリガナ"
        '
        'lblEntryDateTitle
        '
        Me.lblEntryDateTitle.AutoSize = True
        Me.lblEntryDateTitle.Location = New System.Drawing.Point(12, 112)
        Me.lblEntryDateTitle.Name = "lblEntryDateTitle"
        Me.lblEntryDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryDateTitle.TabIndex = 0
        Me.lblEntryDateTitle.Text = "受付日"
        '
        'lblFirstNameTitle
        '
        Me.lblFirstNameTitle.AutoSize = True
        Me.lblFirstNameTitle.Location = New System.Drawing.Point(297, 130)
        Me.lblFirstNameTitle.Name = "lblFirstNameTitle"
        Me.lblFirstNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFirstNameTitle.TabIndex = 0
        Me.lblFirstNameTitle.Text = "名"
        '
        'flpSex
        '
        Me.flpSex.AutoSize = True
        Me.flpSex.Controls.Add(Me.rdoSex1)
        Me.flpSex.Controls.Add(Me.rdoSex2)
        Me.flpSex.Location = New System.Drawing.Point(407, 166)
        Me.flpSex.Name = "flpSex"
        Me.flpSex.Size = New System.Drawing.Size(103, 23)
        Me.flpSex.TabIndex = 7
        '
        'rdoSex1
        '
        Me.rdoSex1.AutoSize = True
        Me.rdoSex1.Checked = True
        Me.rdoSex1.Location = New System.Drawing.Point(3, 3)
        Me.rdoSex1.Name = "rdoSex1"
        Me.rdoSex1.Size = New System.Drawing.Size(39, 17)
        Me.rdoSex1.TabIndex = 0
        Me.rdoSex1.TabStop = True
        Me.rdoSex1.Text = "男"
        Me.rdoSex1.UseVisualStyleBackColor = True
        '
        'rdoSex2
        '
        Me.rdoSex2.AutoSize = True
        Me.rdoSex2.Location = New System.Drawing.Point(48, 3)
        Me.rdoSex2.Name = "rdoSex2"
        Me.rdoSex2.Size = New System.Drawing.Size(39, 17)
        Me.rdoSex2.TabIndex = 1
        Me.rdoSex2.Text = "女"
        Me.rdoSex2.UseVisualStyleBackColor = True
        '
        'lblSexTitle
        '
        Me.lblSexTitle.AutoSize = True
        Me.lblSexTitle.Location = New System.Drawing.Point(407, 150)
        Me.lblSexTitle.Name = "lblSexTitle"
        Me.lblSexTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblSexTitle.TabIndex = 0
        Me.lblSexTitle.Text = "性別"
        '
        'lblEntryClassTitle
        '
        Me.lblEntryClassTitle.AutoSize = True
        Me.lblEntryClassTitle.Location = New System.Drawing.Point(177, 112)
        Me.lblEntryClassTitle.Name = "lblEntryClassTitle"
        Me.lblEntryClassTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblEntryClassTitle.TabIndex = 0
        Me.lblEntryClassTitle.Text = "受付区分"
        '
        'lblEntryOperatorIDTitle
        '
        Me.lblEntryOperatorIDTitle.AutoSize = True
        Me.lblEntryOperatorIDTitle.Location = New System.Drawing.Point(177, 90)
        Me.lblEntryOperatorIDTitle.Name = "lblEntryOperatorIDTitle"
        Me.lblEntryOperatorIDTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblEntryOperatorIDTitle.TabIndex = 0
        Me.lblEntryOperatorIDTitle.Text = "受付担当者"
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.tbpParrentAddress)
        Me.tabAddress.Controls.Add(Me.tbpContactAddress)
        Me.tabAddress.Location = New System.Drawing.Point(15, 215)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.SelectedIndex = 0
        Me.tabAddress.Size = New System.Drawing.Size(553, 157)
        Me.tabAddress.TabIndex = 11
        '
        'tbpParrentAddress
        '
        Me.tbpParrentAddress.Controls.Add(Me.btnAddressSearchP)
        Me.tbpParrentAddress.Controls.Add(Me.txtTelephoneP)
        Me.tbpParrentAddress.Controls.Add(Me.txtAddressOtherP)
        Me.tbpParrentAddress.Controls.Add(Me.txtAddressNOP)
        Me.tbpParrentAddress.Controls.Add(Me.lblAddressPTitle)
        Me.tbpParrentAddress.Controls.Add(Me.lblZipCodePTitle)
        Me.tbpParrentAddress.Controls.Add(Me.lblAddress1PTitle)
        Me.tbpParrentAddress.Controls.Add(Me.lblAddress2PTitle)
        Me.tbpParrentAddress.Controls.Add(Me.lblAddress3PTitle)
        Me.tbpParrentAddress.Controls.Add(Me.lblTelephonePTitle)
        Me.tbpParrentAddress.Controls.Add(Me.txtCityP)
        Me.tbpParrentAddress.Controls.Add(Me.lblAllPrefecturesPTitle)
        Me.tbpParrentAddress.Controls.Add(Me.txtPrefectureP)
        Me.tbpParrentAddress.Controls.Add(Me.txtZipCodeP)
        Me.tbpParrentAddress.Location = New System.Drawing.Point(4, 23)
        Me.tbpParrentAddress.Name = "tbpParrentAddress"
        Me.tbpParrentAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpParrentAddress.Size = New System.Drawing.Size(545, 130)
        Me.tbpParrentAddress.TabIndex = 0
        Me.tbpParrentAddress.Text = "現住所"
        Me.tbpParrentAddress.UseVisualStyleBackColor = True
        '
        'btnAddressSearchP
        '
        Me.btnAddressSearchP.Location = New System.Drawing.Point(302, 3)
        Me.btnAddressSearchP.Name = "btnAddressSearchP"
        Me.btnAddressSearchP.Size = New System.Drawing.Size(68, 23)
        Me.btnAddressSearchP.TabIndex = 2
        Me.btnAddressSearchP.TabStop = False
        Me.btnAddressSearchP.Text = "検索(&B)"
        Me.btnAddressSearchP.UseVisualStyleBackColor = True
        '
        'txtTelephoneP
        '
        Me.txtTelephoneP.AllSelected = True
        Me.txtTelephoneP.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTelephoneP.InputLogOutputListBox = Me.lstInputLog
        Me.txtTelephoneP.Location = New System.Drawing.Point(73, 109)
        Me.txtTelephoneP.Name = "txtTelephoneP"
        Me.txtTelephoneP.Size = New System.Drawing.Size(114, 20)
        Me.txtTelephoneP.TabIndex = 6
        Me.txtTelephoneP.Text = "xxxxxxxxx0xxxxx"
        '
        'txtAddressOtherP
        '
        Me.txtAddressOtherP.AllSelected = True
        Me.txtAddressOtherP.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressOtherP.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressOtherP.Location = New System.Drawing.Point(73, 88)
        Me.txtAddressOtherP.Name = "txtAddressOtherP"
        Me.txtAddressOtherP.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressOtherP.TabIndex = 5
        Me.txtAddressOtherP.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'txtAddressNOP
        '
        Me.txtAddressNOP.AllSelected = True
        Me.txtAddressNOP.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressNOP.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressNOP.Location = New System.Drawing.Point(73, 68)
        Me.txtAddressNOP.Name = "txtAddressNOP"
        Me.txtAddressNOP.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressNOP.TabIndex = 4
        Me.txtAddressNOP.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'lblAddressPTitle
        '
        Me.lblAddressPTitle.AutoSize = True
        Me.lblAddressPTitle.Location = New System.Drawing.Point(6, 29)
        Me.lblAddressPTitle.Name = "lblAddressPTitle"
        Me.lblAddressPTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressPTitle.TabIndex = 0
        Me.lblAddressPTitle.Text = "住所"
        '
        'lblZipCodePTitle
        '
        Me.lblZipCodePTitle.AutoSize = True
        Me.lblZipCodePTitle.Location = New System.Drawing.Point(6, 8)
        Me.lblZipCodePTitle.Name = "lblZipCodePTitle"
        Me.lblZipCodePTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblZipCodePTitle.TabIndex = 0
        Me.lblZipCodePTitle.Text = "郵便番号"
        '
        'lblAddress1PTitle
        '
        Me.lblAddress1PTitle.AutoSize = True
        Me.lblAddress1PTitle.Location = New System.Drawing.Point(20, 50)
        Me.lblAddress1PTitle.Name = "lblAddress1PTitle"
        Me.lblAddress1PTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblAddress1PTitle.TabIndex = 0
        Me.lblAddress1PTitle.Text = "市町村"
        '
        'lblAddress2PTitle
        '
        Me.lblAddress2PTitle.AutoSize = True
        Me.lblAddress2PTitle.Location = New System.Drawing.Point(20, 71)
        Me.lblAddress2PTitle.Name = "lblAddress2PTitle"
        Me.lblAddress2PTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddress2PTitle.TabIndex = 0
        Me.lblAddress2PTitle.Text = "番地"
        '
        'lblAddress3PTitle
        '
        Me.lblAddress3PTitle.AutoSize = True
        Me.lblAddress3PTitle.Location = New System.Drawing.Point(21, 92)
        Me.lblAddress3PTitle.Name = "lblAddress3PTitle"
        Me.lblAddress3PTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblAddress3PTitle.TabIndex = 0
        Me.lblAddress3PTitle.Text = "その他"
        '
        'lblTelephonePTitle
        '
        Me.lblTelephonePTitle.AutoSize = True
        Me.lblTelephonePTitle.Location = New System.Drawing.Point(6, 112)
        Me.lblTelephonePTitle.Name = "lblTelephonePTitle"
        Me.lblTelephonePTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTelephonePTitle.TabIndex = 0
        Me.lblTelephonePTitle.Text = "電話番号"
        '
        'txtCityP
        '
        Me.txtCityP.AllSelected = True
        Me.txtCityP.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCityP.InputLogOutputListBox = Me.lstInputLog
        Me.txtCityP.Location = New System.Drawing.Point(73, 47)
        Me.txtCityP.Name = "txtCityP"
        Me.txtCityP.Size = New System.Drawing.Size(436, 20)
        Me.txtCityP.TabIndex = 3
        Me.txtCityP.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'lblAllPrefecturesPTitle
        '
        Me.lblAllPrefecturesPTitle.AutoSize = True
        Me.lblAllPrefecturesPTitle.Location = New System.Drawing.Point(157, 8)
        Me.lblAllPrefecturesPTitle.Name = "lblAllPrefecturesPTitle"
        Me.lblAllPrefecturesPTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblAllPrefecturesPTitle.TabIndex = 0
        Me.lblAllPrefecturesPTitle.Text = "都道府県"
        '
        'txtPrefectureP
        '
        Me.txtPrefectureP.AllSelected = True
        Me.txtPrefectureP.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPrefectureP.InputLogKeepLimitxCounts = 5
        Me.txtPrefectureP.InputLogOutputListBox = Me.lstInputLog
        Me.txtPrefectureP.InputLogSave = True
        Me.txtPrefectureP.Location = New System.Drawing.Point(226, 4)
        Me.txtPrefectureP.Name = "txtPrefectureP"
        Me.txtPrefectureP.Size = New System.Drawing.Size(70, 20)
        Me.txtPrefectureP.TabIndex = 1
        Me.txtPrefectureP.Text = "xxxxxxxx"
        '
        'txtZipCodeP
        '
        Me.txtZipCodeP.AllSelected = True
        Me.txtZipCodeP.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCodeP.InputLogOutputListBox = Me.lstInputLog
        Me.txtZipCodeP.Location = New System.Drawing.Point(73, 4)
        Me.txtZipCodeP.Mask = "000-0000"
        Me.txtZipCodeP.Name = "txtZipCodeP"
        Me.txtZipCodeP.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtZipCodeP.Size = New System.Drawing.Size(65, 20)
        Me.txtZipCodeP.TabIndex = 0
        Me.txtZipCodeP.Text = "9999999"
        '
        'tbpContactAddress
        '
        Me.tbpContactAddress.Controls.Add(Me.btnAddressSearchC)
        Me.tbpContactAddress.Controls.Add(Me.txtTelephoneC)
        Me.tbpContactAddress.Controls.Add(Me.txtAddressOtherC)
        Me.tbpContactAddress.Controls.Add(Me.txtAddressNOC)
        Me.tbpContactAddress.Controls.Add(Me.lblAddressCTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblZipCodeCTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblAddress1CTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblAddress2CTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblAddress3CTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblTelephoneCTitle)
        Me.tbpContactAddress.Controls.Add(Me.lblAllPrefecturesCTitle)
        Me.tbpContactAddress.Controls.Add(Me.txtCityC)
        Me.tbpContactAddress.Controls.Add(Me.txtPrefectureC)
        Me.tbpContactAddress.Controls.Add(Me.txtZipCodeC)
        Me.tbpContactAddress.Location = New System.Drawing.Point(4, 23)
        Me.tbpContactAddress.Name = "tbpContactAddress"
        Me.tbpContactAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpContactAddress.Size = New System.Drawing.Size(545, 130)
        Me.tbpContactAddress.TabIndex = 1
        Me.tbpContactAddress.Text = "連絡先"
        Me.tbpContactAddress.UseVisualStyleBackColor = True
        '
        'btnAddressSearchC
        '
        Me.btnAddressSearchC.Location = New System.Drawing.Point(302, 3)
        Me.btnAddressSearchC.Name = "btnAddressSearchC"
        Me.btnAddressSearchC.Size = New System.Drawing.Size(68, 23)
        Me.btnAddressSearchC.TabIndex = 2
        Me.btnAddressSearchC.TabStop = False
        Me.btnAddressSearchC.Text = "検索(&C)"
        Me.btnAddressSearchC.UseVisualStyleBackColor = True
        '
        'txtTelephoneC
        '
        Me.txtTelephoneC.AllSelected = True
        Me.txtTelephoneC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTelephoneC.InputLogOutputListBox = Me.lstInputLog
        Me.txtTelephoneC.Location = New System.Drawing.Point(73, 109)
        Me.txtTelephoneC.Name = "txtTelephoneC"
        Me.txtTelephoneC.Size = New System.Drawing.Size(114, 20)
        Me.txtTelephoneC.TabIndex = 6
        Me.txtTelephoneC.Text = "xxxxxxxxx0xxxxx"
        '
        'txtAddressOtherC
        '
        Me.txtAddressOtherC.AllSelected = True
        Me.txtAddressOtherC.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressOtherC.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressOtherC.Location = New System.Drawing.Point(73, 88)
        Me.txtAddressOtherC.Name = "txtAddressOtherC"
        Me.txtAddressOtherC.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressOtherC.TabIndex = 5
        Me.txtAddressOtherC.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtAddressNOC
        '
        Me.txtAddressNOC.AllSelected = True
        Me.txtAddressNOC.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressNOC.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressNOC.Location = New System.Drawing.Point(73, 68)
        Me.txtAddressNOC.Name = "txtAddressNOC"
        Me.txtAddressNOC.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressNOC.TabIndex = 4
        Me.txtAddressNOC.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblAddressCTitle
        '
        Me.lblAddressCTitle.AutoSize = True
        Me.lblAddressCTitle.Location = New System.Drawing.Point(6, 29)
        Me.lblAddressCTitle.Name = "lblAddressCTitle"
        Me.lblAddressCTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressCTitle.TabIndex = 0
        Me.lblAddressCTitle.Text = "住所"
        '
        'lblZipCodeCTitle
        '
        Me.lblZipCodeCTitle.AutoSize = True
        Me.lblZipCodeCTitle.Location = New System.Drawing.Point(6, 8)
        Me.lblZipCodeCTitle.Name = "lblZipCodeCTitle"
        Me.lblZipCodeCTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblZipCodeCTitle.TabIndex = 0
        Me.lblZipCodeCTitle.Text = "郵便番号"
        '
        'lblAddress1CTitle
        '
        Me.lblAddress1CTitle.AutoSize = True
        Me.lblAddress1CTitle.Location = New System.Drawing.Point(20, 50)
        Me.lblAddress1CTitle.Name = "lblAddress1CTitle"
        Me.lblAddress1CTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblAddress1CTitle.TabIndex = 0
        Me.lblAddress1CTitle.Text = "市町村"
        '
        'lblAddress2CTitle
        '
        Me.lblAddress2CTitle.AutoSize = True
        Me.lblAddress2CTitle.Location = New System.Drawing.Point(20, 71)
        Me.lblAddress2CTitle.Name = "lblAddress2CTitle"
        Me.lblAddress2CTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddress2CTitle.TabIndex = 0
        Me.lblAddress2CTitle.Text = "番地"
        '
        'lblAddress3CTitle
        '
        Me.lblAddress3CTitle.AutoSize = True
        Me.lblAddress3CTitle.Location = New System.Drawing.Point(21, 92)
        Me.lblAddress3CTitle.Name = "lblAddress3CTitle"
        Me.lblAddress3CTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblAddress3CTitle.TabIndex = 0
        Me.lblAddress3CTitle.Text = "その他"
        '
        'lblTelephoneCTitle
        '
        Me.lblTelephoneCTitle.AutoSize = True
        Me.lblTelephoneCTitle.Location = New System.Drawing.Point(6, 112)
        Me.lblTelephoneCTitle.Name = "lblTelephoneCTitle"
        Me.lblTelephoneCTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTelephoneCTitle.TabIndex = 0
        Me.lblTelephoneCTitle.Text = "電話番号"
        '
        'lblAllPrefecturesCTitle
        '
        Me.lblAllPrefecturesCTitle.AutoSize = True
        Me.lblAllPrefecturesCTitle.Location = New System.Drawing.Point(157, 8)
        Me.lblAllPrefecturesCTitle.Name = "lblAllPrefecturesCTitle"
        Me.lblAllPrefecturesCTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblAllPrefecturesCTitle.TabIndex = 0
        Me.lblAllPrefecturesCTitle.Text = "都道府県"
        '
        'txtCityC
        '
        Me.txtCityC.AllSelected = True
        Me.txtCityC.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCityC.InputLogOutputListBox = Me.lstInputLog
        Me.txtCityC.Location = New System.Drawing.Point(73, 47)
        Me.txtCityC.Name = "txtCityC"
        Me.txtCityC.Size = New System.Drawing.Size(436, 20)
        Me.txtCityC.TabIndex = 3
        Me.txtCityC.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtPrefectureC
        '
        Me.txtPrefectureC.AllSelected = True
        Me.txtPrefectureC.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPrefectureC.InputLogKeepLimitxCounts = 5
        Me.txtPrefectureC.InputLogOutputListBox = Me.lstInputLog
        Me.txtPrefectureC.InputLogSave = True
        Me.txtPrefectureC.Location = New System.Drawing.Point(226, 4)
        Me.txtPrefectureC.Name = "txtPrefectureC"
        Me.txtPrefectureC.Size = New System.Drawing.Size(70, 20)
        Me.txtPrefectureC.TabIndex = 1
        Me.txtPrefectureC.Text = "xxxxOxxx"
        '
        'txtZipCodeC
        '
        Me.txtZipCodeC.AllSelected = True
        Me.txtZipCodeC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCodeC.InputLogOutputListBox = Me.lstInputLog
        Me.txtZipCodeC.Location = New System.Drawing.Point(73, 4)
        Me.txtZipCodeC.Mask = "000-0000"
        Me.txtZipCodeC.Name = "txtZipCodeC"
        Me.txtZipCodeC.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtZipCodeC.Size = New System.Drawing.Size(65, 20)
        Me.txtZipCodeC.TabIndex = 0
        Me.txtZipCodeC.Text = "9999999"
        '
        'lblPortableTitle
        '
        Me.lblPortableTitle.AutoSize = True
        Me.lblPortableTitle.Location = New System.Drawing.Point(12, 379)
        Me.lblPortableTitle.Name = "lblPortableTitle"
        Me.lblPortableTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblPortableTitle.TabIndex = 0
        Me.lblPortableTitle.Text = "携帯番号"
        '
        'lblMailTitle
        '
        Me.lblMailTitle.AutoSize = True
        Me.lblMailTitle.Location = New System.Drawing.Point(12, 400)
        Me.lblMailTitle.Name = "lblMailTitle"
        Me.lblMailTitle.Size = New System.Drawing.Size(105, 13)
        Me.lblMailTitle.TabIndex = 0
        Me.lblMailTitle.Text = "メールアドレス"
        '
        'lblMailPortableTitle
        '
        Me.lblMailPortableTitle.AutoSize = True
        Me.lblMailPortableTitle.Location = New System.Drawing.Point(26, 442)
        Me.lblMailPortableTitle.Name = "lblMailPortableTitle"
        Me.lblMailPortableTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblMailPortableTitle.TabIndex = 0
        Me.lblMailPortableTitle.Text = "携帯"
        '
        'lblMailHouseTitle
        '
        Me.lblMailHouseTitle.AutoSize = True
        Me.lblMailHouseTitle.Location = New System.Drawing.Point(26, 421)
        Me.lblMailHouseTitle.Name = "lblMailHouseTitle"
        Me.lblMailHouseTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblMailHouseTitle.TabIndex = 0
        Me.lblMailHouseTitle.Text = "自宅"
        '
        'picPhoto
        '
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhoto.ContextMenuStrip = Me.cmsImage
        Me.picPhoto.Image = CType(Resources.GetObject("picPhoto.Image"), System.Drawing.Image)
        Me.picPhoto.Location = New System.Drawing.Point(583, 154)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(200, 190)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picPhoto.TabIndex = 191
        Me.picPhoto.TabStop = False
        '
        'cmsImage
        '
        Me.cmsImage.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmsImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiChange, Me.tssSeparator, Me.tsmiClear})
        Me.cmsImage.Name = "cmsImage"
        Me.cmsImage.Size = New System.Drawing.Size(156, 54)
        '
        'tsmiChange
        '
        Me.tsmiChange.Name = "tsmiChange"
        Me.tsmiChange.Size = New System.Drawing.Size(155, 22)
        Me.tsmiChange.Text = "画像を変更(&E)"
        '
        'tssSeparator
        '
        Me.tssSeparator.Name = "tssSeparator"
        Me.tssSeparator.Size = New System.Drawing.Size(152, 6)
        '
        'tsmiClear
        '
        Me.tsmiClear.Name = "tsmiClear"
        Me.tsmiClear.Size = New System.Drawing.Size(155, 22)
        Me.tsmiClear.Text = "画像を削除(&D)"
        '
        'lblPhotoTitle
        '
        Me.lblPhotoTitle.AutoSize = True
        Me.lblPhotoTitle.Location = New System.Drawing.Point(580, 134)
        Me.lblPhotoTitle.Name = "lblPhotoTitle"
        Me.lblPhotoTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblPhotoTitle.TabIndex = 0
        Me.lblPhotoTitle.Text = "写真"
        '
        'btnReference
        '
        Me.btnReference.Location = New System.Drawing.Point(715, 129)
        Me.btnReference.Name = "btnReference"
        Me.btnReference.Size = New System.Drawing.Size(68, 23)
        Me.btnReference.TabIndex = 10
        Me.btnReference.TabStop = False
        Me.btnReference.Text = "参照(&A)"
        Me.btnReference.UseVisualStyleBackColor = True
        '
        'lblFamilyInformationTitle
        '
        Me.lblFamilyInformationTitle.AutoSize = True
        Me.lblFamilyInformationTitle.Location = New System.Drawing.Point(580, 350)
        Me.lblFamilyInformationTitle.Name = "lblFamilyInformationTitle"
        Me.lblFamilyInformationTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblFamilyInformationTitle.TabIndex = 0
        Me.lblFamilyInformationTitle.Text = "家族情報"
        '
        'lblDependentCountTitle
        '
        Me.lblDependentCountTitle.AutoSize = True
        Me.lblDependentCountTitle.Location = New System.Drawing.Point(594, 369)
        Me.lblDependentCountTitle.Name = "lblDependentCountTitle"
        Me.lblDependentCountTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblDependentCountTitle.TabIndex = 0
        Me.lblDependentCountTitle.Text = "扶養家族人数"
        '
        'lblMarriedCheckTitle
        '
        Me.lblMarriedCheckTitle.AutoSize = True
        Me.lblMarriedCheckTitle.Location = New System.Drawing.Point(594, 391)
        Me.lblMarriedCheckTitle.Name = "lblMarriedCheckTitle"
        Me.lblMarriedCheckTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblMarriedCheckTitle.TabIndex = 0
        Me.lblMarriedCheckTitle.Text = "配偶者有無"
        '
        'lblDependentCheckTitle
        '
        Me.lblDependentCheckTitle.AutoSize = True
        Me.lblDependentCheckTitle.Location = New System.Drawing.Point(594, 413)
        Me.lblDependentCheckTitle.Name = "lblDependentCheckTitle"
        Me.lblDependentCheckTitle.Size = New System.Drawing.Size(119, 13)
        Me.lblDependentCheckTitle.TabIndex = 0
        Me.lblDependentCheckTitle.Text = "配偶者の扶養義務"
        '
        'flpMarriedCheck
        '
        Me.flpMarriedCheck.AutoSize = True
        Me.flpMarriedCheck.Controls.Add(Me.rdoMarriedCheck2)
        Me.flpMarriedCheck.Controls.Add(Me.rdoMarriedCheck1)
        Me.flpMarriedCheck.Location = New System.Drawing.Point(714, 386)
        Me.flpMarriedCheck.Name = "flpMarriedCheck"
        Me.flpMarriedCheck.Size = New System.Drawing.Size(200, 23)
        Me.flpMarriedCheck.TabIndex = 17
        '
        'rdoMarriedCheck2
        '
        Me.rdoMarriedCheck2.AutoSize = True
        Me.rdoMarriedCheck2.Checked = True
        Me.rdoMarriedCheck2.Location = New System.Drawing.Point(3, 3)
        Me.rdoMarriedCheck2.Name = "rdoMarriedCheck2"
        Me.rdoMarriedCheck2.Size = New System.Drawing.Size(39, 17)
        Me.rdoMarriedCheck2.TabIndex = 1
        Me.rdoMarriedCheck2.TabStop = True
        Me.rdoMarriedCheck2.Text = "無"
        Me.rdoMarriedCheck2.UseVisualStyleBackColor = True
        '
        'rdoMarriedCheck1
        '
        Me.rdoMarriedCheck1.AutoSize = True
        Me.rdoMarriedCheck1.Location = New System.Drawing.Point(48, 3)
        Me.rdoMarriedCheck1.Name = "rdoMarriedCheck1"
        Me.rdoMarriedCheck1.Size = New System.Drawing.Size(39, 17)
        Me.rdoMarriedCheck1.TabIndex = 2
        Me.rdoMarriedCheck1.Text = "有"
        Me.rdoMarriedCheck1.UseVisualStyleBackColor = True
        '
        'lblNoticeClassTitle
        '
        Me.lblNoticeClassTitle.AutoSize = True
        Me.lblNoticeClassTitle.Location = New System.Drawing.Point(205, 400)
        Me.lblNoticeClassTitle.Name = "lblNoticeClassTitle"
        Me.lblNoticeClassTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNoticeClassTitle.TabIndex = 0
        Me.lblNoticeClassTitle.Text = "通知方法"
        '
        'flpNoticeClass
        '
        Me.flpNoticeClass.AutoSize = True
        Me.flpNoticeClass.Controls.Add(Me.rdoNoticeClass1)
        Me.flpNoticeClass.Controls.Add(Me.rdoNoticeClass2)
        Me.flpNoticeClass.Controls.Add(Me.rdoNoticeClass3)
        Me.flpNoticeClass.Location = New System.Drawing.Point(273, 395)
        Me.flpNoticeClass.Name = "flpNoticeClass"
        Me.flpNoticeClass.Size = New System.Drawing.Size(200, 23)
        Me.flpNoticeClass.TabIndex = 13
        '
        'rdoNoticeClass1
        '
        Me.rdoNoticeClass1.AutoSize = True
        Me.rdoNoticeClass1.Checked = True
        Me.rdoNoticeClass1.Location = New System.Drawing.Point(3, 3)
        Me.rdoNoticeClass1.Name = "rdoNoticeClass1"
        Me.rdoNoticeClass1.Size = New System.Drawing.Size(53, 17)
        Me.rdoNoticeClass1.TabIndex = 0
        Me.rdoNoticeClass1.TabStop = True
        Me.rdoNoticeClass1.Text = "郵送"
        Me.rdoNoticeClass1.UseVisualStyleBackColor = True
        '
        'rdoNoticeClass2
        '
        Me.rdoNoticeClass2.AutoSize = True
        Me.rdoNoticeClass2.Location = New System.Drawing.Point(62, 3)
        Me.rdoNoticeClass2.Name = "rdoNoticeClass2"
        Me.rdoNoticeClass2.Size = New System.Drawing.Size(53, 17)
        Me.rdoNoticeClass2.TabIndex = 1
        Me.rdoNoticeClass2.Text = "電話"
        Me.rdoNoticeClass2.UseVisualStyleBackColor = True
        '
        'rdoNoticeClass3
        '
        Me.rdoNoticeClass3.AutoSize = True
        Me.rdoNoticeClass3.Location = New System.Drawing.Point(121, 3)
        Me.rdoNoticeClass3.Name = "rdoNoticeClass3"
        Me.rdoNoticeClass3.Size = New System.Drawing.Size(67, 17)
        Me.rdoNoticeClass3.TabIndex = 2
        Me.rdoNoticeClass3.Text = "メール"
        Me.rdoNoticeClass3.UseVisualStyleBackColor = True
        '
        'tabHistoryInfomation
        '
        Me.tabHistoryInfomation.Controls.Add(Me.tbpExamineeSchoolHistory)
        Me.tabHistoryInfomation.Controls.Add(Me.tbpExamineeCompanyHistory)
        Me.tabHistoryInfomation.Location = New System.Drawing.Point(5, 464)
        Me.tabHistoryInfomation.Name = "tabHistoryInfomation"
        Me.tabHistoryInfomation.SelectedIndex = 0
        Me.tabHistoryInfomation.Size = New System.Drawing.Size(536, 242)
        Me.tabHistoryInfomation.TabIndex = 19
        '
        'tbpExamineeSchoolHistory
        '
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.cboSchoolHistoryClass)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.lstExamineeSchoolHistory)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.lblSchoolClassTitle)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.lblSchoolTimingTitle)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.lblSchoolNameTitle)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.txtTimingS)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.txtSchoolName)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.btnDeleteExamineeSchoolHistory)
        Me.tbpExamineeSchoolHistory.Controls.Add(Me.btnUpdateExamineeSchoolHistory)
        Me.tbpExamineeSchoolHistory.Location = New System.Drawing.Point(4, 23)
        Me.tbpExamineeSchoolHistory.Name = "tbpExamineeSchoolHistory"
        Me.tbpExamineeSchoolHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExamineeSchoolHistory.Size = New System.Drawing.Size(528, 215)
        Me.tbpExamineeSchoolHistory.TabIndex = 0
        Me.tbpExamineeSchoolHistory.Text = "学歴情報"
        Me.tbpExamineeSchoolHistory.UseVisualStyleBackColor = True
        '
        'cboSchoolHistoryClass
        '
        Me.cboSchoolHistoryClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSchoolHistoryClass.FormattingEnabled = True
        Me.cboSchoolHistoryClass.Location = New System.Drawing.Point(363, 27)
        Me.cboSchoolHistoryClass.Name = "cboSchoolHistoryClass"
        Me.cboSchoolHistoryClass.Size = New System.Drawing.Size(92, 21)
        Me.cboSchoolHistoryClass.TabIndex = 5
        '
        'lstExamineeSchoolHistory
        '
        Me.lstExamineeSchoolHistory.ContextMenuStrip = Me.cmsSchoolHistory
        Me.lstExamineeSchoolHistory.FormattingEnabled = True
        Me.lstExamineeSchoolHistory.Location = New System.Drawing.Point(6, 49)
        Me.lstExamineeSchoolHistory.Name = "lstExamineeSchoolHistory"
        Me.lstExamineeSchoolHistory.Size = New System.Drawing.Size(468, 160)
        Me.lstExamineeSchoolHistory.TabIndex = 0
        Me.lstExamineeSchoolHistory.TabStop = False
        '
        'cmsSchoolHistory
        '
        Me.cmsSchoolHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSchoolHistoryEdit, Me.tsmiSchoolHistoryDelete, Me.tsmiSchoolHistoryAllDelete})
        Me.cmsSchoolHistory.Name = "cmsQualification"
        Me.cmsSchoolHistory.Size = New System.Drawing.Size(143, 70)
        '
        'tsmiSchoolHistoryEdit
        '
        Me.tsmiSchoolHistoryEdit.Name = "tsmiSchoolHistoryEdit"
        Me.tsmiSchoolHistoryEdit.Size = New System.Drawing.Size(142, 22)
        Me.tsmiSchoolHistoryEdit.Text = "編集(&E)"
        '
        'tsmiSchoolHistoryDelete
        '
        Me.tsmiSchoolHistoryDelete.Name = "tsmiSchoolHistoryDelete"
        Me.tsmiSchoolHistoryDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiSchoolHistoryDelete.Text = "削除(&D)"
        '
        'tsmiSchoolHistoryAllDelete
        '
        Me.tsmiSchoolHistoryAllDelete.Name = "tsmiSchoolHistoryAllDelete"
        Me.tsmiSchoolHistoryAllDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiSchoolHistoryAllDelete.Text = "全て削除(&C)"
        '
        'lblSchoolClassTitle
        '
        Me.lblSchoolClassTitle.Location = New System.Drawing.Point(363, 13)
        Me.lblSchoolClassTitle.Name = "lblSchoolClassTitle"
        Me.lblSchoolClassTitle.Size = New System.Drawing.Size(87, 13)
        Me.lblSchoolClassTitle.TabIndex = 0
        Me.lblSchoolClassTitle.Text = "区分"
        Me.lblSchoolClassTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSchoolTimingTitle
        '
        Me.lblSchoolTimingTitle.Location = New System.Drawing.Point(302, 13)
        Me.lblSchoolTimingTitle.Name = "lblSchoolTimingTitle"
        Me.lblSchoolTimingTitle.Size = New System.Drawing.Size(58, 13)
        Me.lblSchoolTimingTitle.TabIndex = 0
        Me.lblSchoolTimingTitle.Text = "年月"
        Me.lblSchoolTimingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSchoolNameTitle
        '
        Me.lblSchoolNameTitle.Location = New System.Drawing.Point(7, 13)
        Me.lblSchoolNameTitle.Name = "lblSchoolNameTitle"
        Me.lblSchoolNameTitle.Size = New System.Drawing.Size(295, 13)
        Me.lblSchoolNameTitle.TabIndex = 0
        Me.lblSchoolNameTitle.Text = "学校名"
        Me.lblSchoolNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimingS
        '
        Me.txtTimingS.AllSelected = True
        Me.txtTimingS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTimingS.InputLogOutputListBox = Me.lstInputLog
        Me.txtTimingS.Location = New System.Drawing.Point(302, 27)
        Me.txtTimingS.Mask = "0000/00"
        Me.txtTimingS.Name = "txtTimingS"
        Me.txtTimingS.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTimingS.Size = New System.Drawing.Size(58, 20)
        Me.txtTimingS.TabIndex = 2
        Me.txtTimingS.Text = "999999"
        '
        'txtSchoolName
        '
        Me.txtSchoolName.AllSelected = True
        Me.txtSchoolName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSchoolName.InputLogKeepLimitxCounts = 5
        Me.txtSchoolName.InputLogOutputListBox = Me.lstInputLog
        Me.txtSchoolName.InputLogSave = True
        Me.txtSchoolName.Location = New System.Drawing.Point(7, 27)
        Me.txtSchoolName.Name = "txtSchoolName"
        Me.txtSchoolName.Size = New System.Drawing.Size(295, 20)
        Me.txtSchoolName.TabIndex = 1
        Me.txtSchoolName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'btnDeleteExamineeSchoolHistory
        '
        Me.btnDeleteExamineeSchoolHistory.Location = New System.Drawing.Point(461, 25)
        Me.btnDeleteExamineeSchoolHistory.Name = "btnDeleteExamineeSchoolHistory"
        Me.btnDeleteExamineeSchoolHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnDeleteExamineeSchoolHistory.TabIndex = 4
        Me.btnDeleteExamineeSchoolHistory.TabStop = False
        Me.btnDeleteExamineeSchoolHistory.Text = "削除(&E)"
        Me.btnDeleteExamineeSchoolHistory.UseVisualStyleBackColor = True
        '
        'btnUpdateExamineeSchoolHistory
        '
        Me.btnUpdateExamineeSchoolHistory.Location = New System.Drawing.Point(461, 3)
        Me.btnUpdateExamineeSchoolHistory.Name = "btnUpdateExamineeSchoolHistory"
        Me.btnUpdateExamineeSchoolHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnUpdateExamineeSchoolHistory.TabIndex = 3
        Me.btnUpdateExamineeSchoolHistory.TabStop = False
        Me.btnUpdateExamineeSchoolHistory.Text = "登録(&D)"
        Me.btnUpdateExamineeSchoolHistory.UseVisualStyleBackColor = True
        '
        'tbpExamineeCompanyHistory
        '
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.cboCompanyHistoryClass)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.lstExamineeCompanyHistory)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.lblCompanyClassTitle)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.lblCompanyTimingTitle)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.lblCompanyNameTitle)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.txtTimingC)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.txtCompanyName)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.btnDeleteExamineeCompanyHistory)
        Me.tbpExamineeCompanyHistory.Controls.Add(Me.btnUpdateExamineeCompanyHistory)
        Me.tbpExamineeCompanyHistory.Location = New System.Drawing.Point(4, 23)
        Me.tbpExamineeCompanyHistory.Name = "tbpExamineeCompanyHistory"
        Me.tbpExamineeCompanyHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExamineeCompanyHistory.Size = New System.Drawing.Size(528, 215)
        Me.tbpExamineeCompanyHistory.TabIndex = 1
        Me.tbpExamineeCompanyHistory.Text = "職歴情報"
        Me.tbpExamineeCompanyHistory.UseVisualStyleBackColor = True
        '
        'cboCompanyHistoryClass
        '
        Me.cboCompanyHistoryClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompanyHistoryClass.FormattingEnabled = True
        Me.cboCompanyHistoryClass.Location = New System.Drawing.Point(363, 27)
        Me.cboCompanyHistoryClass.Name = "cboCompanyHistoryClass"
        Me.cboCompanyHistoryClass.Size = New System.Drawing.Size(92, 21)
        Me.cboCompanyHistoryClass.TabIndex = 2
        '
        'lstExamineeCompanyHistory
        '
        Me.lstExamineeCompanyHistory.ContextMenuStrip = Me.cmsCompanyHistory
        Me.lstExamineeCompanyHistory.FormattingEnabled = True
        Me.lstExamineeCompanyHistory.Location = New System.Drawing.Point(6, 49)
        Me.lstExamineeCompanyHistory.Name = "lstExamineeCompanyHistory"
        Me.lstExamineeCompanyHistory.Size = New System.Drawing.Size(468, 160)
        Me.lstExamineeCompanyHistory.TabIndex = 5
        Me.lstExamineeCompanyHistory.TabStop = False
        '
        'cmsCompanyHistory
        '
        Me.cmsCompanyHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCompanyHistoryEdit, Me.tsmiCompanyHistoryDelete, Me.tsmiCompanyHistoryAllDelete})
        Me.cmsCompanyHistory.Name = "cmsQualification"
        Me.cmsCompanyHistory.Size = New System.Drawing.Size(143, 70)
        '
        'tsmiCompanyHistoryEdit
        '
        Me.tsmiCompanyHistoryEdit.Name = "tsmiCompanyHistoryEdit"
        Me.tsmiCompanyHistoryEdit.Size = New System.Drawing.Size(142, 22)
        Me.tsmiCompanyHistoryEdit.Text = "編集(&E)"
        '
        'tsmiCompanyHistoryDelete
        '
        Me.tsmiCompanyHistoryDelete.Name = "tsmiCompanyHistoryDelete"
        Me.tsmiCompanyHistoryDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiCompanyHistoryDelete.Text = "削除(&D)"
        '
        'tsmiCompanyHistoryAllDelete
        '
        Me.tsmiCompanyHistoryAllDelete.Name = "tsmiCompanyHistoryAllDelete"
        Me.tsmiCompanyHistoryAllDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiCompanyHistoryAllDelete.Text = "全て削除(&C)"
        '
        'lblCompanyClassTitle
        '
        Me.lblCompanyClassTitle.Location = New System.Drawing.Point(363, 13)
        Me.lblCompanyClassTitle.Name = "lblCompanyClassTitle"
        Me.lblCompanyClassTitle.Size = New System.Drawing.Size(87, 13)
        Me.lblCompanyClassTitle.TabIndex = 0
        Me.lblCompanyClassTitle.Text = "区分"
        Me.lblCompanyClassTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompanyTimingTitle
        '
        Me.lblCompanyTimingTitle.Location = New System.Drawing.Point(302, 13)
        Me.lblCompanyTimingTitle.Name = "lblCompanyTimingTitle"
        Me.lblCompanyTimingTitle.Size = New System.Drawing.Size(58, 13)
        Me.lblCompanyTimingTitle.TabIndex = 0
        Me.lblCompanyTimingTitle.Text = "年月"
        Me.lblCompanyTimingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompanyNameTitle
        '
        Me.lblCompanyNameTitle.Location = New System.Drawing.Point(7, 13)
        Me.lblCompanyNameTitle.Name = "lblCompanyNameTitle"
        Me.lblCompanyNameTitle.Size = New System.Drawing.Size(295, 13)
        Me.lblCompanyNameTitle.TabIndex = 0
        Me.lblCompanyNameTitle.Text = "会社名"
        Me.lblCompanyNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimingC
        '
        Me.txtTimingC.AllSelected = True
        Me.txtTimingC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTimingC.InputLogOutputListBox = Me.lstInputLog
        Me.txtTimingC.Location = New System.Drawing.Point(302, 27)
        Me.txtTimingC.Mask = "0000/00"
        Me.txtTimingC.Name = "txtTimingC"
        Me.txtTimingC.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTimingC.Size = New System.Drawing.Size(58, 20)
        Me.txtTimingC.TabIndex = 1
        Me.txtTimingC.Text = "999999"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AllSelected = True
        Me.txtCompanyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCompanyName.InputLogKeepLimitxCounts = 5
        Me.txtCompanyName.InputLogOutputListBox = Me.lstInputLog
        Me.txtCompanyName.InputLogSave = True
        Me.txtCompanyName.Location = New System.Drawing.Point(7, 27)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(295, 20)
        Me.txtCompanyName.TabIndex = 0
        Me.txtCompanyName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'btnDeleteExamineeCompanyHistory
        '
        Me.btnDeleteExamineeCompanyHistory.Location = New System.Drawing.Point(461, 25)
        Me.btnDeleteExamineeCompanyHistory.Name = "btnDeleteExamineeCompanyHistory"
        Me.btnDeleteExamineeCompanyHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnDeleteExamineeCompanyHistory.TabIndex = 4
        Me.btnDeleteExamineeCompanyHistory.TabStop = False
        Me.btnDeleteExamineeCompanyHistory.Text = "削除(&G)"
        Me.btnDeleteExamineeCompanyHistory.UseVisualStyleBackColor = True
        '
        'btnUpdateExamineeCompanyHistory
        '
        Me.btnUpdateExamineeCompanyHistory.Location = New System.Drawing.Point(461, 3)
        Me.btnUpdateExamineeCompanyHistory.Name = "btnUpdateExamineeCompanyHistory"
        Me.btnUpdateExamineeCompanyHistory.Size = New System.Drawing.Size(66, 23)
        Me.btnUpdateExamineeCompanyHistory.TabIndex = 3
        Me.btnUpdateExamineeCompanyHistory.TabStop = False
        Me.btnUpdateExamineeCompanyHistory.Text = "登録(&F)"
        Me.btnUpdateExamineeCompanyHistory.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpExamineeQualification)
        Me.TabControl1.Location = New System.Drawing.Point(547, 468)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(468, 122)
        Me.TabControl1.TabIndex = 20
        '
        'tbpExamineeQualification
        '
        Me.tbpExamineeQualification.Controls.Add(Me.btnSearchExamineeQualification)
        Me.tbpExamineeQualification.Controls.Add(Me.lstExamineeQualification)
        Me.tbpExamineeQualification.Controls.Add(Me.lblQualificationTimingTitle)
        Me.tbpExamineeQualification.Controls.Add(Me.lblQualificationNameTitle)
        Me.tbpExamineeQualification.Controls.Add(Me.txtTimingQ)
        Me.tbpExamineeQualification.Controls.Add(Me.txtQualificationName)
        Me.tbpExamineeQualification.Controls.Add(Me.btnDeleteExamineeQualification)
        Me.tbpExamineeQualification.Controls.Add(Me.btnUpdateExamineeQualification)
        Me.tbpExamineeQualification.Location = New System.Drawing.Point(4, 23)
        Me.tbpExamineeQualification.Name = "tbpExamineeQualification"
        Me.tbpExamineeQualification.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpExamineeQualification.Size = New System.Drawing.Size(460, 95)
        Me.tbpExamineeQualification.TabIndex = 0
        Me.tbpExamineeQualification.Text = "資格情報"
        Me.tbpExamineeQualification.UseVisualStyleBackColor = True
        '
        'btnSearchExamineeQualification
        '
        Me.btnSearchExamineeQualification.Location = New System.Drawing.Point(388, 8)
        Me.btnSearchExamineeQualification.Name = "btnSearchExamineeQualification"
        Me.btnSearchExamineeQualification.Size = New System.Drawing.Size(66, 23)
        Me.btnSearchExamineeQualification.TabIndex = 3
        Me.btnSearchExamineeQualification.TabStop = False
        Me.btnSearchExamineeQualification.Text = "検索(&H)"
        Me.btnSearchExamineeQualification.UseVisualStyleBackColor = True
        '
        'lstExamineeQualification
        '
        Me.lstExamineeQualification.ContextMenuStrip = Me.cmsQualification
        Me.lstExamineeQualification.FormattingEnabled = True
        Me.lstExamineeQualification.Location = New System.Drawing.Point(5, 44)
        Me.lstExamineeQualification.Name = "lstExamineeQualification"
        Me.lstExamineeQualification.Size = New System.Drawing.Size(380, 43)
        Me.lstExamineeQualification.TabIndex = 0
        Me.lstExamineeQualification.TabStop = False
        '
        'cmsQualification
        '
        Me.cmsQualification.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiQualificationEdit, Me.tsmiQualificationDelete, Me.tsmiQualificationAllDelete})
        Me.cmsQualification.Name = "cmsQualification"
        Me.cmsQualification.Size = New System.Drawing.Size(143, 70)
        '
        'tsmiQualificationEdit
        '
        Me.tsmiQualificationEdit.Name = "tsmiQualificationEdit"
        Me.tsmiQualificationEdit.Size = New System.Drawing.Size(142, 22)
        Me.tsmiQualificationEdit.Text = "編集(&E)"
        '
        'tsmiQualificationDelete
        '
        Me.tsmiQualificationDelete.Name = "tsmiQualificationDelete"
        Me.tsmiQualificationDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiQualificationDelete.Text = "削除(&D)"
        '
        'tsmiQualificationAllDelete
        '
        Me.tsmiQualificationAllDelete.Name = "tsmiQualificationAllDelete"
        Me.tsmiQualificationAllDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiQualificationAllDelete.Text = "全て削除(&C)"
        '
        'lblQualificationTimingTitle
        '
        Me.lblQualificationTimingTitle.AutoSize = True
        Me.lblQualificationTimingTitle.Location = New System.Drawing.Point(301, 8)
        Me.lblQualificationTimingTitle.Name = "lblQualificationTimingTitle"
        Me.lblQualificationTimingTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblQualificationTimingTitle.TabIndex = 0
        Me.lblQualificationTimingTitle.Text = "取得年月"
        Me.lblQualificationTimingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQualificationNameTitle
        '
        Me.lblQualificationNameTitle.Location = New System.Drawing.Point(6, 8)
        Me.lblQualificationNameTitle.Name = "lblQualificationNameTitle"
        Me.lblQualificationNameTitle.Size = New System.Drawing.Size(295, 13)
        Me.lblQualificationNameTitle.TabIndex = 0
        Me.lblQualificationNameTitle.Text = "資格名"
        Me.lblQualificationNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTimingQ
        '
        Me.txtTimingQ.AllSelected = True
        Me.txtTimingQ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTimingQ.InputLogOutputListBox = Me.lstInputLog
        Me.txtTimingQ.Location = New System.Drawing.Point(301, 22)
        Me.txtTimingQ.Mask = "0000/00"
        Me.txtTimingQ.Name = "txtTimingQ"
        Me.txtTimingQ.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTimingQ.Size = New System.Drawing.Size(58, 20)
        Me.txtTimingQ.TabIndex = 2
        Me.txtTimingQ.Text = "999999"
        '
        'txtQualificationName
        '
        Me.txtQualificationName.AllSelected = True
        Me.txtQualificationName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtQualificationName.InputLogKeepLimitxCounts = 5
        Me.txtQualificationName.InputLogOutputListBox = Me.lstInputLog
        Me.txtQualificationName.InputLogSave = True
        Me.txtQualificationName.Location = New System.Drawing.Point(6, 22)
        Me.txtQualificationName.Name = "txtQualificationName"
        Me.txtQualificationName.Size = New System.Drawing.Size(295, 20)
        Me.txtQualificationName.TabIndex = 1
        Me.txtQualificationName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'btnDeleteExamineeQualification
        '
        Me.btnDeleteExamineeQualification.Location = New System.Drawing.Point(388, 53)
        Me.btnDeleteExamineeQualification.Name = "btnDeleteExamineeQualification"
        Me.btnDeleteExamineeQualification.Size = New System.Drawing.Size(66, 23)
        Me.btnDeleteExamineeQualification.TabIndex = 5
        Me.btnDeleteExamineeQualification.TabStop = False
        Me.btnDeleteExamineeQualification.Text = "削除(&J)"
        Me.btnDeleteExamineeQualification.UseVisualStyleBackColor = True
        '
        'btnUpdateExamineeQualification
        '
        Me.btnUpdateExamineeQualification.Location = New System.Drawing.Point(388, 31)
        Me.btnUpdateExamineeQualification.Name = "btnUpdateExamineeQualification"
        Me.btnUpdateExamineeQualification.Size = New System.Drawing.Size(66, 23)
        Me.btnUpdateExamineeQualification.TabIndex = 4
        Me.btnUpdateExamineeQualification.TabStop = False
        Me.btnUpdateExamineeQualification.Text = "登録(&I)"
        Me.btnUpdateExamineeQualification.UseVisualStyleBackColor = True
        '
        'lblRequestDutyPlaceTitle
        '
        Me.lblRequestDutyPlaceTitle.AutoSize = True
        Me.lblRequestDutyPlaceTitle.Location = New System.Drawing.Point(570, 634)
        Me.lblRequestDutyPlaceTitle.Name = "lblRequestDutyPlaceTitle"
        Me.lblRequestDutyPlaceTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblRequestDutyPlaceTitle.TabIndex = 0
        Me.lblRequestDutyPlaceTitle.Text = "希望勤務地"
        '
        'lblHobbyTitle
        '
        Me.lblHobbyTitle.AutoSize = True
        Me.lblHobbyTitle.Location = New System.Drawing.Point(570, 614)
        Me.lblHobbyTitle.Name = "lblHobbyTitle"
        Me.lblHobbyTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblHobbyTitle.TabIndex = 0
        Me.lblHobbyTitle.Text = "趣味特技"
        '
        'lblAmbitionTitle
        '
        Me.lblAmbitionTitle.AutoSize = True
        Me.lblAmbitionTitle.Location = New System.Drawing.Point(570, 594)
        Me.lblAmbitionTitle.Name = "lblAmbitionTitle"
        Me.lblAmbitionTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblAmbitionTitle.TabIndex = 0
        Me.lblAmbitionTitle.Text = "志望動機"
        '
        'lblRequestOtherTitle
        '
        Me.lblRequestOtherTitle.AutoSize = True
        Me.lblRequestOtherTitle.Location = New System.Drawing.Point(570, 654)
        Me.lblRequestOtherTitle.Name = "lblRequestOtherTitle"
        Me.lblRequestOtherTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblRequestOtherTitle.TabIndex = 0
        Me.lblRequestOtherTitle.Text = "希望その他"
        '
        'lblImportantNoticeTitle
        '
        Me.lblImportantNoticeTitle.AutoSize = True
        Me.lblImportantNoticeTitle.Location = New System.Drawing.Point(570, 674)
        Me.lblImportantNoticeTitle.Name = "lblImportantNoticeTitle"
        Me.lblImportantNoticeTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblImportantNoticeTitle.TabIndex = 0
        Me.lblImportantNoticeTitle.Text = "特記事項"
        '
        'btnExamineeOtherEdit
        '
        Me.btnExamineeOtherEdit.Location = New System.Drawing.Point(939, 590)
        Me.btnExamineeOtherEdit.Name = "btnExamineeOtherEdit"
        Me.btnExamineeOtherEdit.Size = New System.Drawing.Size(66, 23)
        Me.btnExamineeOtherEdit.TabIndex = 26
        Me.btnExamineeOtherEdit.TabStop = False
        Me.btnExamineeOtherEdit.Text = "編集(&K)"
        Me.btnExamineeOtherEdit.UseVisualStyleBackColor = True
        '
        'ofdImage
        '
        Me.ofdImage.AddExtension = False
        Me.ofdImage.Filter = "イメージファイル(*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png)|*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.pn" & _
            "g|すべてのファイル(*.*)|*.*"
        Me.ofdImage.RestoreDirectory = True
        Me.ofdImage.Title = "写真の画像ファイルを選択してください"
        '
        'txtImportantNotice
        '
        Me.txtImportantNotice.AllSelected = True
        Me.txtImportantNotice.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtImportantNotice.InputLogKeepLimitxCounts = 5
        Me.txtImportantNotice.InputLogOutputListBox = Me.lstInputLog
        Me.txtImportantNotice.InputLogSave = True
        Me.txtImportantNotice.Location = New System.Drawing.Point(651, 672)
        Me.txtImportantNotice.Name = "txtImportantNotice"
        Me.txtImportantNotice.Size = New System.Drawing.Size(287, 20)
        Me.txtImportantNotice.TabIndex = 25
        '
        'txtRequestOther
        '
        Me.txtRequestOther.AllSelected = True
        Me.txtRequestOther.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRequestOther.InputLogKeepLimitxCounts = 5
        Me.txtRequestOther.InputLogOutputListBox = Me.lstInputLog
        Me.txtRequestOther.InputLogSave = True
        Me.txtRequestOther.Location = New System.Drawing.Point(651, 652)
        Me.txtRequestOther.Name = "txtRequestOther"
        Me.txtRequestOther.Size = New System.Drawing.Size(287, 20)
        Me.txtRequestOther.TabIndex = 24
        '
        'txtRequestDutyPlace
        '
        Me.txtRequestDutyPlace.AllSelected = True
        Me.txtRequestDutyPlace.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRequestDutyPlace.InputLogKeepLimitxCounts = 5
        Me.txtRequestDutyPlace.InputLogOutputListBox = Me.lstInputLog
        Me.txtRequestDutyPlace.InputLogSave = True
        Me.txtRequestDutyPlace.Location = New System.Drawing.Point(651, 632)
        Me.txtRequestDutyPlace.Name = "txtRequestDutyPlace"
        Me.txtRequestDutyPlace.Size = New System.Drawing.Size(287, 20)
        Me.txtRequestDutyPlace.TabIndex = 23
        '
        'txtHobby
        '
        Me.txtHobby.AllSelected = True
        Me.txtHobby.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHobby.InputLogKeepLimitxCounts = 5
        Me.txtHobby.InputLogOutputListBox = Me.lstInputLog
        Me.txtHobby.InputLogSave = True
        Me.txtHobby.Location = New System.Drawing.Point(651, 612)
        Me.txtHobby.Name = "txtHobby"
        Me.txtHobby.Size = New System.Drawing.Size(287, 20)
        Me.txtHobby.TabIndex = 22
        '
        'txtAmbition
        '
        Me.txtAmbition.AllSelected = True
        Me.txtAmbition.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAmbition.InputLogKeepLimitxCounts = 5
        Me.txtAmbition.InputLogOutputListBox = Me.lstInputLog
        Me.txtAmbition.InputLogSave = True
        Me.txtAmbition.Location = New System.Drawing.Point(651, 592)
        Me.txtAmbition.Name = "txtAmbition"
        Me.txtAmbition.Size = New System.Drawing.Size(287, 20)
        Me.txtAmbition.TabIndex = 21
        '
        'txtDependentCount
        '
        Me.txtDependentCount.AllSelected = True
        Me.txtDependentCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDependentCount.InputLogKeepLimitxCounts = 5
        Me.txtDependentCount.InputLogOutputListBox = Me.lstInputLog
        Me.txtDependentCount.InputLogSave = True
        Me.txtDependentCount.Location = New System.Drawing.Point(714, 366)
        Me.txtDependentCount.Mask = "99"
        Me.txtDependentCount.Name = "txtDependentCount"
        Me.txtDependentCount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDependentCount.Size = New System.Drawing.Size(27, 20)
        Me.txtDependentCount.TabIndex = 16
        Me.txtDependentCount.Text = "99"
        Me.txtDependentCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPortableMailAddress
        '
        Me.txtPortableMailAddress.AllSelected = True
        Me.txtPortableMailAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPortableMailAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtPortableMailAddress.Location = New System.Drawing.Point(79, 438)
        Me.txtPortableMailAddress.Name = "txtPortableMailAddress"
        Me.txtPortableMailAddress.Size = New System.Drawing.Size(436, 20)
        Me.txtPortableMailAddress.TabIndex = 15
        Me.txtPortableMailAddress.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'txtMailAddress
        '
        Me.txtMailAddress.AllSelected = True
        Me.txtMailAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtMailAddress.Location = New System.Drawing.Point(79, 417)
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.Size = New System.Drawing.Size(436, 20)
        Me.txtMailAddress.TabIndex = 14
        Me.txtMailAddress.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'txtBirthday
        '
        Me.txtBirthday.AllSelected = True
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthday.InputLogKeepLimitxCounts = 5
        Me.txtBirthday.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthday.Location = New System.Drawing.Point(81, 192)
        Me.txtBirthday.Mask = "0000/00/00"
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBirthday.Size = New System.Drawing.Size(77, 20)
        Me.txtBirthday.TabIndex = 8
        Me.txtBirthday.Text = "99999999"
        Me.txtBirthday.ValidatingType = GetType(Date)
        '
        'txtFirstName
        '
        Me.txtFirstName.AllSelected = True
        Me.txtFirstName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFirstName.InputLogKeepLimitxCounts = 5
        Me.txtFirstName.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstName.InputLogSave = True
        Me.txtFirstName.Location = New System.Drawing.Point(235, 169)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(145, 20)
        Me.txtFirstName.TabIndex = 4
        Me.txtFirstName.Text = "xxxxxxxxx0xxxxxxxxx0"
        '
        'txtFamilyNameKana
        '
        Me.txtFamilyNameKana.AllSelected = True
        Me.txtFamilyNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFamilyNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFamilyNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyNameKana.InputLogSave = True
        Me.txtFamilyNameKana.Location = New System.Drawing.Point(81, 146)
        Me.txtFamilyNameKana.Name = "txtFamilyNameKana"
        Me.txtFamilyNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFamilyNameKana.TabIndex = 5
        Me.txtFamilyNameKana.Text = "xxxxxxxxx0xxxxxxxxx0"
        '
        'txtFirstNameKana
        '
        Me.txtFirstNameKana.AllSelected = True
        Me.txtFirstNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFirstNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFirstNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstNameKana.InputLogSave = True
        Me.txtFirstNameKana.Location = New System.Drawing.Point(235, 146)
        Me.txtFirstNameKana.Name = "txtFirstNameKana"
        Me.txtFirstNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFirstNameKana.TabIndex = 6
        Me.txtFirstNameKana.Text = "xxxxxxxxx0xxxxxxxxx0"
        '
        'txtFamilyName
        '
        Me.txtFamilyName.AllSelected = True
        Me.txtFamilyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFamilyName.InputLogKeepLimitxCounts = 5
        Me.txtFamilyName.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyName.InputLogSave = True
        Me.txtFamilyName.Location = New System.Drawing.Point(81, 169)
        Me.txtFamilyName.Name = "txtFamilyName"
        Me.txtFamilyName.Size = New System.Drawing.Size(145, 20)
        Me.txtFamilyName.TabIndex = 3
        Me.txtFamilyName.Text = "xxxxxxxxx0xxxxxxxxx0"
        '
        'lblEntryDate
        '
        Me.lblEntryDate.Location = New System.Drawing.Point(81, 112)
        Me.lblEntryDate.Name = "lblEntryDate"
        Me.lblEntryDate.Size = New System.Drawing.Size(77, 12)
        Me.lblEntryDate.TabIndex = 0
        Me.lblEntryDate.Text = "9999/99/99"
        '
        'lblEntryOperatorName
        '
        Me.lblEntryOperatorName.AutoSize = True
        Me.lblEntryOperatorName.Location = New System.Drawing.Point(268, 90)
        Me.lblEntryOperatorName.Name = "lblEntryOperatorName"
        Me.lblEntryOperatorName.Size = New System.Drawing.Size(287, 13)
        Me.lblEntryOperatorName.TabIndex = 0
        Me.lblEntryOperatorName.Text = "xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0xxxxxxxxx0"
        '
        'pnlBirthdayJpn
        '
        Me.pnlBirthdayJpn.Controls.Add(Me.txtBirthdayDay)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblBirthdayJpnTitle)
        Me.pnlBirthdayJpn.Controls.Add(Me.txtBirthdayMonth)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblBirthdayDayTitle)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblBirthdayMonthTitle)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblAge)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblBirthdayYearTitle)
        Me.pnlBirthdayJpn.Controls.Add(Me.txtBirthdayYear)
        Me.pnlBirthdayJpn.Controls.Add(Me.lblAgeTitle)
        Me.pnlBirthdayJpn.Controls.Add(Me.txtBirthdayEra)
        Me.pnlBirthdayJpn.Location = New System.Drawing.Point(201, 190)
        Me.pnlBirthdayJpn.Name = "pnlBirthdayJpn"
        Me.pnlBirthdayJpn.Size = New System.Drawing.Size(314, 30)
        Me.pnlBirthdayJpn.TabIndex = 9
        '
        'txtBirthdayDay
        '
        Me.txtBirthdayDay.AllSelected = True
        Me.txtBirthdayDay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthdayDay.InputLogKeepLimitxCounts = 5
        Me.txtBirthdayDay.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthdayDay.InputLogSave = True
        Me.txtBirthdayDay.Location = New System.Drawing.Point(173, 2)
        Me.txtBirthdayDay.Mask = "00"
        Me.txtBirthdayDay.Name = "txtBirthdayDay"
        Me.txtBirthdayDay.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBirthdayDay.Size = New System.Drawing.Size(24, 20)
        Me.txtBirthdayDay.TabIndex = 3
        Me.txtBirthdayDay.Text = "99"
        Me.txtBirthdayDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBirthdayJpnTitle
        '
        Me.lblBirthdayJpnTitle.AutoSize = True
        Me.lblBirthdayJpnTitle.Location = New System.Drawing.Point(3, 6)
        Me.lblBirthdayJpnTitle.Name = "lblBirthdayJpnTitle"
        Me.lblBirthdayJpnTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblBirthdayJpnTitle.TabIndex = 0
        Me.lblBirthdayJpnTitle.Text = "和暦"
        '
        'txtBirthdayMonth
        '
        Me.txtBirthdayMonth.AllSelected = True
        Me.txtBirthdayMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthdayMonth.InputLogKeepLimitxCounts = 5
        Me.txtBirthdayMonth.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthdayMonth.InputLogSave = True
        Me.txtBirthdayMonth.Location = New System.Drawing.Point(128, 2)
        Me.txtBirthdayMonth.Mask = "00"
        Me.txtBirthdayMonth.Name = "txtBirthdayMonth"
        Me.txtBirthdayMonth.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBirthdayMonth.Size = New System.Drawing.Size(24, 20)
        Me.txtBirthdayMonth.TabIndex = 2
        Me.txtBirthdayMonth.Text = "99"
        Me.txtBirthdayMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBirthdayDayTitle
        '
        Me.lblBirthdayDayTitle.AutoSize = True
        Me.lblBirthdayDayTitle.Location = New System.Drawing.Point(197, 6)
        Me.lblBirthdayDayTitle.Name = "lblBirthdayDayTitle"
        Me.lblBirthdayDayTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblBirthdayDayTitle.TabIndex = 0
        Me.lblBirthdayDayTitle.Text = "日"
        '
        'lblBirthdayMonthTitle
        '
        Me.lblBirthdayMonthTitle.AutoSize = True
        Me.lblBirthdayMonthTitle.Location = New System.Drawing.Point(152, 6)
        Me.lblBirthdayMonthTitle.Name = "lblBirthdayMonthTitle"
        Me.lblBirthdayMonthTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblBirthdayMonthTitle.TabIndex = 0
        Me.lblBirthdayMonthTitle.Text = "月"
        '
        'lblAge
        '
        Me.lblAge.AutoSize = True
        Me.lblAge.Location = New System.Drawing.Point(233, 6)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Size = New System.Drawing.Size(28, 13)
        Me.lblAge.TabIndex = 0
        Me.lblAge.Text = "999"
        Me.lblAge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBirthdayYearTitle
        '
        Me.lblBirthdayYearTitle.AutoSize = True
        Me.lblBirthdayYearTitle.Location = New System.Drawing.Point(107, 6)
        Me.lblBirthdayYearTitle.Name = "lblBirthdayYearTitle"
        Me.lblBirthdayYearTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblBirthdayYearTitle.TabIndex = 0
        Me.lblBirthdayYearTitle.Text = "年"
        '
        'txtBirthdayYear
        '
        Me.txtBirthdayYear.AllSelected = True
        Me.txtBirthdayYear.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthdayYear.InputLogKeepLimitxCounts = 5
        Me.txtBirthdayYear.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthdayYear.InputLogSave = True
        Me.txtBirthdayYear.Location = New System.Drawing.Point(83, 2)
        Me.txtBirthdayYear.Mask = "00"
        Me.txtBirthdayYear.Name = "txtBirthdayYear"
        Me.txtBirthdayYear.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBirthdayYear.Size = New System.Drawing.Size(24, 20)
        Me.txtBirthdayYear.TabIndex = 1
        Me.txtBirthdayYear.Text = "99"
        Me.txtBirthdayYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAgeTitle
        '
        Me.lblAgeTitle.AutoSize = True
        Me.lblAgeTitle.Location = New System.Drawing.Point(263, 6)
        Me.lblAgeTitle.Name = "lblAgeTitle"
        Me.lblAgeTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblAgeTitle.TabIndex = 0
        Me.lblAgeTitle.Text = "歳"
        '
        'txtBirthdayEra
        '
        Me.txtBirthdayEra.AllSelected = True
        Me.txtBirthdayEra.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBirthdayEra.InputLogKeepLimitxCounts = 5
        Me.txtBirthdayEra.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthdayEra.InputLogSave = True
        Me.txtBirthdayEra.Location = New System.Drawing.Point(44, 2)
        Me.txtBirthdayEra.Name = "txtBirthdayEra"
        Me.txtBirthdayEra.Size = New System.Drawing.Size(38, 20)
        Me.txtBirthdayEra.TabIndex = 0
        Me.txtBirthdayEra.Text = "年号"
        '
        'txtPortablephone
        '
        Me.txtPortablephone.AllSelected = True
        Me.txtPortablephone.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPortablephone.InputLogOutputListBox = Me.lstInputLog
        Me.txtPortablephone.Location = New System.Drawing.Point(79, 376)
        Me.txtPortablephone.Name = "txtPortablephone"
        Me.txtPortablephone.Size = New System.Drawing.Size(114, 20)
        Me.txtPortablephone.TabIndex = 12
        Me.txtPortablephone.Text = "xxxxxxxxx0xxxxx"
        '
        'flpDependentCheck
        '
        Me.flpDependentCheck.AutoSize = True
        Me.flpDependentCheck.Controls.Add(Me.rdoDependentCheck2)
        Me.flpDependentCheck.Controls.Add(Me.rdoDependentCheck1)
        Me.flpDependentCheck.Location = New System.Drawing.Point(714, 408)
        Me.flpDependentCheck.Name = "flpDependentCheck"
        Me.flpDependentCheck.Size = New System.Drawing.Size(200, 23)
        Me.flpDependentCheck.TabIndex = 18
        '
        'rdoDependentCheck2
        '
        Me.rdoDependentCheck2.AutoSize = True
        Me.rdoDependentCheck2.Checked = True
        Me.rdoDependentCheck2.Location = New System.Drawing.Point(3, 3)
        Me.rdoDependentCheck2.Name = "rdoDependentCheck2"
        Me.rdoDependentCheck2.Size = New System.Drawing.Size(39, 17)
        Me.rdoDependentCheck2.TabIndex = 1
        Me.rdoDependentCheck2.TabStop = True
        Me.rdoDependentCheck2.Text = "無"
        Me.rdoDependentCheck2.UseVisualStyleBackColor = True
        '
        'rdoDependentCheck1
        '
        Me.rdoDependentCheck1.AutoSize = True
        Me.rdoDependentCheck1.Location = New System.Drawing.Point(48, 3)
        Me.rdoDependentCheck1.Name = "rdoDependentCheck1"
        Me.rdoDependentCheck1.Size = New System.Drawing.Size(39, 17)
        Me.rdoDependentCheck1.TabIndex = 2
        Me.rdoDependentCheck1.Text = "有"
        Me.rdoDependentCheck1.UseVisualStyleBackColor = True
        '
        'lblEditModeTitle
        '
        Me.lblEditModeTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEditModeTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEditModeTitle.Location = New System.Drawing.Point(943, 0)
        Me.lblEditModeTitle.Name = "lblEditModeTitle"
        Me.lblEditModeTitle.Size = New System.Drawing.Size(75, 23)
        Me.lblEditModeTitle.TabIndex = 208
        Me.lblEditModeTitle.Text = "更新"
        Me.lblEditModeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEditMode
        '
        Me.lblEditMode.Location = New System.Drawing.Point(894, 87)
        Me.lblEditMode.Name = "lblEditMode"
        Me.lblEditMode.Size = New System.Drawing.Size(49, 13)
        Me.lblEditMode.TabIndex = 0
        Me.lblEditMode.Text = "111"
        Me.lblEditMode.Visible = False
        '
        'lblEntryOperatorID
        '
        Me.lblEntryOperatorID.Location = New System.Drawing.Point(561, 90)
        Me.lblEntryOperatorID.Name = "lblEntryOperatorID"
        Me.lblEntryOperatorID.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryOperatorID.TabIndex = 0
        Me.lblEntryOperatorID.Text = "111"
        Me.lblEntryOperatorID.Visible = False
        '
        'lstQualificationID
        '
        Me.lstQualificationID.FormattingEnabled = True
        Me.lstQualificationID.HorizontalScrollbar = True
        Me.lstQualificationID.Location = New System.Drawing.Point(643, 442)
        Me.lstQualificationID.Name = "lstQualificationID"
        Me.lstQualificationID.Size = New System.Drawing.Size(168, 17)
        Me.lstQualificationID.TabIndex = 0
        Me.lstQualificationID.TabStop = False
        Me.lstQualificationID.Visible = False
        '
        'lstSchoolName
        '
        Me.lstSchoolName.FormattingEnabled = True
        Me.lstSchoolName.Location = New System.Drawing.Point(543, 698)
        Me.lstSchoolName.Name = "lstSchoolName"
        Me.lstSchoolName.Size = New System.Drawing.Size(142, 17)
        Me.lstSchoolName.TabIndex = 0
        Me.lstSchoolName.TabStop = False
        Me.lstSchoolName.Visible = False
        '
        'lstCompanyName
        '
        Me.lstCompanyName.FormattingEnabled = True
        Me.lstCompanyName.Location = New System.Drawing.Point(691, 698)
        Me.lstCompanyName.Name = "lstCompanyName"
        Me.lstCompanyName.Size = New System.Drawing.Size(144, 17)
        Me.lstCompanyName.TabIndex = 0
        Me.lstCompanyName.TabStop = False
        Me.lstCompanyName.Visible = False
        '
        'lstQualificationDelete
        '
        Me.lstQualificationDelete.FormattingEnabled = True
        Me.lstQualificationDelete.HorizontalScrollbar = True
        Me.lstQualificationDelete.Location = New System.Drawing.Point(817, 442)
        Me.lstQualificationDelete.Name = "lstQualificationDelete"
        Me.lstQualificationDelete.Size = New System.Drawing.Size(168, 17)
        Me.lstQualificationDelete.TabIndex = 0
        Me.lstQualificationDelete.TabStop = False
        Me.lstQualificationDelete.Visible = False
        '
        'CalenderButton1
        '
        Me.CalenderButton1.CalenderAlign = Smart.Common.ControlLibrary.CalenderAlignment.BottomLeft
        Me.CalenderButton1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalenderButton1.Location = New System.Drawing.Point(160, 189)
        Me.CalenderButton1.Name = "CalenderButton1"
        Me.CalenderButton1.OutputControl = Me.txtBirthday
        Me.CalenderButton1.Size = New System.Drawing.Size(27, 23)
        Me.CalenderButton1.TabIndex = 209
        Me.CalenderButton1.Text = "▼"
        Me.CalenderButton1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CalenderButton1.UseVisualStyleBackColor = True
        Me.CalenderButton1.Visible = False
        '
        'EmployInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.CalenderButton1)
        Me.Controls.Add(Me.lstCompanyName)
        Me.Controls.Add(Me.lstSchoolName)
        Me.Controls.Add(Me.lblEditModeTitle)
        Me.Controls.Add(Me.lblEditMode)
        Me.Controls.Add(Me.lstQualificationDelete)
        Me.Controls.Add(Me.lstQualificationID)
        Me.Controls.Add(Me.lblEntryOperatorID)
        Me.Controls.Add(Me.lblIntroducerTitle)
        Me.Controls.Add(Me.flpDependentCheck)
        Me.Controls.Add(Me.txtIntroducer)
        Me.Controls.Add(Me.txtPortablephone)
        Me.Controls.Add(Me.pnlBirthdayJpn)
        Me.Controls.Add(Me.lblEntryOperatorName)
        Me.Controls.Add(Me.lblEntryDate)
        Me.Controls.Add(Me.txtMailAddress)
        Me.Controls.Add(Me.picPhoto)
        Me.Controls.Add(Me.txtImportantNotice)
        Me.Controls.Add(Me.txtRequestOther)
        Me.Controls.Add(Me.txtRequestDutyPlace)
        Me.Controls.Add(Me.txtHobby)
        Me.Controls.Add(Me.txtAmbition)
        Me.Controls.Add(Me.btnExamineeOtherEdit)
        Me.Controls.Add(Me.lblImportantNoticeTitle)
        Me.Controls.Add(Me.lblRequestOtherTitle)
        Me.Controls.Add(Me.lblRequestDutyPlaceTitle)
        Me.Controls.Add(Me.lblHobbyTitle)
        Me.Controls.Add(Me.lblAmbitionTitle)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tabHistoryInfomation)
        Me.Controls.Add(Me.flpNoticeClass)
        Me.Controls.Add(Me.flpMarriedCheck)
        Me.Controls.Add(Me.txtDependentCount)
        Me.Controls.Add(Me.btnReference)
        Me.Controls.Add(Me.txtPortableMailAddress)
        Me.Controls.Add(Me.lblPortableTitle)
        Me.Controls.Add(Me.lblNoticeClassTitle)
        Me.Controls.Add(Me.lblMailTitle)
        Me.Controls.Add(Me.lblMailPortableTitle)
        Me.Controls.Add(Me.lblMailHouseTitle)
        Me.Controls.Add(Me.tabAddress)
        Me.Controls.Add(Me.lblBirthdayTitle)
        Me.Controls.Add(Me.flpEntryClass)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.lblExamineeNo)
        Me.Controls.Add(Me.lblApplicantNOTitle)
        Me.Controls.Add(Me.lblNameTitle)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.flpSex)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.txtFamilyName)
        Me.Controls.Add(Me.lblPhotoTitle)
        Me.Controls.Add(Me.lblSexTitle)
        Me.Controls.Add(Me.lblDependentCheckTitle)
        Me.Controls.Add(Me.lblMarriedCheckTitle)
        Me.Controls.Add(Me.lblDependentCountTitle)
        Me.Controls.Add(Me.lblFamilyInformationTitle)
        Me.Controls.Add(Me.lblEntryClassTitle)
        Me.Controls.Add(Me.lblEntryOperatorIDTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EmployInput"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblEntryOperatorIDTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryClassTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyInformationTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDependentCountTitle, 0)
        Me.Controls.SetChildIndex(Me.lblMarriedCheckTitle, 0)
        Me.Controls.SetChildIndex(Me.lblDependentCheckTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSexTitle, 0)
        Me.Controls.SetChildIndex(Me.lblPhotoTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyName, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.flpSex, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNOTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNo, 0)
        Me.Controls.SetChildIndex(Me.txtFirstName, 0)
        Me.Controls.SetChildIndex(Me.txtBirthday, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.flpEntryClass, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayTitle, 0)
        Me.Controls.SetChildIndex(Me.tabAddress, 0)
        Me.Controls.SetChildIndex(Me.lblMailHouseTitle, 0)
        Me.Controls.SetChildIndex(Me.lblMailPortableTitle, 0)
        Me.Controls.SetChildIndex(Me.lblMailTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNoticeClassTitle, 0)
        Me.Controls.SetChildIndex(Me.lblPortableTitle, 0)
        Me.Controls.SetChildIndex(Me.txtPortableMailAddress, 0)
        Me.Controls.SetChildIndex(Me.btnReference, 0)
        Me.Controls.SetChildIndex(Me.txtDependentCount, 0)
        Me.Controls.SetChildIndex(Me.flpMarriedCheck, 0)
        Me.Controls.SetChildIndex(Me.flpNoticeClass, 0)
        Me.Controls.SetChildIndex(Me.tabHistoryInfomation, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.lblAmbitionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblHobbyTitle, 0)
        Me.Controls.SetChildIndex(Me.lblRequestDutyPlaceTitle, 0)
        Me.Controls.SetChildIndex(Me.lblRequestOtherTitle, 0)
        Me.Controls.SetChildIndex(Me.lblImportantNoticeTitle, 0)
        Me.Controls.SetChildIndex(Me.btnExamineeOtherEdit, 0)
        Me.Controls.SetChildIndex(Me.txtAmbition, 0)
        Me.Controls.SetChildIndex(Me.txtHobby, 0)
        Me.Controls.SetChildIndex(Me.txtRequestDutyPlace, 0)
        Me.Controls.SetChildIndex(Me.txtRequestOther, 0)
        Me.Controls.SetChildIndex(Me.txtImportantNotice, 0)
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
        Me.Controls.SetChildIndex(Me.picPhoto, 0)
        Me.Controls.SetChildIndex(Me.txtMailAddress, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDate, 0)
        Me.Controls.SetChildIndex(Me.lblEntryOperatorName, 0)
        Me.Controls.SetChildIndex(Me.pnlBirthdayJpn, 0)
        Me.Controls.SetChildIndex(Me.txtPortablephone, 0)
        Me.Controls.SetChildIndex(Me.txtIntroducer, 0)
        Me.Controls.SetChildIndex(Me.flpDependentCheck, 0)
        Me.Controls.SetChildIndex(Me.lblIntroducerTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryOperatorID, 0)
        Me.Controls.SetChildIndex(Me.lstQualificationID, 0)
        Me.Controls.SetChildIndex(Me.lstQualificationDelete, 0)
        Me.Controls.SetChildIndex(Me.lblEditMode, 0)
        Me.Controls.SetChildIndex(Me.lblEditModeTitle, 0)
        Me.Controls.SetChildIndex(Me.lstSchoolName, 0)
        Me.Controls.SetChildIndex(Me.lstCompanyName, 0)
        Me.Controls.SetChildIndex(Me.CalenderButton1, 0)
        Me.flpEntryClass.ResumeLayout(False)
        Me.flpEntryClass.PerformLayout()
        Me.flpSex.ResumeLayout(False)
        Me.flpSex.PerformLayout()
        Me.tabAddress.ResumeLayout(False)
        Me.tbpParrentAddress.ResumeLayout(False)
        Me.tbpParrentAddress.PerformLayout()
        Me.tbpContactAddress.ResumeLayout(False)
        Me.tbpContactAddress.PerformLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsImage.ResumeLayout(False)
        Me.flpMarriedCheck.ResumeLayout(False)
        Me.flpMarriedCheck.PerformLayout()
        Me.flpNoticeClass.ResumeLayout(False)
        Me.flpNoticeClass.PerformLayout()
        Me.tabHistoryInfomation.ResumeLayout(False)
        Me.tbpExamineeSchoolHistory.ResumeLayout(False)
        Me.tbpExamineeSchoolHistory.PerformLayout()
        Me.cmsSchoolHistory.ResumeLayout(False)
        Me.tbpExamineeCompanyHistory.ResumeLayout(False)
        Me.tbpExamineeCompanyHistory.PerformLayout()
        Me.cmsCompanyHistory.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbpExamineeQualification.ResumeLayout(False)
        Me.tbpExamineeQualification.PerformLayout()
        Me.cmsQualification.ResumeLayout(False)
        Me.pnlBirthdayJpn.ResumeLayout(False)
        Me.pnlBirthdayJpn.PerformLayout()
        Me.flpDependentCheck.ResumeLayout(False)
        Me.flpDependentCheck.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
