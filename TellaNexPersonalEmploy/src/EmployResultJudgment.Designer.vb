<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployResultJudgment
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvEmployResultInfo = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.lblSearchResult = New System.Windows.Forms.Label
        Me.lblSearchConditionTitle = New System.Windows.Forms.Label
        Me.cboTest = New Smart.Common.ControlLibrary.ComboBox
        Me.cboEmployTest = New Smart.Common.ControlLibrary.ComboBox
        Me.lblSearchResultTitle = New System.Windows.Forms.Label
        Me.lblTestTitle = New System.Windows.Forms.Label
        Me.lblEmployTestTitle = New System.Windows.Forms.Label
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnF9
        '
        Me.btnF9.Text = "合否" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F9"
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
        Me.lblFormTitle.Text = "合否登録"
        '
        'dgvEmployResultInfo
        '
        Me.dgvEmployResultInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEmployResultInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.dgvEmployResultInfo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dgvEmployResultInfo.Location = New System.Drawing.Point(49, 218)
        Me.dgvEmployResultInfo.MultiSelect = False
        Me.dgvEmployResultInfo.Name = "dgvEmployResultInfo"
        Me.dgvEmployResultInfo.RowHeadersVisible = False
        Me.dgvEmployResultInfo.RowTemplate.Height = 21
        Me.dgvEmployResultInfo.Size = New System.Drawing.Size(740, 466)
        Me.dgvEmployResultInfo.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "受験者"
        Me.Column1.MaxInputLength = 40
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 300
        '
        'Column2
        '
        Me.Column2.HeaderText = "性別"
        Me.Column2.MaxInputLength = 2
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 45
        '
        'Column3
        '
        Me.Column3.HeaderText = "生年月日"
        Me.Column3.MaxInputLength = 10
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column4
        '
        Me.Column4.HeaderText = "評価"
        Me.Column4.MaxInputLength = 4
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "出欠"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "遅刻"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 45
        '
        'Column7
        '
        Me.Column7.HeaderText = "早退"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.Width = 45
        '
        'Column8
        '
        Me.Column8.HeaderText = "合否"
        Me.Column8.Name = "Column8"
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.Width = 45
        '
        'Column9
        '
        Me.Column9.HeaderText = "採用"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.Width = 45
        '
        'lblSearchResult
        '
        Me.lblSearchResult.Location = New System.Drawing.Point(112, 202)
        Me.lblSearchResult.Name = "lblSearchResult"
        Me.lblSearchResult.Size = New System.Drawing.Size(81, 13)
        Me.lblSearchResult.TabIndex = 0
        Me.lblSearchResult.Text = "999,999 件"
        Me.lblSearchResult.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'cboTest
        '
        Me.cboTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTest.FormattingEnabled = True
        Me.cboTest.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cboTest.Location = New System.Drawing.Point(118, 154)
        Me.cboTest.Name = "cboTest"
        Me.cboTest.Size = New System.Drawing.Size(305, 21)
        Me.cboTest.TabIndex = 2
        '
        'cboEmployTest
        '
        Me.cboEmployTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployTest.FormattingEnabled = True
        Me.cboEmployTest.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cboEmployTest.Location = New System.Drawing.Point(118, 129)
        Me.cboEmployTest.Name = "cboEmployTest"
        Me.cboEmployTest.Size = New System.Drawing.Size(305, 21)
        Me.cboEmployTest.TabIndex = 1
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
        'lblTestTitle
        '
        Me.lblTestTitle.AutoSize = True
        Me.lblTestTitle.Location = New System.Drawing.Point(46, 157)
        Me.lblTestTitle.Name = "lblTestTitle"
        Me.lblTestTitle.Size = New System.Drawing.Size(63, 13)
        Me.lblTestTitle.TabIndex = 0
        Me.lblTestTitle.Text = "実施試験"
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
        'EmployResultJudgment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.lblSearchResult)
        Me.Controls.Add(Me.lblSearchConditionTitle)
        Me.Controls.Add(Me.cboTest)
        Me.Controls.Add(Me.cboEmployTest)
        Me.Controls.Add(Me.lblSearchResultTitle)
        Me.Controls.Add(Me.lblTestTitle)
        Me.Controls.Add(Me.lblEmployTestTitle)
        Me.Controls.Add(Me.dgvEmployResultInfo)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "EmployResultJudgment"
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
        Me.Controls.SetChildIndex(Me.dgvEmployResultInfo, 0)
        Me.Controls.SetChildIndex(Me.lblEmployTestTitle, 0)
        Me.Controls.SetChildIndex(Me.lblTestTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResultTitle, 0)
        Me.Controls.SetChildIndex(Me.cboEmployTest, 0)
        Me.Controls.SetChildIndex(Me.cboTest, 0)
        Me.Controls.SetChildIndex(Me.lblSearchConditionTitle, 0)
        Me.Controls.SetChildIndex(Me.lblSearchResult, 0)
        CType(Me.dgvEmployResultInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvEmployResultInfo As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblSearchResult As System.Windows.Forms.Label
    Friend WithEvents lblSearchConditionTitle As System.Windows.Forms.Label
    Friend WithEvents cboTest As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents cboEmployTest As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents lblSearchResultTitle As System.Windows.Forms.Label
    Friend WithEvents lblTestTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployTestTitle As System.Windows.Forms.Label
End Class
