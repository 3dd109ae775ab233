Namespace InheritFormLibrary

    ''' <summary>
    ''' 全画面の基底フォーム
    ''' 画面名・その下に並ぶファンクションキーのボタン(Esc, F1～F12)・ステータスバー・メッセージ表示を持つ。
    ''' Esc, F1～F12 キーは対応するボタンを押す。
    ''' </summary>
    Public Class BaseForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The fields are Protected WithEvents so derived forms can attach handlers with Handles,
        ''' for example on btnF1.Click.
        ''' </summary>
        Protected WithEvents lblFormTitle As System.Windows.Forms.Label
        Protected WithEvents btnEsc As System.Windows.Forms.Button
        Protected WithEvents btnF1 As System.Windows.Forms.Button
        Protected WithEvents btnF2 As System.Windows.Forms.Button
        Protected WithEvents btnF3 As System.Windows.Forms.Button
        Protected WithEvents btnF4 As System.Windows.Forms.Button
        Protected WithEvents btnF5 As System.Windows.Forms.Button
        Protected WithEvents btnF6 As System.Windows.Forms.Button
        Protected WithEvents btnF7 As System.Windows.Forms.Button
        Protected WithEvents btnF8 As System.Windows.Forms.Button
        Protected WithEvents btnF9 As System.Windows.Forms.Button
        Protected WithEvents btnF10 As System.Windows.Forms.Button
        Protected WithEvents btnF11 As System.Windows.Forms.Button
        Protected WithEvents btnF12 As System.Windows.Forms.Button
        Protected WithEvents ttipDescription As System.Windows.Forms.ToolTip
        Protected WithEvents ssDescription As System.Windows.Forms.StatusStrip
        Protected WithEvents tsslDescription As System.Windows.Forms.ToolStripStatusLabel

        ''' <summary>
        ''' This container owns the ToolTip and is disposed in Dispose.
        ''' </summary>
        Private baseComponents As System.ComponentModel.IContainer

        ''' <summary>
        ''' 画面の共通部品を配置する
        ''' </summary>
        Public Sub New()
            Me.baseComponents = New System.ComponentModel.Container()
            ' The ToolTip is created inside baseComponents so it is disposed together with it.
            Me.ttipDescription = New System.Windows.Forms.ToolTip(Me.baseComponents)
            Me.lblFormTitle = New System.Windows.Forms.Label()
            Me.ssDescription = New System.Windows.Forms.StatusStrip()
            Me.tsslDescription = New System.Windows.Forms.ToolStripStatusLabel()

            ' Layout is suspended while the controls are added. ResumeLayout(False) ends this
            ' without forcing an immediate layout pass.
            Me.SuspendLayout()
            ' Scaling is turned off, so the fixed pixel positions below are used exactly on a 1018
            ' x 741 client area.
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.ClientSize = New System.Drawing.Size(1018, 741)
            Me.Font = New System.Drawing.Font("IPAGothic", 8.25!)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

            Me.lblFormTitle.Location = New System.Drawing.Point(0, 0)
            Me.lblFormTitle.Size = New System.Drawing.Size(1018, 28)
            Me.lblFormTitle.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
            Me.lblFormTitle.BackColor = System.Drawing.Color.Navy
            Me.lblFormTitle.ForeColor = System.Drawing.Color.White
            Me.lblFormTitle.Font = New System.Drawing.Font("IPAGothic", 14.0!, System.Drawing.FontStyle.Bold)
            Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.Controls.Add(Me.lblFormTitle)

            ' The array has 13 slots (0 to 12): Esc followed by F1 to F12.
            Dim buttons() As System.Windows.Forms.Button = New System.Windows.Forms.Button(12) {}
            For index As Integer = 0 To 12
                buttons(index) = New System.Windows.Forms.Button()
                buttons(index).Size = New System.Drawing.Size(74, 54)
                ' Each button is 74 wide plus a 4-pixel gap. F12 (index 12) starts at x = 4 + 936
                ' = 940 and ends at 1014, inside the 1018 width, just below the 28-pixel title.
                buttons(index).Location = New System.Drawing.Point(4 + index * 78, 30)
                buttons(index).Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
                ' TabStop False keeps Tab from stopping on the function buttons.
                buttons(index).TabStop = False
                ' 画面の処理より先に登録し、押されたときは一覧の編集中の行を確定してから処理させる
                AddHandler buttons(index).Click, AddressOf CommitGridEdits
                If index = 0 Then
                    ' Two line breaks put the key name on the bottom line. Esc shows its fixed
                    ' caption above it, while the F buttons leave the first line blank.
                    buttons(index).Text = "戻る" & vbCrLf & vbCrLf & "Esc"
                Else
                    buttons(index).Text = vbCrLf & vbCrLf & "F" & index.ToString()
                End If
                Me.Controls.Add(buttons(index))
            Next
            ' Named fields keep each button reachable, and ProcessCmdKey maps keys to these
            ' fields.
            Me.btnEsc = buttons(0)
            Me.btnF1 = buttons(1)
            Me.btnF2 = buttons(2)
            Me.btnF3 = buttons(3)
            Me.btnF4 = buttons(4)
            Me.btnF5 = buttons(5)
            Me.btnF6 = buttons(6)
            Me.btnF7 = buttons(7)
            Me.btnF8 = buttons(8)
            Me.btnF9 = buttons(9)
            Me.btnF10 = buttons(10)
            Me.btnF11 = buttons(11)
            Me.btnF12 = buttons(12)

            ' Spring makes the single label fill the status strip's width.
            Me.tsslDescription.Spring = True
            Me.tsslDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.ssDescription.Items.Add(Me.tsslDescription)
            Me.Controls.Add(Me.ssDescription)
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' 一覧(DataGridView)の編集中のセルと行を確定する
        ''' </summary>
        ''' <remarks>Mono の DataGridView はフォーカスを失っても行の編集を終えず、行が Modified にならないため。</remarks>
        Private Sub CommitGridEdits(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The walk uses an explicit stack, starting from the form and pushing every child,
            ' grids included, so controls at any nesting depth are reached.
            Dim parents As New System.Collections.Generic.Stack(Of System.Windows.Forms.Control)({Me})
            While parents.Count > 0
                For Each child As System.Windows.Forms.Control In parents.Pop().Controls
                    Dim grid As System.Windows.Forms.DataGridView = TryCast(child, System.Windows.Forms.DataGridView)
                    ' Grids without a DataSource are skipped. The row is committed through the
                    ' binding manager only after EndEdit succeeds in committing the cell.
                    If grid IsNot Nothing AndAlso grid.DataSource IsNot Nothing AndAlso grid.EndEdit() Then
                        grid.BindingContext(grid.DataSource, grid.DataMember).EndCurrentEdit()
                    End If
                    parents.Push(child)
                Next
            End While
        End Sub

        ''' <summary>
        ''' Esc, F1～F12 キーで対応するボタンを押す(どの入力項目にフォーカスがあっても)
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
            Dim target As System.Windows.Forms.Button = Nothing
            ' keyData includes modifier keys, so Shift+F1 or Ctrl+F1 matches no case and goes to
            ' the base processing.
            Select Case keyData
                Case System.Windows.Forms.Keys.Escape : target = Me.btnEsc
                Case System.Windows.Forms.Keys.F1 : target = Me.btnF1
                Case System.Windows.Forms.Keys.F2 : target = Me.btnF2
                Case System.Windows.Forms.Keys.F3 : target = Me.btnF3
                Case System.Windows.Forms.Keys.F4 : target = Me.btnF4
                Case System.Windows.Forms.Keys.F5 : target = Me.btnF5
                Case System.Windows.Forms.Keys.F6 : target = Me.btnF6
                Case System.Windows.Forms.Keys.F7 : target = Me.btnF7
                Case System.Windows.Forms.Keys.F8 : target = Me.btnF8
                Case System.Windows.Forms.Keys.F9 : target = Me.btnF9
                Case System.Windows.Forms.Keys.F10 : target = Me.btnF10
                Case System.Windows.Forms.Keys.F11 : target = Me.btnF11
                Case System.Windows.Forms.Keys.F12 : target = Me.btnF12
            End Select
            If target Is Nothing Then
                ' Keys that are not mapped keep their normal processing.
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If
            ' The mapped key is reported as handled even when its button is hidden or disabled, so
            ' it neither clicks anything nor reaches the focused control.
            If target.Visible AndAlso target.Enabled Then
                ' フォーカスを移して入力確定(Validated)させてから押す
                target.Focus()
                target.PerformClick()
            End If
            Return True
        End Function

        ''' <summary>警告メッセージ</summary>
        Public Sub ShowExclamationMessage(ByVal message As String, ByVal caption As String, Optional ByVal messageNo As Integer = 0)
            ' Each message box is shown with this form as owner, so it stays modal to the form.
            System.Windows.Forms.MessageBox.Show(Me, message, caption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Sub

        ''' <summary>警告メッセージ(ボタン指定)</summary>
        Public Function ShowExclamationMessage(ByVal message As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, Optional ByVal messageNo As Integer = 0) As System.Windows.Forms.DialogResult
            Return System.Windows.Forms.MessageBox.Show(Me, message, caption, buttons, System.Windows.Forms.MessageBoxIcon.Exclamation)
        End Function

        ''' <summary>確認メッセージ(OK/キャンセル)</summary>
        Public Function ShowQuestionMessage(ByVal message As String, ByVal caption As String, Optional ByVal messageNo As Integer = 0) As System.Windows.Forms.DialogResult
            ' The OK/Cancel form delegates to the overload that takes buttons, passing messageNo
            ' through.
            Return Me.ShowQuestionMessage(message, caption, System.Windows.Forms.MessageBoxButtons.OKCancel, messageNo)
        End Function

        ''' <summary>確認メッセージ(ボタン指定)</summary>
        Public Function ShowQuestionMessage(ByVal message As String, ByVal caption As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, Optional ByVal messageNo As Integer = 0) As System.Windows.Forms.DialogResult
            Return System.Windows.Forms.MessageBox.Show(Me, message, caption, buttons, System.Windows.Forms.MessageBoxIcon.Question)
        End Function

        ''' <summary>情報メッセージ</summary>
        Public Sub ShowInformationMessage(ByVal message As String, ByVal caption As String, Optional ByVal messageNo As Integer = 0)
            System.Windows.Forms.MessageBox.Show(Me, message, caption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Sub

        ''' <summary>エラーメッセージ</summary>
        Public Sub ShowErrorMessage(ByVal message As String, ByVal caption As String, Optional ByVal messageNo As Integer = 0)
            System.Windows.Forms.MessageBox.Show(Me, message, caption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The container, and with it the ToolTip, is disposed before the base form disposes
            ' its controls.
            If disposing AndAlso Me.baseComponents IsNot Nothing Then
                Me.baseComponents.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
