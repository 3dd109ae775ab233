<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployPreparations
    Inherits Common.Forms.InputLogBaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployPreparations))
    Me.lblEmployTestNameTitle = New System.Windows.Forms.Label()
    Me.lblEmployTestDateTitle = New System.Windows.Forms.Label()
    Me.lblEmployTestTimeTitle = New System.Windows.Forms.Label()
    Me.lblEmployTestSiteTitle = New System.Windows.Forms.Label()
    Me.txtAddressOther = New Smart.Common.ControlLibrary.TextBox()
    Me.txtAddressNO = New Smart.Common.ControlLibrary.TextBox()
    Me.lblEmployTestAddressTitle = New System.Windows.Forms.Label()
    Me.lblZipCodeTitle = New System.Windows.Forms.Label()
    Me.lblAddressTitle = New System.Windows.Forms.Label()
    Me.lblCityTitle = New System.Windows.Forms.Label()
    Me.lblAddressNOTitle = New System.Windows.Forms.Label()
    Me.lblAddressOtherTitle = New System.Windows.Forms.Label()
    Me.txtCity = New Smart.Common.ControlLibrary.TextBox()
    Me.lblPrefectureTitle = New System.Windows.Forms.Label()
    Me.txtPrefecture = New Smart.Common.ControlLibrary.TextBox()
    Me.txtZipCode = New Smart.Common.ControlLibrary.MaskedTextBox()
    Me.lblTransportationTitle = New System.Windows.Forms.Label()
    Me.lblTestInfoTitle = New System.Windows.Forms.Label()
    Me.txtTestName = New Smart.Common.ControlLibrary.TextBox()
    Me.txtEmployTestName = New Smart.Common.ControlLibrary.TextBox()
    Me.txtEmployTestSite = New Smart.Common.ControlLibrary.TextBox()
    Me.txtTransportation = New Smart.Common.ControlLibrary.TextBox()
    Me.txtEmployTestDate = New Smart.Common.ControlLibrary.MaskedTextBox()
    Me.txtEmployTestTime = New Smart.Common.ControlLibrary.MaskedTextBox()
    Me.lstTestName = New System.Windows.Forms.ListBox()
    Me.cmsTest = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem()
    Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.tsmiAllDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.btnTestEntry = New System.Windows.Forms.Button()
    Me.btnTestDelete = New System.Windows.Forms.Button()
    Me.lblTestNameTitle = New System.Windows.Forms.Label()
    Me.lblEmployTestID = New System.Windows.Forms.Label()
    Me.lblMapTitle = New System.Windows.Forms.Label()
    Me.picMap = New System.Windows.Forms.PictureBox()
    Me.cmsMap = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.tsmiChange = New System.Windows.Forms.ToolStripMenuItem()
    Me.tssSeparator = New System.Windows.Forms.ToolStripSeparator()
    Me.tsmiClear = New System.Windows.Forms.ToolStripMenuItem()
    Me.btnAddressSearch = New System.Windows.Forms.Button()
    Me.btnReference = New System.Windows.Forms.Button()
    Me.lblEditMode = New System.Windows.Forms.Label()
    Me.lblEditModeTitle = New System.Windows.Forms.Label()
    Me.btnTestSearch = New System.Windows.Forms.Button()
    Me.lstTestID = New System.Windows.Forms.ListBox()
    Me.lstTestDelete = New System.Windows.Forms.ListBox()
    Me.pnlDebug = New System.Windows.Forms.Panel()
    Me.cmsTest.SuspendLayout()
    CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.cmsMap.SuspendLayout()
    Me.pnlDebug.SuspendLayout()
    Me.SuspendLayout()
    '
    'lblInputLogTitle
    '
    Me.lblInputLogTitle.Location = New System.Drawing.Point(806, 442)
    '
    'lstInputLog
    '
    Me.lstInputLog.Location = New System.Drawing.Point(806, 456)
    Me.lstInputLog.Size = New System.Drawing.Size(166, 121)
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
    Me.btnF10.Text = "採用試験" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "日程通知" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F10"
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
    Me.btnF5.Text = "受験者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
    '
    'btnF3
    '
    Me.btnF3.Text = "新規" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
    '
    'lblFormTitle
    '
    Me.lblFormTitle.Text = "採用試験準備"
    Me.ttipDescription.SetToolTip(Me.lblFormTitle, " ")
    '
    'lblEmployTestNameTitle
    '
    Me.lblEmployTestNameTitle.AutoSize = True
    Me.lblEmployTestNameTitle.Location = New System.Drawing.Point(57, 141)
    Me.lblEmployTestNameTitle.Name = "lblEmployTestNameTitle"
    Me.lblEmployTestNameTitle.Size = New System.Drawing.Size(91, 13)
    Me.lblEmployTestNameTitle.TabIndex = 0
    Me.lblEmployTestNameTitle.Text = "採用試験名称"
    '
    'lblEmployTestDateTitle
    '
    Me.lblEmployTestDateTitle.AutoSize = True
    Me.lblEmployTestDateTitle.Location = New System.Drawing.Point(57, 189)
    Me.lblEmployTestDateTitle.Name = "lblEmployTestDateTitle"
    Me.lblEmployTestDateTitle.Size = New System.Drawing.Size(49, 13)
    Me.lblEmployTestDateTitle.TabIndex = 0
    Me.lblEmployTestDateTitle.Text = "実施日"
    '
    'lblEmployTestTimeTitle
    '
    Me.lblEmployTestTimeTitle.AutoSize = True
    Me.lblEmployTestTimeTitle.Location = New System.Drawing.Point(57, 213)
    Me.lblEmployTestTimeTitle.Name = "lblEmployTestTimeTitle"
    Me.lblEmployTestTimeTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblEmployTestTimeTitle.TabIndex = 0
    Me.lblEmployTestTimeTitle.Text = "実施時刻"
    '
    'lblEmployTestSiteTitle
    '
    Me.lblEmployTestSiteTitle.AutoSize = True
    Me.lblEmployTestSiteTitle.Location = New System.Drawing.Point(57, 261)
    Me.lblEmployTestSiteTitle.Name = "lblEmployTestSiteTitle"
    Me.lblEmployTestSiteTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblEmployTestSiteTitle.TabIndex = 0
    Me.lblEmployTestSiteTitle.Text = "実施場所"
    '
    'txtAddressOther
    '
    Me.txtAddressOther.AllSelected = True
    Me.txtAddressOther.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtAddressOther.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtAddressOther.InputLogOutputListBox = Me.lstInputLog
    Me.txtAddressOther.InputLogSave = True
    Me.txtAddressOther.Location = New System.Drawing.Point(180, 410)
    Me.txtAddressOther.Name = "txtAddressOther"
    Me.txtAddressOther.Size = New System.Drawing.Size(436, 20)
    Me.txtAddressOther.TabIndex = 11
    Me.txtAddressOther.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'txtAddressNO
    '
    Me.txtAddressNO.AllSelected = True
    Me.txtAddressNO.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtAddressNO.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtAddressNO.InputLogOutputListBox = Me.lstInputLog
    Me.txtAddressNO.InputLogSave = True
    Me.txtAddressNO.Location = New System.Drawing.Point(180, 389)
    Me.txtAddressNO.Name = "txtAddressNO"
    Me.txtAddressNO.Size = New System.Drawing.Size(436, 20)
    Me.txtAddressNO.TabIndex = 10
    Me.txtAddressNO.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'lblEmployTestAddressTitle
    '
    Me.lblEmployTestAddressTitle.AutoSize = True
    Me.lblEmployTestAddressTitle.Location = New System.Drawing.Point(71, 351)
    Me.lblEmployTestAddressTitle.Name = "lblEmployTestAddressTitle"
    Me.lblEmployTestAddressTitle.Size = New System.Drawing.Size(35, 13)
    Me.lblEmployTestAddressTitle.TabIndex = 0
    Me.lblEmployTestAddressTitle.Text = "住所"
    '
    'lblZipCodeTitle
    '
    Me.lblZipCodeTitle.AutoSize = True
    Me.lblZipCodeTitle.Location = New System.Drawing.Point(71, 330)
    Me.lblZipCodeTitle.Name = "lblZipCodeTitle"
    Me.lblZipCodeTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblZipCodeTitle.TabIndex = 0
    Me.lblZipCodeTitle.Text = "郵便番号"
    '
    'lblAddressTitle
    '
    Me.lblAddressTitle.AutoSize = True
    Me.lblAddressTitle.Location = New System.Drawing.Point(57, 309)
    Me.lblAddressTitle.Name = "lblAddressTitle"
    Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
    Me.lblAddressTitle.TabIndex = 0
    Me.lblAddressTitle.Text = "住所"
    '
    'lblCityTitle
    '
    Me.lblCityTitle.AutoSize = True
    Me.lblCityTitle.Location = New System.Drawing.Point(85, 372)
    Me.lblCityTitle.Name = "lblCityTitle"
    Me.lblCityTitle.Size = New System.Drawing.Size(49, 13)
    Me.lblCityTitle.TabIndex = 0
    Me.lblCityTitle.Text = "市町村"
    '
    'lblAddressNOTitle
    '
    Me.lblAddressNOTitle.AutoSize = True
    Me.lblAddressNOTitle.Location = New System.Drawing.Point(85, 393)
    Me.lblAddressNOTitle.Name = "lblAddressNOTitle"
    Me.lblAddressNOTitle.Size = New System.Drawing.Size(35, 13)
    Me.lblAddressNOTitle.TabIndex = 0
    Me.lblAddressNOTitle.Text = "番地"
    '
    'lblAddressOtherTitle
    '
    Me.lblAddressOtherTitle.AutoSize = True
    Me.lblAddressOtherTitle.Location = New System.Drawing.Point(85, 414)
    Me.lblAddressOtherTitle.Name = "lblAddressOtherTitle"
    Me.lblAddressOtherTitle.Size = New System.Drawing.Size(49, 13)
    Me.lblAddressOtherTitle.TabIndex = 0
    Me.lblAddressOtherTitle.Text = "その他"
    '
    'txtCity
    '
    Me.txtCity.AllSelected = True
    Me.txtCity.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtCity.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtCity.InputLogOutputListBox = Me.lstInputLog
    Me.txtCity.InputLogSave = True
    Me.txtCity.Location = New System.Drawing.Point(180, 368)
    Me.txtCity.Name = "txtCity"
    Me.txtCity.Size = New System.Drawing.Size(436, 20)
    Me.txtCity.TabIndex = 9
    Me.txtCity.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'lblPrefectureTitle
    '
    Me.lblPrefectureTitle.AutoSize = True
    Me.lblPrefectureTitle.Location = New System.Drawing.Point(304, 330)
    Me.lblPrefectureTitle.Name = "lblPrefectureTitle"
    Me.lblPrefectureTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblPrefectureTitle.TabIndex = 0
    Me.lblPrefectureTitle.Text = "都道府県"
    '
    'txtPrefecture
    '
    Me.txtPrefecture.AllSelected = True
    Me.txtPrefecture.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtPrefecture.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtPrefecture.InputLogOutputListBox = Me.lstInputLog
    Me.txtPrefecture.InputLogSave = True
    Me.txtPrefecture.Location = New System.Drawing.Point(387, 326)
    Me.txtPrefecture.Name = "txtPrefecture"
    Me.txtPrefecture.Size = New System.Drawing.Size(70, 20)
    Me.txtPrefecture.TabIndex = 7
    Me.txtPrefecture.Text = "xxxxOxxx"
    '
    'txtZipCode
    '
    Me.txtZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtZipCode.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtZipCode.InputLogOutputListBox = Me.lstInputLog
    Me.txtZipCode.InputLogSave = True
    Me.txtZipCode.Location = New System.Drawing.Point(180, 326)
    Me.txtZipCode.Mask = "000-0000"
    Me.txtZipCode.Name = "txtZipCode"
    Me.txtZipCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.txtZipCode.Size = New System.Drawing.Size(65, 20)
    Me.txtZipCode.TabIndex = 6
    Me.txtZipCode.Text = "9999999"
    '
    'lblTransportationTitle
    '
    Me.lblTransportationTitle.AutoSize = True
    Me.lblTransportationTitle.Location = New System.Drawing.Point(57, 456)
    Me.lblTransportationTitle.Name = "lblTransportationTitle"
    Me.lblTransportationTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblTransportationTitle.TabIndex = 0
    Me.lblTransportationTitle.Text = "交通手段"
    '
    'lblTestInfoTitle
    '
    Me.lblTestInfoTitle.AutoSize = True
    Me.lblTestInfoTitle.Location = New System.Drawing.Point(57, 537)
    Me.lblTestInfoTitle.Name = "lblTestInfoTitle"
    Me.lblTestInfoTitle.Size = New System.Drawing.Size(63, 13)
    Me.lblTestInfoTitle.TabIndex = 0
    Me.lblTestInfoTitle.Text = "試験情報"
    '
    'txtTestName
    '
    Me.txtTestName.AllSelected = True
    Me.txtTestName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtTestName.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtTestName.InputLogOutputListBox = Me.lstInputLog
    Me.txtTestName.InputLogSave = True
    Me.txtTestName.Location = New System.Drawing.Point(180, 554)
    Me.txtTestName.Name = "txtTestName"
    Me.txtTestName.Size = New System.Drawing.Size(294, 20)
    Me.txtTestName.TabIndex = 13
    Me.txtTestName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'txtEmployTestName
    '
    Me.txtEmployTestName.AllSelected = True
    Me.txtEmployTestName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtEmployTestName.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtEmployTestName.InputLogOutputListBox = Me.lstInputLog
    Me.txtEmployTestName.InputLogSave = True
    Me.txtEmployTestName.Location = New System.Drawing.Point(180, 137)
    Me.txtEmployTestName.Name = "txtEmployTestName"
    Me.txtEmployTestName.Size = New System.Drawing.Size(294, 20)
    Me.txtEmployTestName.TabIndex = 1
    Me.txtEmployTestName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'txtEmployTestSite
    '
    Me.txtEmployTestSite.AllSelected = True
    Me.txtEmployTestSite.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtEmployTestSite.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtEmployTestSite.InputLogOutputListBox = Me.lstInputLog
    Me.txtEmployTestSite.InputLogSave = True
    Me.txtEmployTestSite.Location = New System.Drawing.Point(180, 257)
    Me.txtEmployTestSite.Name = "txtEmployTestSite"
    Me.txtEmployTestSite.Size = New System.Drawing.Size(294, 20)
    Me.txtEmployTestSite.TabIndex = 4
    Me.txtEmployTestSite.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
    '
    'txtTransportation
    '
    Me.txtTransportation.AllSelected = True
    Me.txtTransportation.ImeMode = System.Windows.Forms.ImeMode.Hiragana
    Me.txtTransportation.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtTransportation.InputLogOutputListBox = Me.lstInputLog
    Me.txtTransportation.InputLogSave = True
    Me.txtTransportation.Location = New System.Drawing.Point(180, 456)
    Me.txtTransportation.Multiline = True
    Me.txtTransportation.Name = "txtTransportation"
    Me.txtTransportation.Size = New System.Drawing.Size(328, 52)
    Me.txtTransportation.TabIndex = 12
    Me.txtTransportation.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
    '
    'txtEmployTestDate
    '
    Me.txtEmployTestDate.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtEmployTestDate.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtEmployTestDate.InputLogOutputListBox = Me.lstInputLog
    Me.txtEmployTestDate.InputLogSave = True
    Me.txtEmployTestDate.Location = New System.Drawing.Point(180, 185)
    Me.txtEmployTestDate.Mask = "0000/00/00"
    Me.txtEmployTestDate.Name = "txtEmployTestDate"
    Me.txtEmployTestDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.txtEmployTestDate.Size = New System.Drawing.Size(77, 20)
    Me.txtEmployTestDate.TabIndex = 2
    Me.txtEmployTestDate.Text = "99999999"
    Me.txtEmployTestDate.ValidatingType = GetType(Date)
    '
    'txtEmployTestTime
    '
    Me.txtEmployTestTime.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtEmployTestTime.InputLogKeepLimitxCounts = CType(5, Short)
    Me.txtEmployTestTime.InputLogOutputListBox = Me.lstInputLog
    Me.txtEmployTestTime.InputLogSave = True
    Me.txtEmployTestTime.Location = New System.Drawing.Point(180, 209)
    Me.txtEmployTestTime.Mask = "90:00"
    Me.txtEmployTestTime.Name = "txtEmployTestTime"
    Me.txtEmployTestTime.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.txtEmployTestTime.Size = New System.Drawing.Size(43, 20)
    Me.txtEmployTestTime.TabIndex = 3
    Me.txtEmployTestTime.Text = "9999"
    Me.txtEmployTestTime.ValidatingType = GetType(Date)
    '
    'lstTestName
    '
    Me.lstTestName.ContextMenuStrip = Me.cmsTest
    Me.lstTestName.FormattingEnabled = True
    Me.lstTestName.Location = New System.Drawing.Point(180, 578)
    Me.lstTestName.Name = "lstTestName"
    Me.lstTestName.Size = New System.Drawing.Size(315, 95)
    Me.lstTestName.TabIndex = 11
    Me.lstTestName.TabStop = False
    '
    'cmsTest
    '
    Me.cmsTest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEdit, Me.tsmiDelete, Me.tsmiAllDelete})
    Me.cmsTest.Name = "cmsQualification"
    Me.cmsTest.Size = New System.Drawing.Size(143, 70)
    '
    'tsmiEdit
    '
    Me.tsmiEdit.Name = "tsmiEdit"
    Me.tsmiEdit.Size = New System.Drawing.Size(142, 22)
    Me.tsmiEdit.Text = "編集(&E)"
    Me.tsmiEdit.Visible = False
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
    'btnTestEntry
    '
    Me.btnTestEntry.Location = New System.Drawing.Point(501, 577)
    Me.btnTestEntry.Name = "btnTestEntry"
    Me.btnTestEntry.Size = New System.Drawing.Size(66, 23)
    Me.btnTestEntry.TabIndex = 15
    Me.btnTestEntry.TabStop = False
    Me.btnTestEntry.Text = "登録(&D)"
    Me.btnTestEntry.UseVisualStyleBackColor = True
    '
    'btnTestDelete
    '
    Me.btnTestDelete.Location = New System.Drawing.Point(501, 600)
    Me.btnTestDelete.Name = "btnTestDelete"
    Me.btnTestDelete.Size = New System.Drawing.Size(66, 23)
    Me.btnTestDelete.TabIndex = 16
    Me.btnTestDelete.TabStop = False
    Me.btnTestDelete.Text = "削除(&E)"
    Me.btnTestDelete.UseVisualStyleBackColor = True
    '
    'lblTestNameTitle
    '
    Me.lblTestNameTitle.AutoSize = True
    Me.lblTestNameTitle.Location = New System.Drawing.Point(71, 558)
    Me.lblTestNameTitle.Name = "lblTestNameTitle"
    Me.lblTestNameTitle.Size = New System.Drawing.Size(49, 13)
    Me.lblTestNameTitle.TabIndex = 0
    Me.lblTestNameTitle.Text = "試験名"
    '
    'lblEmployTestID
    '
    Me.lblEmployTestID.Location = New System.Drawing.Point(3, 62)
    Me.lblEmployTestID.Name = "lblEmployTestID"
    Me.lblEmployTestID.Size = New System.Drawing.Size(77, 16)
    Me.lblEmployTestID.TabIndex = 0
    Me.lblEmployTestID.Text = "9999999999"
    '
    'lblMapTitle
    '
    Me.lblMapTitle.AutoSize = True
    Me.lblMapTitle.Location = New System.Drawing.Point(669, 125)
    Me.lblMapTitle.Name = "lblMapTitle"
    Me.lblMapTitle.Size = New System.Drawing.Size(35, 13)
    Me.lblMapTitle.TabIndex = 0
    Me.lblMapTitle.Text = "地図"
    '
    'picMap
    '
    Me.picMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picMap.ContextMenuStrip = Me.cmsMap
    Me.picMap.Image = CType(resources.GetObject("picMap.Image"), System.Drawing.Image)
    Me.picMap.Location = New System.Drawing.Point(672, 141)
    Me.picMap.Name = "picMap"
    Me.picMap.Size = New System.Drawing.Size(300, 250)
    Me.picMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.picMap.TabIndex = 164
    Me.picMap.TabStop = False
    '
    'cmsMap
    '
    Me.cmsMap.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.cmsMap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiChange, Me.tssSeparator, Me.tsmiClear})
    Me.cmsMap.Name = "cmsImage"
    Me.cmsMap.Size = New System.Drawing.Size(156, 54)
    '
    'tsmiChange
    '
    Me.tsmiChange.Name = "tsmiChange"
    Me.tsmiChange.Size = New System.Drawing.Size(155, 22)
    Me.tsmiChange.Text = "地図を変更(&E)"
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
    Me.tsmiClear.Text = "地図を削除(&D)"
    '
    'btnAddressSearch
    '
    Me.btnAddressSearch.Location = New System.Drawing.Point(501, 325)
    Me.btnAddressSearch.Name = "btnAddressSearch"
    Me.btnAddressSearch.Size = New System.Drawing.Size(66, 23)
    Me.btnAddressSearch.TabIndex = 8
    Me.btnAddressSearch.TabStop = False
    Me.btnAddressSearch.Text = "検索(&B)"
    Me.btnAddressSearch.UseVisualStyleBackColor = True
    '
    'btnReference
    '
    Me.btnReference.Location = New System.Drawing.Point(906, 112)
    Me.btnReference.Name = "btnReference"
    Me.btnReference.Size = New System.Drawing.Size(66, 23)
    Me.btnReference.TabIndex = 5
    Me.btnReference.TabStop = False
    Me.btnReference.Text = "参照(&A)"
    Me.btnReference.UseVisualStyleBackColor = True
    '
    'lblEditMode
    '
    Me.lblEditMode.Location = New System.Drawing.Point(214, 62)
    Me.lblEditMode.Name = "lblEditMode"
    Me.lblEditMode.Size = New System.Drawing.Size(49, 13)
    Me.lblEditMode.TabIndex = 183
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
    'btnTestSearch
    '
    Me.btnTestSearch.Location = New System.Drawing.Point(501, 554)
    Me.btnTestSearch.Name = "btnTestSearch"
    Me.btnTestSearch.Size = New System.Drawing.Size(66, 23)
    Me.btnTestSearch.TabIndex = 14
    Me.btnTestSearch.TabStop = False
    Me.btnTestSearch.Text = "検索(&C)"
    Me.btnTestSearch.UseVisualStyleBackColor = True
    '
    'lstTestID
    '
    Me.lstTestID.FormattingEnabled = True
    Me.lstTestID.HorizontalScrollbar = True
    Me.lstTestID.Location = New System.Drawing.Point(3, 3)
    Me.lstTestID.Name = "lstTestID"
    Me.lstTestID.Size = New System.Drawing.Size(127, 56)
    Me.lstTestID.TabIndex = 0
    '
    'lstTestDelete
    '
    Me.lstTestDelete.FormattingEnabled = True
    Me.lstTestDelete.HorizontalScrollbar = True
    Me.lstTestDelete.Location = New System.Drawing.Point(136, 3)
    Me.lstTestDelete.Name = "lstTestDelete"
    Me.lstTestDelete.Size = New System.Drawing.Size(127, 56)
    Me.lstTestDelete.TabIndex = 0
    '
    'pnlDebug
    '
    Me.pnlDebug.Controls.Add(Me.lstTestID)
    Me.pnlDebug.Controls.Add(Me.lstTestDelete)
    Me.pnlDebug.Controls.Add(Me.lblEmployTestID)
    Me.pnlDebug.Controls.Add(Me.lblEditMode)
    Me.pnlDebug.Location = New System.Drawing.Point(350, 163)
    Me.pnlDebug.Name = "pnlDebug"
    Me.pnlDebug.Size = New System.Drawing.Size(266, 85)
    Me.pnlDebug.TabIndex = 0
    Me.pnlDebug.Visible = False
    '
    'EmployPreparations
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(1018, 741)
    Me.Controls.Add(Me.btnTestSearch)
    Me.Controls.Add(Me.pnlDebug)
    Me.Controls.Add(Me.lblEditModeTitle)
    Me.Controls.Add(Me.btnReference)
    Me.Controls.Add(Me.btnAddressSearch)
    Me.Controls.Add(Me.picMap)
    Me.Controls.Add(Me.btnTestDelete)
    Me.Controls.Add(Me.btnTestEntry)
    Me.Controls.Add(Me.lstTestName)
    Me.Controls.Add(Me.txtEmployTestTime)
    Me.Controls.Add(Me.txtEmployTestDate)
    Me.Controls.Add(Me.txtTransportation)
    Me.Controls.Add(Me.txtEmployTestSite)
    Me.Controls.Add(Me.txtEmployTestName)
    Me.Controls.Add(Me.txtTestName)
    Me.Controls.Add(Me.lblEmployTestAddressTitle)
    Me.Controls.Add(Me.txtAddressNO)
    Me.Controls.Add(Me.txtAddressOther)
    Me.Controls.Add(Me.lblZipCodeTitle)
    Me.Controls.Add(Me.lblAddressTitle)
    Me.Controls.Add(Me.lblCityTitle)
    Me.Controls.Add(Me.lblAddressNOTitle)
    Me.Controls.Add(Me.lblAddressOtherTitle)
    Me.Controls.Add(Me.lblPrefectureTitle)
    Me.Controls.Add(Me.txtCity)
    Me.Controls.Add(Me.txtPrefecture)
    Me.Controls.Add(Me.txtZipCode)
    Me.Controls.Add(Me.lblTestNameTitle)
    Me.Controls.Add(Me.lblTestInfoTitle)
    Me.Controls.Add(Me.lblMapTitle)
    Me.Controls.Add(Me.lblTransportationTitle)
    Me.Controls.Add(Me.lblEmployTestSiteTitle)
    Me.Controls.Add(Me.lblEmployTestTimeTitle)
    Me.Controls.Add(Me.lblEmployTestDateTitle)
    Me.Controls.Add(Me.lblEmployTestNameTitle)
    Me.Location = New System.Drawing.Point(0, 0)
    Me.Name = "EmployPreparations"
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
    Me.Controls.SetChildIndex(Me.lblEmployTestNameTitle, 0)
    Me.Controls.SetChildIndex(Me.lblEmployTestDateTitle, 0)
    Me.Controls.SetChildIndex(Me.lblEmployTestTimeTitle, 0)
    Me.Controls.SetChildIndex(Me.lblEmployTestSiteTitle, 0)
    Me.Controls.SetChildIndex(Me.lblTransportationTitle, 0)
    Me.Controls.SetChildIndex(Me.lblMapTitle, 0)
    Me.Controls.SetChildIndex(Me.lblTestInfoTitle, 0)
    Me.Controls.SetChildIndex(Me.lblTestNameTitle, 0)
    Me.Controls.SetChildIndex(Me.txtZipCode, 0)
    Me.Controls.SetChildIndex(Me.txtPrefecture, 0)
    Me.Controls.SetChildIndex(Me.txtCity, 0)
    Me.Controls.SetChildIndex(Me.lblPrefectureTitle, 0)
    Me.Controls.SetChildIndex(Me.lblAddressOtherTitle, 0)
    Me.Controls.SetChildIndex(Me.lblAddressNOTitle, 0)
    Me.Controls.SetChildIndex(Me.lblCityTitle, 0)
    Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
    Me.Controls.SetChildIndex(Me.lblZipCodeTitle, 0)
    Me.Controls.SetChildIndex(Me.txtAddressOther, 0)
    Me.Controls.SetChildIndex(Me.txtAddressNO, 0)
    Me.Controls.SetChildIndex(Me.lblEmployTestAddressTitle, 0)
    Me.Controls.SetChildIndex(Me.txtTestName, 0)
    Me.Controls.SetChildIndex(Me.txtEmployTestName, 0)
    Me.Controls.SetChildIndex(Me.txtEmployTestSite, 0)
    Me.Controls.SetChildIndex(Me.txtTransportation, 0)
    Me.Controls.SetChildIndex(Me.txtEmployTestDate, 0)
    Me.Controls.SetChildIndex(Me.txtEmployTestTime, 0)
    Me.Controls.SetChildIndex(Me.lstTestName, 0)
    Me.Controls.SetChildIndex(Me.btnTestEntry, 0)
    Me.Controls.SetChildIndex(Me.btnTestDelete, 0)
    Me.Controls.SetChildIndex(Me.picMap, 0)
    Me.Controls.SetChildIndex(Me.btnAddressSearch, 0)
    Me.Controls.SetChildIndex(Me.btnReference, 0)
    Me.Controls.SetChildIndex(Me.lblEditModeTitle, 0)
    Me.Controls.SetChildIndex(Me.pnlDebug, 0)
    Me.Controls.SetChildIndex(Me.btnTestSearch, 0)
    Me.cmsTest.ResumeLayout(False)
    CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
    Me.cmsMap.ResumeLayout(False)
    Me.pnlDebug.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Friend WithEvents lblEmployTestNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestDateTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestSiteTitle As System.Windows.Forms.Label
    Friend WithEvents txtAddressOther As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAddressNO As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblEmployTestAddressTitle As System.Windows.Forms.Label
    Friend WithEvents lblZipCodeTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents lblCityTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressNOTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressOtherTitle As System.Windows.Forms.Label
    Friend WithEvents txtCity As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblPrefectureTitle As System.Windows.Forms.Label
    Friend WithEvents txtPrefecture As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtZipCode As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblTransportationTitle As System.Windows.Forms.Label
    Friend WithEvents lblTestInfoTitle As System.Windows.Forms.Label
    Friend WithEvents txtTestName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtEmployTestName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtEmployTestSite As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtTransportation As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtEmployTestDate As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtEmployTestTime As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lstTestName As System.Windows.Forms.ListBox
    Friend WithEvents btnTestEntry As System.Windows.Forms.Button
    Friend WithEvents btnTestDelete As System.Windows.Forms.Button
    Friend WithEvents lblTestNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestID As System.Windows.Forms.Label
    Friend WithEvents lblMapTitle As System.Windows.Forms.Label
    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddressSearch As System.Windows.Forms.Button
    Friend WithEvents btnReference As System.Windows.Forms.Button
    Friend WithEvents lblEditMode As System.Windows.Forms.Label
    Friend WithEvents lblEditModeTitle As System.Windows.Forms.Label
    Friend WithEvents btnTestSearch As System.Windows.Forms.Button
    Friend WithEvents lstTestID As System.Windows.Forms.ListBox
    Friend WithEvents cmsTest As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstTestDelete As System.Windows.Forms.ListBox
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlDebug As System.Windows.Forms.Panel
    Friend WithEvents cmsMap As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClear As System.Windows.Forms.ToolStripMenuItem
End Class
