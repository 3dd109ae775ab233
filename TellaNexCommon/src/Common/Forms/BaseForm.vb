Namespace Common.Forms

    ''' <summary>
    ''' 業務画面の基底フォーム
    ''' ログイン情報・画面名・呼出元画面名を持つ。F1 は既定で要望入力ボタン。
    ''' </summary>
    Public Class BaseForm
        Inherits Smart.Common.InheritFormLibrary.BaseForm

        ''' <summary>前のデータがない</summary>
        Public Const Msg0004 As String = "前のデータはありません"
        ''' <summary>次のデータがない</summary>
        Public Const Msg0005 As String = "次のデータはありません"
        ''' <summary>削除完了</summary>
        Public Const Msg0012 As String = "削除しました"
        ''' <summary>登録確認</summary>
        Public Const Msg0050 As String = "登録しますか？"

        ''' <summary>ログイン情報</summary>
        Protected m_loginInfo As TellaNex.Define.StructureDefine.LoginInfoStructure

        ''' <summary>
        ''' Starts empty, and only the OwnerFormTitle setter changes it.
        ''' </summary>
        Private m_ownerFormTitle As String = String.Empty
        ''' <summary>
        ''' True by default. Setting the property only stores the flag, so a derived form that turns
        ''' it off must relabel F1 itself, as ConnectInfoInput does.
        ''' </summary>
        Private m_f1IsRequest As Boolean = True

        Public Sub New()
            MyBase.New()
            ' Every derived form gets this F1 label and tooltip. Because this runs in the base
            ' constructor, a derived form's own InitializeComponent can overwrite it afterwards.
            Me.btnF1.Text = "要望入力" & vbCrLf & vbCrLf & "F1"
            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")
        End Sub

        ''' <summary>画面名</summary>
        Public ReadOnly Property FormTitle() As String
            Get
                ' Reads the title label, so the value is whatever the derived form's
                ' InitializeComponent put there.
                Return Me.lblFormTitle.Text
            End Get
        End Property

        ''' <summary>呼出元の画面名(メニューから呼ばれたときは空)</summary>
        Public Property OwnerFormTitle() As String
            Get
                Return m_ownerFormTitle
            End Get
            Set(ByVal value As String)
                m_ownerFormTitle = value
            End Set
        End Property

        ''' <summary>F1 を要望入力に使うか(使わない画面は False にして F1 に別の機能を割り当てる)</summary>
        Public Property F1IsRequest() As Boolean
            Get
                Return m_f1IsRequest
            End Get
            Set(ByVal value As Boolean)
                m_f1IsRequest = value
            End Set
        End Property

    End Class

End Namespace
