Namespace ControlLibrary

    ''' <summary>
    ''' マスク付きテキストボックス
    ''' </summary>
    ''' <remarks>
    ''' System.Windows.Forms.MaskedTextBox に次の機能を加える。
    ''' ・AllSelected：フォーカスを得たときに全選択する
    ''' ・入力履歴：InputLogSave が True のとき、確定（Validated）した値を新しい順に
    '''   InputLogKeepLimitxCounts 件まで覚え、フォーカスを得たときに InputLogOutputListBox に表示する。
    '''   ListBox の項目をクリック（または Enter キー）するとその値がこのボックスに入る（Text はリテラルを含む形で保存・復元する）。
    ''' </remarks>
    Public Class MaskedTextBox
        Inherits System.Windows.Forms.MaskedTextBox

        ''' <summary>フォーカスを得たときに全選択するか</summary>
        Private m_allSelected As Boolean = False

        ''' <summary>入力履歴を保存するか</summary>
        Private m_inputLogSave As Boolean = False

        ''' <summary>入力履歴の保持件数</summary>
        Private m_inputLogKeepLimitxCounts As Short = 5

        ''' <summary>入力履歴</summary>
        Private ReadOnly m_inputLog As InputLogLink

        ''' <summary>マウスでフォーカスを得たとき、MouseUp で全選択し直すためのフラグ</summary>
        Private m_selectOnMouseUp As Boolean = False

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The history is tied to this box as owner, and its key comes from this box's Name and
            ' form.
            m_inputLog = New InputLogLink(Me)
        End Sub

        ''' <summary>
        ''' フォーカスを得たときにテキストを全選択するかどうか
        ''' </summary>
        <System.ComponentModel.DefaultValue(False)> _
        Public Property AllSelected() As Boolean
            Get
                Return m_allSelected
            End Get
            Set(ByVal value As Boolean)
                m_allSelected = value
            End Set
        End Property

        ''' <summary>
        ''' 確定した入力値を入力履歴に保存するかどうか
        ''' </summary>
        <System.ComponentModel.DefaultValue(False)> _
        Public Property InputLogSave() As Boolean
            Get
                Return m_inputLogSave
            End Get
            Set(ByVal value As Boolean)
                m_inputLogSave = value
            End Set
        End Property

        ''' <summary>
        ''' 入力履歴の保持件数
        ''' </summary>
        <System.ComponentModel.DefaultValue(GetType(Short), "5")> _
        Public Property InputLogKeepLimitxCounts() As Short
            Get
                Return m_inputLogKeepLimitxCounts
            End Get
            Set(ByVal value As Short)
                m_inputLogKeepLimitxCounts = value
            End Set
        End Property

        ''' <summary>
        ''' 入力履歴を表示する ListBox（Nothing のときは表示しない）
        ''' </summary>
        <System.ComponentModel.DefaultValue(GetType(ListBox), Nothing)> _
        Public Property InputLogOutputListBox() As ListBox
            Get
                Return m_inputLog.ListBox
            End Get
            Set(ByVal value As ListBox)
                m_inputLog.ListBox = value
            End Set
        End Property

        ''' <summary>
        ''' フォーカスを得たとき：全選択と入力履歴の表示
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            ' When a mouse button is down, the click that gave focus will move the caret and clear
            ' this selection, so a reselect on MouseUp is flagged.
            If m_allSelected Then
                Me.SelectAll()
                m_selectOnMouseUp = (Control.MouseButtons <> MouseButtons.None)
            End If
            ' History is shown whenever a ListBox is set, even if InputLogSave is False. The base
            ' OnEnter runs afterwards, so Enter handlers already see the selection.
            m_inputLog.ShowLog()
            MyBase.OnEnter(e)
        End Sub

        ''' <summary>
        ''' マウスクリックでフォーカスを得たとき、クリックで解除された全選択をやり直す
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
            MyBase.OnMouseUp(mevent)
            If m_selectOnMouseUp Then
                m_selectOnMouseUp = False
                ' The text is reselected only if the click left nothing selected, so a range the
                ' user dragged over is kept.
                If Me.SelectionLength = 0 Then
                    Me.SelectAll()
                End If
            End If
        End Sub

        ''' <summary>
        ''' フォーカスを失ったとき：全選択のやり直しを取り消す
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            ' Clearing the flag on Leave keeps a pending reselect from carrying over to a later
            ' visit.
            m_selectOnMouseUp = False
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>
        ''' 入力確定時：入力履歴に保存する
        ''' </summary>
        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            ' Mask-only text is filtered by HasInput. The Short limit is passed on as is, so a
            ' value of 0 or less saves nothing.
            If m_inputLogSave AndAlso HasInput() Then
                m_inputLog.SaveLog(Me.Text, m_inputLogKeepLimitxCounts)
            End If
            MyBase.OnValidated(e)
        End Sub

        ''' <summary>
        ''' 入力位置に 1 文字でも入力があるか（リテラルだけの Text は未入力とみなす）
        ''' </summary>
        Private Function HasInput() As Boolean
            ' With no provider, the trimmed Text decides whether there is input.
            Dim provider As System.ComponentModel.MaskedTextProvider = Me.MaskedTextProvider
            If provider Is Nothing Then
                Return Me.Text.Trim().Length > 0
            End If
            ' ToString(False, False) leaves out prompts and literals, so only typed characters
            ' remain. For mask 000-0000 with nothing typed, this gives "" and nothing is saved.
            Return provider.ToString(False, False).Trim().Length > 0
        End Function

    End Class

End Namespace
