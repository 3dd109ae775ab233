Imports System.Data
Imports TellaNex.Business

Namespace Common.Forms

    ''' <summary>
    ''' 環境設定画面
    ''' </summary>
    ''' <remarks>
    ''' 環境設定マスタ(mtEnvironment)の全行(1:会社名、20:お知らせ、ほか)を一覧し、設定値を編集して登録する。
    ''' </remarks>
    Public Class Environment
        Inherits BaseForm

#Region " Field "
        ''' <summary>設定値の最大長</summary>
        Private Const MAX_SETTING_LENGTH As Integer = 255

        Private lblGuide As System.Windows.Forms.Label
        Private dgvEnvironment As System.Windows.Forms.DataGridView

        ''' <summary>一覧の元データ</summary>
        Private m_environmentTable As DataTable = Nothing
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="loginInfo">ログイン情報(暗号化文字列)</param>
        Public Sub New(ByVal loginInfo As String)
            InitializeComponent()
            ' The encrypted login string is decrypted once here and kept for the form's lifetime;
            ' the F1 handler encrypts it again to pass it on.
            m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblGuide = New System.Windows.Forms.Label()
            Me.dgvEnvironment = New System.Windows.Forms.DataGridView()
            CType(Me.dgvEnvironment, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()

            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.btnF12.Text = "登録" & vbCrLf & vbCrLf & "F12"
            Me.lblFormTitle.Text = "環境設定"

            Me.lblGuide.AutoSize = True
            Me.lblGuide.Location = New System.Drawing.Point(60, 60)
            Me.lblGuide.Text = "設定値を変更して、登録(F12)を押してください。"

            Me.dgvEnvironment.AllowUserToAddRows = False
            Me.dgvEnvironment.AllowUserToDeleteRows = False
            Me.dgvEnvironment.AllowUserToResizeRows = False
            Me.dgvEnvironment.MultiSelect = False
            Me.dgvEnvironment.RowHeadersVisible = False
            Me.dgvEnvironment.AutoGenerateColumns = False
            Me.dgvEnvironment.Columns.Add(MakeColumn("EnvironmentID", "番号", 60, True))
            Me.dgvEnvironment.Columns.Add(MakeColumn("EnvironmentName", "項目", 200, True))
            Me.dgvEnvironment.Columns.Add(MakeColumn("EnvironmentSet", "設定値", 630, False))
            Me.dgvEnvironment.Location = New System.Drawing.Point(60, 90)
            Me.dgvEnvironment.Size = New System.Drawing.Size(898, 540)
            Me.dgvEnvironment.TabIndex = 1

            Me.Controls.Add(Me.lblGuide)
            Me.Controls.Add(Me.dgvEnvironment)
            Me.Name = "Environment"
            CType(Me.dgvEnvironment, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' 一覧の列を作る
        ''' </summary>
        Private Shared Function MakeColumn(ByVal name As String, ByVal header As String, ByVal width As Integer, _
                                           ByVal isReadOnly As Boolean) As System.Windows.Forms.DataGridViewTextBoxColumn
            Dim col As New System.Windows.Forms.DataGridViewTextBoxColumn()
            col.Name = name
            col.DataPropertyName = name
            col.HeaderText = header
            col.Width = width
            ' The ID and name columns cannot be edited. Only the setting column is editable, and
            ' it is capped at MAX_SETTING_LENGTH, the same limit SaveEnvironment checks.
            col.ReadOnly = isReadOnly
            ' With sorting disabled, the rows stay in the EnvironmentID order that the query
            ' returns.
            col.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            If isReadOnly = False Then
                col.MaxInputLength = MAX_SETTING_LENGTH
            End If
            Return col
        End Function
#End Region

#Region " Event "
        ''' <summary>
        ''' Loadイベント(環境設定を表示する)
        ''' </summary>
        Private Sub Environment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                ttipDescription.SetToolTip(Me.btnEsc, "戻ります")
                ttipDescription.SetToolTip(Me.btnF12, "環境設定を登録します")
                ttipDescription.SetToolTip(Me.dgvEnvironment, String.Format("設定値は{0}文字以内で入力してください", MAX_SETTING_LENGTH))

                ' If loading fails, the message is shown and m_environmentTable stays Nothing,
                ' which makes F12 return without doing anything.
                LoadEnvironment()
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

        ''' <summary>
        ''' F1キー時処理(要望入力)
        ''' </summary>
        Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
            Try
                ' The request form receives the login info encrypted again, together with this
                ' form's title.
                Using dialog As New RequestInput(Classes.EncryptLoginInfo(m_loginInfo), Me.FormTitle)
                    dialog.ShowDialog()
                End Using
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' F12キー時処理(変更した設定値を登録する)
        ''' </summary>
        Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
            Try
                ' EndEdit commits the cell still being edited to the DataTable first; without it,
                ' the last typed value would not mark its row Modified and would not be saved.
                Me.dgvEnvironment.EndEdit()
                If m_environmentTable Is Nothing Then
                    Return
                End If

                ' Anything other than OK from the confirmation cancels the save without changing
                ' anything.
                If ShowQuestionMessage(Msg0050, FormTitle, 100) <> System.Windows.Forms.DialogResult.OK Then
                    Return
                End If

                Dim count As Integer = SaveEnvironment()
                ShowInformationMessage(String.Format("{0} 件登録しました", count), FormTitle, 100)
                ' Reloading replaces the table with the stored values, which resets every row to
                ' unmodified for the next save.
                LoadEnvironment()
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub
#End Region

#Region " Method "
        ''' <summary>
        ''' 環境設定の全行を読み込んで一覧に表示する
        ''' </summary>
        Private Sub LoadEnvironment()
            ' mtEnvironmentB にはキー指定の取得しかないため、一覧は直接読む
            m_environmentTable = New DataBaseB().Fill( _
                "SELECT ""EnvironmentID"", ""EnvironmentName"", ""EnvironmentSet"" FROM ""mtEnvironment"" ORDER BY ""EnvironmentID""")
            ' Binding the table directly means grid edits change its rows and mark them Modified,
            ' which is the state SaveEnvironment looks for.
            Me.dgvEnvironment.DataSource = m_environmentTable
        End Sub

        ''' <summary>
        ''' 変更された行を mtEnvironmentB で更新する
        ''' </summary>
        ''' <returns>更新した件数</returns>
        Private Function SaveEnvironment() As Integer
            Dim business As New mtEnvironmentB()
            Dim count As Integer = 0

            For Each row As DataRow In m_environmentTable.Rows
                ' Only rows the user edited are saved. For example, with 20 rows and 2 of them
                ' edited, at most 2 updates run.
                If row.RowState <> DataRowState.Modified Then
                    Continue For
                End If
                Dim value As String = If(IsDBNull(row("EnvironmentSet")), String.Empty, row("EnvironmentSet").ToString())
                ' A value that is too long throws in the middle of the loop. Rows before it that
                ' were already updated stay written, later rows are not, and F12 skips the reload
                ' and the count message.
                If value.Length > MAX_SETTING_LENGTH Then
                    Throw New ArgumentException(String.Format("{0}は{1}文字以内で入力してください", row("EnvironmentName"), MAX_SETTING_LENGTH))
                End If

                ' Each edited row is read again by its ID, and only EnvironmentSet is changed on
                ' that fresh row. IDs that no longer return a row are skipped and not counted.
                Dim target As DataRow = business.GetAccountInfo(CDec(row("EnvironmentID")))
                If target Is Nothing Then
                    Continue For
                End If
                target("EnvironmentSet") = value
                ' The count adds whatever Update returns for each row, and that total is the
                ' figure shown in the completion message.
                count += business.Update(target)
            Next

            Return count
        End Function
#End Region

    End Class

End Namespace
