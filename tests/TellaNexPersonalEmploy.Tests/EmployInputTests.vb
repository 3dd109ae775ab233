Imports TellaNex.Business
Imports TellaNex.Personal.Employ

''' <summary>Exam reception (EmployInput) with other information, examinee search and duty history.</summary>
Public Class EmployInputTests

    ''' <summary>
    ''' Each EmployInput below is opened with this title as its second constructor argument; the
    ''' tests never read it back.
    ''' </summary>
    Private Const MenuTitle As String = "採用管理メニュー"

    Public Sub New()
        ' The constructor runs once per Fact, so every test talks to the test database. Rows from
        ' other tests may still be there, so the checks compare against the current maximum number
        ' and give each examinee a family name of its own.
        UseTestDatabase()
    End Sub

    Private Shared Function Open() As EmployInput
        ' The form opens under the administrator login taken from StartupLoginMenuTests. DoEvents
        ' handles the queued window messages before the test reads or sets any control.
        Dim form As New EmployInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Box(ByVal form As Form, ByVal name As String) As Control
        ' The field comes back as a plain Control, so one helper sets Text on text boxes, masked
        ' boxes and combos and reads labels.
        Return GetField(Of Control)(form, name)
    End Function

    Private Shared Function Items(ByVal form As Form, ByVal name As String) As String()
        ' Each item is turned into its displayed text with ToString. The assertions compare what
        ' the list shows, for example a company history line that ends in "退社".
        Return GetField(Of ListBox)(form, name).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>Brings a tab page to the front, as the user does, and presses a button on it.</summary>
    Private Shared Sub PressOn(ByVal form As Form, ByVal page As String, ByVal button As String)
        Dim tab As TabPage = GetField(Of TabPage)(form, page)
        ' The page's parent is cast to TabControl and the page made its SelectedTab. The button is
        ' then pressed with that page in front.
        CType(tab.Parent, TabControl).SelectedTab = tab
        Press(form, button)
    End Sub

    ''' <summary>Picks one number in a search dialog: the range, F5, tick the first row, F12.</summary>
    Private Shared Sub Pick(ByVal search As Form, ByVal prefix As String, ByVal no As Decimal, ByVal grid As String)
        ' From and To get the same number, so the F5 search narrows the grid to that one record.
        Box(search, prefix & "From").Text = no.ToString()
        Box(search, prefix & "To").Text = no.ToString()
        Press(search, "btnF5")
        ' Cells(0) of the first row is ticked as the check column. Rows(0) throws if the search
        ' found nothing, so the record must exist.
        GetField(Of DataGridView)(search, grid).Rows(0).Cells(0).Value = True
        Press(search, "btnF12")
    End Sub

    ''' <summary>F3, then what the save checks need; returns the new number.</summary>
    Private Shared Function FillNew(ByVal form As EmployInput, ByVal familyName As String) As Decimal
        ' F3 starts a new record; the number it shows in lblExamineeNo is what this helper
        ' returns.
        Press(form, "btnF3")
        ' Family name, birthday, postal code and present address are what the save asks for. The
        ' second Fact empties txtFamilyName and then txtZipCodeP to show each refusal.
        Box(form, "txtFamilyName").Text = familyName
        Box(form, "txtFirstName").Text = "太郎"
        Box(form, "txtBirthday").Text = "1985/04/12"
        Box(form, "txtZipCodeP").Text = "100-0001"
        Box(form, "txtPrefectureP").Text = "東京都"
        Box(form, "txtCityP").Text = "千代田区"
        ' CDec needs lblExamineeNo to hold a plain number after F3.
        Return CDec(Box(form, "lblExamineeNo").Text)
    End Function

    Private Shared Function Save(ByVal form As EmployInput) As String()
        ' F12 is pressed inside Answering, and the shown messages come back as an array. A good
        ' save gives exactly {"完了しました"}.
        Return Answering(Sub() Press(form, "btnF12")).Messages.ToArray()
    End Function

    <Fact>
    Public Sub EmployInput_SavesANewExamineeWithHistoriesQualificationsAndReloadsIt()
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "保存")
            ' The number handed out for a new examinee is the stored maximum plus one. It is read
            ' before anything is saved, so the save has not yet taken it.
            Assert.Equal(New dtExamineeB().GetMaxExamineeNo() + 1D, no)
            Box(form, "txtSchoolName").Text = "東京大学"
            Box(form, "txtTimingS").Text = "2008/03"
            Box(form, "cboSchoolHistoryClass").Text = "卒業"
            PressOn(form, "tbpExamineeSchoolHistory", "btnUpdateExamineeSchoolHistory")
            Box(form, "txtCompanyName").Text = "日本商事"
            Box(form, "txtTimingC").Text = "2008/04"
            Box(form, "cboCompanyHistoryClass").Text = "入社"
            PressOn(form, "tbpExamineeCompanyHistory", "btnUpdateExamineeCompanyHistory")
            Dim qualification As String = "検定" & no.ToString()
            Box(form, "txtQualificationName").Text = qualification
            Box(form, "txtTimingQ").Text = "2007/11"
            Press(form, "btnUpdateExamineeQualification")
            ' Another one on top, the first entered again unchanged, then the top one deleted.
            Box(form, "txtQualificationName").Text = "別" & qualification
            Box(form, "txtTimingQ").Text = "2009/01"
            Press(form, "btnUpdateExamineeQualification")
            Box(form, "txtQualificationName").Text = qualification
            Box(form, "txtTimingQ").Text = "2007/11"
            Press(form, "btnUpdateExamineeQualification")
            ' Index 0 is the top entry, the "別" one added second. After it is deleted, only the
            ' original qualification is left to save, and entering that one twice did not make a
            ' second row, as the qualification check below shows.
            GetField(Of ListBox)(form, "lstExamineeQualification").SelectedIndex = 0
            Press(form, "btnDeleteExamineeQualification")
            ' Exactly one message means no check refused the record.
            Assert.Equal(New String() {"完了しました"}, Save(form))

            Dim ds As DataSet = New dtExamineeB().GetExamineeData(no)
            Assert.Equal("保存", ds.Tables("dtExaminee").Rows(0)("FamilyName"))
            ' Dates go to the database as digits only: "1985/04/12" is stored as "19850412", and
            ' the month "2008/03" below as "200803".
            Assert.Equal("19850412", ds.Tables("dtExaminee").Rows(0)("Birthday"))
            ' Photo is not null although no picture was chosen, so the save stores a picture value
            ' for a new examinee anyway.
            Assert.False(ds.Tables("dtExaminee").Rows(0).IsNull("Photo"))
            ' Two address rows are stored although only the present address was filled in.
            Assert.Equal(2, ds.Tables("dtExamineeAddress").Rows.Count)
            Assert.Equal("200803", ds.Tables("dtExamineeSchoolHistory").Rows(0)("Timing"))
            Assert.Equal("200804", ds.Tables("dtExamineeCompanyHistory").Rows(0)("Timing"))
            Assert.Equal(qualification, ds.Tables("dtExamineeQualification").Rows(0)("QualificationName"))
            ' GetQualificationID gives -1 for an unknown name. A value other than -1 shows that
            ' saving added the new qualification name to the master.
            Assert.NotEqual(-1D, New mtQualificationB().GetQualificationID(qualification))
            ' After a good save the form is in Modified mode and still shows the same examinee,
            ' with its school history list intact.
            Assert.Equal("Modified", Box(form, "lblEditMode").Text)
            Assert.Single(Items(form, "lstExamineeSchoolHistory"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployInput_SaveChecksRequiredItemsAndAPostalCodeAndSavesRightAfterClear()
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "確認")
            ' An empty family name makes the save return one message containing "必須".
            Box(form, "txtFamilyName").Text = String.Empty
            Dim messages As String() = Save(form)
            Assert.Single(messages)
            Assert.Contains("必須", messages(0))
            Box(form, "txtFamilyName").Text = "確認"
            Box(form, "txtZipCodeP").Text = String.Empty
            ' With neither postal code filled, the refusal is one message of two lines joined by
            ' vbCrLf.
            Assert.Equal(New String() {"どちらか必須入力です" & vbCrLf & "現住所または連絡先住所の郵便番号を入力して下さい"}, Save(form))
            ' Neither refused save wrote anything: the number from FillNew still has no examinee
            ' row.
            Assert.Equal(0, New dtExamineeB().GetExamineeData(no).Tables("dtExaminee").Rows.Count)

            ' F9 clears the inputs but, as the save below shows, keeps the examinee number.
            ' picPhoto still holds an image afterwards.
            Press(form, "btnF9")
            Assert.NotNull(GetField(Of PictureBox)(form, "picPhoto").Image)
            Box(form, "txtFamilyName").Text = "確認"
            Box(form, "txtFirstName").Text = "花子"
            Box(form, "txtBirthday").Text = "1990/01/31"
            ' Only the contact postal code is given this time. One of the two postal codes is
            ' enough for the either-or rule.
            Box(form, "txtZipCodeC").Text = "100-0002"
            Assert.Equal(New String() {"完了しました"}, Save(form))
            ' The row is read under no, the number from before F9, which proves the cleared form
            ' saved to the same number.
            Assert.Equal("花子", New dtExamineeB().GetExamineeData(no).Tables("dtExaminee").Rows(0)("FirstName"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployInput_HistoryEntryWarnsOnABadMonthKeepsTheInputAndEditsAndDeletes()
        Using form As EmployInput = Open()
            FillNew(form, "経歴")
            Box(form, "txtCompanyName").Text = "日本商事"
            ' Month 13 makes the entry fail the month format check.
            Box(form, "txtTimingC").Text = "2008/13"
            Box(form, "cboCompanyHistoryClass").Text = "入社"
            Dim shown As Shown = Answering(Sub() PressOn(form, "tbpExamineeCompanyHistory", "btnUpdateExamineeCompanyHistory"))
            Assert.Equal(New String() {"取得年月の形式が正しくありません"}, shown.Messages.ToArray())
            ' The refused entry leaves the typed company name in place and adds nothing to the
            ' list.
            Assert.Equal("日本商事", Box(form, "txtCompanyName").Text)
            Assert.Empty(Items(form, "lstExamineeCompanyHistory"))

            Box(form, "txtSchoolName").Text = "東都大学"
            Box(form, "txtTimingS").Text = "2008/13"
            Box(form, "cboSchoolHistoryClass").Text = "卒業"
            ' The school history tab gives the same single message for the same bad month.
            Assert.Equal(shown.Messages.ToArray(), Answering(Sub() PressOn(form, "tbpExamineeSchoolHistory", "btnUpdateExamineeSchoolHistory")).Messages.ToArray())
            Assert.Equal("2008/13", Box(form, "txtTimingS").Text)
            Box(form, "txtSchoolName").Text = String.Empty
            ' With the school name empty, the update shows no message at all, even though
            ' txtTimingS still holds "2008/13".
            Assert.Empty(Answering(Sub() PressOn(form, "tbpExamineeSchoolHistory", "btnUpdateExamineeSchoolHistory")).Messages)

            ' The company name and "入社" are still in their boxes from the refused attempt, so only
            ' the month needs correcting.
            Box(form, "txtTimingC").Text = "2008/04"
            PressOn(form, "tbpExamineeCompanyHistory", "btnUpdateExamineeCompanyHistory")
            Box(form, "txtCompanyName").Text = "日本商事"
            Box(form, "txtTimingC").Text = "2012/03"
            Box(form, "cboCompanyHistoryClass").Text = "退社"
            PressOn(form, "tbpExamineeCompanyHistory", "btnUpdateExamineeCompanyHistory")
            Assert.Equal(2, Items(form, "lstExamineeCompanyHistory").Length)
            ' The 2012/03 "退社" entry is listed at index 0, above the earlier 2008/04 one.
            Assert.EndsWith("退社", Items(form, "lstExamineeCompanyHistory")(0))
            GetField(Of ListBox)(form, "lstExamineeCompanyHistory").SelectedIndex = 1
            ' Deleting index 1 removes the 2008/04 entry and leaves one line.
            PressOn(form, "tbpExamineeCompanyHistory", "btnDeleteExamineeCompanyHistory")
            Assert.Single(Items(form, "lstExamineeCompanyHistory"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployInput_CopyMovesDeleteAndQualificationStates()
        Dim db As New DataBaseB()
        Using form As EmployInput = Open()
            Dim first As Decimal = FillNew(form, "移動")
            Box(form, "txtQualificationName").Text = "簿記" & first.ToString()
            Box(form, "txtTimingQ").Text = "2005/06"
            Press(form, "btnUpdateExamineeQualification")
            Save(form)

            ' F2 copies the shown examinee into a new record. The copy takes the next number,
            ' first + 1, and keeps the entered texts and the qualification.
            Press(form, "btnF2")
            Dim second As Decimal = CDec(Box(form, "lblExamineeNo").Text)
            Assert.Equal(first + 1D, second)
            Assert.Equal("移動", Box(form, "txtFamilyName").Text)
            Assert.Equal(New String() {"完了しました"}, Save(form))
            Assert.Single(New dtExamineeB().GetExamineeData(second).Tables("dtExamineeQualification").Rows)

            ' F6 steps back to the previous stored number and F7 forward again.
            Press(form, "btnF6")
            Assert.Equal(first.ToString(), Box(form, "lblExamineeNo").Text)
            Press(form, "btnF7")
            Assert.Equal(second.ToString(), Box(form, "lblExamineeNo").Text)

            Box(form, "txtQualificationName").Text = "簿記" & first.ToString()
            Box(form, "txtTimingQ").Text = "2006/06"
            ' Entering the same qualification name with another month changes that entry instead
            ' of adding one, so the stored Timing becomes "200606".
            Press(form, "btnUpdateExamineeQualification")
            Save(form)
            Assert.Equal("200606", New dtExamineeB().GetExamineeData(second).Tables("dtExamineeQualification").Rows(0)("Timing"))
            ' A stored entry whose month changes twice is still deleted from the database.
            For Each month As String In New String() {"2006/07", "2006/08"}
                Box(form, "txtQualificationName").Text = "簿記" & first.ToString()
                Box(form, "txtTimingQ").Text = month
                Press(form, "btnUpdateExamineeQualification")
            Next
            GetField(Of ListBox)(form, "lstExamineeQualification").SelectedIndex = 0
            ' Only second's qualification is deleted; first keeps its own row, as the next two
            ' assertions check.
            Press(form, "btnDeleteExamineeQualification")
            Save(form)
            Assert.Empty(New dtExamineeB().GetExamineeData(second).Tables("dtExamineeQualification").Rows)
            Assert.Single(New dtExamineeB().GetExamineeData(first).Tables("dtExamineeQualification").Rows)

            ' A duty history row and an exam row are written straight to the database so that the
            ' F8 delete has child rows to remove.
            db.Execute("INSERT INTO ""dtDutyHistory"" (""ExamineeNO"", ""DutyHistoryID"", ""DutyName"") VALUES (@p0, 1, '営業')", second)
            db.Execute("INSERT INTO ""dtExamineeTest"" (""ExamineeNO"", ""EmployTestID"", ""TestID"") VALUES (@p0, 9999, 9999)", second)
            ' F8 asks "削除しますか？". Answering it with Cancel leaves the examinee row in place.
            Assert.Equal(New String() {"削除しますか？"}, Answering(Sub() Press(form, "btnF8"), New DialogResult() {DialogResult.Cancel}).Messages.ToArray())
            Assert.Single(New dtExamineeB().GetExamineeData(second).Tables("dtExaminee").Rows)
            ' Answered without the Cancel list, the delete goes ahead. It removes the examinee
            ' together with its qualification, duty history and exam rows for that number.
            Answering(Sub() Press(form, "btnF8"))
            Assert.Empty(New dtExamineeB().GetExamineeData(second).Tables("dtExaminee").Rows)
            Assert.Equal(0L, CLng(db.Scalar("SELECT COUNT(*) FROM ""dtExamineeQualification"" WHERE ""ExamineeNO"" = @p0", second)))
            Assert.Equal(0L, CLng(db.Scalar("SELECT COUNT(*) FROM ""dtDutyHistory"" WHERE ""ExamineeNO"" = @p0", second)))
            Assert.Equal(0L, CLng(db.Scalar("SELECT COUNT(*) FROM ""dtExamineeTest"" WHERE ""ExamineeNO"" = @p0", second)))
            ' After the delete the form no longer shows the deleted number.
            Assert.NotEqual(second.ToString(), Box(form, "lblExamineeNo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EmployInput_TakesOverAnEntryIntoANewRecord()
        Dim db As New DataBaseB()
        ' COALESCE makes the first number 1 when dtApplicant is empty; otherwise it is the maximum
        ' plus one.
        Dim applicantNo As Decimal = CDec(db.Scalar("SELECT COALESCE(MAX(""ApplicantNO""), 0) + 1 FROM ""dtApplicant"""))
        ' The applicant is written straight to the database with entry class 3, birthday 19990505
        ' and request notes "大阪勤務". The assertions after F4 expect these values in the form.
        db.Execute("INSERT INTO ""dtApplicant"" (""ApplicantNO"", ""EntryClass"", ""EntryDate"", ""EntryOperatorID"", ""FamilyName"", ""FirstName"", " &
                   """FamilyNameKana"", ""FirstNameKana"", ""Sex"", ""Birthday"", ""ZipCode"", ""Prefecture"", ""City"", ""RequestNotes"") " &
                   "VALUES (@p0, 3, '20240401', 1, '応募', '次郎', 'オウボ', 'ジロウ', 1, '19990505', '530-0001', '大阪府', '大阪市北区', '大阪勤務')", applicantNo)
        Dim qualificationID As Decimal
        ' Insert adds the name to the qualification master and hands back its new ID through the
        ' second argument.
        Call New mtQualificationB().Insert("英検" & applicantNo.ToString(), qualificationID)
        db.Execute("INSERT INTO ""dtApplicantQualification"" (""ApplicantNO"", ""QualificationID"", ""Timing"") VALUES (@p0, @p1, '201503')", applicantNo, qualificationID)
        Using form As EmployInput = Open()
            ' F4 opens EntrySearch. The handler ticks rdoBriefing1 and then picks this applicant
            ' by number.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF4"), Nothing, Sub(search)
                    GetField(Of RadioButton)(search, "rdoBriefing1").Checked = True ' any briefing
                    Pick(search, "txtApplicantNo", applicantNo, "dgvEntryInfo")
                End Sub)
            Assert.Equal(New String() {"EntrySearch"}, shown.Forms.ToArray())
            ' Taking over an entry starts a new examinee: the number is the stored maximum plus
            ' one, not the applicant number.
            Assert.Equal(New dtExamineeB().GetMaxExamineeNo() + 1D, CDec(Box(form, "lblExamineeNo").Text))
            Assert.Equal("応募", Box(form, "txtFamilyName").Text)
            ' The stored "19990505" is shown as "1999/05/05". RequestNotes lands in
            ' txtRequestOther, and EntryClass 3 ticks rdoEntryClass3.
            Assert.Equal("1999/05/05", Box(form, "txtBirthday").Text)
            Assert.Equal("大阪勤務", Box(form, "txtRequestOther").Text)
            Assert.Equal("530-0001", Box(form, "txtZipCodeP").Text)
            Assert.True(GetField(Of RadioButton)(form, "rdoEntryClass3").Checked)
            Assert.Equal(New String() {"完了しました"}, Save(form))
            Dim ds As DataSet = New dtExamineeB().GetExamineeData(CDec(Box(form, "lblExamineeNo").Text))
            ' The applicant's qualification is carried into the new examinee with the same ID and
            ' Timing.
            Assert.Equal(qualificationID, CDec(ds.Tables("dtExamineeQualification").Rows(0)("QualificationID")))
            Assert.Equal("201503", ds.Tables("dtExamineeQualification").Rows(0)("Timing"))
        End Using
    End Sub

    <Fact>
    Public Sub EmployInput_SearchAddressQualificationPhotoBirthdayAndKana()
        Dim db As New DataBaseB()
        ' The master postal code is stored without a hyphen. The form is given "980-0811" below
        ' and still finds it.
        db.Execute("INSERT INTO ""mtAddress"" (""ZipCode"", ""Address1"", ""Address2"", ""Address3"") VALUES ('9800811', '宮城県', '仙台市青葉区', '一番町')")
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "照会")
            Save(form)
            Press(form, "btnF3")
            ' After F3 cleared the form, F5 and the search dialog load the saved examinee back by
            ' its number.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF5"), Nothing, Sub(search) Pick(search, "txtExamineeNo", no, "dgvExamineeInfo"))
            Assert.Equal(New String() {"ExamineeSearch"}, shown.Forms.ToArray())
            Assert.Equal(no.ToString(), Box(form, "lblExamineeNo").Text)

            Box(form, "txtZipCodeC").Text = "980-0811"
            Box(form, "txtAddressNOC").Text = "1-1"
            ' OK in AddressSelect fills the prefecture from Address1 and the city from Address2
            ' and Address3 joined, "仙台市青葉区一番町".
            shown = Answering(Sub() PressOn(form, "tbpContactAddress", "btnAddressSearchC"), Nothing, Sub(dialog) GetField(Of Button)(dialog, "btnOK").PerformClick())
            Assert.Equal(New String() {"AddressSelect"}, shown.Forms.ToArray())
            Assert.Equal("宮城県", Box(form, "txtPrefectureC").Text)
            Assert.Equal("仙台市青葉区一番町", Box(form, "txtCityC").Text)

            ' OK in the qualification SearchForm puts some master name into txtQualificationName;
            ' only that it is not empty is checked.
            shown = Answering(Sub() Press(form, "btnSearchExamineeQualification"), Nothing, Sub(dialog) GetField(Of Button)(dialog, "btnOK").PerformClick())
            Assert.Equal(New String() {"SearchForm"}, shown.Forms.ToArray())
            Assert.NotEqual(String.Empty, Box(form, "txtQualificationName").Text)

            Dim photo As String = System.IO.Path.GetTempFileName()
            ' A 30×40 PNG is written to a temp file. SetFileImage loads it, and the stored bytes
            ' must decode back to a 30-pixel-wide image.
            Using bmp As New Bitmap(30, 40)
                bmp.SetPixel(1, 1, Color.Red)
                bmp.Save(photo, Imaging.ImageFormat.Png)
            End Using
            CallMethod(form, "SetFileImage", photo)
            Save(form)
            Dim stored As Byte() = CType(New dtExamineeB().GetExamineeData(no).Tables("dtExaminee").Rows(0)("Photo"), Byte())
            Using ms As New System.IO.MemoryStream(stored), img As Image = Image.FromStream(ms)
                Assert.Equal(30, img.Width)
            End Using
            ' After the clear handler, picPhoto shows an image that is not 30 wide, so the loaded
            ' photo has been replaced.
            Answering(Sub() CallMethod(form, "tsmiClear_Click", form, EventArgs.Empty))
            Assert.NotEqual(30, GetField(Of PictureBox)(form, "picPhoto").Image.Width)
            ' The file from WriteMetafile shows in picPhoto at 100 pixels wide.
            CallMethod(form, "SetFileImage", WriteMetafile())
            Assert.Equal(100, GetField(Of PictureBox)(form, "picPhoto").Image.Width)

            Box(form, "txtBirthday").Text = "1989/04/12"
            CallMethod(form, "txtBirthday_Validated", Box(form, "txtBirthday"), EventArgs.Empty)
            ' 1989/04/12 falls in the 平成 era.
            Assert.Equal("平成", Box(form, "txtBirthdayEra").Text)
            ' The age drops by one before the birthday in the current year. For example, on
            ' 2025/04/11 it is 2025 - 1989 - 1 = 35, and from 2025/04/12 it is 36.
            Dim age As Integer = Date.Today.Year - 1989 - If(Date.Today < New Date(Date.Today.Year, 4, 12), 1, 0)
            ' lblAge may carry padding, so it is trimmed before comparing.
            Assert.Equal(age.ToString(), Box(form, "lblAge").Text.Trim())
            Box(form, "txtBirthdayEra").Text = "昭和"
            Box(form, "txtBirthdayYear").Text = "60"
            ' 昭和 60 is 1985. The month and day stay 04/12 from the boxes filled above, giving
            ' "1985/04/12".
            CallMethod(form, "pnlBirthdayJpn_Validated", form, EventArgs.Empty)
            Assert.Equal("1985/04/12", Box(form, "txtBirthday").Text)

            Box(form, "txtFamilyNameKana").Text = "ﾔﾏﾀﾞ"
            ' Validating turns the half-width katakana "ﾔﾏﾀﾞ" into the full-width "ヤマダ".
            CallMethod(form, "txtFamilyNameKana_Validating", Box(form, "txtFamilyNameKana"), New System.ComponentModel.CancelEventArgs())
            Assert.Equal("ヤマダ", Box(form, "txtFamilyNameKana").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExamineeOther_ShowsTheHeaderHandsBackTheTextsOnF12Only()
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "他情報")
            Dim header As String = Nothing
            ' The other-information screen shows the examinee number in its header even before the
            ' first save.
            Answering(Sub() Press(form, "btnExamineeOtherEdit"), Nothing,
                Sub(other)
                    header = Box(other, "lblExamineeNo").Text
                    Box(other, "txtHobby").Text = "釣り"
                    ' F12 on the child hands its texts back to the main form; the hobby is then
                    ' saved with the examinee.
                    Press(other, "btnF12")
                End Sub)
            Assert.Equal(no.ToString(), header)
            Save(form)
            Dim shown As Shown = Answering(Sub() Press(form, "btnExamineeOtherEdit"), Nothing,
                Sub(other)
                    ' The name header joins family and first name with a full-width space, and the
                    ' saved hobby is shown again.
                    header = Box(other, "lblExamineeNo").Text & "/" & Box(other, "lblName").Text & "/" & Box(other, "txtHobby").Text
                    Box(other, "txtAmbition").Text = "営業職"
                    Press(other, "btnF12")
                End Sub)
            Assert.Equal(New String() {"ExamineeOther"}, shown.Forms.ToArray())
            Assert.Equal(no.ToString() & "/他情報　太郎/釣り", header)
            Assert.Equal("営業職", Box(form, "txtAmbition").Text)
            ' The main form stays visible while and after the child screen is used.
            Assert.True(form.Visible)

            Answering(Sub() Press(form, "btnExamineeOtherEdit"), Nothing,
                Sub(other)
                    ' F9 and then F11 close the child without handing anything back, so
                    ' txtAmbition keeps "営業職".
                    Press(other, "btnF9")
                    Press(other, "btnF11")
                End Sub)
            Assert.Equal("営業職", Box(form, "txtAmbition").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExamineeSearch_ChecksSearchesAndReturnsTheOneCheckedNumber()
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "検索")
            Box(form, "txtFamilyNameKana").Text = "ケンサク"
            Save(form)
        End Using
        ' The search screen is used on its own here, outside EmployInput.
        Using search As New ExamineeSearch(StartupLoginMenuTests.AdministratorLogin(), "採用試験受付")
            search.Show()
            Application.DoEvents()
            ' F12 with no row ticked gives exactly the one message "1件指定してください".
            Assert.Single(Answering(Sub() Press(search, "btnF12")).Messages, "1件指定してください")
            Box(search, "txtExamineeNoFrom").Text = String.Empty
            ' An empty start number makes F5 show one message.
            Assert.Single(Answering(Sub() Press(search, "btnF5")).Messages)
            Box(search, "txtExamineeNoFrom").Text = "1"
            Box(search, "txtFamilyNameKana").Text = "ケンサク"
            Assert.Empty(Answering(Sub() Press(search, "btnF5")).Messages)
            Dim grid As DataGridView = GetField(Of DataGridView)(search, "dgvExamineeInfo")
            Assert.True(grid.Rows.Count >= 1)
            ' The name column joins the two names with two half-width spaces, unlike the
            ' full-width space on the ExamineeOther header.
            Assert.Equal("検索  太郎", grid.Rows(0).Cells(3).Value)
            grid.Rows(0).Cells(0).Value = True
            Dim expected As Decimal = CDec(grid.Rows(0).Cells(1).Value)
            Press(search, "btnF12")
            ' F12 with one row ticked stores that row's number in m_ExamineeNO and hides the
            ' screen.
            Assert.Equal(expected, GetField(Of Decimal)(search, "m_ExamineeNO"))
            Assert.False(search.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExamineeDutyHistory_NeedsASavedExamineeAddsEditsDeletesAndSaves()
        Using form As EmployInput = Open()
            FillNew(form, "職務")
            ' F10 refuses to open duty history until the examinee has been saved once.
            Assert.Equal(New String() {"先に基本情報の登録を行ってください"}, Answering(Sub() Press(form, "btnF10")).Messages.ToArray())
            Box(form, "txtCompanyName").Text = "日本商事"
            Box(form, "txtTimingC").Text = "2008/04"
            Box(form, "cboCompanyHistoryClass").Text = "入社"
            PressOn(form, "tbpExamineeCompanyHistory", "btnUpdateExamineeCompanyHistory")
            Save(form)
            Dim no As Decimal = CDec(Box(form, "lblExamineeNo").Text)
            Dim header As String = Nothing
            Dim shown As Shown = Answering(Sub() Press(form, "btnF10"), Nothing,
                Sub(duty)
                    ' The duty screen shows the name and the one saved company history entry.
                    header = Box(duty, "lblName").Text & "/" & GetField(Of ListBox)(duty, "lstExamineeCompanyHistory").Items.Count.ToString()
                    ' Pressing update with empty inputs gives a single check message.
                    Dim checks As Shown = Answering(Sub() Press(duty, "btnUpdateDutyHistory"))
                    Assert.Single(checks.Messages)
                    For Each name As String In New String() {"営業", "企画"}
                        Box(duty, "txtDutyName").Text = name
                        Box(duty, "txtStartDate").Text = "2008/04/01"
                        Box(duty, "txtEndDate").Text = "2010/03/31"
                        Press(duty, "btnUpdateDutyHistory")
                    Next
                    Dim grid As DataGridView = GetField(Of DataGridView)(duty, "dgvDutyHistory")
                    grid.Rows(0).Selected = True
                    ' The double-click handler loads the selected row into the inputs. The later
                    ' update and delete leave one row, which the assertions after Esc expect to be
                    ' "営業部長" starting "20080401".
                    CallMethod(duty, "dgvDutyHistory_DoubleClick", grid, EventArgs.Empty)
                    Box(duty, "txtDutyName").Text = "営業部長"
                    grid.ClearSelection()
                    grid.Rows(1).Selected = True
                    Press(duty, "btnUpdateDutyHistory")
                    grid.Rows(1).Selected = True
                    Press(duty, "btnDeleteDutyHistory")
                    Assert.Equal(New String() {"完了しました"}, Answering(Sub() Press(duty, "btnF12")).Messages.ToArray())
                    ' F8 empties the grid. The F12 save stays in the database, as the query after
                    ' Esc still finds one row.
                    Answering(Sub() Press(duty, "btnF8"))
                    Assert.Equal(0, grid.Rows.Count)
                    Press(duty, "btnEsc")
                End Sub)
            Assert.Equal(New String() {"ExamineeDutyHistory"}, shown.Forms.ToArray())
            Assert.Equal("職務　太郎/1", header)
            Dim rows As DataTable = New dtDutyHistoryB().GetDutyHistoryList(no)
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal("営業部長", rows.Rows(0)("DutyName"))
            ' The start date is stored as digits only, "2008/04/01" becoming "20080401".
            Assert.Equal("20080401", rows.Rows(0)("StartDate"))
        End Using
    End Sub

    <Fact>
    Public Sub AllFourScreens_F1OpensTheRequestEntryAndEscCloses()
        Using form As EmployInput = Open()
            Dim no As Decimal = FillNew(form, "要望")
            Save(form)
            Dim opened As New List(Of String)
            ' Each child screen gets F1, which must open RequestInput, and is then closed with
            ' Esc.
            Dim onChild As Action(Of Form) =
                Sub(child)
                    opened.AddRange(Answering(Sub() Press(child, "btnF1")).Forms)
                    Press(child, "btnEsc")
                End Sub
            Assert.Equal(New String() {"RequestInput"}, Answering(Sub() Press(form, "btnF1")).Forms.ToArray())
            Answering(Sub() Press(form, "btnExamineeOtherEdit"), Nothing, onChild)
            Answering(Sub() Press(form, "btnF5"), Nothing, onChild)
            Answering(Sub() Press(form, "btnF10"), Nothing, onChild)
            Assert.Equal(New String() {"RequestInput", "RequestInput", "RequestInput"}, opened.ToArray())
            ' Closing the F5 search with Esc leaves the main form on the same examinee.
            Assert.Equal(no.ToString(), Box(form, "lblExamineeNo").Text)
            Press(form, "btnEsc")
            ' Esc hides the main form itself.
            Assert.False(form.Visible)
        End Using
    End Sub

End Class
