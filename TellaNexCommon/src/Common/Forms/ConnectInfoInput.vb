Imports System.IO
Imports Smart.Common.ConfigurationSettings

Namespace Common.Forms

    ''' <summary>
    ''' データベース接続情報入力画面
    ''' </summary>
    ''' <remarks>
    ''' データフォルダの app.config (セクション DataBaseSettings) の
    ''' DataBaseType / ServerName / DataBaseName を編集する。
    ''' 登録(F12)で保存して DialogResult.OK、戻る(Esc)で DialogResult.Cancel を返す。
    ''' </remarks>
    Public Class ConnectInfoInput
        Inherits BaseForm

#Region " Field "
        ''' <summary>設定ファイルのセクション名</summary>
        Private Const SECTION_NAME As String = "DataBaseSettings"
        ''' <summary>既定のデータベースの種類</summary>
        Private Const DEFAULT_DATABASE_TYPE As String = "PostgreSQL"

        Private lblDataBaseTypeTitle As System.Windows.Forms.Label
        Private lblServerNameTitle As System.Windows.Forms.Label
        Private lblDataBaseNameTitle As System.Windows.Forms.Label
        Private cmbDataBaseType As System.Windows.Forms.ComboBox
        Private txtServerName As System.Windows.Forms.TextBox
        Private txtDataBaseName As System.Windows.Forms.TextBox
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerFormTitle">呼び出し元画面のタイトル</param>
        Public Sub New(ByVal ownerFormTitle As String)
            ' Chaining to the parameterless constructor makes sure the controls exist before the
            ' owner title is stored.
            Me.New()
            Me.OwnerFormTitle = ownerFormTitle
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblDataBaseTypeTitle = New System.Windows.Forms.Label()
            Me.lblServerNameTitle = New System.Windows.Forms.Label()
            Me.lblDataBaseNameTitle = New System.Windows.Forms.Label()
            Me.cmbDataBaseType = New System.Windows.Forms.ComboBox()
            Me.txtServerName = New System.Windows.Forms.TextBox()
            Me.txtDataBaseName = New System.Windows.Forms.TextBox()
            Me.SuspendLayout()

            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.btnF12.Text = "登録" & vbCrLf & vbCrLf & "F12"
            Me.lblFormTitle.Text = "データベース接続情報入力"

            Me.lblDataBaseTypeTitle.AutoSize = True
            Me.lblDataBaseTypeTitle.Location = New System.Drawing.Point(300, 250)
            Me.lblDataBaseTypeTitle.Text = "データベースの種類"

            Me.cmbDataBaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
            Me.cmbDataBaseType.Items.Add(DEFAULT_DATABASE_TYPE)
            Me.cmbDataBaseType.Location = New System.Drawing.Point(460, 246)
            Me.cmbDataBaseType.Size = New System.Drawing.Size(250, 20)
            Me.cmbDataBaseType.TabIndex = 1

            Me.lblServerNameTitle.AutoSize = True
            Me.lblServerNameTitle.Location = New System.Drawing.Point(300, 290)
            Me.lblServerNameTitle.Text = "サーバー名"

            Me.txtServerName.ImeMode = System.Windows.Forms.ImeMode.Disable
            Me.txtServerName.Location = New System.Drawing.Point(460, 286)
            Me.txtServerName.Size = New System.Drawing.Size(250, 20)
            Me.txtServerName.TabIndex = 2

            Me.lblDataBaseNameTitle.AutoSize = True
            Me.lblDataBaseNameTitle.Location = New System.Drawing.Point(300, 330)
            Me.lblDataBaseNameTitle.Text = "データベース名"

            Me.txtDataBaseName.ImeMode = System.Windows.Forms.ImeMode.Disable
            Me.txtDataBaseName.Location = New System.Drawing.Point(460, 326)
            Me.txtDataBaseName.Size = New System.Drawing.Size(250, 20)
            Me.txtDataBaseName.TabIndex = 3

            Me.Controls.Add(Me.lblDataBaseTypeTitle)
            Me.Controls.Add(Me.cmbDataBaseType)
            Me.Controls.Add(Me.lblServerNameTitle)
            Me.Controls.Add(Me.txtServerName)
            Me.Controls.Add(Me.lblDataBaseNameTitle)
            Me.Controls.Add(Me.txtDataBaseName)
            Me.F1IsRequest = False
            Me.btnF1.Text = vbCrLf & vbCrLf & "F1"
            Me.ttipDescription.SetToolTip(Me.btnF1, "　")
            Me.Name = "ConnectInfoInput"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub
#End Region

