Imports System.Data
Imports System.IO
Imports System.Text
Imports TellaNex.Business

Namespace Common.Forms

    ''' <summary>
    ''' 郵便番号・住所取り込み画面
    ''' </summary>
    ''' <remarks>
    ''' 日本郵便の郵便番号データ(CSV、Shift-JIS)を読み込み、住所テーブルに取り込む。
    ''' 3列目が郵便番号(7桁)、7～9列目が都道府県・市区町村・町域。
    ''' </remarks>
    Public Class ZipFileImport
        Inherits BaseForm

#Region " Field "
        ''' <summary>郵便番号データの文字コード(Shift-JIS)</summary>
        Private Const ZIP_FILE_CODE_PAGE As Integer = 932

        ''' <summary>
        ''' lblGuide holds fixed instructions; lblFilePath and lblCount start empty and are filled
        ''' by the F12 handler.
        ''' </summary>
        Private lblGuide As System.Windows.Forms.Label
        Private lblFilePathTitle As System.Windows.Forms.Label
        Private lblFilePath As System.Windows.Forms.Label
        Private lblCountTitle As System.Windows.Forms.Label
        Private lblCount As System.Windows.Forms.Label
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="loginInfo">ログイン情報(暗号化文字列)</param>
        Public Sub New(ByVal loginInfo As String)
            InitializeComponent()
            ' Decrypted login info is kept so F1 can pass it on to RequestInput.
            m_loginInfo = Classes.DecryptLoginInfo(loginInfo)
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.lblGuide = New System.Windows.Forms.Label()
            Me.lblFilePathTitle = New System.Windows.Forms.Label()
            Me.lblFilePath = New System.Windows.Forms.Label()
            Me.lblCountTitle = New System.Windows.Forms.Label()
            Me.lblCount = New System.Windows.Forms.Label()
            Me.SuspendLayout()

            Me.btnEsc.Text = "戻る" & vbCrLf & vbCrLf & "Esc"
            Me.btnF12.Text = "取込" & vbCrLf & vbCrLf & "F12"
            Me.lblFormTitle.Text = "郵便番号・住所取り込み"

            Me.lblGuide.AutoSize = True
            Me.lblGuide.Location = New System.Drawing.Point(200, 200)
            Me.lblGuide.Text = "取込(F12)を押して、日本郵便の郵便番号データ(CSV)を選択してください。"

            Me.lblFilePathTitle.AutoSize = True
            Me.lblFilePathTitle.Location = New System.Drawing.Point(200, 260)
            Me.lblFilePathTitle.Text = "取込ファイル"

            Me.lblFilePath.AutoSize = True
            Me.lblFilePath.Location = New System.Drawing.Point(330, 260)

            Me.lblCountTitle.AutoSize = True
            Me.lblCountTitle.Location = New System.Drawing.Point(200, 300)
            Me.lblCountTitle.Text = "取込件数"

            Me.lblCount.AutoSize = True
            Me.lblCount.Location = New System.Drawing.Point(330, 300)

            Me.Controls.Add(Me.lblGuide)
            Me.Controls.Add(Me.lblFilePathTitle)
            Me.Controls.Add(Me.lblFilePath)
            Me.Controls.Add(Me.lblCountTitle)
            Me.Controls.Add(Me.lblCount)
            Me.Name = "ZipFileImport"
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' Loadイベント
        ''' </summary>
        Private Sub ZipFileImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ttipDescription.SetToolTip(Me.btnEsc, "戻ります")
            ttipDescription.SetToolTip(Me.btnF12, "郵便番号データを選択して取り込みます")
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
                ' Encrypted again because RequestInput expects the encrypted form; this screen's
                ' title is recorded with the request.
                Using dialog As New RequestInput(Classes.EncryptLoginInfo(m_loginInfo), Me.FormTitle)
                    dialog.ShowDialog()
                End Using
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub

        ''' <summary>
        ''' F12キー時処理(ファイルを選んで取り込む)
        ''' </summary>
        Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
            Try
                Dim filePath As String
                ' The file dialog is disposed before the import starts, and Cancel returns without
                ' touching the labels.
                Using dialog As New System.Windows.Forms.OpenFileDialog()
                    dialog.Title = "郵便番号データの選択"
                    dialog.Filter = "CSVファイル (*.csv)|*.csv;*.CSV|すべてのファイル (*.*)|*.*"
                    If dialog.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                        Return
                    End If
                    filePath = dialog.FileName
                End Using

                ' The path is shown and the old count cleared before the confirmation, so
                ' declining leaves the chosen path visible with an empty count.
                Me.lblFilePath.Text = filePath
                Me.lblCount.Text = String.Empty

                If ShowQuestionMessage("住所データを取り込みますか？", FormTitle, 100) <> System.Windows.Forms.DialogResult.OK Then
                    Return
                End If

                ' The inner Try/Finally restores the cursor even when reading or importing throws;
                ' the exception then reaches the outer Catch and is shown.
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Dim count As Integer
                Try
                    ' The whole file is parsed into memory first, so a read or parse error stops
                    ' before ImportAddress is called.
                    Dim addressTable As DataTable = ReadZipFile(filePath)
                    count = New mtAddressB().ImportAddress(addressTable)
                Finally
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try

                ' The count shown is the value ImportAddress returns; with the #,0 format 124567
                ' is shown as "124,567 件".
                Me.lblCount.Text = String.Format("{0:#,0} 件", count)
                ShowInformationMessage(String.Format("{0:#,0} 件取り込みました", count), FormTitle, 100)
            Catch ex As Exception
                ShowExclamationMessage(ex.Message, FormTitle, 100)
            End Try
        End Sub
