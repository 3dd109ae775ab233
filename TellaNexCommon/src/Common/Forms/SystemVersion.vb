Imports System.Reflection

Namespace Common.Forms

    ''' <summary>
    ''' バージョン情報画面
    ''' </summary>
    ''' <remarks>
    ''' プログラムのタイトルとバージョン、ログイン情報のライセンス項目を表示する。
    ''' </remarks>
    Public Class SystemVersion
        Inherits BaseForm

#Region " Field "
        ''' <summary>
        ''' Drawn bold at 14 points above the other rows; its text is the assembly title set at
        ''' Load.
        ''' </summary>
        Private lblProgramTitle As System.Windows.Forms.Label
        Private lblVersionTitle As System.Windows.Forms.Label
        Private lblVersion As System.Windows.Forms.Label
        ''' <summary>
        ''' Each title label is paired with a value label that AddItem places on the same row.
        ''' </summary>
        Private lblLicenseNoTitle As System.Windows.Forms.Label
        Private lblLicenseNo As System.Windows.Forms.Label
        Private lblLicenserTitle As System.Windows.Forms.Label
        Private lblLicenser As System.Windows.Forms.Label
        Private lblTimeLimitTitle As System.Windows.Forms.Label
        Private lblTimeLimit As System.Windows.Forms.Label
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="loginInfo">ログイン情報(暗号化文字列)</param>
        Public Sub New(ByVal loginInfo As String)
            InitializeComponent()
            ' Decrypted once here; Load reads its licence fields and the F1 handler encrypts it
            ' again for RequestInput.
            m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblProgramTitle = New System.Windows.Forms.Label()
            Me.lblVersionTitle = New System.Windows.Forms.Label()
            Me.lblVersion = New System.Windows.Forms.Label()
            Me.lblLicenseNoTitle = New System.Windows.Forms.Label()
            Me.lblLicenseNo = New System.Windows.Forms.Label()
            Me.lblLicenserTitle = New System.Windows.Forms.Label()
            Me.lblLicenser = New System.Windows.Forms.Label()
            Me.lblTimeLimitTitle = New System.Windows.Forms.Label()
            Me.lblTimeLimit = New System.Windows.Forms.Label()
            Me.SuspendLayout()

            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.lblFormTitle.Text = "バージョン情報"

            Me.lblProgramTitle.AutoSize = True
            Me.lblProgramTitle.Font = New System.Drawing.Font(Me.Font.FontFamily, 14.0!, System.Drawing.FontStyle.Bold)
            Me.lblProgramTitle.Location = New System.Drawing.Point(300, 200)

            AddItem(Me.lblVersionTitle, "バージョン", Me.lblVersion, 260)
            AddItem(Me.lblLicenseNoTitle, "ライセンス番号", Me.lblLicenseNo, 300)
            AddItem(Me.lblLicenserTitle, "使用許諾者", Me.lblLicenser, 330)
            AddItem(Me.lblTimeLimitTitle, "使用期限", Me.lblTimeLimit, 360)

            Me.Controls.Add(Me.lblProgramTitle)
            Me.Name = "SystemVersion"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' 見出しと値のラベルを配置する
        ''' </summary>
        Private Sub AddItem(ByVal titleLabel As System.Windows.Forms.Label, ByVal title As String, _
                            ByVal valueLabel As System.Windows.Forms.Label, ByVal top As Integer)
            ' Titles always start at x=300 and values at x=450, both at the given top, so the rows
            ' passed in (260, 300, 330, 360) line up as two columns.
            titleLabel.AutoSize = True
            titleLabel.Location = New System.Drawing.Point(300, top)
            titleLabel.Text = title
            valueLabel.AutoSize = True
            valueLabel.Location = New System.Drawing.Point(450, top)
            Me.Controls.Add(titleLabel)
            Me.Controls.Add(valueLabel)
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' Loadイベント
        ''' </summary>
        Private Sub SystemVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                ttipDescription.SetToolTip(Me.btnEsc, "戻ります")

                ' GetEntryAssembly can return Nothing, for example when no managed entry point
                ' exists; the fallback is the assembly holding this form.
                Dim asm As [Assembly] = [Assembly].GetEntryAssembly()
                If asm Is Nothing Then
                    asm = [Assembly].GetExecutingAssembly()
                End If

                ' The simple assembly name is the default; a non-empty AssemblyTitle replaces it,
                ' while an empty title keeps the name.
                Dim title As String = asm.GetName().Name
                Dim attrs() As Object = asm.GetCustomAttributes(GetType(AssemblyTitleAttribute), False)
                If attrs.Length > 0 AndAlso CType(attrs(0), AssemblyTitleAttribute).Title.Length > 0 Then
                    title = CType(attrs(0), AssemblyTitleAttribute).Title
                End If

                Me.lblProgramTitle.Text = title
                ' Version.ToString gives all four parts of the assembly version,
                ' Major.Minor.Build.Revision.
                Me.lblVersion.Text = asm.GetName().Version.ToString()
                ' The licence fields are shown exactly as they are stored in the login info, with
                ' no formatting.
                Me.lblLicenseNo.Text = m_loginInfo.LicenseNo
                Me.lblLicenser.Text = m_loginInfo.Licenser
                Me.lblTimeLimit.Text = m_loginInfo.TimeLimit
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' F1キー時処理(要望入力)
        ''' </summary>
        Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
            Try
                ' RequestInput takes the encrypted string and decrypts it itself, so the login
                ' info is encrypted again here. FormTitle is passed so the request log names this
                ' screen, and Using disposes the dialog once it closes.
                Using dialog As New RequestInput(Classes.EncryptLoginInfo(m_loginInfo), Me.FormTitle)
                    dialog.ShowDialog()
                End Using
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' Escキー時処理
        ''' </summary>
        Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
            Me.Close()
        End Sub
#End Region

    End Class

End Namespace
