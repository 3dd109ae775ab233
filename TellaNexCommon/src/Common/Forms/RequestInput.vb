Imports System.IO
Imports System.Text

Namespace Common.Forms

    ''' <summary>
    ''' 要望入力画面
    ''' </summary>
    ''' <remarks>
    ''' 入力された要望を、日時・操作者・呼び出し元画面とともに
    ''' データフォルダの Request.log に追記する。
    ''' </remarks>
    Public Class RequestInput
        Inherits BaseForm

#Region " Field "
        ''' <summary>要望ファイル名</summary>
        Public Const REQUEST_FILE_NAME As String = "Request.log"

        ''' <summary>
        ''' The two header labels get their text only in the Load handler, from OwnerFormTitle and
        ''' the decrypted login info.
        ''' </summary>
        Private lblOwnerFormTitle As System.Windows.Forms.Label
        Private lblOperatorTitle As System.Windows.Forms.Label
        Private lblRequestTitle As System.Windows.Forms.Label
        ''' <summary>
        ''' Multiline box that accepts Enter as a line break, so the request can span several lines;
        ''' those breaks are written to the log unchanged.
        ''' </summary>
        Private txtRequest As System.Windows.Forms.TextBox
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="loginInfo">ログイン情報(暗号化文字列)</param>
        ''' <param name="ownerFormTitle">呼び出し元画面のタイトル</param>
        Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
            InitializeComponent()
            ' m_loginInfo is the base form's field; the decrypted object supplies the operator
            ' name shown at Load and the operator ID and name written when saving.
            m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
            ' Kept in the base property so both the header label and the saved entry name the
            ' screen the request was raised from.
            Me.OwnerFormTitle = ownerFormTitle
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblOwnerFormTitle = New System.Windows.Forms.Label()
            Me.lblOperatorTitle = New System.Windows.Forms.Label()
            Me.lblRequestTitle = New System.Windows.Forms.Label()
            Me.txtRequest = New System.Windows.Forms.TextBox()
            Me.SuspendLayout()

            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.btnF12.Text = "登録" & vbCrLf & vbCrLf & "F12"
            Me.lblFormTitle.Text = "要望入力"

            Me.lblOwnerFormTitle.AutoSize = True
            Me.lblOwnerFormTitle.Location = New System.Drawing.Point(160, 110)

            Me.lblOperatorTitle.AutoSize = True
            Me.lblOperatorTitle.Location = New System.Drawing.Point(160, 140)

            Me.lblRequestTitle.AutoSize = True
            Me.lblRequestTitle.Location = New System.Drawing.Point(160, 180)
            Me.lblRequestTitle.Text = "要望内容"

            Me.txtRequest.Multiline = True
            Me.txtRequest.AcceptsReturn = True
            Me.txtRequest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.txtRequest.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me.txtRequest.Location = New System.Drawing.Point(160, 200)
            Me.txtRequest.Size = New System.Drawing.Size(700, 360)
            Me.txtRequest.TabIndex = 1

            Me.Controls.Add(Me.lblOwnerFormTitle)
            Me.Controls.Add(Me.lblOperatorTitle)
            Me.Controls.Add(Me.lblRequestTitle)
            Me.Controls.Add(Me.txtRequest)
            Me.F1IsRequest = False
            Me.btnF1.Text = vbCrLf & vbCrLf & "F1"
            Me.ttipDescription.SetToolTip(Me.btnF1, "　")
            Me.Name = "RequestInput"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' Loadイベント
        ''' </summary>
        Private Sub RequestInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                ttipDescription.SetToolTip(Me.btnEsc, "登録せずに戻ります")
                ttipDescription.SetToolTip(Me.btnF12, "要望を登録します")
                ttipDescription.SetToolTip(Me.txtRequest, "要望を入力してください")

                ' Filled at Load rather than in the constructor, so both values are already set by
                ' the time the labels are drawn.
                Me.lblOwnerFormTitle.Text = String.Format("画面：{0}", Me.OwnerFormTitle)
                Me.lblOperatorTitle.Text = String.Format("操作者：{0}", m_loginInfo.OperatorName)
                Me.txtRequest.Focus()
            Catch ex As Exception
                ' Any failure while filling the labels is shown as a message, and the form still
                ' opens.
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' Escキー時処理
        ''' </summary>
        Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' F12キー時処理(要望を登録する)
        ''' </summary>
        Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
            Try
                ' Whitespace-only input counts as empty. Focus moves back to the box before
                ' throwing, so after the Catch shows the message the user can type straight away.
                If Me.txtRequest.Text.Trim().Length = 0 Then
                    Me.txtRequest.Focus()
                    ' Thrown rather than returned so the empty-input message goes through the same
                    ' Catch as file errors.
                    Throw New ArgumentException("要望を入力してください")
                End If

                ' The folder path and file name are joined with no separator added, so
                ' g_rootDirDataDirPath must already end with one. The current local time and the
                ' operator fields from the decrypted login info are written with the text.
                AppendRequest(String.Format("{0}{1}", TellaNex.Define.VariableDefine.g_rootDirDataDirPath, REQUEST_FILE_NAME), _
                              Now, m_loginInfo.OperatorID, m_loginInfo.OperatorName, Me.OwnerFormTitle, Me.txtRequest.Text)

                ' DialogResult becomes OK only after the append succeeds; if AppendRequest throws,
                ' the Catch shows the error and the form stays open with the text intact.
                ShowInformationMessage("要望を登録しました", FormTitle, 100)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub
#End Region

#Region " Method "
        ''' <summary>
        ''' 要望をファイルに追記する
        ''' </summary>
        ''' <param name="filePath">要望ファイルのパス</param>
        ''' <param name="requestTime">日時</param>
        ''' <param name="operatorID">操作者ID</param>
        ''' <param name="operatorName">操作者名</param>
        ''' <param name="ownerFormTitle">呼び出し元画面のタイトル</param>
        ''' <param name="requestText">要望内容</param>
        Public Shared Sub AppendRequest(ByVal filePath As String, ByVal requestTime As Date, ByVal operatorID As Decimal, _
                                        ByVal operatorName As String, ByVal ownerFormTitle As String, ByVal requestText As String)
            ' Each entry is a header line, the request text and a dash separator line, so entries
            ' can be told apart when read in sequence. The header looks like "[yyyy/MM/dd
            ' HH:mm:ss] 操作者：<ID> <name> 画面：<title>", with the ID in default Decimal formatting.
            Dim sb As New StringBuilder()
            sb.AppendFormat("[{0}] 操作者：{1} {2} 画面：{3}", requestTime.ToString("yyyy/MM/dd HH:mm:ss"), operatorID, operatorName, ownerFormTitle)
            sb.Append(vbCrLf)
            ' Only trailing whitespace and line breaks are removed, so the separator line follows
            ' the text directly; leading spaces and inner line breaks are kept.
            sb.Append(requestText.TrimEnd())
            sb.Append(vbCrLf)
            sb.Append("----------------------------------------")
            sb.Append(vbCrLf)
            ' AppendAllText creates the file when it does not exist and appends otherwise, but it
            ' throws if the folder is missing. UTF8Encoding(False) never writes a byte-order mark.
            File.AppendAllText(filePath, sb.ToString(), New UTF8Encoding(False))
        End Sub
#End Region

    End Class

End Namespace
