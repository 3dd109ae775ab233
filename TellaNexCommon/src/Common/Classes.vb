Imports System.Security.Cryptography
Imports System.Text

Namespace Common

    ''' <summary>
    ''' 共通関数(ログイン情報の受け渡し、検索条件、一覧の列作成)
    ''' </summary>
    Public Module Classes

        ' ログイン情報は同じプロセスの画面間でだけ受け渡すので、鍵は起動ごとに作る
        Private ReadOnly m_cipher As Aes = Aes.Create()

        ''' <summary>
        ''' ログイン情報を画面間で受け渡す文字列にする
        ''' </summary>
        Public Function EncryptLoginInfo(ByVal loginInfo As TellaNex.Define.StructureDefine.LoginInfoStructure) As String
            ' The nine fields have a fixed order that DecryptLoginInfo reads back by index, so
            ' both methods must change together. Numbers use invariant culture, and SystemDate
            ' travels as ticks, so its value returns exactly.
            Dim fields() As String = New String() { _
                loginInfo.OperatorID.ToString(Globalization.CultureInfo.InvariantCulture), _
                loginInfo.OperatorName, loginInfo.LoginID, loginInfo.Authority, _
                loginInfo.SystemDate.Ticks.ToString(Globalization.CultureInfo.InvariantCulture), _
                loginInfo.LicenseType.ToString(Globalization.CultureInfo.InvariantCulture), _
                loginInfo.LicenseNo, loginInfo.Licenser, loginInfo.TimeLimit}
            ' Each field is Base64-encoded, and Base64 never contains a comma, so a comma inside a
            ' name cannot break the later split; "a,b" becomes "YSxi". A Nothing field is encoded
            ' as empty, so it decrypts as "" rather than Nothing.
            For index As Integer = 0 To fields.Length - 1
                fields(index) = Convert.ToBase64String(Encoding.UTF8.GetBytes(If(fields(index), String.Empty)))
            Next
            Dim plain As Byte() = Encoding.UTF8.GetBytes(String.Join(",", fields))
            ' The shared Aes instance is locked while each call builds its own transform.
            ' Aes.Create defaults to CBC with PKCS7 padding, and the cipher bytes are returned as
            ' Base64.
            SyncLock m_cipher
                Using encryptor As ICryptoTransform = m_cipher.CreateEncryptor()
                    Return Convert.ToBase64String(encryptor.TransformFinalBlock(plain, 0, plain.Length))
                End Using
            End SyncLock
        End Function

        ''' <summary>
        ''' EncryptLoginInfo で作った文字列をログイン情報に戻す
        ''' </summary>
        Public Function DecryptLoginInfo(ByVal loginInfo As String) As TellaNex.Define.StructureDefine.LoginInfoStructure
            ' Input that is not valid Base64 throws a FormatException here.
            Dim cipherText As Byte() = Convert.FromBase64String(loginInfo)
            Dim plain As Byte()
            SyncLock m_cipher
                Using decryptor As ICryptoTransform = m_cipher.CreateDecryptor()
                    plain = decryptor.TransformFinalBlock(cipherText, 0, cipherText.Length)
                End Using
            End SyncLock
            ' The split gives back the nine encoded fields, and each one decodes to its original
            ' text.
            Dim fields() As String = Encoding.UTF8.GetString(plain).Split(","c)
            For index As Integer = 0 To fields.Length - 1
                fields(index) = Encoding.UTF8.GetString(Convert.FromBase64String(fields(index)))
            Next
            Dim result As New TellaNex.Define.StructureDefine.LoginInfoStructure
            result.OperatorID = Decimal.Parse(fields(0), Globalization.CultureInfo.InvariantCulture)
            result.OperatorName = fields(1)
            result.LoginID = fields(2)
            result.Authority = fields(3)
            ' The rebuilt Date has the same ticks, with DateTimeKind Unspecified.
            result.SystemDate = New Date(Long.Parse(fields(4), Globalization.CultureInfo.InvariantCulture))
            result.LicenseType = Integer.Parse(fields(5), Globalization.CultureInfo.InvariantCulture)
            result.LicenseNo = fields(6)
            result.Licenser = fields(7)
            result.TimeLimit = fields(8)
            Return result
        End Function

        ''' <summary>
        ''' 入力文字列を部分一致の LIKE パターンにする(\ % _ はエスケープ)。
        ''' 空文字は "%%"(すべてに一致)になり、条件なしの空文字と区別できる。
        ''' </summary>
        Public Function FormatLIKEString(ByVal value As String) As String
            ' Backslashes are escaped first so the backslashes added for % and _ are not doubled
            ' again; "10%_a" becomes "%10\%\_a%". Backslash is the default LIKE escape character
            ' in PostgreSQL, and Nothing is treated as an empty string.
            Dim escaped As String = If(value, String.Empty).Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
            Return "%" & escaped & "%"
        End Function

        ''' <summary>
        ''' コンテナ内でチェックされているラジオボタンの文字列(なければ空文字)
        ''' </summary>
        Public Function GetCheckedTrueText(ByVal container As Control) As String
            ' Returns the first checked RadioButton among the direct children only; nested
            ' containers are not searched.
            For Each child As Control In container.Controls
                Dim radio As RadioButton = TryCast(child, RadioButton)
                If radio IsNot Nothing AndAlso radio.Checked Then
                    Return radio.Text
                End If
            Next
            Return String.Empty
        End Function

        ''' <summary>
        ''' 一覧のチェックボックス列を作成(列名とバインドする列名は name)
        ''' </summary>
        Public Function MakeDataGridViewCheckBoxColumn(ByVal name As String, ByVal headerText As String, ByVal width As Integer, ByVal [readOnly] As Boolean, ByVal visible As Boolean, ByVal resizable As DataGridViewTriState, ByVal frozen As Boolean, ByVal sortMode As DataGridViewColumnSortMode, ByVal toolTipText As String) As DataGridViewColumn
            Dim column As New DataGridViewCheckBoxColumn()
            ' SetColumn also sets DataPropertyName to name, so name must match a column of the
            ' bound source.
            SetColumn(column, name, headerText, width, [readOnly], visible, resizable, frozen, sortMode, toolTipText)
            Return column
        End Function

        ''' <summary>
        ''' 一覧のテキスト列を作成(列名とバインドする列名は name)
        ''' </summary>
        Public Function MakeDataGridViewTextBoxColumn(ByVal name As String, ByVal headerText As String, ByVal width As Integer, ByVal [readOnly] As Boolean, ByVal visible As Boolean, ByVal alignment As DataGridViewContentAlignment, ByVal resizable As DataGridViewTriState, ByVal frozen As Boolean, ByVal sortMode As DataGridViewColumnSortMode, ByVal maxInputLength As Integer, ByVal toolTipText As String) As DataGridViewColumn
            Dim column As New DataGridViewTextBoxColumn()
            ' MaxInputLength limits typing in the cell, and the alignment applies to every cell
            ' through DefaultCellStyle.
            column.MaxInputLength = maxInputLength
            column.DefaultCellStyle.Alignment = alignment
            SetColumn(column, name, headerText, width, [readOnly], visible, resizable, frozen, sortMode, toolTipText)
            Return column
        End Function

        ''' <summary>
        ''' 一覧のマスク付き入力列を作成(入力できる桁数はマスクの桁数まで、値は文字列のまま)
        ''' </summary>
        Public Function MakeDataGridViewMaskedTextBoxColumn(ByVal name As String, ByVal headerText As String, ByVal width As Integer, ByVal [readOnly] As Boolean, ByVal visible As Boolean, ByVal mask As String, ByVal alignment As DataGridViewContentAlignment, ByVal resizable As DataGridViewTriState, ByVal frozen As Boolean, ByVal sortMode As DataGridViewColumnSortMode, ByVal toolTipText As String) As DataGridViewColumn
            ' No mask is applied to the cell; the mask only sets the length, literals included, so
            ' "000-0000" allows 8 characters.
            Return MakeDataGridViewTextBoxColumn(name, headerText, width, [readOnly], visible, alignment, resizable, frozen, sortMode, mask.Length, toolTipText)
        End Function

        ''' <summary>
        ''' 一覧のコンボボックス列を作成(値と表示はリストの member 列)
        ''' </summary>
        Public Function MakeDataGridViewDataGridViewComboBoxColumn(ByVal name As String, ByVal member As String, ByVal dataSource As Object, ByVal headerText As String, ByVal width As Integer, ByVal [readOnly] As Boolean, ByVal visible As Boolean, ByVal dropDownWidth As Integer, ByVal maxDropDownItems As Integer, ByVal alignment As DataGridViewContentAlignment, ByVal resizable As DataGridViewTriState, ByVal frozen As Boolean, ByVal displayStyle As DataGridViewComboBoxDisplayStyle, ByVal sortMode As DataGridViewColumnSortMode, ByVal toolTipText As String) As DataGridViewColumn
            Dim column As New DataGridViewComboBoxColumn()
            ' Display and value use the same member, so the cell value equals the text shown.
            column.DisplayMember = member
            column.ValueMember = member
            column.DataSource = dataSource
            column.DropDownWidth = dropDownWidth
            column.MaxDropDownItems = maxDropDownItems
            column.DisplayStyle = displayStyle
            column.DefaultCellStyle.Alignment = alignment
            SetColumn(column, name, headerText, width, [readOnly], visible, resizable, frozen, sortMode, toolTipText)
            Return column
        End Function

        ''' <summary>
        ''' Shared by all column builders, so name, binding, size and behavior are set the same way
        ''' for every column type.
        ''' </summary>
        Private Sub SetColumn(ByVal column As DataGridViewColumn, ByVal name As String, ByVal headerText As String, ByVal width As Integer, ByVal [readOnly] As Boolean, ByVal visible As Boolean, ByVal resizable As DataGridViewTriState, ByVal frozen As Boolean, ByVal sortMode As DataGridViewColumnSortMode, ByVal toolTipText As String)
            column.Name = name
            column.DataPropertyName = name
            column.HeaderText = headerText
            column.Width = width
            column.ReadOnly = [readOnly]
            column.Visible = visible
            column.Resizable = resizable
            column.Frozen = frozen
            column.SortMode = sortMode
            column.ToolTipText = toolTipText
        End Sub

    End Module

End Namespace