#Region " Property "
        ''' <summary>
        ''' 設定ファイル(app.config)のパス
        ''' </summary>
        Public ReadOnly Property SettingFilePath() As String
            Get
                ' The data folder path and "app.config" are joined with no separator, so this
                ' relies on g_rootDirDataDirPath already ending with one.
                Return String.Format("{0}{1}", TellaNex.Define.VariableDefine.g_rootDirDataDirPath, "app.config")
            End Get
        End Property
#End Region

#Region " Event "
        ''' <summary>
        ''' Loadイベント(現在の設定を表示する)
        ''' </summary>
        Private Sub ConnectInfoInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                ttipDescription.SetToolTip(Me.btnEsc, "登録せずに戻ります")
                ttipDescription.SetToolTip(Me.btnF12, "接続情報を登録します")
                ttipDescription.SetToolTip(Me.cmbDataBaseType, "データベースの種類を入力してください")
                ttipDescription.SetToolTip(Me.txtServerName, "サーバー名を入力してください")
                ttipDescription.SetToolTip(Me.txtDataBaseName, "データベース名を入力してください")

                ' The default type is set first, so it stays when the file is missing or has an
                ' empty DataBaseType; server and database names have no default and start blank.
                Me.cmbDataBaseType.Text = DEFAULT_DATABASE_TYPE
                If File.Exists(SettingFilePath) = True Then
                    Using appSet As New ApplicationSetting(SettingFilePath)
                        appSet.Open()
                        Dim dataBaseType As String = appSet.GetValue(SECTION_NAME, "DataBaseType")
                        ' Only a non-empty stored type replaces the default shown in the combo
                        ' box.
                        If dataBaseType.Equals(String.Empty) = False Then
                            Me.cmbDataBaseType.Text = dataBaseType
                        End If
                        ' Server and database names are copied exactly as stored, even when empty.
                        Me.txtServerName.Text = appSet.GetValue(SECTION_NAME, "ServerName")
                        Me.txtDataBaseName.Text = appSet.GetValue(SECTION_NAME, "DataBaseName")
                        appSet.Close()
                    End Using
                End If
            Catch ex As Exception
                ' A read failure is only reported, and the form stays open with whatever values
                ' were filled in before the failure.
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' Escキー時処理(保存せずに閉じる)
        ''' </summary>
        Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
            ' Cancel tells the caller that nothing was written to the settings file.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Sub

        ''' <summary>
        ''' F12キー時処理(保存して閉じる)
        ''' </summary>
        Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
            Try
                ' Fields are checked from top to bottom, and focus moves to the first empty one
                ' before the throw, so the message and the cursor point at the same field. Text
                ' made only of spaces counts as empty.
                If Me.cmbDataBaseType.Text.Trim().Length = 0 Then
                    Me.cmbDataBaseType.Focus()
                    Throw New ArgumentException("データベースの種類を入力してください")
                End If
                If Me.txtServerName.Text.Trim().Length = 0 Then
                    Me.txtServerName.Focus()
                    Throw New ArgumentException("サーバー名を入力してください")
                End If
                If Me.txtDataBaseName.Text.Trim().Length = 0 Then
                    Me.txtDataBaseName.Focus()
                    Throw New ArgumentException("データベース名を入力してください")
                End If

                ' The values are trimmed before saving, so leading and trailing spaces never reach
                ' the file.
                SaveSetting(Me.cmbDataBaseType.Text.Trim(), Me.txtServerName.Text.Trim(), Me.txtDataBaseName.Text.Trim())

                ' OK is set only after SaveSetting returns. If the save fails, control jumps to
                ' the Catch, the form stays open and the result is not OK.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub
#End Region

#Region " Method "
        ''' <summary>
        ''' 接続情報を設定ファイルに保存する(ファイルがなければ作成される)
        ''' </summary>
        ''' <param name="dataBaseType">データベースの種類</param>
        ''' <param name="serverName">サーバー名</param>
        ''' <param name="dataBaseName">データベース名</param>
        Private Sub SaveSetting(ByVal dataBaseType As String, ByVal serverName As String, ByVal dataBaseName As String)
            ' Opens the same file that Load reads, sets the three keys under one section and
            ' saves; this method writes no other keys.
            Using appSet As New ApplicationSetting(SettingFilePath)
                appSet.Open()
                appSet.SetValue(SECTION_NAME, "DataBaseType", dataBaseType)
                appSet.SetValue(SECTION_NAME, "ServerName", serverName)
                appSet.SetValue(SECTION_NAME, "DataBaseName", dataBaseName)
                appSet.Save()
                appSet.Close()
            End Using
        End Sub
#End Region

    End Class

End Namespace
