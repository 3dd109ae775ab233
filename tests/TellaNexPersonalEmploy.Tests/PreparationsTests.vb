Imports System.Drawing
Imports System.IO
Imports TellaNex.Business
Imports TellaNex.Personal.Employ

''' <summary>Exam preparation (採用試験準備) and examinee assignment (受験者指定).</summary>
Public Class PreparationsTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so UseTestDatabase runs before every
    ''' test method.
    ''' </summary>
    Public Sub New()
        UseTestDatabase()
    End Sub

    ''' <summary>
    ''' Shared counter that Unique appends after the clock time, so two names made within the same
    ''' millisecond still differ.
    ''' </summary>
    Private Shared s_serial As Integer = 0

    ''' <summary>A name no other test has used.</summary>
    ''' <summary>Selects a row as a click does: it becomes the current and the only selected row.</summary>
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal index As Integer)
        ' The current cell has to be a visible cell, so the first visible one is picked. First
        ' throws if the row has none. Setting CurrentCell moves the selection, which is why
        ' selection is cleared and set again only afterwards, leaving exactly this row selected.
        grid.CurrentCell = grid.Rows(index).Cells.Cast(Of DataGridViewCell)().First(Function(cell) cell.Visible)
        grid.ClearSelection()
        grid.Rows(index).Selected = True
    End Sub

    ''' <summary>
    ''' Builds a name that is new in a database shared by reruns. For example, Unique("春採用") at
    ''' 14:03:07.123 with the counter going from 4 to 5 gives "春採用1403071235".
    ''' </summary>
    Private Shared Function Unique(ByVal head As String) As String
        s_serial += 1
        Return head & Date.Now.ToString("HHmmssfff") & s_serial.ToString()
    End Function

    ''' <summary>An exam with the given tests (mtTest IDs), saved through the data layer; returns its ID.</summary>
    Private Shared Function NewExam(ByVal name As String, ParamArray testIDs() As Decimal) As Decimal
        ' Goes through the data layer rather than the screens, so a test can set up an exam
        ' without opening EmployPreparations.
        Dim exams As New dtEmployTestB()
        Dim data As DataSet = exams.GetEmptyEmployTestData()
        ' Max + 1 makes the new exam the highest ID. The screens open on the newest exam, and the
        ' tests below rely on that when they expect this ID to be shown first.
        Dim id As Decimal = exams.GetMaxEmployTestID() + 1D
        ' DataRowCollection.Add fills columns by position, so these values must follow the column
        ' order of dtEmployTest. The date "20300401", time "0930" and site "本社" are read back by
        ' the schedule-notice and examinee-list tests. The final "Added" is the RowState that
        ' tells ExcuteEmployTestData to insert.
        data.Tables("dtEmployTest").Rows.Add(id, name, "20300401", "0930", "本社", "100-0001", "東京都", "千代田区", "1-1", "", "駅から徒歩5分", DBNull.Value, "Added")
        For Each testID As Decimal In testIDs
            ' Each test ID becomes one dtEnforcementTest row keyed by the new exam ID, also marked
            ' "Added".
            data.Tables("dtEnforcementTest").Rows.Add(id, testID, DBNull.Value, "Added")
        Next
        exams.ExcuteEmployTestData(data)
        Return id
    End Function

    ''' <summary>An examinee made the way exam reception saves one; returns its number.</summary>
    Private Shared Function NewExaminee(ByVal familyName As String, ByVal kana As String) As Decimal
        Dim examinees As New dtExamineeB()
        Dim data As DataSet = examinees.GetEmptyExamineeData()
        ' Numbers are handed out the same way as exam IDs: one above the current maximum.
        Dim no As Decimal = examinees.GetMaxExamineeNo() + 1D
        Dim row As DataRow = data.Tables("dtExaminee").NewRow()
        row("ExamineeNO") = no : row("EntryDate") = Date.Today.ToString("yyyyMMdd")
        row("FamilyName") = familyName : row("FirstName") = "太郎"
        row("FamilyNameKana") = kana : row("FirstNameKana") = "タロウ"
        row("Sex") = 1 : row("Birthday") = "20000101" : row("RowState") = "Added"
        data.Tables("dtExaminee").Rows.Add(row)
        ' Saves the examinee and its insert in one call. The returned number is the key later used
        ' by Assign and in the grid checks.
        examinees.ExcuteExamineeData(data)
        Return no
    End Function

    ''' <summary>Puts examinees on a test of an exam, as the assignment screen saves them.</summary>
    Private Shared Sub Assign(ByVal state As String, ByVal employTestID As Decimal, ByVal testID As Decimal, ParamArray examineeNos() As Decimal)
        ' Starts from the dtExamineeTestB schema and adds the RowState column that Excute reads.
        ' Only the key columns are filled, so score columns stay null.
        Dim table As DataTable = New dtExamineeTestB().GetTableSchema()
        table.Columns.Add("RowState")
        For Each no As Decimal In examineeNos
            Dim row As DataRow = table.NewRow()
            ' state chooses what Excute does with each row. "Added" puts the examinee on the test,
            ' and "Deleted" takes them off again, as the deletion test does before an exam may be
            ' removed.
            row("ExamineeNO") = no : row("EmployTestID") = employTestID : row("TestID") = testID : row("RowState") = state
            table.Rows.Add(row)
        Next
        Call New dtExamineeTestB().Excute(table)
    End Sub

    Private Shared Function Text(ByVal form As Form, ByVal name As String) As String
        ' Reaches a private control of the form through GetField by its field name and reads its
        ' Text.
        Return GetField(Of Control)(form, name).Text
    End Function

    Private Shared Sub SetText(ByVal form As Form, ByVal name As String, ByVal value As String)
        GetField(Of Control)(form, name).Text = value
    End Sub

    Private Shared Function Items(ByVal form As Form, ByVal name As String) As String()
        ' Returns each list entry's ToString. The ID and delete lists hold entries such as "1" &
        ' Back & "適性検査" & Back & "Deleted", which the tests compare whole or by start and end.
        Return GetField(Of ListBox)(form, name).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    Private Shared Function Messages(ByVal action As Action, ParamArray answers() As DialogResult) As String()
        ' Runs the action while the dialogs it raises are answered with the given results in
        ' order, and returns the texts shown. With no answer given, the questions are accepted:
        ' F12 then shows both the question and the completion message.
        Return Answering(action, answers).Messages.ToArray()
    End Function

    Private Shared Function OpenPreparations() As EmployPreparations
        ' Opens the screen as the administrator from the recruitment menu.
        Dim form As New EmployPreparations(StartupLoginMenuTests.AdministratorLogin(), "採用管理メニュー")
        form.Show()
        ' Lets the form finish loading before the test reads it. At that point the screen shows
        ' the newest exam.
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub AddTest(ByVal form As Form, ByVal name As String)
        ' Types a test name and presses the entry button. A name not in the test master is refused
        ' with a message. The on-screen list does not keep entry order: 適性検査 then 面接 is listed as
        ' 面接, 適性検査.
        SetText(form, "txtTestName", name)
        Press(form, "btnTestEntry")
    End Sub

    ' ---- EmployPreparations ----

    <Fact>
    Public Sub Preparations_NewExamIsSavedWithItsTestsAfterTheQuestionThenADuplicateNameIsRefused()
        Dim name As String = Unique("春採用")
        Using form As EmployPreparations = OpenPreparations()
            Press(form, "btnF3")
            ' F3 starts a new exam, and its ID is proposed as the current maximum plus one, before
            ' anything is saved.
            Dim id As Decimal = CDec(Text(form, "lblEmployTestID"))
            Assert.Equal(New dtEmployTestB().GetMaxEmployTestID() + 1D, id)
            SetText(form, "txtEmployTestName", name)
            SetText(form, "txtEmployTestDate", "20300401")
            SetText(form, "txtEmployTestTime", "0930")
            SetText(form, "txtEmployTestSite", "本社会議室")
            AddTest(form, "適性検査")
            AddTest(form, "面接")
            ' An unknown name shows only its message and leaves the list as it was.
            Assert.Equal(New String() {"試験名称が候補に存在しません"}, Messages(Sub() AddTest(form, "ない試験")))
            Assert.Equal(New String() {"面接", "適性検査"}, Items(form, "lstTestName"))

            ' Cancel on the save question stores nothing, which the row count of zero then proves.
            Assert.Equal(New String() {"登録しますか？"}, Messages(Sub() Press(form, "btnF12"), DialogResult.Cancel))
            Assert.Equal(0, New dtEmployTestB().GetEmployTestData(id).Tables("dtEmployTest").Rows.Count)
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, Messages(Sub() Press(form, "btnF12")))

            Dim saved As DataSet = New dtEmployTestB().GetEmployTestData(id)
            Dim exam As DataRow = saved.Tables("dtEmployTest").Rows(0)
            Assert.Equal(New Object() {name, "20300401", "0930", "本社会議室"}, New Object() {exam("EmployTestName"), exam("EmployTestDate"), exam("EmployTestTime"), exam("EmployTestSite")})
            Assert.Equal(New String() {"適性検査", "面接"}, saved.Tables("dtEnforcementTest").Rows.Cast(Of DataRow)().Select(Function(r) r("TestName").ToString()).ToArray())
            ' After the first save the screen switches from adding to modifying the same exam.
            Assert.Equal("Modified", Text(form, "lblEditMode"))

            Press(form, "btnF3")
            SetText(form, "txtEmployTestName", name)
            SetText(form, "txtEmployTestDate", "20300402")
            SetText(form, "txtEmployTestTime", "1000")
            ' A second new exam with an existing name is refused after the question, and the first
            ' exam stays stored.
            Assert.Equal(New String() {"登録しますか？", "入力した採用試験名称は既に存在します"}, Messages(Sub() Press(form, "btnF12")))
            Assert.True(New dtEmployTestB().Containts(name))
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_CopyMakesANewExamWithTheSameTestsAndF11SavesAndCloses()
        ' The source is the newest exam, so the form opens on it, and the copy gets source + 1.
        Dim source As Decimal = NewExam(Unique("複写元"), 1D, 3D)
        Using form As EmployPreparations = OpenPreparations()
            Assert.Equal(source.ToString(), Text(form, "lblEmployTestID"))
            Press(form, "btnF2")
            Dim id As Decimal = CDec(Text(form, "lblEmployTestID"))
            Assert.Equal(source + 1D, id)
            ' Every copied test entry carries the "Added" state, so saving inserts all of them
            ' under the new ID.
            Assert.All(Items(form, "lstTestID"), Sub(entry) Assert.EndsWith(ControlChars.Back & "Added", entry))
            SetText(form, "txtEmployTestName", Unique("複写先"))
            ' F11 saves after the question and then hides the form, as the next assertion checks.
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, Messages(Sub() Press(form, "btnF11")))
            Assert.False(form.Visible)
            ' The copy holds the same tests, 1 and 3, in the same order.
            Assert.Equal(New Decimal() {1D, 3D}, New dtEmployTestB().GetEmployTestData(id).Tables("dtEnforcementTest").Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("TestID"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_PreviousAndNextStopAtTheEndsWithTheirMessagesAndClearEmptiesTheScreen()
        Dim first As Decimal = NewExam(Unique("前"), 1D)
        Dim second As Decimal = NewExam(Unique("後"), 2D)
        Using form As EmployPreparations = OpenPreparations()
            ' The form opens on the second exam, the highest, so F7 has nothing further and only
            ' shows its message.
            Assert.Equal(New String() {"次の採用試験はありません"}, Messages(Sub() Press(form, "btnF7")))
            Press(form, "btnF6")
            Assert.Equal(first.ToString(), Text(form, "lblEmployTestID"))
            Assert.Equal(New String() {"適性検査"}, Items(form, "lstTestName"))
            Press(form, "btnF7")
            Assert.Equal(second.ToString(), Text(form, "lblEmployTestID"))
            ' Walks back with F6 until exam 1 is shown. This relies on an exam with ID 1 being
            ' present in the test database.
            While Text(form, "lblEmployTestID") <> "1"
                Press(form, "btnF6")
            End While
            Assert.Equal(New String() {"前の採用試験はありません"}, Messages(Sub() Press(form, "btnF6")))

            ' F9 clears the fields and the test list but leaves a picture in the map box, the
            ' default one.
            Press(form, "btnF9")
            Assert.Equal(String.Empty, Text(form, "txtEmployTestName"))
            Assert.Empty(Items(form, "lstTestName"))
            Assert.NotNull(GetField(Of PictureBox)(form, "picMap").Image)
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_DeleteIsRefusedWhileExamineesAreSetAndOtherwiseAsksAndMovesOn()
        Dim first As Decimal = NewExam(Unique("削除可"), 1D)
        ' The second exam is the newest, so F8 in the form acts on it.
        Dim second As Decimal = NewExam(Unique("削除不可"), 1D)
        Dim examinee As Decimal = NewExaminee("削除", "サクジョ")
        Assign("Added", second, 1D, examinee)
        Using form As EmployPreparations = OpenPreparations()
            ' Deletion is asked first and then refused while an examinee is set on the exam, and
            ' the row remains.
            Assert.Equal(New String() {"削除しますか？", "対象の採用試験には既に受験者が設定されているため削除できません"}, Messages(Sub() Press(form, "btnF8")))
            Assert.Equal(1, New dtEmployTestB().GetEmployTestData(second).Tables("dtEmployTest").Rows.Count)

            ' Taking the examinee off lets the next accepted delete go through. The form then
            ' moves to the first exam, the one before the deleted exam.
            Assign("Deleted", second, 1D, examinee)
            Assert.Equal(New String() {"削除しますか？"}, Messages(Sub() Press(form, "btnF8"), DialogResult.Cancel))
            Assert.Equal(New String() {"削除しますか？", "削除しました"}, Messages(Sub() Press(form, "btnF8")))
            Assert.Equal(0, New dtEmployTestB().GetEmployTestData(second).Tables("dtEmployTest").Rows.Count)
            Assert.Equal(first.ToString(), Text(form, "lblEmployTestID"))
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_TestListSearchEditDeleteAndDeleteAllKeepTestsThatExamineesSit()
        Dim id As Decimal = NewExam(Unique("試験一覧"), 1D, 2D, 3D)
        ' Only test 2 gets an examinee. That is what keeps test 2 when everything else is deleted
        ' below.
        Assign("Added", id, 2D, NewExaminee("一覧", "イチラン"))
        Using form As EmployPreparations = OpenPreparations()
            Dim names As ListBox = GetField(Of ListBox)(form, "lstTestName")
            ' Search: the master list opens and the chosen name lands in the box.
            Dim shown As Shown = Answering(Sub() Press(form, "btnTestSearch"), Nothing, _
                Sub(dialog)
                    Dim grid As DataGridView = GetField(Of DataGridView)(dialog, "dgvResult")
                    grid.CurrentCell = grid.Rows(2).Cells(0)
                    GetField(Of Button)(dialog, "btnOK").PerformClick()
                End Sub)
            Assert.Equal(New String() {"SearchForm"}, shown.Forms.ToArray())
            Assert.Equal("面接", Text(form, "txtTestName"))
            SetText(form, "txtTestName", String.Empty)

            ' Edit: a double-click copies the selected name into the box.
            names.SelectedIndex = 0
            CallMethod(form, "lstTestName_DoubleClick", names, EventArgs.Empty)
            Assert.Equal("適性検査", Text(form, "txtTestName"))

            ' Delete: a test without examinees goes to the pending deletes; adding it again restores it.
            Press(form, "btnTestDelete")
            Assert.Equal(New String() {"1" & ControlChars.Back & "適性検査" & ControlChars.Back & "Deleted"}, Items(form, "lstTestDelete"))
            ' Re-entering the name takes it out of the pending deletes and sets it back to
            ' "Unchanged", not "Added", so saving neither deletes nor reinserts it.
            AddTest(form, "適性検査")
            Assert.Empty(Items(form, "lstTestDelete"))
            Assert.EndsWith(ControlChars.Back & "Unchanged", Items(form, "lstTestID")(0))

            ' A name that begins another listed name is a test of its own.
            Call New DataBaseB().Execute("INSERT INTO ""mtTest"" (""TestID"", ""TestName"", ""TestShortName"", ""TestClassID"", ""MarkStandard"") VALUES (@p0, @p1, @p2, 3, '2') ON CONFLICT DO NOTHING", 9001D, "面接二次", "二次")
            AddTest(form, "面接二次")
            AddTest(form, "面接")
            ' 面接 stays listed under TestID 3 next to 面接二次, and is not matched to the longer name.
            Assert.Equal(New String() {"面接", "面接二次"}, Items(form, "lstTestName").Take(2).ToArray())
            Assert.StartsWith("3" & ControlChars.Back, Items(form, "lstTestID")(0))

            ' Delete all: the test that an examinee sits stays, with its message.
            Dim messagesShown As String() = Messages(Sub() GetField(Of ToolStripMenuItem)(form, "tsmiAllDelete").PerformClick())
            Assert.Equal(New String() {"対象の採用試験には既に受験者が設定されているため削除できません"}, messagesShown)
            Assert.Equal(New String() {"筆記試験"}, Items(form, "lstTestName"))
            Messages(Sub() Press(form, "btnF12"))
        End Using
        ' After the save, only test 2, the one the examinee sits, remains stored for the exam.
        Assert.Equal(New Decimal() {2D}, New dtEmployTestB().GetEmployTestData(id).Tables("dtEnforcementTest").Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("TestID"))).ToArray())
    End Sub

    <Fact>
    Public Sub Preparations_MapIsChosenSavedAndResetToTheDefaultPicture()
        Dim id As Decimal = NewExam(Unique("地図"), 1D)
        Dim file As String = Path.Combine(Path.GetTempPath(), Unique("map") & ".png")
        ' A 40 x 30 PNG written to the temp folder is the map the dialog will choose.
        Using bmp As New Bitmap(40, 30)
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Using form As EmployPreparations = OpenPreparations()
            Dim map As PictureBox = GetField(Of PictureBox)(form, "picMap")
            ' The default picture's size is kept to compare with after the clear.
            Dim defaultSize As Size = map.Image.Size
            Dim shown As Shown = Answering(Sub() Press(form, "btnReference"), Nothing, Sub(dialog) ChooseFile(dialog, file))
            Assert.Equal(New Size(40, 30), map.Image.Size)
            Messages(Sub() Press(form, "btnF12"))
            ' The map is stored as image bytes in the exam row. Decoding them gives the same 40 x
            ' 30.
            Assert.Equal(New Size(40, 30), StoredMapSize(id))
            Answering(Sub() Press(form, "btnReference"), Nothing, Sub(dialog) ChooseFile(dialog, WriteMetafile()))
            ' A metafile is accepted as well, and it shows and is stored at 100 x 100.
            Assert.Equal(New Size(100, 100), map.Image.Size)
            Messages(Sub() Press(form, "btnF12"))
            Assert.Equal(New Size(100, 100), StoredMapSize(id))

            ' Clear puts back the default picture, and saving stores that default in place of the
            ' chosen map.
            GetField(Of ToolStripMenuItem)(form, "tsmiClear").PerformClick()
            Assert.Equal(defaultSize, map.Image.Size)
            Messages(Sub() Press(form, "btnF12"))
            Assert.Equal(defaultSize, StoredMapSize(id))
        End Using
    End Sub

    Private Shared Function StoredMapSize(ByVal id As Decimal) As Size
        ' Reads the Map column of the exam as a byte array. The cast fails if the column is null.
        Dim bytes As Byte() = CType(New dtEmployTestB().GetEmployTestData(id).Tables("dtEmployTest").Rows(0)("Map"), Byte())
        ' Image.FromStream needs its stream open while the image is used, so Size is read inside
        ' the Using block before both are disposed.
        Using stream As New MemoryStream(bytes), image As Image = Image.FromStream(stream)
            Return image.Size
        End Using
    End Function

    ''' <summary>Types a path into the open-file dialog and presses its open button.</summary>

    <Fact>
    Public Sub Preparations_AddressSearchFillsTheAddressFromTheChosenRow()
        ' A unique town makes the search in the address dialog find only the row inserted here.
        Dim town As String = Unique("試験町")
        Call New DataBaseB().Execute("INSERT INTO ""mtAddress"" (""ZipCode"", ""Address1"", ""Address2"", ""Address3"") VALUES (@p0, @p1, @p2, @p3)", "9990001", "北海道", "札幌市", town)
        Using form As EmployPreparations = OpenPreparations()
            SetText(form, "txtZipCode", String.Empty)
            SetText(form, "txtPrefecture", String.Empty)
            SetText(form, "txtCity", town)
            SetText(form, "txtAddressNO", "1-2-3")
            ' The city text is the search key. SelectRow picks the found row in the dialog.
            Dim shown As Shown = Answering(Sub() Press(form, "btnAddressSearch"), Nothing, Sub(dialog) CallMethod(dialog, "SelectRow"))
            Assert.Equal(New String() {"AddressSelect"}, shown.Forms.ToArray())
            ' The zip is shown with a hyphen ("9990001" becomes "999-0001"), the city joins
            ' Address2 and Address3, and the house number is cleared.
            Assert.Equal(New String() {"999-0001", "北海道", "札幌市" & town, ""}, _
                         New String() {Text(form, "txtZipCode"), Text(form, "txtPrefecture"), Text(form, "txtCity"), Text(form, "txtAddressNO")})
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_ScheduleNoticeIsRefusedForANewExamAndListsTheExamineesOfASavedOne()
        Dim name As String = Unique("通知")
        Dim id As Decimal = NewExam(name, 1D, 3D)
        Dim examinee As Decimal = NewExaminee("通知", "ツウチ")
        ' The same examinee sits both tests of the exam. The notice therefore has one row for that
        ' examinee, with both test names joined by "、".
        Assign("Added", id, 1D, examinee)
        Assign("Added", id, 3D, examinee)
        Using form As EmployPreparations = OpenPreparations()
            Dim rows As DataTable = Nothing
            Dim shown As Shown = Answering(Sub() Press(form, "btnF10"), Nothing, _
                Sub(viewer) rows = CType(GetField(Of Object)(GetField(Of Object)(viewer, "crvReportViewer"), "ReportSource"), CrystalDecisions.CrystalReports.Engine.ReportDocument).DataSource)
            Assert.Equal(New String() {"ReportViewer"}, shown.Forms.ToArray())
            Assert.Equal(1, rows.Rows.Count)
            Dim row As DataRow = rows.Rows(0)
            Assert.Equal(New Object() {name, "20300401", "0930", "本社", "通知", "適性検査、面接"}, _
                         New Object() {row("EmployTestName"), row("EmployTestDate"), row("EmployTestTime"), row("EmployTestSite"), row("FamilyName"), row("TestNames")})

            Press(form, "btnF3")
            ' F3 makes an unsaved exam current, and the notice is refused for it.
            Assert.Equal(New String() {"有効な採用試験ではありません"}, Messages(Sub() Press(form, "btnF10")))
        End Using
    End Sub

    <Fact>
    Public Sub Preparations_F1F5AndEscOpenTheirScreensAndClose()
        Using form As EmployPreparations = OpenPreparations()
            Assert.Equal(New String() {"RequestInput"}, Answering(Sub() Press(form, "btnF1")).Forms.ToArray())
            Assert.Equal(New String() {"ExamineeList"}, Answering(Sub() Press(form, "btnF5")).Forms.ToArray())
            ' F1 and F5 each open their own screen and leave this form visible. Only Esc hides it.
            Assert.True(form.Visible)
            Press(form, "btnEsc")
            Assert.False(form.Visible)
        End Using
    End Sub

    ' ---- ExamineeList ----

    Private Shared Function OpenExamineeList() As ExamineeList
        Dim form As New ExamineeList(StartupLoginMenuTests.AdministratorLogin())
        form.Show()
        ' Lets the form finish loading before the test uses its combos.
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub Choose(ByVal form As Form, ByVal combo As String, ByVal value As Decimal)
        ' Picks a combo entry by its value. DoEvents then lets queued UI work run before the next
        ' step reads dependent controls.
        GetField(Of ComboBox)(form, combo).SelectedValue = value
        Application.DoEvents()
    End Sub

    Private Shared Function GridNumbers(ByVal form As Form, ByVal grid As String) As Decimal()
        ' Reads the first cell of each grid row as the examinee number, in grid order.
        Return GetField(Of DataGridView)(form, grid).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDec(r.Cells(0).Value)).ToArray()
    End Function

    Private Shared Function Assigned(ByVal employTestID As Decimal, ByVal testID As Decimal) As Decimal()
        ' Passes the full number range and empty text filters, so only the exam and test ID narrow
        ' the search. The examinees on that test are then read from the "ThisTime" table.
        Return New dtExamineeB().SearchExamineeInfo(0D, 9999999999D, "", "", "", "", "", 0D, 0D, employTestID, testID) _
            .Tables("ThisTime").Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("ExamineeNO"))).ToArray()
    End Function

    <Fact>
    Public Sub ExamineeList_ExamCombosShowTheExamAndItsTestsAndSearchNeedsThisTimeExamAndTest()
        Dim name As String = Unique("指定")
        Dim id As Decimal = NewExam(name, 1D, 3D)
        Using form As ExamineeList = OpenExamineeList()
            ' F5 first requires an exam to be chosen for this time.
            Assert.Equal(New String() {"今回採用試験は候補から選択してください"}, Messages(Sub() Press(form, "btnF5")))
            Choose(form, "cboEmployTestThisTime", id)
            ' Choosing the exam fills its labels. The date and time are formatted as "2030/04/01
            ' 09:30", with two spaces.
            Assert.Equal(New String() {name, "2030/04/01  09:30", "本社"}, _
                         New String() {Text(form, "lblEmployTestNameThisTime"), Text(form, "lblEmployTestDateThisTime"), Text(form, "lblEmployTestSiteThisTime")})
            Dim tests As ComboBox = GetField(Of ComboBox)(form, "cboTestThisTime")
            ' The test combo starts with a blank entry, followed by the tests of the chosen exam
            ' only.
            Assert.Equal(New String() {"", "適性検査", "面接"}, tests.Items.Cast(Of DataRowView)().Select(Function(r) r("TestName").ToString()).ToArray())
            Assert.Equal(New String() {"今回実施試験は候補から選択してください"}, Messages(Sub() Press(form, "btnF5")))

            SetText(form, "txtExamineeNoFrom", "20")
            SetText(form, "txtExamineeNoTo", "3")
            Choose(form, "cboTestThisTime", 1D)
            ' With exam and test chosen, an examinee number range going from 20 down to 3 is
            ' refused.
            Assert.Equal(New String() {"受付番号は開始＜終了で入力してください"}, Messages(Sub() Press(form, "btnF5")))
            Press(form, "btnEsc")
            Assert.False(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExamineeList_SearchAddAndRemoveThenSaveSendsOnlyTheChangedRows()
        Dim id As Decimal = NewExam(Unique("割当"), 1D)
        ' Full-width digits from Unique make a kana no other examinee shares, so the search finds
        ' exactly these three.
        Dim kana As String = "ワリアテ" & StrConv(Unique(""), VbStrConv.Wide)
        Dim kept As Decimal = NewExaminee("残留", kana)
        Dim removed As Decimal = NewExaminee("除外", kana)
        Dim added As Decimal = NewExaminee("追加", kana)
        Assign("Added", id, 1D, kept, removed)
        ' The kept examinee already has a score; saving the assignment must not touch it.
        Dim scored As DataTable = New dtExamineeTestB().GetTableSchema()
        scored.Columns.Add("RowState")
        ' DataRowCollection.Add fills by position. 80 is stored as the kept examinee's Score, and
        ' "Modified" updates the existing row.
        scored.Rows.Add(kept, id, 1D, 80D, "A", DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, "Modified")
        Call New dtExamineeTestB().Excute(scored)

        Using form As ExamineeList = OpenExamineeList()
            Choose(form, "cboEmployTestThisTime", id)
            Choose(form, "cboTestThisTime", 1D)
            SetText(form, "txtFamilyNameKana", kana)
            Press(form, "btnF5")
            ' The left grid lists every examinee matching the kana, and the right grid only those
            ' already on exam and test 1.
            Assert.Equal(New Decimal() {kept, removed, added}, GridNumbers(form, "dgvExamineeInfoLastTime"))
            Assert.Equal(New Decimal() {kept, removed}, GridNumbers(form, "dgvExamineeInfoThisTime"))
            Assert.Equal("3 件", Text(form, "lblSearchResult"))

            Dim left As DataGridView = GetField(Of DataGridView)(form, "dgvExamineeInfoLastTime")
            ' Selects the third left row, the added examinee, and puts it on this time through the
            ' context menu.
            ClickRow(left, 2)
            GetField(Of ToolStripMenuItem)(form, "tsmiThisTimeAdd").PerformClick()
            Dim right As DataGridView = GetField(Of DataGridView)(form, "dgvExamineeInfoThisTime")
            ' Selects the second right row, the removed examinee, and takes it off.
            ClickRow(right, 1)
            Press(form, "btnDelete")
            Assert.Equal(New Decimal() {kept, added}, GridNumbers(form, "dgvExamineeInfoThisTime"))

            Assert.Equal(New String() {"登録しますか？"}, Messages(Sub() Press(form, "btnF12"), DialogResult.Cancel))
            ' Cancel leaves the stored assignment as it was.
            Assert.Equal(New Decimal() {kept, removed}, Assigned(id, 1D))
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, Messages(Sub() Press(form, "btnF12")))
            Assert.Equal(New Decimal() {kept, added}, Assigned(id, 1D))
            Assert.Equal(New Decimal() {kept, added}, GridNumbers(form, "dgvExamineeInfoThisTime"))
            Dim score As Object = New DataBaseB().Scalar("SELECT ""Score"" FROM ""dtExamineeTest"" WHERE ""ExamineeNO"" = @p0 AND ""EmployTestID"" = @p1", kept, id)
            ' The kept examinee's score is still 80, so saving did not rewrite the row that stayed
            ' assigned.
            Assert.Equal(80D, CDec(score))

            ' Remove all, add all back: the table order (delete, then insert) keeps everyone assigned.
            Press(form, "btnAllDelete")
            ' Saving with nobody assigned is refused after the question.
            Assert.Equal(New String() {"登録しますか？", "今回試験受験者が存在しません"}, Messages(Sub() Press(form, "btnF12")))
            Press(form, "btnAllAdd")
            Assert.Equal(New String() {"登録しますか？", "完了しました"}, Messages(Sub() Press(form, "btnF11")))
            ' F11 saves and closes, and all three end up assigned again, kept included.
            Assert.Equal(New Decimal() {kept, removed, added}, Assigned(id, 1D))
            Assert.False(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExamineeList_PreviousExamAndTestLimitTheSearchAndShowPassOrFail()
        Dim previous As Decimal = NewExam(Unique("一次"), 1D)
        Dim current As Decimal = NewExam(Unique("二次"), 3D)
        Dim kana As String = "ゴウヒ" & StrConv(Unique(""), VbStrConv.Wide)
        Dim passed As Decimal = NewExaminee("合格", kana)
        Dim failed As Decimal = NewExaminee("不合格", kana)
        ' This examinee matches the kana but never sat the previous exam, so the previous-exam
        ' filter leaves it out.
        NewExaminee("未受験", kana)
        Assign("Added", previous, 1D, passed, failed)
        Dim result As DataTable = New dtExamineeTestB().GetTableSchema()
        result.Columns.Add("RowState")
        ' Puts 1S in the ninth column of the passed examinee's result. The failed examinee's row
        ' stays null there.
        result.Rows.Add(passed, previous, 1D, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, 1S, "Modified")
        Call New dtExamineeTestB().Excute(result)

        Using form As ExamineeList = OpenExamineeList()
            Choose(form, "cboEmployTestLastTime", previous)
            Choose(form, "cboTestLastTime", 1D)
            Choose(form, "cboEmployTestThisTime", current)
            Choose(form, "cboTestThisTime", 3D)
            SetText(form, "txtFamilyNameKana", kana)
            Press(form, "btnF5")
            Dim left As DataGridView = GetField(Of DataGridView)(form, "dgvExamineeInfoLastTime")
            ' Limiting the search by the previous exam and test shows only the two who sat it, in
            ' number order.
            Assert.Equal(New Decimal() {passed, failed}, GridNumbers(form, "dgvExamineeInfoLastTime"))
            Assert.True(left.Columns("PassCheck").Visible)
            ' PassCheck shows True for the row with 1 and False for the one left null.
            Assert.Equal(New Boolean() {True, False}, left.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells("PassCheck").Value)).ToArray())
            ' F1 opens the input screen and leaves this form visible.
            Assert.Equal(New String() {"RequestInput"}, Answering(Sub() Press(form, "btnF1")).Forms.ToArray())
            Assert.True(form.Visible)
        End Using
    End Sub

End Class
