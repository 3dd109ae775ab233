<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordChange
    Inherits TellaNex.Common.Forms.BaseForm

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
        Me.lblOldPasswordTitle = New System.Windows.Forms.Label()
        Me.txtOldPassword = New Smart.Common.ControlLibrary.TextBox()
        Me.txtNewPassword = New Smart.Common.ControlLibrary.TextBox()
        Me.lblNewPasswordTitle = New System.Windows.Forms.Label()
        Me.txtNewPassword2 = New Smart.Common.ControlLibrary.TextBox()
        Me.lblNewPassword2Title = New System.Windows.Forms.Label()
        Me.lblAccountIdTitle = New System.Windows.Forms.Label()
        Me.lblAccountId = New Smart.Common.ControlLibrary.Label()
        Me.SuspendLayout()
        '
        'btnEsc
        '
        Me.btnEsc.Text = "戻る" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esc"
        '
        'btnF12
        '
        Me.btnF12.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "パスワード変更"
        '
        'lblOldPasswordTitle
        '
        Me.lblOldPasswordTitle.AutoSize = True
        Me.lblOldPasswordTitle.Location = New System.Drawing.Point(307, 290)
        Me.lblOldPasswordTitle.Name = "lblOldPasswordTitle"
        Me.lblOldPasswordTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblOldPasswordTitle.TabIndex = 0
        Me.lblOldPasswordTitle.Text = "旧パスワード"
        '
        'txtOldPassword
        '
        Me.txtOldPassword.AllSelected = True
        Me.txtOldPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldPassword.Location = New System.Drawing.Point(480, 286)
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.txtOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPassword.Size = New System.Drawing.Size(147, 20)
        Me.txtOldPassword.TabIndex = 1
        Me.txtOldPassword.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.AllSelected = True
        Me.txtNewPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNewPassword.Location = New System.Drawing.Point(480, 323)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(147, 20)
        Me.txtNewPassword.TabIndex = 2
        Me.txtNewPassword.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'lblNewPasswordTitle
        '
        Me.lblNewPasswordTitle.AutoSize = True
        Me.lblNewPasswordTitle.Location = New System.Drawing.Point(307, 327)
        Me.lblNewPasswordTitle.Name = "lblNewPasswordTitle"
        Me.lblNewPasswordTitle.Size = New System.Drawing.Size(91, 13)
        Me.lblNewPasswordTitle.TabIndex = 0
        Me.lblNewPasswordTitle.Text = "新パスワード"
        '
        'txtNewPassword2
        '
        Me.txtNewPassword2.AllSelected = True
        Me.txtNewPassword2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNewPassword2.Location = New System.Drawing.Point(480, 360)
        Me.txtNewPassword2.Name = "txtNewPassword2"
        Me.txtNewPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword2.Size = New System.Drawing.Size(147, 20)
        Me.txtNewPassword2.TabIndex = 3
        Me.txtNewPassword2.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'lblNewPassword2Title
        '
        Me.lblNewPassword2Title.AutoSize = True
        Me.lblNewPassword2Title.Location = New System.Drawing.Point(307, 364)
        Me.lblNewPassword2Title.Name = "lblNewPassword2Title"
        Me.lblNewPassword2Title.Size = New System.Drawing.Size(147, 13)
        Me.lblNewPassword2Title.TabIndex = 0
        Me.lblNewPassword2Title.Text = "新パスワード(確認用)"
        '
        'lblAccountIdTitle
        '
        Me.lblAccountIdTitle.AutoSize = True
        Me.lblAccountIdTitle.Location = New System.Drawing.Point(307, 253)
        Me.lblAccountIdTitle.Name = "lblAccountIdTitle"
        Me.lblAccountIdTitle.Size = New System.Drawing.Size(77, 13)
        Me.lblAccountIdTitle.TabIndex = 0
        Me.lblAccountIdTitle.Text = "ログインID"
        '
        'lblAccountId
        '
        Me.lblAccountId.AutoSize = True
        Me.lblAccountId.Location = New System.Drawing.Point(480, 253)
        Me.lblAccountId.Name = "lblAccountId"
        Me.lblAccountId.Size = New System.Drawing.Size(147, 13)
        Me.lblAccountId.TabIndex = 0
        Me.lblAccountId.Text = "xxxxxxxxxOxxxxxxxxxO"
        '
        'PasswordChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblAccountId)
        Me.Controls.Add(Me.lblAccountIdTitle)
        Me.Controls.Add(Me.txtNewPassword2)
        Me.Controls.Add(Me.lblNewPassword2Title)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.lblNewPasswordTitle)
        Me.Controls.Add(Me.txtOldPassword)
        Me.Controls.Add(Me.lblOldPasswordTitle)
        Me.Name = "PasswordChange"
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblOldPasswordTitle, 0)
        Me.Controls.SetChildIndex(Me.txtOldPassword, 0)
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
        Me.Controls.SetChildIndex(Me.lblNewPasswordTitle, 0)
        Me.Controls.SetChildIndex(Me.txtNewPassword, 0)
        Me.Controls.SetChildIndex(Me.lblNewPassword2Title, 0)
        Me.Controls.SetChildIndex(Me.txtNewPassword2, 0)
        Me.Controls.SetChildIndex(Me.lblAccountIdTitle, 0)
        Me.Controls.SetChildIndex(Me.lblAccountId, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOldPasswordTitle As System.Windows.Forms.Label
    Friend WithEvents txtOldPassword As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblNewPasswordTitle As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword2 As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblNewPassword2Title As System.Windows.Forms.Label
    Friend WithEvents lblAccountIdTitle As System.Windows.Forms.Label
    Friend WithEvents lblAccountId As Smart.Common.ControlLibrary.Label
    Friend WithEvents txtNewPassword As Smart.Common.ControlLibrary.TextBox

End Class