#End Region

#Region " Method "
        ''' <summary>
        ''' 郵便番号データ(CSV)を読み込む
        ''' </summary>
        ''' <param name="filePath">ファイルのパス(Shift-JIS、BOM付きUTF-8も可)</param>
        ''' <returns>列 ZipCode(7桁), Address1(都道府県), Address2(市区町村), Address3(町域) の表</returns>
        ''' <remarks>
        ''' 町域の「以下に掲載がない場合」「～の次に番地がくる場合」は空にし、括弧書き(複数行に分かれるものを含む)は除く。
        ''' 同じ内容の行は1行にまとめる。
        ''' </remarks>
        Public Shared Function ReadZipFile(ByVal filePath As String) As DataTable
            ' The four string columns match what the remarks promise, in that order, and every
            ' value is trimmed text.
            Dim dt As New DataTable("mtAddress")
            dt.Columns.Add("ZipCode", GetType(String))
            dt.Columns.Add("Address1", GetType(String))
            dt.Columns.Add("Address2", GetType(String))
            dt.Columns.Add("Address3", GetType(String))

            ' Holds a tab-joined key of zip code, prefecture, city and town for each row already
            ' added. Cutting the bracket text can make rows identical, for example "X（1丁目）" and
            ' "X（2丁目）" under one zip code both become "X", and only the first is kept.
            Dim keys As New HashSet(Of String)()
            ' Carries across lines: it is set when a town has an opening bracket with no closing
            ' bracket after it on the same line.
            Dim inParenthesis As Boolean = False

            ' With BOM detection on, a byte-order mark overrides Shift-JIS, which is how UTF-8
            ' files with a BOM are read correctly.
            Using reader As New StreamReader(filePath, Encoding.GetEncoding(ZIP_FILE_CODE_PAGE), True)
                Dim line As String = reader.ReadLine()
                While line IsNot Nothing
                    Dim fields() As String = SplitCsvLine(line)
                    ' Lines with fewer than nine fields are skipped and leave the bracket state as
                    ' it is. Indexes are zero-based: 2 is the zip code, and 6, 7 and 8 are
                    ' prefecture, city and town.
                    If fields.Length >= 9 Then
                        Dim zipCode As String = fields(2).Trim()
                        Dim town As String = fields(8).Trim()

                        ' Continuation lines are skipped whatever their zip code. The state ends
                        ' on the line holding a full-width or half-width closing bracket, and that
                        ' line is skipped too.
                        If inParenthesis Then
                            ' 前の行から続く括弧書きの行は読み飛ばす
                            If town.Contains("）") OrElse town.Contains(")") Then
                                inParenthesis = False
                            End If
                        ElseIf zipCode.Length = 7 AndAlso IsNumeric(zipCode) Then
                            ' Everything from the first opening bracket on is removed, so
                            ' "大通西（１～１９丁目）" becomes "大通西". When the closing bracket is missing the
                            ' row is still added with the cut town, and the following lines are
                            ' skipped.
                            Dim start As Integer = town.IndexOfAny(New Char() {"（"c, "("c})
                            If start >= 0 Then
                                If town.IndexOfAny(New Char() {"）"c, ")"c}, start) < 0 Then
                                    inParenthesis = True
                                End If
                                town = town.Substring(0, start)
                            End If
                            ' Checked after the bracket cut; the first phrase must match the whole
                            ' town, the second only its ending, and both leave the town empty
                            ' while the row is kept.
                            If town = "以下に掲載がない場合" OrElse town.EndsWith("の次に番地がくる場合") Then
                                town = String.Empty
                            End If

                            Dim prefecture As String = fields(6).Trim()
                            Dim city As String = fields(7).Trim()
                            ' HashSet.Add returns False for a key already seen, so only the first
                            ' of identical rows is added, and the file's order is kept.
                            If keys.Add(String.Join(vbTab, New String() {zipCode, prefecture, city, town})) Then
                                dt.Rows.Add(zipCode, prefecture, city, town)
                            End If
                        End If
                    End If
                    line = reader.ReadLine()
                End While
            End Using

            Return dt
        End Function

        ''' <summary>
        ''' CSVの1行を項目に分ける(ダブルクォートで囲まれた項目に対応)
        ''' </summary>
        ''' <param name="line">CSVの1行</param>
        Private Shared Function SplitCsvLine(ByVal line As String) As String()
            ' A small state machine: quoted is True while inside double quotes, where commas are
            ' kept as text.
            Dim fields As New List(Of String)()
            Dim field As New StringBuilder()
            Dim quoted As Boolean = False
            Dim i As Integer = 0

            While i < line.Length
                Dim c As Char = line(i)
                If quoted Then
                    ' Inside quotes, a doubled quote adds one literal quote and skips the second;
                    ' a single quote ends the quoted part.
                    If c = """"c Then
                        If i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                            field.Append(""""c)
                            i += 1
                        Else
                            quoted = False
                        End If
                    Else
                        field.Append(c)
                    End If
                ElseIf c = """"c Then
                    quoted = True
                ElseIf c = ","c Then
                    fields.Add(field.ToString())
                    ' Resetting Length empties the builder so the next field starts fresh.
                    field.Length = 0
                Else
                    field.Append(c)
                End If
                i += 1
            End While
            ' The last field is always added, so "a,b," gives three fields with an empty last one,
            ' and an empty line gives one empty field, which fails the nine-field check. For
            ' example 1,"a,b","c""d" gives 1, a,b and c"d.
            fields.Add(field.ToString())

            Return fields.ToArray()
        End Function
#End Region

    End Class

End Namespace
