<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Me.components = New System.ComponentModel.Container()
        Me.picLogoImage = New System.Windows.Forms.PictureBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblSystemName = New System.Windows.Forms.Label()
        Me.lblLoginIDTitle = New System.Windows.Forms.Label()
        Me.lblPasswordTitle = New System.Windows.Forms.Label()
        Me.lblNews = New System.Windows.Forms.Label()
        Me.txtLoginID = New Smart.Common.ControlLibrary.TextBox()
        Me.txtPassword = New Smart.Common.ControlLibrary.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNews = New Smart.Common.ControlLibrary.TextBox()
        Me.lblDebugModeMessage = New Smart.Common.ControlLibrary.Label()
        Me.lblLicenseMessage = New Smart.Common.ControlLibrary.Label()
        CType(Me.picLogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEsc
        '
        Me.btnEsc.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esc"
        '
        'btnF1
        '
        Me.btnF1.Text = "ﾃﾞｰﾀﾍﾞｰｽ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接続情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F1"
        '
        'btnF12
        '
        Me.btnF12.Text = "OK" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF3
        '
        Me.btnF3.Text = "お知らせ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "編集" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F3"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.TabIndex = 19
        Me.lblFormTitle.Text = "ログイン"
        Me.ttipDescription.SetToolTip(Me.lblFormTitle, "画面名です")
        '
        'picLogoImage
        '
        Me.picLogoImage.Location = New System.Drawing.Point(37, 120)
        Me.picLogoImage.Name = "picLogoImage"
        Me.picLogoImage.Size = New System.Drawing.Size(81, 72)
        Me.picLogoImage.TabIndex = 16
        Me.picLogoImage.TabStop = False
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("ＭＳ ゴシック", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCompanyName.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCompanyName.Location = New System.Drawing.Point(0, 210)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(1019, 58)
        Me.lblCompanyName.TabIndex = 0
        Me.lblCompanyName.Text = "株式会社 サンプル商事"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSystemName
        '
        Me.lblSystemName.Font = New System.Drawing.Font("ＭＳ ゴシック", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSystemName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSystemName.Location = New System.Drawing.Point(-1, 293)
        Me.lblSystemName.Name = "lblSystemName"
        Me.lblSystemName.Size = New System.Drawing.Size(1019, 60)
        Me.lblSystemName.TabIndex = 0
        Me.lblSystemName.Text = "SMART人事 採用管理"
        Me.lblSystemName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoginIDTitle
        '
        Me.lblLoginIDTitle.AutoSize = True
        Me.lblLoginIDTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLoginIDTitle.Location = New System.Drawing.Point(382, 429)
        Me.lblLoginIDTitle.Name = "lblLoginIDTitle"
        Me.lblLoginIDTitle.Size = New System.Drawing.Size(83, 13)
        Me.lblLoginIDTitle.TabIndex = 0
        Me.lblLoginIDTitle.Text = "ログインID"
        '
        'lblPasswordTitle
        '
        Me.lblPasswordTitle.AutoSize = True
        Me.lblPasswordTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPasswordTitle.Location = New System.Drawing.Point(382, 471)
        Me.lblPasswordTitle.Name = "lblPasswordTitle"
        Me.lblPasswordTitle.Size = New System.Drawing.Size(82, 13)
        Me.lblPasswordTitle.TabIndex = 0
        Me.lblPasswordTitle.Text = "パスワード"
        '
        'lblNews
        '
        Me.lblNews.AutoSize = True
        Me.lblNews.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNews.Location = New System.Drawing.Point(476, 571)
        Me.lblNews.Name = "lblNews"
        Me.lblNews.Size = New System.Drawing.Size(67, 13)
        Me.lblNews.TabIndex = 0
        Me.lblNews.Text = "お知らせ"
        '
        'txtLoginID
        '
        Me.txtLoginID.AllSelected = True
        Me.txtLoginID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLoginID.Location = New System.Drawing.Point(483, 426)
        Me.txtLoginID.MaxLength = 20
        Me.txtLoginID.Name = "txtLoginID"
        Me.txtLoginID.Size = New System.Drawing.Size(155, 20)
        Me.txtLoginID.TabIndex = 1
        Me.txtLoginID.Text = "XXXXXXXXXOXXXXXXXXXO"
        '
        'txtPassword
        '
        Me.txtPassword.AllSelected = True
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(483, 468)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(155, 20)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.Text = "w"
        '
        'txtNews
        '
        Me.txtNews.AllSelected = True
        Me.txtNews.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNews.Location = New System.Drawing.Point(336, 592)
        Me.txtNews.Multiline = True
        Me.txtNews.Name = "txtNews"
        Me.txtNews.ReadOnly = True
        Me.txtNews.Size = New System.Drawing.Size(346, 98)
        Me.txtNews.TabIndex = 3
        Me.txtNews.TabStop = False
        '
        'lblDebugModeMessage
        '
        Me.lblDebugModeMessage.BorderColor = System.Drawing.Color.Red
        Me.lblDebugModeMessage.BorderStyle = Smart.Common.ControlLibrary.BorderStyles.DoubleBorder
        Me.lblDebugModeMessage.BorderWidth = 8.0!
        Me.lblDebugModeMessage.Location = New System.Drawing.Point(12, 426)
        Me.lblDebugModeMessage.Name = "lblDebugModeMessage"
        Me.lblDebugModeMessage.Size = New System.Drawing.Size(275, 172)
        Me.lblDebugModeMessage.TabIndex = 103
        Me.lblDebugModeMessage.Text = "□■□■現在デバッグモードです■□■□" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "プロジェクトのプロパティを開き、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "[ﾃﾞﾊﾞｯｸﾞ]-[開始ｵﾌﾟｼｮﾝ]-[ｺﾏﾝﾄﾞﾗｲﾝ引数]" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "の値をクリアすれば解除されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "※デバッグモードを解除すると製品版用のレジストリを見ることになりますので注意してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "※Exeから直接実行する場合はデバッグモードにはなりません。"
        Me.lblDebugModeMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicenseMessage
        '
        Me.lblLicenseMessage.BorderColor = System.Drawing.Color.Red
        Me.lblLicenseMessage.BorderStyle = Smart.Common.ControlLibrary.BorderStyles.DoubleBorder
        Me.lblLicenseMessage.BorderWidth = 8.0!
        Me.lblLicenseMessage.Location = New System.Drawing.Point(686, 429)
        Me.lblLicenseMessage.Name = "lblLicenseMessage"
        Me.lblLicenseMessage.Size = New System.Drawing.Size(320, 121)
        Me.lblLicenseMessage.TabIndex = 104
        Me.lblLicenseMessage.Text = "□■□■現在ライセンスはフリーです■□■□" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "プロジェクト内のConstantDefineにあるg_isLicenseFree定数の値で切り替えられます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "g_isLicenseFree=True：ライセンス有効" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　　　　　　False：ライセンスフリー"
        Me.lblLicenseMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblLicenseMessage)
        Me.Controls.Add(Me.lblDebugModeMessage)
        Me.Controls.Add(Me.txtNews)
        Me.Controls.Add(Me.lblLoginIDTitle)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblNews)
        Me.Controls.Add(Me.lblPasswordTitle)
        Me.Controls.Add(Me.txtLoginID)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.picLogoImage)
        Me.Controls.Add(Me.lblSystemName)
        Me.F1IsRequest = False
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "Login"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lblSystemName, 0)
        Me.Controls.SetChildIndex(Me.picLogoImage, 0)
        Me.Controls.SetChildIndex(Me.lblFormTitle, 0)
        Me.Controls.SetChildIndex(Me.btnEsc, 0)
        Me.Controls.SetChildIndex(Me.txtPassword, 0)
        Me.Controls.SetChildIndex(Me.txtLoginID, 0)
        Me.Controls.SetChildIndex(Me.lblPasswordTitle, 0)
        Me.Controls.SetChildIndex(Me.lblNews, 0)
        Me.Controls.SetChildIndex(Me.lblCompanyName, 0)
        Me.Controls.SetChildIndex(Me.lblLoginIDTitle, 0)
        Me.Controls.SetChildIndex(Me.txtNews, 0)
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
        Me.Controls.SetChildIndex(Me.lblDebugModeMessage, 0)
        Me.Controls.SetChildIndex(Me.lblLicenseMessage, 0)
        CType(Me.picLogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picLogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents lblSystemName As System.Windows.Forms.Label
    Friend WithEvents lblLoginIDTitle As System.Windows.Forms.Label
    Friend WithEvents lblPasswordTitle As System.Windows.Forms.Label
    Friend WithEvents lblNews As System.Windows.Forms.Label
    Friend WithEvents txtLoginID As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtPassword As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtNews As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblDebugModeMessage As Smart.Common.ControlLibrary.Label
    Friend WithEvents lblLicenseMessage As Smart.Common.ControlLibrary.Label
End Class
