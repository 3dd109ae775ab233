Imports System.Collections.Generic

Namespace ControlLibrary

    ''' <summary>
    ''' 入力履歴（インプットログ）の保持と表示を受け持つ内部クラス
    ''' </summary>
    ''' <remarks>
    ''' TextBox と MaskedTextBox が 1 つずつ持つ。履歴はプロセスの生存中だけメモリに保持し、
    ''' フォームの型名とコントロール名の組ごとに新しい順に並べる。
    ''' 1 つの ListBox を複数の入力項目が共有するので、ListBox がいまどの項目の履歴を
    ''' 表示しているかを s_currentOwner に覚え、選択はその項目だけが受け取る。
    ''' </remarks>
    Friend NotInheritable Class InputLogLink

        ''' <summary>履歴（キー：フォーム型名.コントロール名、値：新しい順の入力値）</summary>
        Private Shared ReadOnly s_logs As New Dictionary(Of String, List(Of String))

        ''' <summary>ListBox ごとの、現在履歴を表示している入力項目</summary>
        Private Shared ReadOnly s_currentOwner As New Dictionary(Of ListBox, Control)

        ''' <summary>
        ''' One lock guards both shared dictionaries, because inputs on any number of forms read and
        ''' write them.
        ''' </summary>
        Private Shared ReadOnly s_lock As New Object

        ''' <summary>履歴を持つ入力項目</summary>
        Private ReadOnly m_owner As Control

        ''' <summary>履歴を表示する ListBox</summary>
        Private m_listBox As ListBox

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="owner">履歴を持つ入力項目</param>
        Public Sub New(ByVal owner As Control)
            ' Only the owner is kept. The history key is rebuilt from its form and Name on every
            ' use, so it reflects where the control sits at that moment.
            m_owner = owner
        End Sub

        ''' <summary>
        ''' 履歴を表示する ListBox
        ''' </summary>
        Public Property ListBox() As ListBox
            Get
                Return m_listBox
            End Get
            Set(ByVal value As ListBox)
                ' Reassigning the same ListBox returns early so its handlers are not attached a
                ' second time.
                If m_listBox Is value Then
                    Return
                End If
                ' The old ListBox is detached before the new one is attached, so a replaced
                ' ListBox stops sending clicks to this input.
                If m_listBox IsNot Nothing Then
                    RemoveHandler m_listBox.Click, AddressOf ListBox_Click
                    RemoveHandler m_listBox.KeyDown, AddressOf ListBox_KeyDown
                    RemoveHandler m_listBox.Disposed, AddressOf ListBox_Disposed
                End If
                m_listBox = value
                If m_listBox IsNot Nothing Then
                    AddHandler m_listBox.Click, AddressOf ListBox_Click
                    AddHandler m_listBox.KeyDown, AddressOf ListBox_KeyDown
                    AddHandler m_listBox.Disposed, AddressOf ListBox_Disposed
                End If
            End Set
        End Property

        ''' <summary>
        ''' 履歴を ListBox に表示する（入力項目がフォーカスを得たとき）
        ''' </summary>
        Public Sub ShowLog()
            ' The owner is recorded and the history copied under the lock, while the ListBox is
            ' filled outside it. An input with no history still shows the list, empty.
            If m_listBox Is Nothing OrElse m_listBox.IsDisposed Then
                Return
            End If

            Dim items As String()
            SyncLock s_lock
                ' Overwriting the owner for this ListBox is what makes the previously focused
                ' input's PickSelected ignore later clicks.
                s_currentOwner(m_listBox) = m_owner
                items = GetLog(False).ToArray()
            End SyncLock

            m_listBox.BeginUpdate()
            Try
                m_listBox.Items.Clear()
                m_listBox.Items.AddRange(items)
            Finally
                m_listBox.EndUpdate()
            End Try
            m_listBox.Visible = True
        End Sub

        ''' <summary>
        ''' 入力値を履歴の先頭に保存する
        ''' </summary>
        ''' <param name="value">入力値（空白だけの値は保存しない）</param>
        ''' <param name="limit">保持件数</param>
        Public Sub SaveLog(ByVal value As String, ByVal limit As Integer)
            ' A limit of 0 or less saves nothing, as does a Nothing, empty or whitespace-only
            ' value.
            If value Is Nothing OrElse value.Trim().Length = 0 OrElse limit <= 0 Then
                Return
            End If
            SyncLock s_lock
                Dim log As List(Of String) = GetLog(True)
                ' Removing an equal value before inserting moves a repeat to the top instead of
                ' duplicating it. Example with limit 3: [b, a, c] plus a gives [a, b, c]; then
                ' adding d gives [d, a, b, c], trimmed to [d, a, b].
                log.Remove(value)
                log.Insert(0, value)
                If log.Count > limit Then
                    log.RemoveRange(limit, log.Count - limit)
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' この入力項目の履歴を取得する
        ''' </summary>
        Private Function GetLog(ByVal create As Boolean) As List(Of String)
            ' With create False an unknown key yields a detached empty list, so reading never adds
            ' entries to s_logs and only SaveLog does.
            Dim key As String = GetLogKey()
            Dim log As List(Of String) = Nothing
            If s_logs.TryGetValue(key, log) = False Then
                log = New List(Of String)
                If create Then
                    s_logs(key) = log
                End If
            End If
            Return log
        End Function

        ''' <summary>
        ''' 履歴のキー（フォームの型名.コントロール名）
        ''' </summary>
        Private Function GetLogKey() As String
            ' The key uses the form's type name, so every instance of one form class shares
            ' history for equally named controls. A control not on a form gets an empty prefix,
            ' such as ".name".
            Dim form As Form = m_owner.FindForm()
            Dim formName As String = If(form Is Nothing, String.Empty, form.GetType().FullName)
            Return String.Format("{0}.{1}", formName, m_owner.Name)
        End Function

        ''' <summary>
        ''' ListBox が現在この入力項目の履歴を表示しているか
        ''' </summary>
        Private Function IsCurrentOwner() As Boolean
            Dim current As Control = Nothing
            SyncLock s_lock
                ' No entry means the ListBox has not shown any history yet, or its entry was
                ' removed on dispose.
                If s_currentOwner.TryGetValue(m_listBox, current) = False Then
                    Return False
                End If
            End SyncLock
            Return current Is m_owner
        End Function

        ''' <summary>
        ''' 選択された履歴を入力項目に戻す
        ''' </summary>
        Private Sub PickSelected()
            ' Nothing happens when no item is selected or when the list currently shows another
            ' input's history.
            If m_listBox Is Nothing OrElse m_listBox.SelectedItem Is Nothing OrElse IsCurrentOwner() = False Then
                Return
            End If
            ' A disposed or disabled owner does not receive the value.
            If m_owner.IsDisposed OrElse m_owner.Enabled = False Then
                Return
            End If
            m_owner.Text = m_listBox.SelectedItem.ToString()
            m_owner.Focus()
        End Sub

        Private Sub ListBox_Click(ByVal sender As Object, ByVal e As EventArgs)
            PickSelected()
        End Sub

        Private Sub ListBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                PickSelected()
            End If
        End Sub

        ''' <summary>
        ''' Removing the disposed ListBox keeps the shared dictionary from holding it and its last
        ''' owner.
        ''' </summary>
        Private Sub ListBox_Disposed(ByVal sender As Object, ByVal e As EventArgs)
            SyncLock s_lock
                s_currentOwner.Remove(DirectCast(sender, ListBox))
            End SyncLock
        End Sub

    End Class

End Namespace
