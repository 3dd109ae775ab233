<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Menu
    Inherits TellaNex.Common.Forms.BaseForm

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
        Me.lblEmploy = New System.Windows.Forms.Label
        Me.btnEntryInput = New System.Windows.Forms.Button
        Me.btnEntryList = New System.Windows.Forms.Button
        Me.btnEmployResultInput = New System.Windows.Forms.Button
        Me.btnEmployInput = New System.Windows.Forms.Button
        Me.btnEmployPreparations = New System.Windows.Forms.Button
        Me.btnExamineeList = New System.Windows.Forms.Button
        Me.btnBriefingPreparations = New System.Windows.Forms.Button
        Me.lblSystemDateTitle = New System.Windows.Forms.Label
        Me.txtSystemDate = New Smart.Common.ControlLibrary.TextBox
        Me.btnCalender = New Smart.Common.ControlLibrary.CalenderButton
        Me.pnlSystemDate = New System.Windows.Forms.Panel
        Me.lblNews = New System.Windows.Forms.Label
        Me.txtNews = New Smart.Common.ControlLibrary.TextBox
        Me.btnEmployResultJudgment = New System.Windows.Forms.Button
        Me.btnEmployResultNotice = New System.Windows.Forms.Button
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.pnlSystemDate.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEsc
        '
        Me.btnEsc.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esc"
        '
        'btnF6
        '
        Me.btnF6.Text = "環境設定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F6"
        '
        'btnF7
        '
        Me.btnF7.Text = "操作者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F7"
        '
        'btnF8
        '
        Me.btnF8.Text = "ﾊﾟｽﾜｰﾄﾞ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F8"
        '
        'btnF9
        '
        Me.btnF9.Text = "郵便番号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "取り込み" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF10
        '
        Me.btnF10.Text = "ﾗｲｾﾝｽ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F10"
        '
        'btnF11
        '
        Me.btnF11.Text = "ﾊﾞｰｼﾞｮﾝ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "ﾛｸﾞｱｳﾄ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnF3
        '
        Me.btnF3.Text = "お知らせ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "編集" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "採用管理メニュー"
        '
        'lblEmploy
        '
        Me.lblEmploy.AutoSize = True
        Me.lblEmploy.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEmploy.Location = New System.Drawing.Point(40, 153)
        Me.lblEmploy.Name = "lblEmploy"
        Me.lblEmploy.Size = New System.Drawing.Size(72, 16)
        Me.lblEmploy.TabIndex = 0
        Me.lblEmploy.Text = "採用管理"
        '
        'btnEntryInput
        '
        Me.btnEntryInput.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEntryInput.Location = New System.Drawing.Point(13, 22)
        Me.btnEntryInput.Name = "btnEntryInput"
        Me.btnEntryInput.Size = New System.Drawing.Size(186, 77)
        Me.btnEntryInput.TabIndex = 0
        Me.btnEntryInput.Text = "エントリー受付" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&A)"
        Me.btnEntryInput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEntryInput.UseVisualStyleBackColor = True
        '
        'btnEntryList
        '
        Me.btnEntryList.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEntryList.Location = New System.Drawing.Point(205, 22)
        Me.btnEntryList.Name = "btnEntryList"
        Me.btnEntryList.Size = New System.Drawing.Size(90, 77)
        Me.btnEntryList.TabIndex = 1
        Me.btnEntryList.Text = "エントリー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnEntryList.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEntryList.UseVisualStyleBackColor = True
        '
        'btnEmployResultInput
        '
        Me.btnEmployResultInput.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmployResultInput.Location = New System.Drawing.Point(589, 105)
        Me.btnEmployResultInput.Name = "btnEmployResultInput"
        Me.btnEmployResultInput.Size = New System.Drawing.Size(90, 77)
        Me.btnEmployResultInput.TabIndex = 6
        Me.btnEmployResultInput.Text = "採用試験" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "結果入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&G)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnEmployResultInput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmployResultInput.UseVisualStyleBackColor = True
        '
        'btnEmployInput
        '
        Me.btnEmployInput.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmployInput.Location = New System.Drawing.Point(13, 105)
        Me.btnEmployInput.Name = "btnEmployInput"
        Me.btnEmployInput.Size = New System.Drawing.Size(186, 77)
        Me.btnEmployInput.TabIndex = 3
        Me.btnEmployInput.Text = "採用試験受付" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&D)"
        Me.btnEmployInput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmployInput.UseVisualStyleBackColor = True
        '
        'btnEmployPreparations
        '
        Me.btnEmployPreparations.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmployPreparations.Location = New System.Drawing.Point(397, 105)
        Me.btnEmployPreparations.Name = "btnEmployPreparations"
        Me.btnEmployPreparations.Size = New System.Drawing.Size(90, 77)
        Me.btnEmployPreparations.TabIndex = 5
        Me.btnEmployPreparations.Text = "採用試験" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "準備" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&F)"
        Me.btnEmployPreparations.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmployPreparations.UseVisualStyleBackColor = True
        '
        'btnExamineeList
        '
        Me.btnExamineeList.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExamineeList.Location = New System.Drawing.Point(205, 105)
        Me.btnExamineeList.Name = "btnExamineeList"
        Me.btnExamineeList.Size = New System.Drawing.Size(90, 77)
        Me.btnExamineeList.TabIndex = 4
        Me.btnExamineeList.Text = "受験者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&E)"
        Me.btnExamineeList.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExamineeList.UseVisualStyleBackColor = True
        '
        'btnBriefingPreparations
        '
        Me.btnBriefingPreparations.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBriefingPreparations.Location = New System.Drawing.Point(397, 22)
        Me.btnBriefingPreparations.Name = "btnBriefingPreparations"
        Me.btnBriefingPreparations.Size = New System.Drawing.Size(90, 77)
        Me.btnBriefingPreparations.TabIndex = 2
        Me.btnBriefingPreparations.Text = "会社説明会" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "準備" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&C)"
        Me.btnBriefingPreparations.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBriefingPreparations.UseVisualStyleBackColor = True
        '
        'lblSystemDateTitle
        '
        Me.lblSystemDateTitle.AutoSize = True
        Me.lblSystemDateTitle.Location = New System.Drawing.Point(3, 10)
        Me.lblSystemDateTitle.Name = "lblSystemDateTitle"
        Me.lblSystemDateTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSystemDateTitle.TabIndex = 0
        Me.lblSystemDateTitle.Text = "管理日付"
        '
        'txtSystemDate
        '
        Me.txtSystemDate.AllSelected = True
        Me.txtSystemDate.Location = New System.Drawing.Point(81, 6)
        Me.txtSystemDate.Name = "txtSystemDate"
        Me.txtSystemDate.Size = New System.Drawing.Size(100, 20)
        Me.txtSystemDate.TabIndex = 116
        '
        'btnCalender
        '
        Me.btnCalender.CalendarViewCounts = 3
        Me.btnCalender.CalenderAlign = Smart.Common.ControlLibrary.CalenderAlignment.BottomRight
        Me.btnCalender.Location = New System.Drawing.Point(181, 5)
        Me.btnCalender.Name = "btnCalender"
        Me.btnCalender.OutputControl = Me.txtSystemDate
        Me.btnCalender.Size = New System.Drawing.Size(28, 23)
        Me.btnCalender.TabIndex = 117
        Me.btnCalender.Text = "▼"
        Me.btnCalender.UseVisualStyleBackColor = True
        '
        'pnlSystemDate
        '
        Me.pnlSystemDate.Controls.Add(Me.lblSystemDateTitle)
        Me.pnlSystemDate.Controls.Add(Me.btnCalender)
        Me.pnlSystemDate.Controls.Add(Me.txtSystemDate)
        Me.pnlSystemDate.Location = New System.Drawing.Point(0, 83)
        Me.pnlSystemDate.Name = "pnlSystemDate"
        Me.pnlSystemDate.Size = New System.Drawing.Size(212, 29)
        Me.pnlSystemDate.TabIndex = 0
        Me.pnlSystemDate.Visible = False
        '
        'lblNews
        '
        Me.lblNews.AutoSize = True
        Me.lblNews.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNews.Location = New System.Drawing.Point(475, 571)
        Me.lblNews.Name = "lblNews"
        Me.lblNews.Size = New System.Drawing.Size(67, 13)
        Me.lblNews.TabIndex = 0
        Me.lblNews.Text = "お知らせ"
        '
        'txtNews
        '
        Me.txtNews.AllSelected = True
        Me.txtNews.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNews.Location = New System.Drawing.Point(338, 592)
        Me.txtNews.Multiline = True
        Me.txtNews.Name = "txtNews"
        Me.txtNews.ReadOnly = True
        Me.txtNews.Size = New System.Drawing.Size(346, 98)
        Me.txtNews.TabIndex = 1
        Me.txtNews.TabStop = False
        '
        'btnEmployResultJudgment
        '
        Me.btnEmployResultJudgment.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmployResultJudgment.Location = New System.Drawing.Point(685, 105)
        Me.btnEmployResultJudgment.Name = "btnEmployResultJudgment"
        Me.btnEmployResultJudgment.Size = New System.Drawing.Size(90, 77)
        Me.btnEmployResultJudgment.TabIndex = 7
        Me.btnEmployResultJudgment.Text = "合否登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&H)"
        Me.btnEmployResultJudgment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmployResultJudgment.UseVisualStyleBackColor = True
        '
        'btnEmployResultNotice
        '
        Me.btnEmployResultNotice.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEmployResultNotice.Location = New System.Drawing.Point(781, 105)
        Me.btnEmployResultNotice.Name = "btnEmployResultNotice"
        Me.btnEmployResultNotice.Size = New System.Drawing.Size(90, 77)
        Me.btnEmployResultNotice.TabIndex = 8
        Me.btnEmployResultNotice.Text = "採用試験" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "結果通知" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&I)"
        Me.btnEmployResultNotice.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEmployResultNotice.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnEntryInput)
        Me.pnlButtons.Controls.Add(Me.btnEntryList)
        Me.pnlButtons.Controls.Add(Me.btnExamineeList)
        Me.pnlButtons.Controls.Add(Me.btnEmployResultNotice)
        Me.pnlButtons.Controls.Add(Me.btnEmployResultInput)
        Me.pnlButtons.Controls.Add(Me.btnEmployInput)
        Me.pnlButtons.Controls.Add(Me.btnEmployPreparations)
        Me.pnlButtons.Controls.Add(Me.btnBriefingPreparations)
        Me.pnlButtons.Controls.Add(Me.btnEmployResultJudgment)
        Me.pnlButtons.Location = New System.Drawing.Point(53, 172)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(917, 221)
        Me.pnlButtons.TabIndex = 0
        '
        'Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.txtNews)
        Me.Controls.Add(Me.lblNews)
        Me.Controls.Add(Me.lblEmploy)
        Me.Controls.Add(Me.pnlSystemDate)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "Menu"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.btnF9, 0)
        Me.Controls.SetChildIndex(Me.btnF8, 0)
        Me.Controls.SetChildIndex(Me.btnF10, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.btnF7, 0)
        Me.Controls.SetChildIndex(Me.btnF6, 0)
        Me.Controls.SetChildIndex(Me.btnF3, 0)
        Me.Controls.SetChildIndex(Me.pnlButtons, 0)
        Me.Controls.SetChildIndex(Me.pnlSystemDate, 0)
        Me.Controls.SetChildIndex(Me.lblEmploy, 0)
        Me.Controls.SetChildIndex(Me.lblNews, 0)
        Me.Controls.SetChildIndex(Me.txtNews, 0)
        Me.Controls.SetChildIndex(Me.lblFormTitle, 0)
        Me.Controls.SetChildIndex(Me.btnEsc, 0)
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF2, 0)
        Me.Controls.SetChildIndex(Me.btnF4, 0)
        Me.Controls.SetChildIndex(Me.btnF5, 0)
        Me.Controls.SetChildIndex(Me.btnF12, 0)
        Me.pnlSystemDate.ResumeLayout(False)
        Me.pnlSystemDate.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEmploy As System.Windows.Forms.Label
    Friend WithEvents btnEntryInput As System.Windows.Forms.Button
    Friend WithEvents btnEntryList As System.Windows.Forms.Button
    Friend WithEvents btnEmployResultInput As System.Windows.Forms.Button
    Friend WithEvents btnEmployInput As System.Windows.Forms.Button
    Friend WithEvents btnEmployPreparations As System.Windows.Forms.Button
    Friend WithEvents btnExamineeList As System.Windows.Forms.Button
    Friend WithEvents btnBriefingPreparations As System.Windows.Forms.Button
    Friend WithEvents lblSystemDateTitle As System.Windows.Forms.Label
    Friend WithEvents txtSystemDate As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents btnCalender As Smart.Common.ControlLibrary.CalenderButton
    Friend WithEvents pnlSystemDate As System.Windows.Forms.Panel
    Friend WithEvents lblNews As System.Windows.Forms.Label
    Friend WithEvents txtNews As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents btnEmployResultJudgment As System.Windows.Forms.Button
    Friend WithEvents btnEmployResultNotice As System.Windows.Forms.Button
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

End Class
