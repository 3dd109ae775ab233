<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamineeOther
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
        Me.lblBirthdayTitle = New Smart.Common.ControlLibrary.Label
        Me.lblAgeTitle = New Smart.Common.ControlLibrary.Label
        Me.lblAge = New Smart.Common.ControlLibrary.Label
        Me.Label6 = New Smart.Common.ControlLibrary.Label
        Me.lblJapaneaseCalenderTitle = New Smart.Common.ControlLibrary.Label
        Me.lblSex = New Smart.Common.ControlLibrary.Label
        Me.lblBirthdayJpn = New Smart.Common.ControlLibrary.Label
        Me.lblBirthday = New Smart.Common.ControlLibrary.Label
        Me.lblName = New Smart.Common.ControlLibrary.Label
        Me.lblNameTitle = New Smart.Common.ControlLibrary.Label
        Me.lblSexTitle = New Smart.Common.ControlLibrary.Label
        Me.lblExamineeNo = New Smart.Common.ControlLibrary.Label
        Me.lblReceptionNoTitle = New Smart.Common.ControlLibrary.Label
        Me.lblAmbitionTitle = New Smart.Common.ControlLibrary.Label
        Me.lblHobbyTitle = New Smart.Common.ControlLibrary.Label
        Me.lblRequestDutyPlaceTitle = New Smart.Common.ControlLibrary.Label
        Me.lblRequestOtherTitle = New Smart.Common.ControlLibrary.Label
        Me.lblImportantNoticeTitle = New Smart.Common.ControlLibrary.Label
        Me.txtAmbition = New Smart.Common.ControlLibrary.TextBox
        Me.txtHobby = New Smart.Common.ControlLibrary.TextBox
        Me.txtRequestDutyPlace = New Smart.Common.ControlLibrary.TextBox
        Me.txtRequestOther = New Smart.Common.ControlLibrary.TextBox
        Me.txtImportantNotice = New Smart.Common.ControlLibrary.TextBox
        Me.SuspendLayout()
        '
        'btnEsc
        '
        '
        'btnF1
        '
        '
        'btnF11
        '
        Me.btnF11.Text = "ｷｬﾝｾﾙ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "OK" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF9
        '
        Me.btnF9.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "その他情報"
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
        'lblAgeTitle
        '
        Me.lblAgeTitle.AutoSize = True
        Me.lblAgeTitle.Location = New System.Drawing.Point(520, 139)
        Me.lblAgeTitle.Name = "lblAgeTitle"
        Me.lblAgeTitle.Size = New System.Drawing.Size(21, 13)
        Me.lblAgeTitle.TabIndex = 0
        Me.lblAgeTitle.Text = "歳"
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(445, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "年齢"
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
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.Location = New System.Drawing.Point(490, 118)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(35, 13)
        Me.lblSex.TabIndex = 0
        Me.lblSex.Text = "xxxx"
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
        'lblBirthday
        '
        Me.lblBirthday.AutoSize = True
        Me.lblBirthday.Location = New System.Drawing.Point(91, 139)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(77, 13)
        Me.lblBirthday.TabIndex = 0
        Me.lblBirthday.Text = "9999/99/99"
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
        'lblAmbitionTitle
        '
        Me.lblAmbitionTitle.AutoSize = True
        Me.lblAmbitionTitle.Location = New System.Drawing.Point(22, 202)
        Me.lblAmbitionTitle.Name = "lblAmbitionTitle"
        Me.lblAmbitionTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblAmbitionTitle.TabIndex = 0
        Me.lblAmbitionTitle.Text = "志望動機"
        '
        'lblHobbyTitle
        '
        Me.lblHobbyTitle.AutoSize = True
        Me.lblHobbyTitle.Location = New System.Drawing.Point(22, 265)
        Me.lblHobbyTitle.Name = "lblHobbyTitle"
        Me.lblHobbyTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblHobbyTitle.TabIndex = 0
        Me.lblHobbyTitle.Text = "趣味特技"
        '
        'lblRequestDutyPlaceTitle
        '
        Me.lblRequestDutyPlaceTitle.AutoSize = True
        Me.lblRequestDutyPlaceTitle.Location = New System.Drawing.Point(22, 328)
        Me.lblRequestDutyPlaceTitle.Name = "lblRequestDutyPlaceTitle"
        Me.lblRequestDutyPlaceTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblRequestDutyPlaceTitle.TabIndex = 0
        Me.lblRequestDutyPlaceTitle.Text = "希望勤務地"
        '
        'lblRequestOtherTitle
        '
        Me.lblRequestOtherTitle.AutoSize = True
        Me.lblRequestOtherTitle.Location = New System.Drawing.Point(22, 391)
        Me.lblRequestOtherTitle.Name = "lblRequestOtherTitle"
        Me.lblRequestOtherTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblRequestOtherTitle.TabIndex = 0
        Me.lblRequestOtherTitle.Text = "希望その他"
        '
        'lblImportantNoticeTitle
        '
        Me.lblImportantNoticeTitle.AutoSize = True
        Me.lblImportantNoticeTitle.Location = New System.Drawing.Point(22, 454)
        Me.lblImportantNoticeTitle.Name = "lblImportantNoticeTitle"
        Me.lblImportantNoticeTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblImportantNoticeTitle.TabIndex = 0
        Me.lblImportantNoticeTitle.Text = "特記事項"
        '
        'txtAmbition
        '
        Me.txtAmbition.AllSelected = True
        Me.txtAmbition.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAmbition.InputLogKeepLimitxCounts = 5
        Me.txtAmbition.InputLogOutputListBox = Me.lstInputLog
        Me.txtAmbition.InputLogSave = True
        Me.txtAmbition.Location = New System.Drawing.Point(118, 199)
        Me.txtAmbition.Multiline = True
        Me.txtAmbition.Name = "txtAmbition"
        Me.txtAmbition.Size = New System.Drawing.Size(600, 45)
        Me.txtAmbition.TabIndex = 1
        Me.txtAmbition.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
        '
        'txtHobby
        '
        Me.txtHobby.AllSelected = True
        Me.txtHobby.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHobby.InputLogKeepLimitxCounts = 5
        Me.txtHobby.InputLogOutputListBox = Me.lstInputLog
        Me.txtHobby.InputLogSave = True
        Me.txtHobby.Location = New System.Drawing.Point(118, 262)
        Me.txtHobby.Multiline = True
        Me.txtHobby.Name = "txtHobby"
        Me.txtHobby.Size = New System.Drawing.Size(600, 45)
        Me.txtHobby.TabIndex = 2
        Me.txtHobby.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
        '
        'txtRequestDutyPlace
        '
        Me.txtRequestDutyPlace.AllSelected = True
        Me.txtRequestDutyPlace.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRequestDutyPlace.InputLogKeepLimitxCounts = 5
        Me.txtRequestDutyPlace.InputLogOutputListBox = Me.lstInputLog
        Me.txtRequestDutyPlace.InputLogSave = True
        Me.txtRequestDutyPlace.Location = New System.Drawing.Point(118, 325)
        Me.txtRequestDutyPlace.Multiline = True
        Me.txtRequestDutyPlace.Name = "txtRequestDutyPlace"
        Me.txtRequestDutyPlace.Size = New System.Drawing.Size(600, 45)
        Me.txtRequestDutyPlace.TabIndex = 3
        Me.txtRequestDutyPlace.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
        '
        'txtRequestOther
        '
        Me.txtRequestOther.AllSelected = True
        Me.txtRequestOther.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtRequestOther.InputLogKeepLimitxCounts = 5
        Me.txtRequestOther.InputLogOutputListBox = Me.lstInputLog
        Me.txtRequestOther.InputLogSave = True
        Me.txtRequestOther.Location = New System.Drawing.Point(118, 388)
        Me.txtRequestOther.Multiline = True
        Me.txtRequestOther.Name = "txtRequestOther"
        Me.txtRequestOther.Size = New System.Drawing.Size(600, 45)
        Me.txtRequestOther.TabIndex = 4
        Me.txtRequestOther.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
        '
        'txtImportantNotice
        '
        Me.txtImportantNotice.AllSelected = True
        Me.txtImportantNotice.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtImportantNotice.InputLogKeepLimitxCounts = 5
        Me.txtImportantNotice.InputLogOutputListBox = Me.lstInputLog
        Me.txtImportantNotice.InputLogSave = True
        Me.txtImportantNotice.Location = New System.Drawing.Point(118, 451)
        Me.txtImportantNotice.Multiline = True
        Me.txtImportantNotice.Name = "txtImportantNotice"
        Me.txtImportantNotice.Size = New System.Drawing.Size(600, 45)
        Me.txtImportantNotice.TabIndex = 5
        Me.txtImportantNotice.Text = "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "あ"
        '
        'ExamineeOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.txtImportantNotice)
        Me.Controls.Add(Me.txtRequestOther)
        Me.Controls.Add(Me.txtRequestDutyPlace)
        Me.Controls.Add(Me.txtHobby)
        Me.Controls.Add(Me.txtAmbition)
        Me.Controls.Add(Me.lblImportantNoticeTitle)
        Me.Controls.Add(Me.lblRequestOtherTitle)
        Me.Controls.Add(Me.lblRequestDutyPlaceTitle)
        Me.Controls.Add(Me.lblHobbyTitle)
        Me.Controls.Add(Me.lblAmbitionTitle)
        Me.Controls.Add(Me.lblBirthdayTitle)
        Me.Controls.Add(Me.lblAgeTitle)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblJapaneaseCalenderTitle)
        Me.Controls.Add(Me.lblSex)
        Me.Controls.Add(Me.lblBirthdayJpn)
        Me.Controls.Add(Me.lblBirthday)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblNameTitle)
        Me.Controls.Add(Me.lblSexTitle)
        Me.Controls.Add(Me.lblExamineeNo)
        Me.Controls.Add(Me.lblReceptionNoTitle)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ExamineeOther"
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
        Me.Controls.SetChildIndex(Me.lblReceptionNoTitle, 0)
        Me.Controls.SetChildIndex(Me.lblExamineeNo, 0)
        Me.Controls.SetChildIndex(Me.lblSexTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.lblBirthday, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayJpn, 0)
        Me.Controls.SetChildIndex(Me.lblSex, 0)
        Me.Controls.SetChildIndex(Me.lblJapaneaseCalenderTitle, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.lblAge, 0)
        Me.Controls.SetChildIndex(Me.lblAgeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblBirthdayTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAmbitionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblHobbyTitle, 0)
        Me.Controls.SetChildIndex(Me.lblRequestDutyPlaceTitle, 0)
        Me.Controls.SetChildIndex(Me.lblRequestOtherTitle, 0)
        Me.Controls.SetChildIndex(Me.lblImportantNoticeTitle, 0)
        Me.Controls.SetChildIndex(Me.txtAmbition, 0)
        Me.Controls.SetChildIndex(Me.txtHobby, 0)
        Me.Controls.SetChildIndex(Me.txtRequestDutyPlace, 0)
        Me.Controls.SetChildIndex(Me.txtRequestOther, 0)
        Me.Controls.SetChildIndex(Me.txtImportantNotice, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBirthdayTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAgeTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAge As Smart.Common.ControlLibrary.Label
    Friend WithEvents Label6 As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblJapaneaseCalenderTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblBirthdayJpn As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblBirthday As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblName As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblSexTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblExamineeNo As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblReceptionNoTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAmbitionTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblHobbyTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblRequestDutyPlaceTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblRequestOtherTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblImportantNoticeTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtAmbition As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtHobby As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtRequestDutyPlace As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtRequestOther As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtImportantNotice As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblSex As Smart.Common.ControlLibrary.Label
End Class
