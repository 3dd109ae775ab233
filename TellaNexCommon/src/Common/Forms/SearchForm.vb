Imports System.Data
Imports System.Text
Imports TellaNex.Business

Namespace Common.Forms

    ''' <summary>
    ''' 汎用検索画面
    ''' </summary>
    ''' <remarks>
    ''' 指定されたテーブルの表示項目を一覧し、選んだ行の表示項目の値を返す。
    ''' テーブル名・項目名はプログラムから渡されるもので、入力された絞り込み文字列はパラメータで渡す。
    ''' </remarks>
    Public Class SearchForm
        Inherits System.Windows.Forms.Form

#Region " Field "
        Private lblFilterTitle As System.Windows.Forms.Label
        Private txtFilter As System.Windows.Forms.TextBox
        ''' <summary>
        ''' WithEvents is needed for the Handles clauses below. btnCancel needs no handler because
        ''' its DialogResult of Cancel closes the dialog by itself. AcceptButton is the search
        ''' button, so Enter runs a search rather than confirming a row.
        ''' </summary>
        Private WithEvents btnSearch As System.Windows.Forms.Button
        Private WithEvents dgvResult As System.Windows.Forms.DataGridView
        Private WithEvents btnOK As System.Windows.Forms.Button
        Private btnCancel As System.Windows.Forms.Button

        ''' <summary>テーブル名</summary>
        Private m_tableName As String = String.Empty
        ''' <summary>表示項目</summary>
        Private m_displayColumns() As String = New String() {}
        ''' <summary>キー項目</summary>
        Private m_keyColumns() As String = New String() {}
        ''' <summary>並び順</summary>
        Private m_orderBy As String = String.Empty
        ''' <summary>選択された表示項目の値</summary>
        Private m_selectedText As String = String.Empty
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblFilterTitle = New System.Windows.Forms.Label()
            Me.txtFilter = New System.Windows.Forms.TextBox()
            Me.btnSearch = New System.Windows.Forms.Button()
            Me.dgvResult = New System.Windows.Forms.DataGridView()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()

            Me.lblFilterTitle.AutoSize = True
            Me.lblFilterTitle.Location = New System.Drawing.Point(12, 15)
            Me.lblFilterTitle.Text = "検索文字"

            Me.txtFilter.Location = New System.Drawing.Point(80, 12)
            Me.txtFilter.Size = New System.Drawing.Size(230, 20)
            Me.txtFilter.TabIndex = 0

            Me.btnSearch.Location = New System.Drawing.Point(320, 10)
            Me.btnSearch.Size = New System.Drawing.Size(80, 24)
            Me.btnSearch.TabIndex = 1
            Me.btnSearch.Text = "検索"

            Me.dgvResult.AllowUserToAddRows = False
            Me.dgvResult.AllowUserToDeleteRows = False
            Me.dgvResult.ReadOnly = True
            Me.dgvResult.MultiSelect = False
            Me.dgvResult.RowHeadersVisible = False
            Me.dgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.dgvResult.Location = New System.Drawing.Point(12, 44)
            Me.dgvResult.Size = New System.Drawing.Size(388, 300)
            Me.dgvResult.TabIndex = 2

            Me.btnOK.Location = New System.Drawing.Point(230, 356)
            Me.btnOK.Size = New System.Drawing.Size(80, 26)
            Me.btnOK.TabIndex = 3
            Me.btnOK.Text = "OK"

            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(320, 356)
            Me.btnCancel.Size = New System.Drawing.Size(80, 26)
            Me.btnCancel.TabIndex = 4
            Me.btnCancel.Text = "キャンセル"

            Me.AcceptButton = Me.btnSearch
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(412, 394)
            Me.Controls.Add(Me.lblFilterTitle)
            Me.Controls.Add(Me.txtFilter)
            Me.Controls.Add(Me.btnSearch)
            Me.Controls.Add(Me.dgvResult)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Name = "SearchForm"
            CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub
#End Region

#Region " Property "
        ''' <summary>
        ''' 選択された行の表示項目の値
        ''' </summary>
        Public ReadOnly Property SelectedText() As String
            Get
                ' Empty after Cancel, before any selection, or when the chosen cell holds DBNull;
                ' only SelectRow assigns another value.
                Return m_selectedText
            End Get
        End Property
