Namespace Common.Exceptions

    ''' <summary>
    ''' 入力チェックエラー(メッセージは利用者に表示する)
    ''' </summary>
    Public Class InputItemCheckException
        Inherits ApplicationException

        ''' <summary>
        ''' The control the caller passes as the input item in error, stored as given with no check,
        ''' so Target returns exactly that control, or Nothing if Nothing was passed.
        ''' </summary>
        Private m_target As Control

        Public Sub New(ByVal target As Control, ByVal message As String)
            MyBase.New(message)
            m_target = target
        End Sub

        ''' <summary>エラーの入力項目</summary>
        Public ReadOnly Property Target() As Control
            Get
                Return m_target
            End Get
        End Property
    End Class

    ''' <summary>
    ''' ライセンスエラー
    ''' </summary>
    Public Class LicenseException
        Inherits ApplicationException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' ライセンスの種類。
    ''' メニューだけが取り込む名前空間に置く(System.Type を使う画面と名前が衝突しないように)。
    ''' </summary>
    Public Enum Type
        ''' <summary>
        ''' Numbering starts at 1, so a Type variable left at its default value of 0 matches none of
        ''' the named members.
        ''' </summary>
        Trial = 1
        Licensed = 2
        Monitor = 3
        LicenseError = 4
        Free = 5
    End Enum

End Namespace
