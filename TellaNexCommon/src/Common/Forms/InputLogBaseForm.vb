Namespace Common.Forms

    ''' <summary>
    ''' 入力履歴付きの業務画面の基底フォーム
    ''' Smart のテキストボックスは InputLogOutputListBox に lstInputLog を指定して入力履歴を表示する。
    ''' </summary>
    Public Class InputLogBaseForm
        Inherits BaseForm

        ''' <summary>削除完了</summary>
        Public Const NOTICE_DELETED As String = "削除しました"
        ''' <summary>登録確認</summary>
        Public Const CONFIRM_SAVE As String = "登録しますか？"
        ''' <summary>登録確認</summary>
        Public Const MESSAGE_BEFOR_ENTRY As String = "登録しますか？"
        ''' <summary>前の採用試験がない</summary>
        Public Const EMPLOY_TEST_ID_HEAD As String = "前の採用試験はありません"
        ''' <summary>次の採用試験がない</summary>
        Public Const EMPLOY_TEST_ID_TAIL As String = "次の採用試験はありません"

        ''' <summary>
        ''' Title label for the history list, positioned just above it (y=50 against the list's
        ''' y=64) so the two read as one block on the right side of the form.
        ''' </summary>
        Protected WithEvents lblInputLogTitle As System.Windows.Forms.Label
        ''' <summary>
        ''' Protected so derived screens can move or resize it. Text boxes get their history shown
        ''' here by naming this list as their output list, so the list itself needs no code in this
        ''' class.
        ''' </summary>
        Protected WithEvents lstInputLog As System.Windows.Forms.ListBox

        ''' <summary>
        ''' Both controls are created and added after MyBase.New, so they join the controls the base
        ''' form already built rather than replacing any of them.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.lblInputLogTitle = New System.Windows.Forms.Label()
            Me.lstInputLog = New System.Windows.Forms.ListBox()
            Me.lblInputLogTitle.AutoSize = True
            Me.lblInputLogTitle.Text = "入力履歴"
            Me.lblInputLogTitle.Location = New System.Drawing.Point(865, 50)
            Me.lstInputLog.Location = New System.Drawing.Point(868, 64)
            Me.lstInputLog.Size = New System.Drawing.Size(140, 160)
            ' Taking the list out of the tab order keeps Tab moving only between the input fields
            ' of the derived screen.
            Me.lstInputLog.TabStop = False
            Me.Controls.Add(Me.lblInputLogTitle)
            Me.Controls.Add(Me.lstInputLog)
        End Sub

    End Class

End Namespace
