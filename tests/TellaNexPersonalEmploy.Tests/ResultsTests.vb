Imports TellaNex.Business
Imports TellaNex.Personal.Employ

''' <summary>Exam results, pass/hire judgment and result letters.</summary>
Public Class ResultsTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so UseTestDatabase runs before each test body
    ''' and before any Exam helper writes rows.
    ''' </summary>
    Public Sub New()
        UseTestDatabase()
    End Sub

    ''' <summary>An exam of today with the given tests, and one examinee per name, each assigned to every test.</summary>
    Private Class Exam
        ''' <summary>
        ''' One more than the highest exam ID read at construction. For example, 41 gives exam 42,
        ''' named "結果試験42", which the notice test compares against the letters' EmployTestName.
        ''' </summary>
        Public ID As Decimal
        ''' <summary>
        ''' Examinee numbers in the order the names were given. SetResult, Hire and Result take an
        ''' index into this list, so 0 is the first name.
        ''' </summary>
        Public ReadOnly Examinees As New List(Of Decimal)

        Public Sub New(ByVal testIDs() As Decimal, ByVal ParamArray names() As String)
            Dim examB As New dtEmployTestB()
            ' The ID is read before anything is saved, so it is only unique if nothing else adds
            ' an exam between this read and the save below.
            ID = examB.GetMaxEmployTestID() + 1D
            Dim exam As DataSet = examB.GetEmptyEmployTestData()
            AddRow(exam.Tables("dtEmployTest"), "EmployTestID", ID, "EmployTestName", "結果試験" & ID.ToString(), "EmployTestDate", Date.Today.ToString("yyyyMMdd"))
            For Each testID As Decimal In testIDs
                ' Adds one dtEnforcementTest row per test ID, tying each test to this exam.
                AddRow(exam.Tables("dtEnforcementTest"), "EmployTestID", ID, "TestID", testID)
            Next
            ' The exam and its test rows are stored before any examinee or result row is built.
            examB.ExcuteEmployTestData(exam)

            Dim examineeB As New dtExamineeB()
            Dim results As DataTable = New dtExamineeTestB().GetTableSchema()
            ' The schema gets an extra RowState column, which AddRow fills with "Added" for every
            ' result row.
            results.Columns.Add("RowState")
            For Each name As String In names
                ' The maximum is read again after each save, so numbers run on consecutively. With
                ' 100 as the highest, two names get 101 and 102.
                Dim no As Decimal = examineeB.GetMaxExamineeNo() + 1D
                Dim person As DataSet = examineeB.GetEmptyExamineeData()
                ' Every examinee has the first name "太郎". The grid therefore shows names such as
                ' "結果一  太郎", with the family name, two spaces and this name.
                AddRow(person.Tables("dtExaminee"), "ExamineeNO", no, "FamilyName", name, "FirstName", "太郎", "FamilyNameKana", "ｹｯｶ", _
                       "Sex", 1, "Birthday", "19990401", "EntryDate", "20240401")
                examineeB.ExcuteExamineeData(person)
                Examinees.Add(no)
                For Each testID As Decimal In testIDs
                    ' Every examinee gets a row for every test. Two names and tests {1, 3} give
                    ' four rows, all saved by the single call below.
                    AddRow(results, "ExamineeNO", no, "EmployTestID", ID, "TestID", testID)
                Next
            Next
            Call New dtExamineeTestB().Excute(results)
        End Sub

        ''' <summary>Writes result columns of one examinee's test straight to the database.</summary>
        Public Sub SetResult(ByVal examinee As Integer, ByVal testID As Decimal, ByVal ParamArray pairs() As Object)
            Dim results As DataTable = New dtExamineeTestB().GetTableSchema()
            results.Columns.Add("RowState")
            ' The key columns come first, then the caller's pairs, which must alternate column
            ' name and value. An odd count makes AddRow index past the end.
            Dim values As New List(Of Object)({"ExamineeNO", Examinees(examinee), "EmployTestID", ID, "TestID", testID})
            values.AddRange(pairs)
            AddRow(results, values.ToArray())
            ' AddRow has just marked the row "Added". It is relabelled "Modified" because the
            ' constructor already saved a row with this key.
            results.Rows(0)("RowState") = "Modified"
            Call New dtExamineeTestB().Excute(results)
        End Sub

        ''' <summary>Marks one examinee hired, as 合否登録 saves it.</summary>
        Public Sub Hire(ByVal examinee As Integer)
            Dim data As New DataSet()
            ' The DataSet holds only the examinee schema plus RowState. Besides the number, only
            ' EmployCheck is filled in.
            data.Tables.Add(New dtExamineeB().GetTableSchema())
            data.Tables(0).Columns.Add("RowState")
            AddRow(data.Tables(0), "ExamineeNO", Examinees(examinee), "EmployCheck", 1)
            data.Tables(0).Rows(0)("RowState") = "Modified"
            Call New dtExamineeB().ExcuteExamineeData(data)
        End Sub

        ''' <summary>
        ''' Reads the row back through SearchExamineeInfo for this exam and test, so it sees what
        ''' the screens saved. Indexing (0) throws when no row has that examinee number.
        ''' </summary>
        Public Function Result(ByVal examinee As Integer, ByVal testID As Decimal) As DataRow
            Return New dtExamineeB().SearchExamineeInfo(ID, testID).Select("ExamineeNO = " & Examinees(examinee).ToString())(0)
        End Function

        ''' <summary>
        ''' The pairs alternate column name and value: ("Score", 10D) sets row("Score") to 10D. A
        ''' table without a RowState column gets no marker.
        ''' </summary>
        Private Shared Sub AddRow(ByVal table As DataTable, ByVal ParamArray pairs() As Object)
            Dim row As DataRow = table.NewRow()
            For i As Integer = 0 To pairs.Length - 1 Step 2
                row(CStr(pairs(i))) = pairs(i + 1)
            Next
            If table.Columns.Contains("RowState") Then row("RowState") = "Added"
            table.Rows.Add(row)
        End Sub
    End Class

    ''' <summary>Presses a key on the form as the user does (the base form focuses the button, then clicks it).</summary>
    Private Shared Sub Key(ByVal form As Form, ByVal keyCode As Keys)
        ' An empty Message carries the key code into ProcessCmdKey. DoEvents then drains queued
        ' window messages so the screen's reaction finishes before the test asserts.
        CallMethod(form, "ProcessCmdKey", New Message(), keyCode)
        Application.DoEvents()
    End Sub

    ''' <summary>Types a value into a grid cell as the user does: edit the cell, then leave it.</summary>
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As String, ByVal value As Object)
        ' Focus and CurrentCell are set first so that BeginEdit opens the intended cell.
        grid.Focus()
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        Dim editing As IDataGridViewEditingCell = TryCast(grid.CurrentCell, IDataGridViewEditingCell)
        ' Check box cells implement IDataGridViewEditingCell and take the value directly.
        ' NotifyCurrentCellDirty marks the change as pending.
        If editing IsNot Nothing Then
            editing.EditingCellFormattedValue = value
            grid.NotifyCurrentCellDirty(True)
        Else
            ' Text box and combo box cells are edited through their editing control, so the value
            ' is passed as text.
            grid.EditingControl.Text = CStr(value)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>Selects an exam (and a test) in the screen's combos.</summary>
    Private Shared Sub Choose(ByVal form As Form, ByVal examID As Decimal, Optional ByVal testID As Decimal = 0D)
        GetField(Of ComboBox)(form, "cboEmployTest").SelectedValue = examID
        ' A test ID of 0 leaves the test combo untouched. The notice screen is chosen by exam
        ' only.
        If testID <> 0D Then GetField(Of ComboBox)(form, "cboTest").SelectedValue = testID
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a print key and returns the report's type name and its data.</summary>
    Private Shared Function Print(ByVal form As Form, ByVal keyCode As Keys, ByRef data As DataTable) As String
        Dim reportName As String = Nothing
        Dim rows As DataTable = Nothing
        ' The callback receives the opened viewer and reads its report object. The DataSource is
        ' copied inside the callback so the rows stay available after it returns.
        Dim shown As Shown = Answering(Sub() Key(form, keyCode), Nothing, _
            Sub(viewer)
                Dim report As Object = GetField(Of Object)(GetField(Of Object)(viewer, "crvReportViewer"), "ReportSource")
                reportName = report.GetType().Name
                rows = GetField(Of DataTable)(report, "DataSource").Copy()
            End Sub)
        ' Each print must open exactly one form, ReportViewer, and show no message box.
        Assert.Equal(New String() {"ReportViewer"}, shown.Forms.ToArray())
        Assert.Empty(shown.Messages)
        data = rows
        Return reportName
    End Function

    Private Shared Function Numbers(ByVal data As DataTable) As Decimal()
        ' Returns examinee numbers in row order, for comparison with Examinees.
        Return data.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("ExamineeNO"))).ToArray()
    End Function

    <Fact>
    Public Sub ResultInput_ListsATestsExamineesSavesOnlyTheEditedRowsAndPrintsTheEntrySheet()
        Dim exam As New Exam(New Decimal() {1D, 3D}, "結果一", "結果二")
        exam.SetResult(0, 1D, "Score", 10D, "PassCheck", 1)
        exam.SetResult(1, 1D, "Score", 20D)
        Using form As New EmployResultInput(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")
            form.Show()
            ' F5 before any exam is chosen only shows the required-field message.
            Dim shown As Shown = Answering(Sub() Key(form, Keys.F5))
            Assert.Equal(New String() {"必須項目です。採用試験は候補から選択してください"}, shown.Messages.ToArray())

            Choose(form, exam.ID, 1D)
            Key(form, Keys.F5)
            Dim grid As DataGridView = GetField(Of DataGridView)(form, "dgvEmployResultInfo")
            ' Exam and test 1 give both examinees, so the count label reads "2 件". Birthday
            ' "19990401" appears as "1999/04/01".
            Assert.Equal("2 件", GetField(Of Label)(form, "lblSearchResult").Text)
            Assert.Equal("結果一  太郎", grid.Rows(0).Cells("ExamineeName").Value)
            Assert.Equal("1999/04/01", grid.Rows(0).Cells("Birthday").Value)
            Dim grades As DataTable = CType(CType(grid.Columns("Evaluation"), DataGridViewComboBoxColumn).DataSource, DataTable)
            ' The grade list begins with an empty entry ahead of A to E.
            Assert.Equal(New String() {"", "A", "B", "C", "D", "E"}, grades.Rows.Cast(Of DataRow)().Select(Function(r) r("Evaluation").ToString()).ToArray())

            ' The second examinee's score changes behind the screen; saving the first must not write it back.
            exam.SetResult(1, 1D, "Score", 25D)
            Type(grid, 0, "Score", "85")
            Type(grid, 0, "Evaluation", "A")
            Type(grid, 0, "AttendCheck", True)
            shown = Answering(Sub() Key(form, Keys.F12))
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            Dim saved As DataRow = exam.Result(0, 1D)
            ' PassCheck stays 1 from the earlier SetResult because the screen did not change it.
            ' LateCheck, never ticked, reads 0.
            Assert.Equal(New Object() {85D, "A", 1S, 0S, 1S}, New Object() {saved("Score"), saved("Evaluation"), saved("AttendCheck"), saved("LateCheck"), saved("PassCheck")})
            Assert.Equal(25D, exam.Result(1, 1D)("Score"))

            Dim data As DataTable = Nothing
            Assert.Equal("EmployTestResult", Print(form, Keys.F9, data))
            ' The entry sheet lists both examinees, and the first row carries the score just
            ' saved.
            Assert.Equal(exam.Examinees.ToArray(), Numbers(data))
            Assert.Equal(85D, data.Rows(0)("Score"))

            Type(grid, 1, "Score", "")
            ' A blank score makes F11 refuse with a message, and the form stays shown.
            shown = Answering(Sub() Key(form, Keys.F11))
            Assert.Equal(New String() {"点数は数値で入力してください"}, shown.Messages.ToArray())
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ResultJudgment_SavesPassAndHireOfTheTickedRowsAndPrintsThePassList()
        Dim exam As New Exam(New Decimal() {3D}, "合否一", "合否二")
        exam.SetResult(0, 3D, "Score", 70D, "Evaluation", "合格")
        Using form As New EmployResultJudgment(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")
            form.Show()
            Choose(form, exam.ID, 3D)
            Key(form, Keys.F5)
            Dim grid As DataGridView = GetField(Of DataGridView)(form, "dgvEmployResultInfo")
            ' Only the second examinee has no score or evaluation set, yet both rows are listed.
            Assert.Equal(2, grid.Rows.Count)
            Assert.Equal("合格", grid.Rows(0).Cells("Evaluation").Value)

            Type(grid, 0, "PassCheck", True)
            Type(grid, 0, "EmployCheck", True)
            Dim shown As Shown = Answering(Sub() Key(form, Keys.F12))
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            Dim first As DataRow = exam.Result(0, 3D)
            ' Saving the ticks leaves the score and evaluation from SetResult unchanged.
            Assert.Equal(New Object() {1S, 1S, 70D, "合格"}, New Object() {first("PassCheck"), first("EmployCheck"), first("Score"), first("Evaluation")})
            Dim second As DataRow = exam.Result(1, 3D)
            ' The unticked second examinee keeps 0 for both flags.
            Assert.Equal(New Object() {0S, 0S}, New Object() {second("PassCheck"), second("EmployCheck")})

            Dim data As DataTable = Nothing
            Assert.Equal("EmployTestResultList", Print(form, Keys.F9, data))
            ' PassMark shows ○ or ×, while EmployMark is blank rather than × for someone not
            ' hired.
            Assert.Equal(New String() {"○", "×"}, data.Rows.Cast(Of DataRow)().Select(Function(r) r("PassMark").ToString()).ToArray())
            Assert.Equal(New String() {"○", ""}, data.Rows.Cast(Of DataRow)().Select(Function(r) r("EmployMark").ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ResultNotice_ShowsEachTestsMarkAndPrintsTheFourLettersForTheTickedExamineesOnly()
        ' Examinee 0 passes tests 1 and 3 and is hired. Examinee 1 passes nothing. Examinee 2
        ' passes test 1 only.
        Dim exam As New Exam(New Decimal() {1D, 3D}, "通知一", "通知二", "通知三")
        exam.SetResult(0, 1D, "PassCheck", 1)
        exam.SetResult(0, 3D, "PassCheck", 1)
        exam.SetResult(2, 1D, "PassCheck", 1)
        exam.Hire(0)
        ' A second exam with one examinee is made so the letters can be checked against a
        ' different current choice.
        Dim other As New Exam(New Decimal() {1D}, "通知別")
        Using form As New EmployResultNotice(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")
            form.Show()
            Dim shown As Shown = Answering(Sub() Key(form, Keys.F9))
            ' F9 with no exam chosen gives a message instead of a report.
            Assert.Equal(New String() {"有効な採用試験が設定されていません"}, shown.Messages.ToArray())

            Choose(form, exam.ID)
            Key(form, Keys.F5)
            Dim grid As DataGridView = GetField(Of DataGridView)(form, "dgvEmployResultInfo")
            Assert.Equal("3 件", GetField(Of Label)(form, "lblSearchResult").Text)
            Dim marks As String() = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Concat(r.Cells("Test1").Value, r.Cells("Test2").Value, r.Cells("Test3").Value)).ToArray()
            ' Columns Test1 to Test3 follow test IDs 1 to 3. Test 2 is not in this exam, so it
            ' shows "‐". Examinee 2 reads "○‐×".
            Assert.Equal(New String() {"○‐○", "×‐×", "○‐×"}, marks)
            ' Only examinee 0 was hired through Hire.
            Assert.Equal(New Object() {True, False, False}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("EmployCheck").Value).ToArray())

            ' The RowState column here is the selection tick. Rows 0 and 2 are ticked.
            Type(grid, 0, "RowState", True)
            Type(grid, 2, "RowState", True)
            Dim chosen As Decimal() = {exam.Examinees(0), exam.Examinees(2)}
            ' The letters follow the exam the list was searched with, not the one chosen since.
            Choose(form, other.ID)
            For Each letter As KeyValuePair(Of Keys, String) In New Dictionary(Of Keys, String) From { _
                    {Keys.F9, "EmployTestNoPass"}, {Keys.F10, "EmployTestPass"}, {Keys.F11, "EmployTestEmploy"}, {Keys.F12, "EmployTestTrust"}}
                Dim data As DataTable = Nothing
                ' Each key from F9 to F12 prints a different letter, each holding only the two
                ' ticked examinees in grid order.
                Assert.Equal(letter.Value, Print(form, letter.Key, data))
                Assert.Equal(chosen, Numbers(data))
                Assert.Equal("結果試験" & exam.ID.ToString(), data.Rows(0)("EmployTestName"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ResultNotice_SearchCollapsesEachExamineesTestsAndKeepsToTheSearchFields()
        ' Each examinee has three result rows, one per test, which the list must show as one row.
        Dim exam As New Exam(New Decimal() {1D, 2D, 3D}, "畳一", "畳二")
        exam.SetResult(0, 2D, "PassCheck", 1)
        exam.SetResult(1, 1D, "PassCheck", 1)
        exam.SetResult(1, 3D, "PassCheck", 1)
        Using form As New EmployResultNotice(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")
            form.Show()
            Choose(form, exam.ID)
            ' A From number equal to examinee 1 drops examinee 0, whose number is one lower, so
            ' one row remains.
            GetField(Of Control)(form, "txtExamineeNoFrom").Text = exam.Examinees(1).ToString()
            Key(form, Keys.F5)
            Dim grid As DataGridView = GetField(Of DataGridView)(form, "dgvEmployResultInfo")
            Assert.Equal(1, grid.Rows.Count)
            ' Examinee 1 passed tests 1 and 3, so its marks are ○, × and ○.
            Assert.Equal(New Object() {"○", "×", "○"}, New Object() {grid.Rows(0).Cells("Test1").Value, grid.Rows(0).Cells("Test2").Value, grid.Rows(0).Cells("Test3").Value})

            GetField(Of Control)(form, "txtExamineeNoFrom").Text = exam.Examinees(0).ToString()
            Key(form, Keys.F5)
            ' With From at examinee 0 both examinees return, six result rows collapsed into two:
            ' ×○× and ○×○.
            Assert.Equal(New String() {"×○×", "○×○"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Concat(r.Cells("Test1").Value, r.Cells("Test2").Value, r.Cells("Test3").Value)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ResultScreens_F1OpensTheRequestEntryAndEscReturns()
        ' The same checks run on all three result screens. Each is disposed by its own Using
        ' block.
        For Each form As Form In New Form() { _
                New EmployResultInput(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー"), _
                New EmployResultJudgment(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー"), _
                New EmployResultNotice(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")}
            Using form
                form.Show()
                ' F1 opens RequestInput while the result screen stays visible.
                Dim shown As Shown = Answering(Sub() Key(form, Keys.F1))
                Assert.Equal(New String() {"RequestInput"}, shown.Forms.ToArray())
                Assert.True(form.Visible)
                ' Escape hides the screen.
                Key(form, Keys.Escape)
                Assert.False(form.Visible)
            End Using
        Next
    End Sub

End Class
