<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OperatorForm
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
        Me.lblOperatorIDTitle = New Smart.Common.ControlLibrary.Label
        Me.lblOperatorNameTitle = New Smart.Common.ControlLibrary.Label
        Me.lblAccountIDTitle = New Smart.Common.ControlLibrary.Label
        Me.txtAccountID = New Smart.Common.ControlLibrary.TextBox
        Me.txtOperatorName = New Smart.Common.ControlLibrary.TextBox
        Me.lblOperatorID = New Smart.Common.ControlLibrary.Label
        Me.lblAccountPasswordTitle = New Smart.Common.ControlLibrary.Label
        Me.txtAccountPassword = New Smart.Common.ControlLibrary.TextBox
        Me.lblEditModeTitle = New System.Windows.Forms.Label
        Me.lblEditMode = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnEsc
        '
        Me.btnEsc.Text = "戻る" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esc"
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
        Me.lblFormTitle.Text = "操作者追加削除"
        '
        'lblOperatorIDTitle
        '
        Me.lblOperatorIDTitle.AutoSize = True
        Me.lblOperatorIDTitle.Location = New System.Drawing.Point(26, 94)
        Me.lblOperatorIDTitle.Name = "lblOperatorIDTitle"
        Me.lblOperatorIDTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblOperatorIDTitle.TabIndex = 0
        Me.lblOperatorIDTitle.Text = "ＩＤ"
        '
        'lblOperatorNameTitle
        '
        Me.lblOperatorNameTitle.AutoSize = True
        Me.lblOperatorNameTitle.Location = New System.Drawing.Point(26, 118)
        Me.lblOperatorNameTitle.Name = "lblOperatorNameTitle"
        Me.lblOperatorNameTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblOperatorNameTitle.TabIndex = 0
        Me.lblOperatorNameTitle.Text = "操作者名"
        '
        'lblAccountIDTitle
        '
        Me.lblAccountIDTitle.AutoSize = True
        Me.lblAccountIDTitle.Location = New System.Drawing.Point(26, 146)
        Me.lblAccountIDTitle.Name = "lblAccountIDTitle"
        Me.lblAccountIDTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblAccountIDTitle.TabIndex = 0
        Me.lblAccountIDTitle.Text = "ログインＩＤ"
        '
        'txtAccountID
        '
        Me.txtAccountID.AllSelected = True
        Me.txtAccountID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccountID.Location = New System.Drawing.Point(145, 142)
        Me.txtAccountID.Name = "txtAccountID"
        Me.txtAccountID.Size = New System.Drawing.Size(153, 20)
        Me.txtAccountID.TabIndex = 2
        Me.txtAccountID.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtOperatorName
        '
        Me.txtOperatorName.AllSelected = True
        Me.txtOperatorName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOperatorName.Location = New System.Drawing.Point(145, 114)
        Me.txtOperatorName.Name = "txtOperatorName"
        Me.txtOperatorName.Size = New System.Drawing.Size(294, 20)
        Me.txtOperatorName.TabIndex = 1
        Me.txtOperatorName.Text = "xxxxxxxxxOxxxxxxxxxOxxxxxxxxxOxxxxxxxxxO"
        '
        'lblOperatorID
        '
        Me.lblOperatorID.Location = New System.Drawing.Point(145, 94)
        Me.lblOperatorID.Name = "lblOperatorID"
        Me.lblOperatorID.Size = New System.Drawing.Size(77, 12)
        Me.lblOperatorID.TabIndex = 0
        Me.lblOperatorID.Text = "999999999"
        Me.lblOperatorID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAccountPasswordTitle
        '
        Me.lblAccountPasswordTitle.AutoSize = True
        Me.lblAccountPasswordTitle.Location = New System.Drawing.Point(26, 174)
        Me.lblAccountPasswordTitle.Name = "lblAccountPasswordTitle"
        Me.lblAccountPasswordTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblAccountPasswordTitle.TabIndex = 0
        Me.lblAccountPasswordTitle.Text = "パスワード"
        '
        'txtAccountPassword
        '
        Me.txtAccountPassword.AllSelected = True
        Me.txtAccountPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccountPassword.Location = New System.Drawing.Point(145, 170)
        Me.txtAccountPassword.Name = "txtAccountPassword"
        Me.txtAccountPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAccountPassword.Size = New System.Drawing.Size(153, 20)
        Me.txtAccountPassword.TabIndex = 3
        Me.txtAccountPassword.Text = "xxxxxxxxxOxxxxxxxxxO"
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
        'lblEditMode
        '
        Me.lblEditMode.Location = New System.Drawing.Point(206, 293)
        Me.lblEditMode.Name = "lblEditMode"
        Me.lblEditMode.Size = New System.Drawing.Size(49, 13)
        Me.lblEditMode.TabIndex = 185
        Me.lblEditMode.Text = "111"
        Me.lblEditMode.Visible = False
        '
        'OperatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblEditMode)
        Me.Controls.Add(Me.lblEditModeTitle)
        Me.Controls.Add(Me.lblOperatorIDTitle)
        Me.Controls.Add(Me.lblOperatorNameTitle)
        Me.Controls.Add(Me.lblAccountPasswordTitle)
        Me.Controls.Add(Me.lblAccountIDTitle)
        Me.Controls.Add(Me.lblOperatorID)
        Me.Controls.Add(Me.txtAccountPassword)
        Me.Controls.Add(Me.txtOperatorName)
        Me.Controls.Add(Me.txtAccountID)
        Me.Name = "OperatorForm"
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.txtAccountID, 0)
        Me.Controls.SetChildIndex(Me.txtOperatorName, 0)
        Me.Controls.SetChildIndex(Me.txtAccountPassword, 0)
        Me.Controls.SetChildIndex(Me.lblOperatorID, 0)
        Me.Controls.SetChildIndex(Me.lblAccountIDTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAccountPasswordTitle, 0)
        Me.Controls.SetChildIndex(Me.lblOperatorNameTitle, 0)
        Me.Controls.SetChildIndex(Me.lblOperatorIDTitle, 0)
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
        Me.Controls.SetChildIndex(Me.lblEditModeTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEditMode, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOperatorIDTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblOperatorNameTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAccountIDTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblAccountPasswordTitle As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblOperatorID As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtOperatorName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAccountID As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAccountPassword As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblEditModeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEditMode As System.Windows.Forms.Label

End Class
