Partial Public Class EntryInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    '''------------------------------------------------------------------------------
    ''' <summary>
    '''     デザイナー サポートに必要なメソッドです。
    '''     このメソッドの内容をコード エディタで変更しないでください。
    ''' </summary>
    '''------------------------------------------------------------------------------
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblApplicantNOTitle = New System.Windows.Forms.Label
        Me.lblEntryDateTitle = New System.Windows.Forms.Label
        Me.lblNameKanaTitle = New System.Windows.Forms.Label
        Me.lblNameTitle = New System.Windows.Forms.Label
        Me.lblBirthdayTitle = New System.Windows.Forms.Label
        Me.lblContactTitle = New System.Windows.Forms.Label
        Me.lblZipCodeTitle = New System.Windows.Forms.Label
        Me.lblAddressTitle = New System.Windows.Forms.Label
        Me.lblCityTitle = New System.Windows.Forms.Label
        Me.lblAddressNOTitle = New System.Windows.Forms.Label
        Me.lblAddressOtherTitle = New System.Windows.Forms.Label
        Me.lblTelephoneTitle = New System.Windows.Forms.Label
        Me.lblPortablephoneTitle = New System.Windows.Forms.Label
        Me.lblMailTitle = New System.Windows.Forms.Label
        Me.lblMailAddressTitle = New System.Windows.Forms.Label
        Me.lblPortableMailAddressTitle = New System.Windows.Forms.Label
        Me.lblLastEducationTitle = New System.Windows.Forms.Label
        Me.lblSchoolNameTitle = New System.Windows.Forms.Label
        Me.lblNewGraduateClassTitle = New System.Windows.Forms.Label
        Me.lblSelfAdvertisementTitle = New System.Windows.Forms.Label
        Me.lblRequestNotesTitle = New System.Windows.Forms.Label
        Me.lblQualificationTitle = New System.Windows.Forms.Label
        Me.lblEntryClassTitle = New System.Windows.Forms.Label
        Me.lblEntryOperatorIDTitle = New System.Windows.Forms.Label
        Me.lblSexTitle = New System.Windows.Forms.Label
        Me.lblBirthdayJpnTitle = New System.Windows.Forms.Label
        Me.lblPrefecturesTitle = New System.Windows.Forms.Label
        Me.lblIntroducerTitle = New System.Windows.Forms.Label
        Me.lblGraduateClassTitle = New System.Windows.Forms.Label
        Me.lblQualificationNameTitle = New System.Windows.Forms.Label
        Me.lblQualificationTimingTitle = New System.Windows.Forms.Label
        Me.lblFamilyNameTitle = New System.Windows.Forms.Label
        Me.lblFirstNameTitle = New System.Windows.Forms.Label
        Me.lblApplicantNO = New System.Windows.Forms.Label
        Me.flpEntryClass = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoEntryClass1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass3 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoEntryClass4 = New Smart.Common.ControlLibrary.RadioButton
        Me.flpSex = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoSex1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoSex2 = New Smart.Common.ControlLibrary.RadioButton
        Me.lblAge = New System.Windows.Forms.Label
        Me.lblAgeTitle = New System.Windows.Forms.Label
        Me.flpNewGraduateClass = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoNewGraduateClass1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoNewGraduateClass2 = New Smart.Common.ControlLibrary.RadioButton
        Me.flpGraduateClass = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoGraduateClass1 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoGraduateClass2 = New Smart.Common.ControlLibrary.RadioButton
        Me.rdoGraduateClass3 = New Smart.Common.ControlLibrary.RadioButton
        Me.lstQualificationInfo = New System.Windows.Forms.ListBox
        Me.cmsQualification = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAllDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.btnQualificationEntry = New System.Windows.Forms.Button
        Me.btnQualificationDelete = New System.Windows.Forms.Button
        Me.pnlIntroducer = New System.Windows.Forms.Panel
        Me.txtIntroducer = New Smart.Common.ControlLibrary.TextBox
        Me.lblEntryOperatorName = New System.Windows.Forms.Label
        Me.lblEntryDate = New System.Windows.Forms.Label
        Me.lblBirthdayYearTitle = New System.Windows.Forms.Label
        Me.lblBirthdayMonthTitle = New System.Windows.Forms.Label
        Me.lblBirthdayDayTitle = New System.Windows.Forms.Label
        Me.pnlBirthdayJpn = New System.Windows.Forms.Panel
        Me.txtBirthdayDay = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtBirthdayMonth = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtBirthdayYear = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtBirthdayEra = New Smart.Common.ControlLibrary.TextBox
        Me.btnQualificationSearch = New System.Windows.Forms.Button
        Me.lblEntryOperatorID = New System.Windows.Forms.Label
        Me.lstQualificationID = New System.Windows.Forms.ListBox
        Me.lblEditMode = New System.Windows.Forms.Label
        Me.pnlPhone = New System.Windows.Forms.Panel
        Me.txtTelephone = New Smart.Common.ControlLibrary.TextBox
        Me.txtPortablephone = New Smart.Common.ControlLibrary.TextBox
        Me.btnAddressSearch = New System.Windows.Forms.Button
        Me.txtPrefecture = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressOther = New Smart.Common.ControlLibrary.TextBox
        Me.txtCity = New Smart.Common.ControlLibrary.TextBox
        Me.txtAddressNO = New Smart.Common.ControlLibrary.TextBox
        Me.txtZipCode = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtFirstName = New Smart.Common.ControlLibrary.TextBox
        Me.txtFamilyName = New Smart.Common.ControlLibrary.TextBox
        Me.txtSchoolName = New Smart.Common.ControlLibrary.TextBox
        Me.txtTiming = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtQualificationName = New Smart.Common.ControlLibrary.TextBox
        Me.txtRequestNotes = New Smart.Common.ControlLibrary.TextBox
        Me.txtPortableMailAddress = New Smart.Common.ControlLibrary.TextBox
        Me.txtMailAddress = New Smart.Common.ControlLibrary.TextBox
        Me.txtSelfAdvertisement = New Smart.Common.ControlLibrary.TextBox
        Me.txtBirthday = New Smart.Common.ControlLibrary.MaskedTextBox
        Me.txtFamilyNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.txtFirstNameKana = New Smart.Common.ControlLibrary.TextBox
        Me.lblEditModeTitle = New System.Windows.Forms.Label
        Me.lstQualificationDelete = New System.Windows.Forms.ListBox
        Me.pnlDebug = New System.Windows.Forms.Panel
        Me.flpEntryClass.SuspendLayout()
        Me.flpSex.SuspendLayout()
        Me.flpNewGraduateClass.SuspendLayout()
        Me.flpGraduateClass.SuspendLayout()
        Me.cmsQualification.SuspendLayout()
        Me.pnlIntroducer.SuspendLayout()
        Me.pnlBirthdayJpn.SuspendLayout()
        Me.pnlPhone.SuspendLayout()
        Me.pnlDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnF2
        '
        Me.btnF2.Text = "コピー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F2"
        '
        'btnF6
        '
        Me.btnF6.Text = "前へ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F6"
        '
        'btnF7
        '
        Me.btnF7.Text = "次へ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F7"
        '
        'btnF8
        '
        Me.btnF8.Text = "削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F8"
        '
        'btnF9
        '
        Me.btnF9.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF10
        '
        Me.btnF10.Text = "説明会" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通知書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F10"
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
        Me.btnF5.Text = "照会" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'btnF3
        '
        Me.btnF3.Text = "新規" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "エントリー受付"
        Me.ttipDescription.SetToolTip(Me.lblFormTitle, " ")
        '
        'lblApplicantNOTitle
        '
        Me.lblApplicantNOTitle.AutoSize = True
        Me.lblApplicantNOTitle.Location = New System.Drawing.Point(26, 94)
        Me.lblApplicantNOTitle.Name = "lblApplicantNOTitle"
        Me.lblApplicantNOTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblApplicantNOTitle.TabIndex = 0
        Me.lblApplicantNOTitle.Text = "受付番号"
        '
        'lblEntryDateTitle
        '
        Me.lblEntryDateTitle.AutoSize = True
        Me.lblEntryDateTitle.Location = New System.Drawing.Point(26, 116)
        Me.lblEntryDateTitle.Name = "lblEntryDateTitle"
        Me.lblEntryDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblEntryDateTitle.TabIndex = 0
        Me.lblEntryDateTitle.Text = "受付日"
        '
        'lblNameKanaTitle
        '
        Me.lblNameKanaTitle.AutoSize = True
        Me.lblNameKanaTitle.Location = New System.Drawing.Point(26, 164)
        Me.lblNameKanaTitle.Name = "lblNameKanaTitle"
        Me.lblNameKanaTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNameKanaTitle.TabIndex = 0
        Me.lblNameKanaTitle.Text = "フリガナ"
        '
        'lblNameTitle
        '
        Me.lblNameTitle.AutoSize = True
        Me.lblNameTitle.Location = New System.Drawing.Point(26, 187)
        Me.lblNameTitle.Name = "lblNameTitle"
        Me.lblNameTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblNameTitle.TabIndex = 0
        Me.lblNameTitle.Text = "氏名"
        '
        'lblBirthdayTitle
        '
        Me.lblBirthdayTitle.AutoSize = True
        Me.lblBirthdayTitle.Location = New System.Drawing.Point(26, 210)
        Me.lblBirthdayTitle.Name = "lblBirthdayTitle"
        Me.lblBirthdayTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblBirthdayTitle.TabIndex = 0
        Me.lblBirthdayTitle.Text = "生年月日"
        '
        'lblContactTitle
        '
        Me.lblContactTitle.AutoSize = True
        Me.lblContactTitle.Location = New System.Drawing.Point(26, 233)
        Me.lblContactTitle.Name = "lblContactTitle"
        Me.lblContactTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblContactTitle.TabIndex = 0
        Me.lblContactTitle.Text = "連絡先"
        '
        'lblZipCodeTitle
        '
        Me.lblZipCodeTitle.AutoSize = True
        Me.lblZipCodeTitle.Location = New System.Drawing.Point(40, 254)
        Me.lblZipCodeTitle.Name = "lblZipCodeTitle"
        Me.lblZipCodeTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblZipCodeTitle.TabIndex = 0
        Me.lblZipCodeTitle.Text = "郵便番号"
        '
        'lblAddressTitle
        '
        Me.lblAddressTitle.AutoSize = True
        Me.lblAddressTitle.Location = New System.Drawing.Point(40, 275)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressTitle.TabIndex = 0
        Me.lblAddressTitle.Text = "住所"
        '
        'lblCityTitle
        '
        Me.lblCityTitle.AutoSize = True
        Me.lblCityTitle.Location = New System.Drawing.Point(54, 296)
        Me.lblCityTitle.Name = "lblCityTitle"
        Me.lblCityTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblCityTitle.TabIndex = 0
        Me.lblCityTitle.Text = "市町村"
        '
        'lblAddressNOTitle
        '
        Me.lblAddressNOTitle.AutoSize = True
        Me.lblAddressNOTitle.Location = New System.Drawing.Point(54, 317)
        Me.lblAddressNOTitle.Name = "lblAddressNOTitle"
        Me.lblAddressNOTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressNOTitle.TabIndex = 0
        Me.lblAddressNOTitle.Text = "番地"
        '
        'lblAddressOtherTitle
        '
        Me.lblAddressOtherTitle.AutoSize = True
        Me.lblAddressOtherTitle.Location = New System.Drawing.Point(54, 338)
        Me.lblAddressOtherTitle.Name = "lblAddressOtherTitle"
        Me.lblAddressOtherTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblAddressOtherTitle.TabIndex = 0
        Me.lblAddressOtherTitle.Text = "その他"
        '
        'lblTelephoneTitle
        '
        Me.lblTelephoneTitle.AutoSize = True
        Me.lblTelephoneTitle.Location = New System.Drawing.Point(40, 359)
        Me.lblTelephoneTitle.Name = "lblTelephoneTitle"
        Me.lblTelephoneTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTelephoneTitle.TabIndex = 0
        Me.lblTelephoneTitle.Text = "電話番号"
        '
        'lblPortablephoneTitle
        '
        Me.lblPortablephoneTitle.AutoSize = True
        Me.lblPortablephoneTitle.Location = New System.Drawing.Point(40, 380)
        Me.lblPortablephoneTitle.Name = "lblPortablephoneTitle"
        Me.lblPortablephoneTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblPortablephoneTitle.TabIndex = 0
        Me.lblPortablephoneTitle.Text = "携帯番号"
        '
        'lblMailTitle
        '
        Me.lblMailTitle.AutoSize = True
        Me.lblMailTitle.Location = New System.Drawing.Point(40, 401)
        Me.lblMailTitle.Name = "lblMailTitle"
        Me.lblMailTitle.Size = New System.Drawing.Size(105, 13)
        Me.lblMailTitle.TabIndex = 0
        Me.lblMailTitle.Text = "メールアドレス"
        '
        'lblMailAddressTitle
        '
        Me.lblMailAddressTitle.AutoSize = True
        Me.lblMailAddressTitle.Location = New System.Drawing.Point(54, 422)
        Me.lblMailAddressTitle.Name = "lblMailAddressTitle"
        Me.lblMailAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblMailAddressTitle.TabIndex = 0
        Me.lblMailAddressTitle.Text = "自宅"
        '
        'lblPortableMailAddressTitle
        '
        Me.lblPortableMailAddressTitle.AutoSize = True
        Me.lblPortableMailAddressTitle.Location = New System.Drawing.Point(54, 443)
        Me.lblPortableMailAddressTitle.Name = "lblPortableMailAddressTitle"
        Me.lblPortableMailAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblPortableMailAddressTitle.TabIndex = 0
        Me.lblPortableMailAddressTitle.Text = "携帯"
        '
        'lblLastEducationTitle
        '
        Me.lblLastEducationTitle.AutoSize = True
        Me.lblLastEducationTitle.Location = New System.Drawing.Point(26, 468)
        Me.lblLastEducationTitle.Name = "lblLastEducationTitle"
        Me.lblLastEducationTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblLastEducationTitle.TabIndex = 0
        Me.lblLastEducationTitle.Text = "最終学歴"
        '
        'lblSchoolNameTitle
        '
        Me.lblSchoolNameTitle.AutoSize = True
        Me.lblSchoolNameTitle.Location = New System.Drawing.Point(40, 489)
        Me.lblSchoolNameTitle.Name = "lblSchoolNameTitle"
        Me.lblSchoolNameTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblSchoolNameTitle.TabIndex = 0
        Me.lblSchoolNameTitle.Text = "学校名"
        '
        'lblNewGraduateClassTitle
        '
        Me.lblNewGraduateClassTitle.AutoSize = True
        Me.lblNewGraduateClassTitle.Location = New System.Drawing.Point(26, 510)
        Me.lblNewGraduateClassTitle.Name = "lblNewGraduateClassTitle"
        Me.lblNewGraduateClassTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblNewGraduateClassTitle.TabIndex = 0
        Me.lblNewGraduateClassTitle.Text = "申込区分"
        '
        'lblSelfAdvertisementTitle
        '
        Me.lblSelfAdvertisementTitle.AutoSize = True
        Me.lblSelfAdvertisementTitle.Location = New System.Drawing.Point(26, 531)
        Me.lblSelfAdvertisementTitle.Name = "lblSelfAdvertisementTitle"
        Me.lblSelfAdvertisementTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSelfAdvertisementTitle.TabIndex = 0
        Me.lblSelfAdvertisementTitle.Text = "自己ＰＲ"
        '
        'lblRequestNotesTitle
        '
        Me.lblRequestNotesTitle.AutoSize = True
        Me.lblRequestNotesTitle.Location = New System.Drawing.Point(26, 580)
        Me.lblRequestNotesTitle.Name = "lblRequestNotesTitle"
        Me.lblRequestNotesTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblRequestNotesTitle.TabIndex = 0
        Me.lblRequestNotesTitle.Text = "希望欄"
        '
        'lblQualificationTitle
        '
        Me.lblQualificationTitle.AutoSize = True
        Me.lblQualificationTitle.Location = New System.Drawing.Point(26, 654)
        Me.lblQualificationTitle.Name = "lblQualificationTitle"
        Me.lblQualificationTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblQualificationTitle.TabIndex = 0
        Me.lblQualificationTitle.Text = "資格情報"
        '
        'lblEntryClassTitle
        '
        Me.lblEntryClassTitle.AutoSize = True
        Me.lblEntryClassTitle.Location = New System.Drawing.Point(191, 116)
        Me.lblEntryClassTitle.Name = "lblEntryClassTitle"
        Me.lblEntryClassTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblEntryClassTitle.TabIndex = 0
        Me.lblEntryClassTitle.Text = "受付区分"
        '
        'lblEntryOperatorIDTitle
        '
        Me.lblEntryOperatorIDTitle.AutoSize = True
        Me.lblEntryOperatorIDTitle.Location = New System.Drawing.Point(191, 94)
        Me.lblEntryOperatorIDTitle.Name = "lblEntryOperatorIDTitle"
        Me.lblEntryOperatorIDTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblEntryOperatorIDTitle.TabIndex = 0
        Me.lblEntryOperatorIDTitle.Text = "受付担当者"
        '
        'lblSexTitle
        '
        Me.lblSexTitle.AutoSize = True
        Me.lblSexTitle.Location = New System.Drawing.Point(421, 164)
        Me.lblSexTitle.Name = "lblSexTitle"
        Me.lblSexTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblSexTitle.TabIndex = 0
        Me.lblSexTitle.Text = "性別"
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
        'lblPrefecturesTitle
        '
        Me.lblPrefecturesTitle.AutoSize = True
        Me.lblPrefecturesTitle.Location = New System.Drawing.Point(219, 254)
        Me.lblPrefecturesTitle.Name = "lblPrefecturesTitle"
        Me.lblPrefecturesTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblPrefecturesTitle.TabIndex = 0
        Me.lblPrefecturesTitle.Text = "都道府県"
        '
        'lblIntroducerTitle
        '
        Me.lblIntroducerTitle.AutoSize = True
        Me.lblIntroducerTitle.Location = New System.Drawing.Point(4, 3)
        Me.lblIntroducerTitle.Name = "lblIntroducerTitle"
        Me.lblIntroducerTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblIntroducerTitle.TabIndex = 0
        Me.lblIntroducerTitle.Text = "紹介者"
        '
        'lblGraduateClassTitle
        '
        Me.lblGraduateClassTitle.AutoSize = True
        Me.lblGraduateClassTitle.Location = New System.Drawing.Point(414, 468)
        Me.lblGraduateClassTitle.Name = "lblGraduateClassTitle"
        Me.lblGraduateClassTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblGraduateClassTitle.TabIndex = 0
        Me.lblGraduateClassTitle.Text = "学歴区分"
        '
        'lblQualificationNameTitle
        '
        Me.lblQualificationNameTitle.AutoSize = True
        Me.lblQualificationNameTitle.Location = New System.Drawing.Point(228, 638)
        Me.lblQualificationNameTitle.Name = "lblQualificationNameTitle"
        Me.lblQualificationNameTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblQualificationNameTitle.TabIndex = 0
        Me.lblQualificationNameTitle.Text = "資格名"
        '
        'lblQualificationTimingTitle
        '
        Me.lblQualificationTimingTitle.AutoSize = True
        Me.lblQualificationTimingTitle.Location = New System.Drawing.Point(403, 638)
        Me.lblQualificationTimingTitle.Name = "lblQualificationTimingTitle"
        Me.lblQualificationTimingTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblQualificationTimingTitle.TabIndex = 0
        Me.lblQualificationTimingTitle.Text = "取得年月"
        '
        'lblFamilyNameTitle
        '
        Me.lblFamilyNameTitle.AutoSize = True
        Me.lblFamilyNameTitle.Location = New System.Drawing.Point(157, 144)
        Me.lblFamilyNameTitle.Name = "lblFamilyNameTitle"
        Me.lblFamilyNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFamilyNameTitle.TabIndex = 0
        Me.lblFamilyNameTitle.Text = "姓"
        '
        'lblFirstNameTitle
        '
        Me.lblFirstNameTitle.AutoSize = True
        Me.lblFirstNameTitle.Location = New System.Drawing.Point(311, 144)
        Me.lblFirstNameTitle.Name = "lblFirstNameTitle"
        Me.lblFirstNameTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblFirstNameTitle.TabIndex = 0
        Me.lblFirstNameTitle.Text = "名"
        '
        'lblApplicantNO
        '
        Me.lblApplicantNO.Location = New System.Drawing.Point(95, 94)
        Me.lblApplicantNO.Name = "lblApplicantNO"
        Me.lblApplicantNO.Size = New System.Drawing.Size(77, 13)
        Me.lblApplicantNO.TabIndex = 0
        Me.lblApplicantNO.Text = "1"
        Me.lblApplicantNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flpEntryClass
        '
        Me.flpEntryClass.AutoSize = True
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass1)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass2)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass3)
        Me.flpEntryClass.Controls.Add(Me.rdoEntryClass4)
        Me.flpEntryClass.Location = New System.Drawing.Point(281, 111)
        Me.flpEntryClass.Name = "flpEntryClass"
        Me.flpEntryClass.Size = New System.Drawing.Size(275, 23)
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
        'flpSex
        '
        Me.flpSex.AutoSize = True
        Me.flpSex.Controls.Add(Me.rdoSex1)
        Me.flpSex.Controls.Add(Me.rdoSex2)
        Me.flpSex.Location = New System.Drawing.Point(421, 180)
        Me.flpSex.Name = "flpSex"
        Me.flpSex.Size = New System.Drawing.Size(99, 23)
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
        'lblAgeTitle
        '
        Me.lblAgeTitle.AutoSize = True
        Me.lblAgeTitle.Location = New System.Drawing.Point(263, 6)
        Me.lblAgeTitle.Name = "lblAgeTitle"
        Me.lblAgeTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblAgeTitle.TabIndex = 0
        Me.lblAgeTitle.Text = "歳"
        '
        'flpNewGraduateClass
        '
        Me.flpNewGraduateClass.AutoScroll = True
        Me.flpNewGraduateClass.Controls.Add(Me.rdoNewGraduateClass1)
        Me.flpNewGraduateClass.Controls.Add(Me.rdoNewGraduateClass2)
        Me.flpNewGraduateClass.Location = New System.Drawing.Point(107, 505)
        Me.flpNewGraduateClass.Name = "flpNewGraduateClass"
        Me.flpNewGraduateClass.Size = New System.Drawing.Size(137, 23)
        Me.flpNewGraduateClass.TabIndex = 21
        '
        'rdoNewGraduateClass1
        '
        Me.rdoNewGraduateClass1.AutoSize = True
        Me.rdoNewGraduateClass1.Checked = True
        Me.rdoNewGraduateClass1.Location = New System.Drawing.Point(3, 3)
        Me.rdoNewGraduateClass1.Name = "rdoNewGraduateClass1"
        Me.rdoNewGraduateClass1.Size = New System.Drawing.Size(53, 17)
        Me.rdoNewGraduateClass1.TabIndex = 0
        Me.rdoNewGraduateClass1.TabStop = True
        Me.rdoNewGraduateClass1.Text = "新卒"
        Me.rdoNewGraduateClass1.UseVisualStyleBackColor = True
        '
        'rdoNewGraduateClass2
        '
        Me.rdoNewGraduateClass2.AutoSize = True
        Me.rdoNewGraduateClass2.Location = New System.Drawing.Point(62, 3)
        Me.rdoNewGraduateClass2.Name = "rdoNewGraduateClass2"
        Me.rdoNewGraduateClass2.Size = New System.Drawing.Size(53, 17)
        Me.rdoNewGraduateClass2.TabIndex = 1
        Me.rdoNewGraduateClass2.Text = "中途"
        Me.rdoNewGraduateClass2.UseVisualStyleBackColor = True
        '
        'flpGraduateClass
        '
        Me.flpGraduateClass.AutoSize = True
        Me.flpGraduateClass.Controls.Add(Me.rdoGraduateClass1)
        Me.flpGraduateClass.Controls.Add(Me.rdoGraduateClass2)
        Me.flpGraduateClass.Controls.Add(Me.rdoGraduateClass3)
        Me.flpGraduateClass.Location = New System.Drawing.Point(414, 485)
        Me.flpGraduateClass.Name = "flpGraduateClass"
        Me.flpGraduateClass.Size = New System.Drawing.Size(244, 23)
        Me.flpGraduateClass.TabIndex = 20
        '
        'rdoGraduateClass1
        '
        Me.rdoGraduateClass1.AutoSize = True
        Me.rdoGraduateClass1.Checked = True
        Me.rdoGraduateClass1.Location = New System.Drawing.Point(3, 3)
        Me.rdoGraduateClass1.Name = "rdoGraduateClass1"
        Me.rdoGraduateClass1.Size = New System.Drawing.Size(53, 17)
        Me.rdoGraduateClass1.TabIndex = 0
        Me.rdoGraduateClass1.TabStop = True
        Me.rdoGraduateClass1.Text = "卒業"
        Me.rdoGraduateClass1.UseVisualStyleBackColor = True
        '
        'rdoGraduateClass2
        '
        Me.rdoGraduateClass2.AutoSize = True
        Me.rdoGraduateClass2.Location = New System.Drawing.Point(62, 3)
        Me.rdoGraduateClass2.Name = "rdoGraduateClass2"
        Me.rdoGraduateClass2.Size = New System.Drawing.Size(95, 17)
        Me.rdoGraduateClass2.TabIndex = 1
        Me.rdoGraduateClass2.Text = "卒業見込み"
        Me.rdoGraduateClass2.UseVisualStyleBackColor = True
        '
        'rdoGraduateClass3
        '
        Me.rdoGraduateClass3.AutoSize = True
        Me.rdoGraduateClass3.Location = New System.Drawing.Point(163, 3)
        Me.rdoGraduateClass3.Name = "rdoGraduateClass3"
        Me.rdoGraduateClass3.Size = New System.Drawing.Size(53, 17)
        Me.rdoGraduateClass3.TabIndex = 2
        Me.rdoGraduateClass3.Text = "中退"
        Me.rdoGraduateClass3.UseVisualStyleBackColor = True
        '
        'lstQualificationInfo
        '
        Me.lstQualificationInfo.ContextMenuStrip = Me.cmsQualification
        Me.lstQualificationInfo.FormattingEnabled = True
        Me.lstQualificationInfo.Location = New System.Drawing.Point(110, 674)
        Me.lstQualificationInfo.Name = "lstQualificationInfo"
        Me.lstQualificationInfo.Size = New System.Drawing.Size(374, 30)
        Me.lstQualificationInfo.TabIndex = 0
        Me.lstQualificationInfo.TabStop = False
        '
        'cmsQualification
        '
        Me.cmsQualification.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEdit, Me.tsmiDelete, Me.tsmiAllDelete})
        Me.cmsQualification.Name = "cmsQualification"
        Me.cmsQualification.Size = New System.Drawing.Size(143, 70)
        '
        'tsmiEdit
        '
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Size = New System.Drawing.Size(142, 22)
        Me.tsmiEdit.Text = "編集(&E)"
        '
        'tsmiDelete
        '
        Me.tsmiDelete.Name = "tsmiDelete"
        Me.tsmiDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiDelete.Text = "削除(&D)"
        '
        'tsmiAllDelete
        '
        Me.tsmiAllDelete.Name = "tsmiAllDelete"
        Me.tsmiAllDelete.Size = New System.Drawing.Size(142, 22)
        Me.tsmiAllDelete.Text = "全て削除(&C)"
        '
        'btnQualificationEntry
        '
        Me.btnQualificationEntry.Location = New System.Drawing.Point(490, 654)
        Me.btnQualificationEntry.Name = "btnQualificationEntry"
        Me.btnQualificationEntry.Size = New System.Drawing.Size(66, 23)
        Me.btnQualificationEntry.TabIndex = 27
        Me.btnQualificationEntry.TabStop = False
        Me.btnQualificationEntry.Text = "登録(&C)"
        Me.btnQualificationEntry.UseVisualStyleBackColor = True
        '
        'btnQualificationDelete
        '
        Me.btnQualificationDelete.Location = New System.Drawing.Point(490, 677)
        Me.btnQualificationDelete.Name = "btnQualificationDelete"
        Me.btnQualificationDelete.Size = New System.Drawing.Size(66, 23)
        Me.btnQualificationDelete.TabIndex = 28
        Me.btnQualificationDelete.TabStop = False
        Me.btnQualificationDelete.Text = "削除(&D)"
        Me.btnQualificationDelete.UseVisualStyleBackColor = True
        '
        'pnlIntroducer
        '
        Me.pnlIntroducer.Controls.Add(Me.lblIntroducerTitle)
        Me.pnlIntroducer.Controls.Add(Me.txtIntroducer)
        Me.pnlIntroducer.Location = New System.Drawing.Point(605, 111)
        Me.pnlIntroducer.Name = "pnlIntroducer"
        Me.pnlIntroducer.Size = New System.Drawing.Size(363, 22)
        Me.pnlIntroducer.TabIndex = 2
        '
        'txtIntroducer
        '
        Me.txtIntroducer.AllSelected = True
        Me.txtIntroducer.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtIntroducer.InputLogKeepLimitxCounts = 5
        Me.txtIntroducer.InputLogOutputListBox = Me.lstInputLog
        Me.txtIntroducer.InputLogSave = True
        Me.txtIntroducer.Location = New System.Drawing.Point(68, 0)
        Me.txtIntroducer.Name = "txtIntroducer"
        Me.txtIntroducer.Size = New System.Drawing.Size(295, 20)
        Me.txtIntroducer.TabIndex = 0
        Me.txtIntroducer.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEntryOperatorName
        '
        Me.lblEntryOperatorName.AutoSize = True
        Me.lblEntryOperatorName.Location = New System.Drawing.Point(282, 94)
        Me.lblEntryOperatorName.Name = "lblEntryOperatorName"
        Me.lblEntryOperatorName.Size = New System.Drawing.Size(287, 13)
        Me.lblEntryOperatorName.TabIndex = 0
        Me.lblEntryOperatorName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblEntryDate
        '
        Me.lblEntryDate.Location = New System.Drawing.Point(95, 116)
        Me.lblEntryDate.Name = "lblEntryDate"
        Me.lblEntryDate.Size = New System.Drawing.Size(77, 12)
        Me.lblEntryDate.TabIndex = 0
        Me.lblEntryDate.Text = "9999/99/99"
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
        'lblBirthdayMonthTitle
        '
        Me.lblBirthdayMonthTitle.AutoSize = True
        Me.lblBirthdayMonthTitle.Location = New System.Drawing.Point(152, 6)
        Me.lblBirthdayMonthTitle.Name = "lblBirthdayMonthTitle"
        Me.lblBirthdayMonthTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblBirthdayMonthTitle.TabIndex = 0
        Me.lblBirthdayMonthTitle.Text = "月"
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
        Me.pnlBirthdayJpn.Location = New System.Drawing.Point(216, 204)
        Me.pnlBirthdayJpn.Name = "pnlBirthdayJpn"
        Me.pnlBirthdayJpn.Size = New System.Drawing.Size(314, 40)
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
        'btnQualificationSearch
        '
        Me.btnQualificationSearch.Location = New System.Drawing.Point(490, 631)
        Me.btnQualificationSearch.Name = "btnQualificationSearch"
        Me.btnQualificationSearch.Size = New System.Drawing.Size(66, 23)
        Me.btnQualificationSearch.TabIndex = 26
        Me.btnQualificationSearch.TabStop = False
        Me.btnQualificationSearch.Text = "検索(&B)"
        Me.btnQualificationSearch.UseVisualStyleBackColor = True
        '
        'lblEntryOperatorID
        '
        Me.lblEntryOperatorID.Location = New System.Drawing.Point(3, 66)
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
        Me.lstQualificationID.Location = New System.Drawing.Point(6, 7)
        Me.lstQualificationID.Name = "lstQualificationID"
        Me.lstQualificationID.Size = New System.Drawing.Size(146, 56)
        Me.lstQualificationID.TabIndex = 0
        Me.lstQualificationID.TabStop = False
        '
        'lblEditMode
        '
        Me.lblEditMode.Location = New System.Drawing.Point(255, 66)
        Me.lblEditMode.Name = "lblEditMode"
        Me.lblEditMode.Size = New System.Drawing.Size(49, 13)
        Me.lblEditMode.TabIndex = 0
        Me.lblEditMode.Text = "0"
        Me.lblEditMode.Visible = False
        '
        'pnlPhone
        '
        Me.pnlPhone.Controls.Add(Me.txtTelephone)
        Me.pnlPhone.Controls.Add(Me.txtPortablephone)
        Me.pnlPhone.Location = New System.Drawing.Point(105, 352)
        Me.pnlPhone.Name = "pnlPhone"
        Me.pnlPhone.Size = New System.Drawing.Size(109, 52)
        Me.pnlPhone.TabIndex = 16
        '
        'txtTelephone
        '
        Me.txtTelephone.AllSelected = True
        Me.txtTelephone.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTelephone.InputLogOutputListBox = Me.lstInputLog
        Me.txtTelephone.Location = New System.Drawing.Point(2, 3)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(100, 20)
        Me.txtTelephone.TabIndex = 0
        Me.txtTelephone.Text = "999-999-9999"
        '
        'txtPortablephone
        '
        Me.txtPortablephone.AllSelected = True
        Me.txtPortablephone.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPortablephone.InputLogOutputListBox = Me.lstInputLog
        Me.txtPortablephone.Location = New System.Drawing.Point(2, 24)
        Me.txtPortablephone.Name = "txtPortablephone"
        Me.txtPortablephone.Size = New System.Drawing.Size(100, 20)
        Me.txtPortablephone.TabIndex = 1
        Me.txtPortablephone.Text = "999-9999-9999"
        '
        'btnAddressSearch
        '
        Me.btnAddressSearch.Location = New System.Drawing.Point(368, 248)
        Me.btnAddressSearch.Name = "btnAddressSearch"
        Me.btnAddressSearch.Size = New System.Drawing.Size(66, 23)
        Me.btnAddressSearch.TabIndex = 12
        Me.btnAddressSearch.TabStop = False
        Me.btnAddressSearch.Text = "検索(&A)"
        Me.btnAddressSearch.UseVisualStyleBackColor = True
        '
        'txtPrefecture
        '
        Me.txtPrefecture.AllSelected = True
        Me.txtPrefecture.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPrefecture.InputLogKeepLimitxCounts = 5
        Me.txtPrefecture.InputLogOutputListBox = Me.lstInputLog
        Me.txtPrefecture.InputLogSave = True
        Me.txtPrefecture.Location = New System.Drawing.Point(288, 250)
        Me.txtPrefecture.Name = "txtPrefecture"
        Me.txtPrefecture.Size = New System.Drawing.Size(70, 20)
        Me.txtPrefecture.TabIndex = 11
        Me.txtPrefecture.Text = "xxxxOxxx"
        '
        'txtAddressOther
        '
        Me.txtAddressOther.AllSelected = True
        Me.txtAddressOther.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressOther.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressOther.Location = New System.Drawing.Point(107, 334)
        Me.txtAddressOther.Name = "txtAddressOther"
        Me.txtAddressOther.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressOther.TabIndex = 15
        Me.txtAddressOther.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtCity
        '
        Me.txtCity.AllSelected = True
        Me.txtCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCity.InputLogOutputListBox = Me.lstInputLog
        Me.txtCity.Location = New System.Drawing.Point(107, 292)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(436, 20)
        Me.txtCity.TabIndex = 13
        Me.txtCity.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtAddressNO
        '
        Me.txtAddressNO.AllSelected = True
        Me.txtAddressNO.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressNO.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressNO.Location = New System.Drawing.Point(107, 313)
        Me.txtAddressNO.Name = "txtAddressNO"
        Me.txtAddressNO.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressNO.TabIndex = 14
        Me.txtAddressNO.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtZipCode
        '
        Me.txtZipCode.AllSelected = True
        Me.txtZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCode.InputLogKeepLimitxCounts = 5
        Me.txtZipCode.InputLogOutputListBox = Me.lstInputLog
        Me.txtZipCode.InputLogSave = True
        Me.txtZipCode.Location = New System.Drawing.Point(107, 250)
        Me.txtZipCode.Mask = "000-0000"
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtZipCode.Size = New System.Drawing.Size(65, 20)
        Me.txtZipCode.TabIndex = 10
        Me.txtZipCode.Text = "9999999"
        '
        'txtFirstName
        '
        Me.txtFirstName.AllSelected = True
        Me.txtFirstName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFirstName.InputLogKeepLimitxCounts = 5
        Me.txtFirstName.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstName.InputLogSave = True
        Me.txtFirstName.Location = New System.Drawing.Point(249, 183)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(145, 20)
        Me.txtFirstName.TabIndex = 4
        Me.txtFirstName.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtFamilyName
        '
        Me.txtFamilyName.AllSelected = True
        Me.txtFamilyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFamilyName.InputLogKeepLimitxCounts = 5
        Me.txtFamilyName.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyName.InputLogSave = True
        Me.txtFamilyName.Location = New System.Drawing.Point(95, 183)
        Me.txtFamilyName.Name = "txtFamilyName"
        Me.txtFamilyName.Size = New System.Drawing.Size(145, 20)
        Me.txtFamilyName.TabIndex = 3
        Me.txtFamilyName.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtSchoolName
        '
        Me.txtSchoolName.AllSelected = True
        Me.txtSchoolName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSchoolName.InputLogKeepLimitxCounts = 5
        Me.txtSchoolName.InputLogOutputListBox = Me.lstInputLog
        Me.txtSchoolName.InputLogSave = True
        Me.txtSchoolName.Location = New System.Drawing.Point(107, 486)
        Me.txtSchoolName.Name = "txtSchoolName"
        Me.txtSchoolName.Size = New System.Drawing.Size(285, 20)
        Me.txtSchoolName.TabIndex = 19
        Me.txtSchoolName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtTiming
        '
        Me.txtTiming.AllSelected = True
        Me.txtTiming.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTiming.InputLogOutputListBox = Me.lstInputLog
        Me.txtTiming.Location = New System.Drawing.Point(406, 654)
        Me.txtTiming.Mask = "0000/00"
        Me.txtTiming.Name = "txtTiming"
        Me.txtTiming.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtTiming.Size = New System.Drawing.Size(61, 20)
        Me.txtTiming.TabIndex = 25
        Me.txtTiming.Text = "999999"
        '
        'txtQualificationName
        '
        Me.txtQualificationName.AllSelected = True
        Me.txtQualificationName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtQualificationName.InputLogKeepLimitxCounts = 5
        Me.txtQualificationName.InputLogOutputListBox = Me.lstInputLog
        Me.txtQualificationName.InputLogSave = True
        Me.txtQualificationName.Location = New System.Drawing.Point(110, 654)
        Me.txtQualificationName.Name = "txtQualificationName"
        Me.txtQualificationName.Size = New System.Drawing.Size(290, 20)
        Me.txtQualificationName.TabIndex = 24
        Me.txtQualificationName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtRequestNotes
        '
        Me.txtRequestNotes.AllSelected = True
        Me.txtRequestNotes.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRequestNotes.InputLogOutputListBox = Me.lstInputLog
        Me.txtRequestNotes.Location = New System.Drawing.Point(107, 580)
        Me.txtRequestNotes.Multiline = True
        Me.txtRequestNotes.Name = "txtRequestNotes"
        Me.txtRequestNotes.Size = New System.Drawing.Size(607, 45)
        Me.txtRequestNotes.TabIndex = 23
        '
        'txtPortableMailAddress
        '
        Me.txtPortableMailAddress.AllSelected = True
        Me.txtPortableMailAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPortableMailAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtPortableMailAddress.Location = New System.Drawing.Point(107, 439)
        Me.txtPortableMailAddress.Name = "txtPortableMailAddress"
        Me.txtPortableMailAddress.Size = New System.Drawing.Size(899, 20)
        Me.txtPortableMailAddress.TabIndex = 18
        Me.txtPortableMailAddress.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO" & _
            "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtMailAddress
        '
        Me.txtMailAddress.AllSelected = True
        Me.txtMailAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailAddress.InputLogOutputListBox = Me.lstInputLog
        Me.txtMailAddress.Location = New System.Drawing.Point(107, 418)
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.Size = New System.Drawing.Size(436, 20)
        Me.txtMailAddress.TabIndex = 17
        Me.txtMailAddress.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtSelfAdvertisement
        '
        Me.txtSelfAdvertisement.AllSelected = True
        Me.txtSelfAdvertisement.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSelfAdvertisement.InputLogOutputListBox = Me.lstInputLog
        Me.txtSelfAdvertisement.Location = New System.Drawing.Point(107, 531)
        Me.txtSelfAdvertisement.Multiline = True
        Me.txtSelfAdvertisement.Name = "txtSelfAdvertisement"
        Me.txtSelfAdvertisement.Size = New System.Drawing.Size(607, 45)
        Me.txtSelfAdvertisement.TabIndex = 22
        '
        'txtBirthday
        '
        Me.txtBirthday.AllSelected = True
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthday.InputLogOutputListBox = Me.lstInputLog
        Me.txtBirthday.Location = New System.Drawing.Point(95, 206)
        Me.txtBirthday.Mask = "0000/00/00"
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBirthday.Size = New System.Drawing.Size(77, 20)
        Me.txtBirthday.TabIndex = 8
        Me.txtBirthday.Text = "99999999"
        Me.txtBirthday.ValidatingType = GetType(Date)
        '
        'txtFamilyNameKana
        '
        Me.txtFamilyNameKana.AllSelected = True
        Me.txtFamilyNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFamilyNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFamilyNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFamilyNameKana.InputLogSave = True
        Me.txtFamilyNameKana.Location = New System.Drawing.Point(95, 160)
        Me.txtFamilyNameKana.Name = "txtFamilyNameKana"
        Me.txtFamilyNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFamilyNameKana.TabIndex = 5
        Me.txtFamilyNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        Me.ttipDescription.SetToolTip(Me.txtFamilyNameKana, "hhhh")
        '
        'txtFirstNameKana
        '
        Me.txtFirstNameKana.AllSelected = True
        Me.txtFirstNameKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFirstNameKana.InputLogKeepLimitxCounts = 5
        Me.txtFirstNameKana.InputLogOutputListBox = Me.lstInputLog
        Me.txtFirstNameKana.InputLogSave = True
        Me.txtFirstNameKana.Location = New System.Drawing.Point(249, 160)
        Me.txtFirstNameKana.Name = "txtFirstNameKana"
        Me.txtFirstNameKana.Size = New System.Drawing.Size(145, 20)
        Me.txtFirstNameKana.TabIndex = 6
        Me.txtFirstNameKana.Text = "xxxxxxxxxOxxxxxxxxxO"
        Me.ttipDescription.SetToolTip(Me.txtFirstNameKana, "カナ")
        '
        'lblEditModeTitle
        '
        Me.lblEditModeTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEditModeTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEditModeTitle.Location = New System.Drawing.Point(943, 0)
        Me.lblEditModeTitle.Name = "lblEditModeTitle"
        Me.lblEditModeTitle.Size = New System.Drawing.Size(75, 23)
        Me.lblEditModeTitle.TabIndex = 184
        Me.lblEditModeTitle.Text = "更新"
        Me.lblEditModeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstQualificationDelete
        '
        Me.lstQualificationDelete.FormattingEnabled = True
        Me.lstQualificationDelete.HorizontalScrollbar = True
        Me.lstQualificationDelete.Location = New System.Drawing.Point(158, 7)
        Me.lstQualificationDelete.Name = "lstQualificationDelete"
        Me.lstQualificationDelete.Size = New System.Drawing.Size(146, 56)
        Me.lstQualificationDelete.TabIndex = 0
        Me.lstQualificationDelete.TabStop = False
        '
        'pnlDebug
        '
        Me.pnlDebug.Controls.Add(Me.lstQualificationID)
        Me.pnlDebug.Controls.Add(Me.lstQualificationDelete)
        Me.pnlDebug.Controls.Add(Me.lblEntryOperatorID)
        Me.pnlDebug.Controls.Add(Me.lblEditMode)
        Me.pnlDebug.Location = New System.Drawing.Point(568, 338)
        Me.pnlDebug.Name = "pnlDebug"
        Me.pnlDebug.Size = New System.Drawing.Size(311, 84)
        Me.pnlDebug.TabIndex = 0
        Me.pnlDebug.Visible = False
        '
        'EntryInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.pnlDebug)
        Me.Controls.Add(Me.lblEditModeTitle)
        Me.Controls.Add(Me.txtPrefecture)
        Me.Controls.Add(Me.txtAddressOther)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtAddressNO)
        Me.Controls.Add(Me.lblPrefecturesTitle)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.lblMailTitle)
        Me.Controls.Add(Me.pnlPhone)
        Me.Controls.Add(Me.btnAddressSearch)
        Me.Controls.Add(Me.btnQualificationSearch)
        Me.Controls.Add(Me.flpEntryClass)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtFamilyName)
        Me.Controls.Add(Me.lblEntryDate)
        Me.Controls.Add(Me.lblEntryOperatorName)
        Me.Controls.Add(Me.txtSchoolName)
        Me.Controls.Add(Me.pnlIntroducer)
        Me.Controls.Add(Me.btnQualificationDelete)
        Me.Controls.Add(Me.btnQualificationEntry)
        Me.Controls.Add(Me.lstQualificationInfo)
        Me.Controls.Add(Me.txtTiming)
        Me.Controls.Add(Me.txtQualificationName)
        Me.Controls.Add(Me.txtRequestNotes)
        Me.Controls.Add(Me.txtPortableMailAddress)
        Me.Controls.Add(Me.txtMailAddress)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.lblZipCodeTitle)
        Me.Controls.Add(Me.lblContactTitle)
        Me.Controls.Add(Me.lblBirthdayTitle)
        Me.Controls.Add(Me.lblCityTitle)
        Me.Controls.Add(Me.lblAddressNOTitle)
        Me.Controls.Add(Me.lblAddressOtherTitle)
        Me.Controls.Add(Me.lblTelephoneTitle)
        Me.Controls.Add(Me.lblPortablephoneTitle)
        Me.Controls.Add(Me.txtSelfAdvertisement)
        Me.Controls.Add(Me.flpGraduateClass)
        Me.Controls.Add(Me.lblPortableMailAddressTitle)
        Me.Controls.Add(Me.lblFamilyNameTitle)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.pnlBirthdayJpn)
        Me.Controls.Add(Me.lblApplicantNO)
        Me.Controls.Add(Me.lblApplicantNOTitle)
        Me.Controls.Add(Me.lblNameTitle)
        Me.Controls.Add(Me.lblNameKanaTitle)
        Me.Controls.Add(Me.lblEntryDateTitle)
        Me.Controls.Add(Me.lblFirstNameTitle)
        Me.Controls.Add(Me.lblQualificationTimingTitle)
        Me.Controls.Add(Me.lblQualificationNameTitle)
        Me.Controls.Add(Me.lblSelfAdvertisementTitle)
        Me.Controls.Add(Me.txtFamilyNameKana)
        Me.Controls.Add(Me.lblNewGraduateClassTitle)
        Me.Controls.Add(Me.flpNewGraduateClass)
        Me.Controls.Add(Me.flpSex)
        Me.Controls.Add(Me.txtFirstNameKana)
        Me.Controls.Add(Me.lblRequestNotesTitle)
        Me.Controls.Add(Me.lblQualificationTitle)
        Me.Controls.Add(Me.lblMailAddressTitle)
        Me.Controls.Add(Me.lblSexTitle)
        Me.Controls.Add(Me.lblSchoolNameTitle)
        Me.Controls.Add(Me.lblLastEducationTitle)
        Me.Controls.Add(Me.lblGraduateClassTitle)
        Me.Controls.Add(Me.lblEntryClassTitle)
        Me.Controls.Add(Me.lblEntryOperatorIDTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EntryInput"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblEntryOperatorIDTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryClassTitle, 0)
        Me.Controls.SetChildIndex(Me.lblGraduateClassTitle, 0)
        Me.Controls.SetChildIndex(Me.lblLastEducationTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSchoolNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSexTitle, 0)
        Me.Controls.SetChildIndex(Me.lblMailAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblQualificationTitle, 0)
        Me.Controls.SetChildIndex(Me.lblRequestNotesTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFirstNameKana, 0)
        Me.Controls.SetChildIndex(Me.flpSex, 0)
        Me.Controls.SetChildIndex(Me.flpNewGraduateClass, 0)
        Me.Controls.SetChildIndex(Me.lblNewGraduateClassTitle, 0)
        Me.Controls.SetChildIndex(Me.txtFamilyNameKana, 0)
        Me.Controls.SetChildIndex(Me.lblSelfAdvertisementTitle, 0)
        Me.Controls.SetChildIndex(Me.lblQualificationNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblQualificationTimingTitle, 0)
        Me.Controls.SetChildIndex(Me.lblFirstNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameKanaTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNOTitle, 0)
        Me.Controls.SetChildIndex(Me.lblApplicantNO, 0)
        Me.Controls.SetChildIndex(Me.pnlBirthdayJpn, 0)
        Me.Controls.SetChildIndex(Me.txtBirthday, 0)
        Me.Controls.SetChildIndex(Me.lblFamilyNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblPortableMailAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.flpGraduateClass, 0)
        Me.Controls.SetChildIndex(Me.txtSelfAdvertisement, 0)
        Me.Controls.SetChildIndex(Me.lblPortablephoneTitle, 0)
        Me.Controls.SetChildIndex(Me.lblTelephoneTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressOtherTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressNOTitle, 0)
        Me.Controls.SetChildIndex(Me.lblCityTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayTitle, 0)
        Me.Controls.SetChildIndex(Me.lblContactTitle, 0)
        Me.Controls.SetChildIndex(Me.lblZipCodeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.txtMailAddress, 0)
        Me.Controls.SetChildIndex(Me.txtPortableMailAddress, 0)
        Me.Controls.SetChildIndex(Me.txtRequestNotes, 0)
        Me.Controls.SetChildIndex(Me.txtQualificationName, 0)
        Me.Controls.SetChildIndex(Me.txtTiming, 0)
        Me.Controls.SetChildIndex(Me.lstQualificationInfo, 0)
        Me.Controls.SetChildIndex(Me.btnQualificationEntry, 0)
        Me.Controls.SetChildIndex(Me.btnQualificationDelete, 0)
        Me.Controls.SetChildIndex(Me.pnlIntroducer, 0)
        Me.Controls.SetChildIndex(Me.txtSchoolName, 0)
        Me.Controls.SetChildIndex(Me.lblEntryOperatorName, 0)
        Me.Controls.SetChildIndex(Me.lblEntryDate, 0)
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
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
        Me.Controls.SetChildIndex(Me.txtFamilyName, 0)
        Me.Controls.SetChildIndex(Me.txtFirstName, 0)
        Me.Controls.SetChildIndex(Me.flpEntryClass, 0)
        Me.Controls.SetChildIndex(Me.btnQualificationSearch, 0)
        Me.Controls.SetChildIndex(Me.btnAddressSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlPhone, 0)
        Me.Controls.SetChildIndex(Me.lblMailTitle, 0)
        Me.Controls.SetChildIndex(Me.txtZipCode, 0)
        Me.Controls.SetChildIndex(Me.lblPrefecturesTitle, 0)
        Me.Controls.SetChildIndex(Me.txtAddressNO, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.txtAddressOther, 0)
        Me.Controls.SetChildIndex(Me.txtPrefecture, 0)
        Me.Controls.SetChildIndex(Me.lblEditModeTitle, 0)
        Me.Controls.SetChildIndex(Me.pnlDebug, 0)
        Me.flpEntryClass.ResumeLayout(False)
        Me.flpEntryClass.PerformLayout()
        Me.flpSex.ResumeLayout(False)
        Me.flpSex.PerformLayout()
        Me.flpNewGraduateClass.ResumeLayout(False)
        Me.flpNewGraduateClass.PerformLayout()
        Me.flpGraduateClass.ResumeLayout(False)
        Me.flpGraduateClass.PerformLayout()
        Me.cmsQualification.ResumeLayout(False)
        Me.pnlIntroducer.ResumeLayout(False)
        Me.pnlIntroducer.PerformLayout()
        Me.pnlBirthdayJpn.ResumeLayout(False)
        Me.pnlBirthdayJpn.PerformLayout()
        Me.pnlPhone.ResumeLayout(False)
        Me.pnlPhone.PerformLayout()
        Me.pnlDebug.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
