Imports System.Data
Imports TellaNex.Business

Namespace Common.Forms

    ''' <summary>
    ''' 住所検索画面
    ''' </summary>
    ''' <remarks>
    ''' 郵便番号または住所で住所テーブルを検索し、選んだ行の郵便番号と住所を返す。
    ''' 郵便番号が入力されていれば郵便番号で、なければ住所で検索する。
    ''' </remarks>
    Public Class AddressSelect
        Inherits System.Windows.Forms.Form

#Region " Field "
        Private lblZipCodeTitle As System.Windows.Forms.Label
        Private txtZipCode As System.Windows.Forms.TextBox
        Private lblAddressTitle As System.Windows.Forms.Label
        Private txtAddress As System.Windows.Forms.TextBox
        ''' <summary>
        ''' The search button is also the form's AcceptButton, so pressing Enter runs a search
        ''' rather than confirming the highlighted row.
        ''' </summary>
        Private WithEvents btnSearch As System.Windows.Forms.Button
        Private WithEvents dgvAddress As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' The OK button has no DialogResult of its own, so it confirms only through SelectRow,
        ''' which refuses to close when no row is current.
        ''' </summary>
        Private WithEvents btnOK As System.Windows.Forms.Button
        Private btnCancel As System.Windows.Forms.Button

        ''' <summary>
        ''' The four selection fields start empty and only SelectRow assigns them, so after a cancel
        ''' the Selected* properties return empty strings, or the values of an earlier OK if the
        ''' same instance is shown again.
        ''' </summary>
        Private m_selectedZipcode As String = String.Empty
        Private m_selectedAddress1 As String = String.Empty
        Private m_selectedAddress2 As String = String.Empty
        Private m_selectedAddress3 As String = String.Empty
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
            Me.lblZipCodeTitle = New System.Windows.Forms.Label()
            Me.txtZipCode = New System.Windows.Forms.TextBox()
            Me.lblAddressTitle = New System.Windows.Forms.Label()
            Me.txtAddress = New System.Windows.Forms.TextBox()
            Me.btnSearch = New System.Windows.Forms.Button()
            Me.dgvAddress = New System.Windows.Forms.DataGridView()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.dgvAddress, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()

            Me.lblZipCodeTitle.AutoSize = True
            Me.lblZipCodeTitle.Location = New System.Drawing.Point(12, 15)
            Me.lblZipCodeTitle.Text = "郵便番号"

            Me.txtZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
            Me.txtZipCode.MaxLength = 8
            Me.txtZipCode.Location = New System.Drawing.Point(80, 12)
            Me.txtZipCode.Size = New System.Drawing.Size(80, 20)
            Me.txtZipCode.TabIndex = 0

            Me.lblAddressTitle.AutoSize = True
            Me.lblAddressTitle.Location = New System.Drawing.Point(180, 15)
            Me.lblAddressTitle.Text = "住所"

            Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            Me.txtAddress.Location = New System.Drawing.Point(220, 12)
            Me.txtAddress.Size = New System.Drawing.Size(300, 20)
            Me.txtAddress.TabIndex = 1

            Me.btnSearch.Location = New System.Drawing.Point(530, 10)
            Me.btnSearch.Size = New System.Drawing.Size(80, 24)
            Me.btnSearch.TabIndex = 2
            Me.btnSearch.Text = "検索"

            Me.dgvAddress.AllowUserToAddRows = False
            Me.dgvAddress.AllowUserToDeleteRows = False
            Me.dgvAddress.ReadOnly = True
            Me.dgvAddress.MultiSelect = False
            Me.dgvAddress.RowHeadersVisible = False
            Me.dgvAddress.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvAddress.AutoGenerateColumns = False
            Me.dgvAddress.Columns.Add(MakeColumn("ZipCode", "郵便番号", 80))
            Me.dgvAddress.Columns.Add(MakeColumn("Address1", "都道府県", 90))
            Me.dgvAddress.Columns.Add(MakeColumn("Address2", "市区町村", 180))
            Me.dgvAddress.Columns.Add(MakeColumn("Address3", "町域", 230))
            Me.dgvAddress.Location = New System.Drawing.Point(12, 44)
            Me.dgvAddress.Size = New System.Drawing.Size(598, 340)
            Me.dgvAddress.TabIndex = 3

            Me.btnOK.Location = New System.Drawing.Point(440, 396)
            Me.btnOK.Size = New System.Drawing.Size(80, 26)
            Me.btnOK.TabIndex = 4
            Me.btnOK.Text = "OK"

            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(530, 396)
            Me.btnCancel.Size = New System.Drawing.Size(80, 26)
            Me.btnCancel.TabIndex = 5
            Me.btnCancel.Text = "キャンセル"

            Me.AcceptButton = Me.btnSearch
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(622, 434)
            Me.Controls.Add(Me.lblZipCodeTitle)
            Me.Controls.Add(Me.txtZipCode)
            Me.Controls.Add(Me.lblAddressTitle)
            Me.Controls.Add(Me.txtAddress)
            Me.Controls.Add(Me.btnSearch)
            Me.Controls.Add(Me.dgvAddress)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Name = "AddressSelect"
            Me.Text = "住所検索"
            CType(Me.dgvAddress, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        ''' <summary>
        ''' 一覧の列を作る
        ''' </summary>
        Private Shared Function MakeColumn(ByVal name As String, ByVal header As String, ByVal width As Integer) As System.Windows.Forms.DataGridViewTextBoxColumn
            Dim col As New System.Windows.Forms.DataGridViewTextBoxColumn()
            col.Name = name
            ' Automatic column generation is turned off, so each column finds its data only
            ' through this name; the names must match the columns of the table that
            ' mtAddressB.Search returns.
            col.DataPropertyName = name
            col.HeaderText = header
            col.Width = width
            Return col
        End Function
#End Region

#Region " Property "
        ''' <summary>選択された郵便番号("123-4567")</summary>
        Public ReadOnly Property SelectedZipcode() As String
            Get
                Return m_selectedZipcode
            End Get
        End Property

        ''' <summary>選択された都道府県</summary>
        Public ReadOnly Property SelectedAddress1() As String
            Get
                Return m_selectedAddress1
            End Get
        End Property

        ''' <summary>選択された市区町村</summary>
        Public ReadOnly Property SelectedAddress2() As String
            Get
                Return m_selectedAddress2
            End Get
        End Property

        ''' <summary>選択された町域</summary>
        Public ReadOnly Property SelectedAddress3() As String
            Get
                Return m_selectedAddress3
            End Get
        End Property
#End Region

#Region " Method "
        ''' <summary>
        ''' 住所検索画面を表示する
        ''' </summary>
        ''' <param name="preZipCode">初期表示の郵便番号("123-4567"、マスク付きの空文字も可)</param>
        ''' <param name="preAddress">初期表示の住所</param>
        ''' <returns>住所を選んだときは OK</returns>
        Public Overloads Function ShowDialog(ByVal preZipCode As String, ByVal preAddress As String) As System.Windows.Forms.DialogResult
            ' The preset is cut down to digits first, so a masked empty value becomes empty. For
            ' example, "123-4567" becomes "1234567" and is shown as "123-4567", while "12-3"
            ' becomes "123" and is shown as "123".
            Dim zipCode As String = ToDigits(preZipCode)
            Me.txtZipCode.Text = If(zipCode.Length = 7, FormatZipCode(zipCode), zipCode)
            Me.txtAddress.Text = If(preAddress, String.Empty).Trim()

            ' A search runs before the dialog opens only when something was preset; when both
            ' fields are empty, the grid starts unbound.
            If Me.txtZipCode.Text.Length > 0 OrElse Me.txtAddress.Text.Length > 0 Then
                SearchAddress()
            End If
            Return MyBase.ShowDialog()
        End Function

        ''' <summary>
        ''' 検索して一覧に表示する
        ''' </summary>
        Private Sub SearchAddress()
            Dim zipCode As String = ToDigits(Me.txtZipCode.Text)
            Dim address As String = Me.txtAddress.Text.Trim()
            ' The zip code takes priority. If it has any digit, the address text is dropped, so
            ' zip "123" with an address typed in searches by "123" and an empty address.
            If zipCode.Length > 0 Then
                address = String.Empty
            End If
            ' Each search creates a new business object, and its result replaces the grid's data
            ' source, which discards the previous rows and the current selection.
            Me.dgvAddress.DataSource = New mtAddressB().Search(zipCode, address)
        End Sub

        ''' <summary>
        ''' 選択行を確定して閉じる
        ''' </summary>
        Private Sub SelectRow()
            ' CurrentRow is Nothing when the last search returned no rows or no search has run
            ' yet.
            If Me.dgvAddress.CurrentRow Is Nothing Then
                System.Windows.Forms.MessageBox.Show(Me, "住所を選択してください", Me.Text, _
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Return
            End If
            ' The cast expects each bound item to be a DataRowView, which holds when the search
            ' result is a DataTable or a DataView.
            Dim row As DataRowView = CType(Me.dgvAddress.CurrentRow.DataBoundItem, DataRowView)
            ' The stored zip code is normalised again. For example, "1234567" and "123-4567 " both
            ' become "123-4567", and any value that is not 7 digits is kept as digits only.
            m_selectedZipcode = FormatZipCode(ToDigits(ToText(row("ZipCode"))))
            m_selectedAddress1 = ToText(row("Address1"))
            m_selectedAddress2 = ToText(row("Address2"))
            m_selectedAddress3 = ToText(row("Address3"))
            ' Setting OK here is what makes ShowDialog(preZipCode, preAddress) return OK; every
            ' other way of closing the form leaves a different result.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        ''' <summary>
        ''' 数字だけを取り出す
        ''' </summary>
        Private Shared Function ToDigits(ByVal text As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each c As Char In If(text, String.Empty)
                ' Only characters from '0' through '9' are kept, so "123-4567" becomes "1234567"
                ' and Nothing or an empty string gives an empty string.
                If c >= "0"c AndAlso c <= "9"c Then
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' 7桁の郵便番号を "123-4567" にする
        ''' </summary>
        Private Shared Function FormatZipCode(ByVal digits As String) As String
            ' Only exactly 7 digits get the hyphen; for example, "123456" is returned unchanged.
            If digits.Length = 7 Then
                Return String.Format("{0}-{1}", digits.Substring(0, 3), digits.Substring(3))
            End If
            Return digits
        End Function

        ''' <summary>
        ''' 値を文字列にする(DBNull は空文字)
        ''' </summary>
        Private Shared Function ToText(ByVal value As Object) As String
            ' Nothing and DBNull both become an empty string, and any other value is converted to
            ' text and trimmed.
            If value Is Nothing OrElse IsDBNull(value) Then
                Return String.Empty
            End If
            Return value.ToString().Trim()
        End Function
#End Region

#Region " Event "
        ''' <summary>
        ''' 検索ボタン
        ''' </summary>
        Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
            Try
                ' This uses the same emptiness test as SearchAddress. Any exception, including one
                ' thrown by the search itself, is shown as a message, and the grid keeps its
                ' previous data because the data source is never reassigned.
                If ToDigits(Me.txtZipCode.Text).Length = 0 AndAlso Me.txtAddress.Text.Trim().Length = 0 Then
                    Throw New ArgumentException("郵便番号または住所を入力してください")
                End If
                SearchAddress()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(Me, ex.Message, Me.Text, _
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' OKボタン
        ''' </summary>
        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
            SelectRow()
        End Sub

        ''' <summary>
        ''' 一覧のダブルクリック
        ''' </summary>
        Private Sub dgvAddress_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAddress.CellDoubleClick
            ' Double-clicks on the column header report RowIndex -1 and are ignored.
            If e.RowIndex >= 0 Then
                SelectRow()
            End If
        End Sub
#End Region

    End Class

End Namespace
