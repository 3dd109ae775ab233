Namespace Common.Forms

    ''' <summary>
    ''' ライセンスファイル登録画面
    ''' </summary>
    ''' <remarks>
    ''' ビルドのためだけに存在する(メニューは F10 の処理を外すため呼ばれない)。
    ''' ライセンスの登録・認証は一切行わない。
    ''' </remarks>
    Public Class LicenseFileEntry
        Inherits BaseForm

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="loginInfo">ログイン情報(暗号化文字列)</param>
        ''' <param name="solutionName">ソリューション名</param>
        ''' <param name="systemName">システム名</param>
        Public Sub New(ByVal loginInfo As String, ByVal solutionName As String, ByVal systemName As String)
            ' The constructor parameters are not read; only the captions and the F1 state of the
            ' base form are set, inside one suspended layout pass.
            Me.SuspendLayout()
            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.lblFormTitle.Text = "ライセンスファイル登録"
            ' Clearing F1IsRequest, blanking the F1 caption down to its key name and setting a
            ' full-width space as its tooltip turns off the base form's F1 request entry on this
            ' screen, the same three steps RequestInput uses.
            Me.F1IsRequest = False
            Me.btnF1.Text = vbCrLf & vbCrLf & "F1"
            Me.ttipDescription.SetToolTip(Me.btnF1, "　")
            Me.Name = "LicenseFileEntry"
            Me.ResumeLayout(False)
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' Escキー時処理
        ''' </summary>
        Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
            ' Esc only closes the form; nothing is saved or checked first.
            Me.Close()
        End Sub
#End Region

    End Class

End Namespace
