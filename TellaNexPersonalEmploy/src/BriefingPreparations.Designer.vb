<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BriefingPreparations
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
        Me.txtAddressOther = New Smart.Common.ControlLibrary.TextBox()
        Me.txtAddressNO = New Smart.Common.ControlLibrary.TextBox()
        Me.lblAddressTitle = New System.Windows.Forms.Label()
        Me.lblZipCodeTitle = New System.Windows.Forms.Label()
        Me.lblCityTitle = New System.Windows.Forms.Label()
        Me.lblAddressNOTitle = New System.Windows.Forms.Label()
        Me.lblAddressOtherTitle = New System.Windows.Forms.Label()
        Me.txtCity = New Smart.Common.ControlLibrary.TextBox()
        Me.lblPrefectureTitle = New System.Windows.Forms.Label()
        Me.txtPrefecture = New Smart.Common.ControlLibrary.TextBox()
        Me.txtZipCode = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.lblBriefingNameTitle = New System.Windows.Forms.Label()
        Me.lblBriefingDateTitle = New System.Windows.Forms.Label()
        Me.lblBriefingTimeTitle = New System.Windows.Forms.Label()
        Me.lblBriefingPlaceTitle = New System.Windows.Forms.Label()
        Me.txtBriefingName = New Smart.Common.ControlLibrary.TextBox()
        Me.txtBriefingDate = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtBriefingTime = New Smart.Common.ControlLibrary.MaskedTextBox()
        Me.txtBriefingSite = New Smart.Common.ControlLibrary.TextBox()
        Me.lblBriefingAddressTitle = New System.Windows.Forms.Label()
        Me.btnAddressSearch = New System.Windows.Forms.Button()
        Me.lblBriefingID = New System.Windows.Forms.Label()
        Me.lblEditModeTitle = New System.Windows.Forms.Label()
        Me.pnlDebug = New System.Windows.Forms.Panel()
        Me.lblEditMode = New System.Windows.Forms.Label()
        Me.pnlDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInputLogTitle
        '
        Me.lblInputLogTitle.Location = New System.Drawing.Point(730, 151)
        '
        'lstInputLog
        '
        Me.lstInputLog.Location = New System.Drawing.Point(728, 165)
        Me.lstInputLog.Size = New System.Drawing.Size(275, 121)
        '
        'btnF2
        '
        Me.btnF2.Text = "コピー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F2"
        '
        'btnF4
        '
        Me.btnF4.Text = "未設定者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一括更新" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F4"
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
        Me.btnF5.Text = "ｴﾝﾄﾘｰ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'btnF3
        '
        Me.btnF3.Text = "新規" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "会社説明会準備"
        Me.ttipDescription.SetToolTip(Me.lblFormTitle, " ")
        '
        'txtAddressOther
        '
        Me.txtAddressOther.AllSelected = True
        Me.txtAddressOther.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressOther.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressOther.Location = New System.Drawing.Point(180, 410)
        Me.txtAddressOther.Name = "txtAddressOther"
        Me.txtAddressOther.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressOther.TabIndex = 10
        Me.txtAddressOther.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtAddressNO
        '
        Me.txtAddressNO.AllSelected = True
        Me.txtAddressNO.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressNO.InputLogOutputListBox = Me.lstInputLog
        Me.txtAddressNO.Location = New System.Drawing.Point(180, 389)
        Me.txtAddressNO.Name = "txtAddressNO"
        Me.txtAddressNO.Size = New System.Drawing.Size(436, 20)
        Me.txtAddressNO.TabIndex = 9
        Me.txtAddressNO.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblAddressTitle
        '
        Me.lblAddressTitle.AutoSize = True
        Me.lblAddressTitle.Location = New System.Drawing.Point(57, 304)
        Me.lblAddressTitle.Name = "lblAddressTitle"
        Me.lblAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblAddressTitle.TabIndex = 0
        Me.lblAddressTitle.Text = "住所"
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
        Me.txtCity.InputLogOutputListBox = Me.lstInputLog
        Me.txtCity.Location = New System.Drawing.Point(180, 368)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(436, 20)
        Me.txtCity.TabIndex = 8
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
        Me.txtPrefecture.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPrefecture.InputLogKeepLimitxCounts = 5
        Me.txtPrefecture.InputLogOutputListBox = Me.lstInputLog
        Me.txtPrefecture.InputLogSave = True
        Me.txtPrefecture.Location = New System.Drawing.Point(387, 326)
        Me.txtPrefecture.Name = "txtPrefecture"
        Me.txtPrefecture.Size = New System.Drawing.Size(70, 20)
        Me.txtPrefecture.TabIndex = 6
        Me.txtPrefecture.Text = "xxxxOxxx"
        '
        'txtZipCode
        '
        Me.txtZipCode.AllSelected = True
        Me.txtZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCode.InputLogKeepLimitxCounts = 5
        Me.txtZipCode.InputLogOutputListBox = Me.lstInputLog
        Me.txtZipCode.InputLogSave = True
        Me.txtZipCode.Location = New System.Drawing.Point(180, 326)
        Me.txtZipCode.Mask = "000-0000"
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtZipCode.Size = New System.Drawing.Size(65, 20)
        Me.txtZipCode.TabIndex = 5
        Me.txtZipCode.Text = "9999999"
        '
        'lblBriefingNameTitle
        '
        Me.lblBriefingNameTitle.AutoSize = True
        Me.lblBriefingNameTitle.Location = New System.Drawing.Point(57, 141)
        Me.lblBriefingNameTitle.Name = "lblBriefingNameTitle"
        Me.lblBriefingNameTitle.Size = New System.Drawing.Size(105, 13)
        Me.lblBriefingNameTitle.TabIndex = 0
        Me.lblBriefingNameTitle.Text = "会社説明会名称"
        '
        'lblBriefingDateTitle
        '
        Me.lblBriefingDateTitle.AutoSize = True
        Me.lblBriefingDateTitle.Location = New System.Drawing.Point(57, 184)
        Me.lblBriefingDateTitle.Name = "lblBriefingDateTitle"
        Me.lblBriefingDateTitle.Size = New System.Drawing.Size(49, 13)
        Me.lblBriefingDateTitle.TabIndex = 0
        Me.lblBriefingDateTitle.Text = "開催日"
        '
        'lblBriefingTimeTitle
        '
        Me.lblBriefingTimeTitle.AutoSize = True
        Me.lblBriefingTimeTitle.Location = New System.Drawing.Point(57, 213)
        Me.lblBriefingTimeTitle.Name = "lblBriefingTimeTitle"
        Me.lblBriefingTimeTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblBriefingTimeTitle.TabIndex = 0
        Me.lblBriefingTimeTitle.Text = "開催時間"
        '
        'lblBriefingPlaceTitle
        '
        Me.lblBriefingPlaceTitle.AutoSize = True
        Me.lblBriefingPlaceTitle.Location = New System.Drawing.Point(57, 261)
        Me.lblBriefingPlaceTitle.Name = "lblBriefingPlaceTitle"
        Me.lblBriefingPlaceTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblBriefingPlaceTitle.TabIndex = 0
        Me.lblBriefingPlaceTitle.Text = "開催場所"
        '
        'txtBriefingName
        '
        Me.txtBriefingName.AllSelected = True
        Me.txtBriefingName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBriefingName.InputLogKeepLimitxCounts = 5
        Me.txtBriefingName.InputLogOutputListBox = Me.lstInputLog
        Me.txtBriefingName.InputLogSave = True
        Me.txtBriefingName.Location = New System.Drawing.Point(180, 137)
        Me.txtBriefingName.Name = "txtBriefingName"
        Me.txtBriefingName.Size = New System.Drawing.Size(294, 20)
        Me.txtBriefingName.TabIndex = 1
        Me.txtBriefingName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'txtBriefingDate
        '
        Me.txtBriefingDate.AllSelected = True
        Me.txtBriefingDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBriefingDate.InputLogKeepLimitxCounts = 5
        Me.txtBriefingDate.InputLogOutputListBox = Me.lstInputLog
        Me.txtBriefingDate.InputLogSave = True
        Me.txtBriefingDate.Location = New System.Drawing.Point(180, 185)
        Me.txtBriefingDate.Mask = "0000/00/00"
        Me.txtBriefingDate.Name = "txtBriefingDate"
        Me.txtBriefingDate.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBriefingDate.Size = New System.Drawing.Size(83, 20)
        Me.txtBriefingDate.TabIndex = 2
        Me.txtBriefingDate.Text = "99999999"
        Me.txtBriefingDate.ValidatingType = GetType(Date)
        '
        'txtBriefingTime
        '
        Me.txtBriefingTime.AllSelected = True
        Me.txtBriefingTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBriefingTime.InputLogKeepLimitxCounts = 5
        Me.txtBriefingTime.InputLogOutputListBox = Me.lstInputLog
        Me.txtBriefingTime.InputLogSave = True
        Me.txtBriefingTime.Location = New System.Drawing.Point(181, 209)
        Me.txtBriefingTime.Mask = "90:00"
        Me.txtBriefingTime.Name = "txtBriefingTime"
        Me.txtBriefingTime.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtBriefingTime.Size = New System.Drawing.Size(46, 20)
        Me.txtBriefingTime.TabIndex = 3
        Me.txtBriefingTime.Text = "9999"
        Me.txtBriefingTime.ValidatingType = GetType(Date)
        '
        'txtBriefingSite
        '
        Me.txtBriefingSite.AllSelected = True
        Me.txtBriefingSite.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBriefingSite.InputLogKeepLimitxCounts = 5
        Me.txtBriefingSite.InputLogOutputListBox = Me.lstInputLog
        Me.txtBriefingSite.InputLogSave = True
        Me.txtBriefingSite.Location = New System.Drawing.Point(180, 257)
        Me.txtBriefingSite.Name = "txtBriefingSite"
        Me.txtBriefingSite.Size = New System.Drawing.Size(294, 20)
        Me.txtBriefingSite.TabIndex = 4
        Me.txtBriefingSite.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblBriefingAddressTitle
        '
        Me.lblBriefingAddressTitle.AutoSize = True
        Me.lblBriefingAddressTitle.Location = New System.Drawing.Point(71, 346)
        Me.lblBriefingAddressTitle.Name = "lblBriefingAddressTitle"
        Me.lblBriefingAddressTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblBriefingAddressTitle.TabIndex = 0
        Me.lblBriefingAddressTitle.Text = "住所"
        '
        'btnAddressSearch
        '
        Me.btnAddressSearch.Location = New System.Drawing.Point(481, 325)
        Me.btnAddressSearch.Name = "btnAddressSearch"
        Me.btnAddressSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnAddressSearch.TabIndex = 7
        Me.btnAddressSearch.TabStop = False
        Me.btnAddressSearch.Text = "検索(&A)"
        Me.btnAddressSearch.UseVisualStyleBackColor = True
        '
        'lblBriefingID
        '
        Me.lblBriefingID.Location = New System.Drawing.Point(3, 0)
        Me.lblBriefingID.Name = "lblBriefingID"
        Me.lblBriefingID.Size = New System.Drawing.Size(77, 16)
        Me.lblBriefingID.TabIndex = 0
        Me.lblBriefingID.Text = "9999999999"
        '
        'lblEditModeTitle
        '
        Me.lblEditModeTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEditModeTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEditModeTitle.Location = New System.Drawing.Point(943, 0)
        Me.lblEditModeTitle.Name = "lblEditModeTitle"
        Me.lblEditModeTitle.Size = New System.Drawing.Size(75, 23)
        Me.lblEditModeTitle.TabIndex = 183
        Me.lblEditModeTitle.Text = "更新"
        Me.lblEditModeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlDebug
        '
        Me.pnlDebug.Controls.Add(Me.lblBriefingID)
        Me.pnlDebug.Controls.Add(Me.lblEditMode)
        Me.pnlDebug.Location = New System.Drawing.Point(318, 494)
        Me.pnlDebug.Name = "pnlDebug"
        Me.pnlDebug.Size = New System.Drawing.Size(132, 22)
        Me.pnlDebug.TabIndex = 0
        Me.pnlDebug.Visible = False
        '
        'lblEditMode
        '
        Me.lblEditMode.Location = New System.Drawing.Point(86, 3)
        Me.lblEditMode.Name = "lblEditMode"
        Me.lblEditMode.Size = New System.Drawing.Size(49, 13)
        Me.lblEditMode.TabIndex = 0
        Me.lblEditMode.Text = "111"
        Me.lblEditMode.Visible = False
        '
        'BriefingPreparations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.pnlDebug)
        Me.Controls.Add(Me.lblEditModeTitle)
        Me.Controls.Add(Me.btnAddressSearch)
        Me.Controls.Add(Me.txtBriefingSite)
        Me.Controls.Add(Me.txtBriefingTime)
        Me.Controls.Add(Me.txtBriefingDate)
        Me.Controls.Add(Me.txtBriefingName)
        Me.Controls.Add(Me.lblBriefingPlaceTitle)
        Me.Controls.Add(Me.lblBriefingTimeTitle)
        Me.Controls.Add(Me.lblBriefingDateTitle)
        Me.Controls.Add(Me.lblBriefingNameTitle)
        Me.Controls.Add(Me.txtAddressOther)
        Me.Controls.Add(Me.txtAddressNO)
        Me.Controls.Add(Me.lblBriefingAddressTitle)
        Me.Controls.Add(Me.lblAddressTitle)
        Me.Controls.Add(Me.lblZipCodeTitle)
        Me.Controls.Add(Me.lblCityTitle)
        Me.Controls.Add(Me.lblAddressNOTitle)
        Me.Controls.Add(Me.lblAddressOtherTitle)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.lblPrefectureTitle)
        Me.Controls.Add(Me.txtPrefecture)
        Me.Controls.Add(Me.txtZipCode)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "BriefingPreparations"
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
        Me.Controls.SetChildIndex(Me.txtZipCode, 0)
        Me.Controls.SetChildIndex(Me.txtPrefecture, 0)
        Me.Controls.SetChildIndex(Me.lblPrefectureTitle, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.lblAddressOtherTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressNOTitle, 0)
        Me.Controls.SetChildIndex(Me.lblCityTitle, 0)
        Me.Controls.SetChildIndex(Me.lblZipCodeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingAddressTitle, 0)
        Me.Controls.SetChildIndex(Me.txtAddressNO, 0)
        Me.Controls.SetChildIndex(Me.txtAddressOther, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingDateTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingTimeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBriefingPlaceTitle, 0)
        Me.Controls.SetChildIndex(Me.txtBriefingName, 0)
        Me.Controls.SetChildIndex(Me.txtBriefingDate, 0)
        Me.Controls.SetChildIndex(Me.txtBriefingTime, 0)
        Me.Controls.SetChildIndex(Me.txtBriefingSite, 0)
        Me.Controls.SetChildIndex(Me.btnAddressSearch, 0)
        Me.Controls.SetChildIndex(Me.lblEditModeTitle, 0)
        Me.Controls.SetChildIndex(Me.pnlDebug, 0)
        Me.pnlDebug.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAddressOther As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAddressNO As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAddressTitle As System.Windows.Forms.Label
    Friend WithEvents lblZipCodeTitle As System.Windows.Forms.Label
    Friend WithEvents lblCityTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressNOTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddressOtherTitle As System.Windows.Forms.Label
    Friend WithEvents txtCity As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblPrefectureTitle As System.Windows.Forms.Label
    Friend WithEvents txtPrefecture As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtZipCode As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblBriefingNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblBriefingDateTitle As System.Windows.Forms.Label
    Friend WithEvents lblBriefingTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblBriefingPlaceTitle As System.Windows.Forms.Label
    Friend WithEvents txtBriefingDate As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtBriefingTime As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtBriefingSite As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblBriefingAddressTitle As System.Windows.Forms.Label
    Friend WithEvents txtBriefingName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents btnAddressSearch As System.Windows.Forms.Button
    Friend WithEvents lblBriefingID As System.Windows.Forms.Label
    Friend WithEvents lblEditModeTitle As System.Windows.Forms.Label
    Friend WithEvents pnlDebug As System.Windows.Forms.Panel
    Friend WithEvents lblEditMode As System.Windows.Forms.Label

End Class
