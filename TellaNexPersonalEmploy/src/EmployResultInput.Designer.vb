Partial Class EmployResultInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEmployTestTitle = New System.Windows.Forms.Label()
        Me.lblTestTitle = New System.Windows.Forms.Label()
        Me.lblSearchResultTitle = New System.Windows.Forms.Label()
        Me.dgvEmployResultInfo = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cboTest = New Smart.Common.ControlLibrary.ComboBox()
        Me.cboEmployTest = New Smart.Common.ControlLibrary.ComboBox()
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label()
        Me.lblSearchResult = New System.Windows.Forms.Label()
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnF9
        '
        Me.btnF9.Text = "採用試験" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "結果記入" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
        '
        'btnF11
        '
        Me.btnF11.Text = "登録終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F11"
        '
        'btnF12
        '
        Me.btnF12.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        '
        'btnF5
        '
        Me.btnF5.Text = "検索実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F5"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Text = "採用試験結果入力"
        '
        'lblEmployTestTitle
        '
        Me.lblEmployTestTitle.AutoSize = True
        Me.lblEmployTestTitle.Location = New System.Drawing.Point(46, 132)
        Me.lblEmployTestTitle.Name = "lblEmployTestTitle"
        Me.lblEmployTestTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblEmployTestTitle.TabIndex = 0
        Me.lblEmployTestTitle.Text = "採用試験"
        '
        'lblTestTitle
        '
        Me.lblTestTitle.AutoSize = True
        Me.lblTestTitle.Location = New System.Drawing.Point(46, 157)
        Me.lblTestTitle.Name = "lblTestTitle"
        Me.lblTestTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTestTitle.TabIndex = 0
        Me.lblTestTitle.Text = "実施試験"
        '
        'lblSearchResultTitle
        '
        Me.lblSearchResultTitle.AutoSize = True
        Me.lblSearchResultTitle.Location = New System.Drawing.Point(23, 202)
        Me.lblSearchResultTitle.Name = "lblSearchResultTitle"
        Me.lblSearchResultTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchResultTitle.TabIndex = 0
        Me.lblSearchResultTitle.Text = "検索結果"
        '
        'dgvEmployResultInfo
        '
        Me.dgvEmployResultInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEmployResultInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column8, Me.Column5, Me.Column6, Me.Column7})
        Me.dgvEmployResultInfo.Location = New System.Drawing.Point(49, 220)
        Me.dgvEmployResultInfo.MultiSelect = False
        Me.dgvEmployResultInfo.Name = "dgvEmployResultInfo"
        Me.dgvEmployResultInfo.RowHeadersVisible = False
        Me.dgvEmployResultInfo.RowTemplate.Height = 21
        Me.dgvEmployResultInfo.Size = New System.Drawing.Size(680, 466)
        Me.dgvEmployResultInfo.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "受験者"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 300
        '
        'Column2
        '
        Me.Column2.HeaderText = "性別"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 45
        '
        'Column3
        '
        Me.Column3.HeaderText = "生年月日"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 90
        '
        'Column4
        '
        Me.Column4.HeaderText = "点数"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 45
        '
        'Column8
        '
        Me.Column8.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column8.DisplayStyleForCurrentCellOnly = True
        Me.Column8.HeaderText = "評価"
        Me.Column8.Name = "Column8"
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column8.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "出欠"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "遅刻"
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "早退"
        Me.Column7.Name = "Column7"
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.Width = 45
        '
        'cboTest
        '
        Me.cboTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTest.FormattingEnabled = True
        Me.cboTest.Location = New System.Drawing.Point(118, 154)
        Me.cboTest.Name = "cboTest"
        Me.cboTest.Size = New System.Drawing.Size(305, 21)
        Me.cboTest.TabIndex = 2
        '
        'cboEmployTest
        '
        Me.cboEmployTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployTest.FormattingEnabled = True
        Me.cboEmployTest.Location = New System.Drawing.Point(118, 129)
        Me.cboEmployTest.Name = "cboEmployTest"
        Me.cboEmployTest.Size = New System.Drawing.Size(305, 21)
        Me.cboEmployTest.TabIndex = 1
        '
        'lblSearchConditionTitle
        '
        Me.lblSearchConditionTitle.AutoSize = True
        Me.lblSearchConditionTitle.Location = New System.Drawing.Point(23, 107)
        Me.lblSearchConditionTitle.Name = "lblSearchConditionTitle"
        Me.lblSearchConditionTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblSearchConditionTitle.TabIndex = 0
        Me.lblSearchConditionTitle.Text = "検索条件"
        Me.lblSearchConditionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResult
        '
        Me.lblSearchResult.Location = New System.Drawing.Point(112, 200)
        Me.lblSearchResult.Name = "lblSearchResult"
        Me.lblSearchResult.Size = New System.Drawing.Size(81, 17)
        Me.lblSearchResult.TabIndex = 0
        Me.lblSearchResult.Text = "999,999 件"
        Me.lblSearchResult.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EmployResultInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.cboTest)
        Me.Controls.Add(Me.cboEmployTest)
        Me.Controls.Add(Me.dgvEmployResultInfo)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Controls.Add(Me.lblTestTitle)
        Me.Controls.Add(Me.lblEmployTestTitle)
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EmployResultInput"
        Me.Text = ""
        Me.ttipDescription.SetToolTip(Me, "  ")
        Me.Controls.SetChildIndex(Me.lstInputLog, 0)
        Me.Controls.SetChildIndex(Me.lblInputLogTitle, 0)
        Me.Controls.SetChildIndex(Me.btnEsc, 0)
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF2, 0)
        Me.Controls.SetChildIndex(Me.btnF3, 0)
        Me.Controls.SetChildIndex(Me.btnF4, 0)
        Me.Controls.SetChildIndex(Me.btnF5, 0)
        Me.Controls.SetChildIndex(Me.btnF6, 0)
        Me.Controls.SetChildIndex(Me.btnF7, 0)
        Me.Controls.SetChildIndex(Me.btnF8, 0)
        Me.Controls.SetChildIndex(Me.btnF9, 0)
        Me.Controls.SetChildIndex(Me.btnF10, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.btnF12, 0)
        Me.Controls.SetChildIndex(Me.lblFormTitle, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestTitle, 0)
        Me.Controls.SetChildIndex(Me.lblTestTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.dgvEmployResultInfo, 0)
        Me.Controls.SetChildIndex(Me.cboEmployTest, 0)
        Me.Controls.SetChildIndex(Me.cboTest, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResult, 0)
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEmployTestTitle As System.Windows.Forms.Label
    Friend WithEvents lblTestTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents dgvEmployResultInfo As System.Windows.Forms.DataGridView
    Friend WithEvents cboTest As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents cboEmployTest As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