#End Region

#Region " Method "
        ''' <summary>
        ''' 検索画面を表示する
        ''' </summary>
        ''' <param name="title">画面タイトル</param>
        ''' <param name="tableName">テーブル名</param>
        ''' <param name="displayColumns">表示項目(先頭の項目の値を SelectedText に返す)</param>
        ''' <param name="keyColumns">キー項目</param>
        ''' <param name="orderBy">並び順(例 "QualificationID ASC")</param>
        ''' <returns>行を選んだときは OK</returns>
        Public Overloads Function ShowDialog(ByVal title As String, ByVal tableName As String, ByVal displayColumns() As String, _
                                             ByVal keyColumns() As String, ByVal orderBy As String) As System.Windows.Forms.DialogResult
            ' At least one display column is required because BuildSql selects from it and
            ' SelectRow returns the value of the first one.
            If displayColumns Is Nothing OrElse displayColumns.Length = 0 Then
                Throw New ArgumentException("表示項目が指定されていません")
            End If
            Me.Text = title
            m_tableName = tableName
            m_displayColumns = displayColumns
            ' Nothing key columns or ordering are turned into empty values, so BuildSql and
            ' SearchData can use them without null checks.
            m_keyColumns = If(keyColumns, New String() {})
            m_orderBy = If(orderBy, String.Empty)
            ' Cleared on each call so a reused form does not return the previous selection.
            m_selectedText = String.Empty

            ' The first search runs before the dialog appears, using whatever txtFilter holds
            ' (empty on first use, giving every row). Errors here are not caught and reach the
            ' caller of ShowDialog, whereas errors from the search button are shown inside the
            ' dialog.
            SearchData()
            Return MyBase.ShowDialog()
        End Function

        ''' <summary>
        ''' 検索SQLを作成する
        ''' </summary>
        ''' <param name="tableName">テーブル名</param>
        ''' <param name="displayColumns">表示項目</param>
        ''' <param name="keyColumns">キー項目</param>
        ''' <param name="orderBy">並び順</param>
        ''' <param name="useFilter">表示項目を @p0 で絞り込むか</param>
        Public Shared Function BuildSql(ByVal tableName As String, ByVal displayColumns() As String, ByVal keyColumns() As String, _
                                        ByVal orderBy As String, ByVal useFilter As Boolean) As String
            ' Display columns come first in their given order, then key columns not already among
            ' them, matched by exact case-sensitive name. For example, display {"Name"} and keys
            ' {"ID","Name"} give SELECT "Name", "ID" FROM "T".
            Dim columns As New List(Of String)()
            For Each col As String In displayColumns
                columns.Add(QuoteName(col))
            Next
            If keyColumns IsNot Nothing Then
                For Each col As String In keyColumns
                    If Array.IndexOf(displayColumns, col) < 0 Then
                        columns.Add(QuoteName(col))
                    End If
                Next
            End If

            Dim sql As New StringBuilder()
            ' The whole table name is quoted as one identifier, so a dotted name is not split into
            ' parts.
            sql.AppendFormat("SELECT {0} FROM {1}", String.Join(", ", columns.ToArray()), QuoteName(tableName))

            ' Each display column is cast to text and checked with strpos, which returns a 1-based
            ' position or 0, against the one parameter @p0; the checks are ORed, so a row matches
            ' when any display column contains the filter as a case-sensitive substring. Key
            ' columns are never searched.
            If useFilter Then
                Dim conditions As New List(Of String)()
                For Each col As String In displayColumns
                    conditions.Add(String.Format("strpos(CAST({0} AS text), @p0) > 0", QuoteName(col)))
                Next
                sql.AppendFormat(" WHERE {0}", String.Join(" OR ", conditions.ToArray()))
            End If

            ' Each comma-separated part is split on spaces and tabs. The first word loses its
            ' double quotes and is quoted again; a second word equal to DESC in any case gives
            ' DESC, and anything else, including no second word, gives ASC. Further words are
            ' ignored. "QualificationID ASC, Name desc" becomes ORDER BY "QualificationID" ASC,
            ' "Name" DESC.
            Dim orders As New List(Of String)()
            If orderBy IsNot Nothing Then
                For Each part As String In orderBy.Split(","c)
                    Dim words() As String = part.Trim().Split(New Char() {" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
                    If words.Length = 0 Then Continue For
                    Dim order As String = QuoteName(words(0).Trim(""""c))
                    If words.Length > 1 AndAlso words(1).ToUpper() = "DESC" Then
                        order &= " DESC"
                    Else
                        order &= " ASC"
                    End If
                    orders.Add(order)
                Next
            End If
            ' Empty or blank ordering text leaves out ORDER BY entirely.
            If orders.Count > 0 Then
                sql.AppendFormat(" ORDER BY {0}", String.Join(", ", orders.ToArray()))
            End If

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 識別子を "Name" の形に囲む
        ''' </summary>
        Private Shared Function QuoteName(ByVal name As String) As String
            ' Embedded double quotes are doubled, so a"b becomes "a""b". Quoted identifiers match
            ' with their exact case, so callers must pass names in the stored case.
            Return String.Format("""{0}""", name.Replace("""", """"""))
        End Function

        ''' <summary>
        ''' 検索して一覧に表示する
        ''' </summary>
        Private Sub SearchData()
            ' The trimmed filter decides both whether BuildSql adds @p0 and which Fill overload
            ' runs, so the parameter is passed exactly when the SQL refers to it.
            Dim filter As String = Me.txtFilter.Text.Trim()
            Dim sql As String = BuildSql(m_tableName, m_displayColumns, m_keyColumns, m_orderBy, filter.Length > 0)
            Dim dt As DataTable
            If filter.Length > 0 Then
                dt = New DataBaseB().Fill(sql, filter)
            Else
                dt = New DataBaseB().Fill(sql)
            End If

            ' キー項目は一覧に出さない
            For Each col As DataColumn In dt.Columns
                ' Result column names are compared case-sensitively with the display names; any
                ' others, which are the key columns BuildSql added, are hidden but stay in each
                ' row's data.
                If Array.IndexOf(m_displayColumns, col.ColumnName) < 0 Then
                    col.ColumnMapping = MappingType.Hidden
                End If
            Next
            ' Rebinding replaces the previous result set, so the current row moves into the new
            ' data.
            Me.dgvResult.DataSource = dt
        End Sub

        ''' <summary>
        ''' 選択行を確定して閉じる
        ''' </summary>
        Private Sub SelectRow()
            ' CurrentRow is Nothing when the search returned no rows, so OK then only shows a
            ' warning and the dialog stays open.
            If Me.dgvResult.CurrentRow Is Nothing Then
                System.Windows.Forms.MessageBox.Show(Me, "行を選択してください", Me.Text, _
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Return
            End If
            ' The grid is bound to a DataTable, so each bound row item is a DataRowView and can be
            ' read by column name.
            Dim row As DataRowView = CType(Me.dgvResult.CurrentRow.DataBoundItem, DataRowView)
            ' Only the first display column is returned; hidden key values are not passed back
            ' through this form.
            Dim value As Object = row(m_displayColumns(0))
            m_selectedText = If(IsDBNull(value), String.Empty, value.ToString())
            ' Setting DialogResult on the modal form ends ShowDialog with OK; pressing Cancel
            ' leaves it as Cancel.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' 検索ボタン
        ''' </summary>
        Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
            ' Searches started from the button report errors in a message box and keep the dialog
            ' open.
            Try
                SearchData()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(Me, ex.Message, Me.Text, _
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' OKボタン
        ''' </summary>
        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
            ' OK and double-click both go through SelectRow, so the empty-grid check and the
            ' returned value are the same for both.
            SelectRow()
        End Sub

        ''' <summary>
        ''' 一覧のダブルクリック
        ''' </summary>
        Private Sub dgvResult_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResult.CellDoubleClick
            ' RowIndex is -1 for the column header row, so double-clicking a header does not
            ' select anything.
            If e.RowIndex >= 0 Then
                SelectRow()
            End If
        End Sub
#End Region

    End Class

End Namespace
