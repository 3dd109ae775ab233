Imports TellaNex.Business
Imports TellaNex.Common
Imports TellaNex.Personal.Employ
Imports Smart.Common.ClassLibrary

''' <summary>Entry reception, entry list, entry search and company briefings.</summary>
Public Class EntryTests

    ''' <summary>
    ''' The menu title handed to each entry screen; nothing below reads it back.
    ''' </summary>
    Private Const MenuTitle As String = "採用管理メニュー"

    Public Sub New()
        ' Each Fact runs against the test database. Rows are not removed afterwards, so the
        ' searches below rely on the unique kana from NewKana.
        UseTestDatabase()
    End Sub

    Private Shared Function Ctl(ByVal form As Object, ByVal name As String) As Control
        ' The form is typed Object so the helper works both on forms held as a concrete type and
        ' on those handed in by Answering.
        Return GetField(Of Control)(form, name)
    End Function

    Private Shared Sub Check(ByVal form As Object, ParamArray names() As String)
        ' Each named radio button is ticked in turn, so several groups can be set in one call.
        For Each name As String In names
            GetField(Of RadioButton)(form, name).Checked = True
        Next
    End Sub

    ''' <summary>A saved applicant with a kana of its own, so that searches find only the test's rows.</summary>
    Private Shared Function SaveApplicant(ByVal kana As String, ByVal briefingID As Decimal) As Decimal
        ' The applicant is saved through dtApplicantB, as a screen does. Its number is the stored
        ' maximum plus one.
        Dim biz As New dtApplicantB()
        Dim ds As DataSet = biz.GetEmptyApplicantData()
        Dim no As Decimal = biz.GetMaxApplicantNo() + 1
        Dim row As DataRow = ds.Tables("dtApplicant").NewRow()
        row("ApplicantNO") = no : row("EntryClass") = 1 : row("EntryDate") = "20240401" : row("EntryOperatorID") = 1D
        row("FamilyName") = "山田" : row("FirstName") = "花子" : row("FamilyNameKana") = kana : row("FirstNameKana") = "ハナコ"
        row("Sex") = 2 : row("Birthday") = "20000115" : row("City") = "港区" : row("Telephone") = "03-1111-2222"
        ' BriefingID 0 is the value these tests treat as no briefing. The RowState text "Added"
        ' makes ExcuteApplicantData insert the row.
        row("GraduateClass") = 1 : row("NewGraduateClass") = 1 : row("BriefingID") = briefingID : row("RowState") = "Added"
        ds.Tables("dtApplicant").Rows.Add(row)
        biz.ExcuteApplicantData(ds)
        Return no
    End Function

    Private Shared Function SaveBriefing(ByVal name As String) As Decimal
        Dim biz As New dtBriefingB()
        Dim table As DataTable = biz.GetEmptyBriefingData()
        Dim id As Decimal = biz.GetMaxBriefingID() + 1
        ' The values go in by column position of the empty briefing table. Date "20991231" and
        ' time "1000" are later shown as "2099/12/31  10:00".
        table.Rows.Add(id, name, "20991231", "1000", "本社", "100-0001", "東京都", "千代田区", "1-1", "", "Added")
        biz.ExcuteBriefingData(table)
        Return id
    End Function

    Private Shared Function NewKana() As String
        ' Six hex characters of a new GUID are upper-cased and made full-width with StrConv Wide.
        ' For example "a3f09b" becomes "Ａ３Ｆ０９Ｂ", so each search by this kana matches only its own
        ' test's rows.
        Return "テスト" & StrConv(Guid.NewGuid().ToString("N").Substring(0, 6).ToUpperInvariant(), VbStrConv.Wide)
    End Function

    Private Shared Sub FillApplicant(ByVal form As EntryInput)
        ' These are the inputs that let a new applicant pass the save checks. The first Fact shows
        ' the refusals when the name or both phone numbers are missing.
        Check(form, "rdoEntryClass2", "rdoSex1", "rdoGraduateClass1", "rdoNewGraduateClass2")
        Ctl(form, "txtFamilyName").Text = "鈴木"
        Ctl(form, "txtFirstName").Text = "一郎"
        Ctl(form, "txtFamilyNameKana").Text = "スズキ"
        Ctl(form, "txtBirthday").Text = "1980/01/15"
        Ctl(form, "txtZipCode").Text = "100-0001"
        Ctl(form, "txtPortablephone").Text = "090-1234-5678"
    End Sub

    Private Shared Function Search(ByVal form As Form, ByVal kana As String) As DataTable
        Ctl(form, "txtFamilyNameKana").Text = kana
        ' F5 runs inside Answering so any message is answered. The grid's DataSource must be a
        ' DataTable for the DirectCast.
        Answering(Sub() Press(form, "btnF5"))
        Return DirectCast(GetField(Of DataGridView)(form, "dgvEntryInfo").DataSource, DataTable)
    End Function

    Private Shared Sub Tick(ByVal form As Form, ByVal applicantNo As Decimal)
        For Each row As DataGridViewRow In GetField(Of DataGridView)(form, "dgvEntryInfo").Rows
            ' In the list grid, RowState is a Boolean check column, not the row-state text used by
            ' the save. Ticking it marks the row for the buttons below.
            If CDec(row.Cells("ApplicantNo").Value) = applicantNo Then row.Cells("RowState").Value = True
        Next
    End Sub

    ' ---- EntryInput ----

    <Fact>
    Public Sub EntryInput_SavesANewApplicantWithItsQualificationAfterTheChecks()
        Using form As New EntryInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
            form.Show()
            ' F3 is pressed only when the form did not open in Added mode already.
            If Ctl(form, "lblEditMode").Text <> "Added" Then Press(form, "btnF3")
            Dim no As Decimal = CDec(Ctl(form, "lblApplicantNO").Text)
            ' A new entry is dated today, shown as yyyy/MM/dd.
            Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), Ctl(form, "lblEntryDate").Text)

            Dim shown As Shown = Answering(Sub() Press(form, "btnF12"))
            ' An empty form gives one message, about the required family name and its 20-character
            ' limit.
            Assert.Equal(New String() {"必須項目です。氏名の姓は20文字以下で入力してください"}, shown.Messages.ToArray())
            FillApplicant(form)
            Ctl(form, "txtPortablephone").Text = ""
            shown = Answering(Sub() Press(form, "btnF12"))
            ' With the mobile number cleared and no telephone, the save asks for one of the two.
            Assert.Equal(New String() {"電話番号と携帯番号のどちらかは必ず入力してください"}, shown.Messages.ToArray())
            Ctl(form, "txtPortablephone").Text = "090-1234-5678"

            Dim qualification As String = "資格" & NewKana()
            Ctl(form, "txtQualificationName").Text = qualification
            Ctl(form, "txtTiming").Text = "2015/04"
            Press(form, "btnQualificationEntry")
            shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            ' A good save switches the form to Modified.
            Assert.Equal("Modified", Ctl(form, "lblEditMode").Text)

            Dim saved As DataSet = New dtApplicantB().GetApplicantData(no)
            Dim row As DataRow = saved.Tables("dtApplicant").Rows(0)
            Assert.Equal("鈴木", row("FamilyName"))
            Assert.Equal("19800115", row("Birthday"))
            ' rdoEntryClass2 and rdoNewGraduateClass2 are stored as 2. With no briefing chosen,
            ' BriefingID is saved as 0.
            Assert.Equal(2, CInt(row("EntryClass")))
            Assert.Equal(2, CInt(row("NewGraduateClass")))
            Assert.Equal(0D, CDec(row("BriefingID")))
            Dim q As DataRow = saved.Tables("dtApplicantQualification").Rows(0)
            Assert.Equal(qualification, q("QualificationName"))
            Assert.Equal("201504", q("Timing"))
            ' The new qualification name is added to the master, and the stored row points to that
            ' ID.
            Assert.Equal(CDec(q("QualificationID")), New mtQualificationB().GetQualificationID(qualification))
        End Using
    End Sub

    <Fact>
    Public Sub EntryInput_CopiesMovesClearsAndDeletesOnlyAfterOK()
        Dim first As Decimal = SaveApplicant(NewKana(), 0D)
        ' Opened with an applicant number, the form loads that applicant.
        Using form As New EntryInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle, first)
            form.Show()
            Assert.Equal("山田", Ctl(form, "txtFamilyName").Text)
            ' F2 copies the shown applicant into a new Added record with the next free number; F12
            ' then saves the copy.
            Press(form, "btnF2")
            Dim copy As Decimal = CDec(Ctl(form, "lblApplicantNO").Text)
            Assert.Equal(New dtApplicantB().GetMaxApplicantNo() + 1, copy)
            Assert.Equal("山田", Ctl(form, "txtFamilyName").Text)
            Assert.Equal("Added", Ctl(form, "lblEditMode").Text)
            Answering(Sub() Press(form, "btnF12"))

            Press(form, "btnF6")
            ' F6 moves to a smaller number and F7 back to the copy.
            Assert.True(CDec(Ctl(form, "lblApplicantNO").Text) < copy)
            Press(form, "btnF7")
            Assert.Equal(copy, CDec(Ctl(form, "lblApplicantNO").Text))

            ' F9 clears the inputs but keeps the applicant number.
            Press(form, "btnF9")
            Assert.Equal("", Ctl(form, "txtFamilyName").Text)
            Assert.Equal(copy, CDec(Ctl(form, "lblApplicantNO").Text))

            ' Answering the delete question with Cancel keeps the row. Answered without that list,
            ' F8 deletes it and the form leaves the deleted number.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF8"), New DialogResult() {DialogResult.Cancel})
            Assert.Equal(New String() {"削除しますか？"}, shown.Messages.ToArray())
            Assert.Equal(1, New dtApplicantB().GetApplicantData(copy).Tables("dtApplicant").Rows.Count)
            Answering(Sub() Press(form, "btnF8"))
            Assert.Equal(0, New dtApplicantB().GetApplicantData(copy).Tables("dtApplicant").Rows.Count)
            Assert.NotEqual(copy, CDec(Ctl(form, "lblApplicantNO").Text))
        End Using
    End Sub

    <Fact>
    Public Sub EntryInput_EditsDeletesAndPicksQualificationsAndSavesOnlyTheChanges()
        Dim no As Decimal = SaveApplicant(NewKana(), 0D)
        Dim names As String() = {"簿記" & NewKana(), "英検" & NewKana()}
        Dim id As Decimal
        Using form As New EntryInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle, no)
            form.Show()
            For Each name As String In names
                Ctl(form, "txtQualificationName").Text = name
                Ctl(form, "txtTiming").Text = "2010/10"
                Press(form, "btnQualificationEntry")
            Next
            ' The first save stores both qualifications, so the changes below act on stored rows.
            Answering(Sub() Press(form, "btnF12"))
            ' Change the month of one, delete and enter again the other
            Dim list As ListBox = GetField(Of ListBox)(form, "lstQualificationInfo")
            Ctl(form, "txtQualificationName").Text = names(0)
            Ctl(form, "txtTiming").Text = "2011/03"
            Press(form, "btnQualificationEntry")
            ' List items start with the qualification name, so the entry is found by prefix rather
            ' than by exact text.
            list.SelectedIndex = list.Items.Cast(Of Object).ToList().FindIndex(Function(x) x.ToString().StartsWith(names(1)))
            Press(form, "btnQualificationDelete")
            Ctl(form, "txtQualificationName").Text = names(1)
            Ctl(form, "txtTiming").Text = "2012/05"
            Press(form, "btnQualificationEntry")
            ' The deleted and re-entered name takes one list entry again, and the changed month
            ' did not add another, so the list still holds two.
            Assert.Equal(2, list.Items.Count)
            Answering(Sub() Press(form, "btnF12"))
            Dim rows As DataTable = New dtApplicantB().GetApplicantData(no).Tables("dtApplicantQualification")
            ' Sorted by Timing, the stored months are the changed "201103" and the re-entered
            ' "201205".
            Assert.Equal(New String() {"201103", "201205"}, rows.Select("", "Timing").Select(Function(r) r("Timing").ToString()).ToArray())

            ' The bad month is refused; delete all empties the list and the save removes the rows
            Ctl(form, "txtQualificationName").Text = "X"
            Ctl(form, "txtTiming").Text = "2012/13"
            Dim shown As Shown = Answering(Sub() Press(form, "btnQualificationEntry"))
            Assert.Equal(New String() {"取得年月の形式が正しくありません"}, shown.Messages.ToArray())
            ' A stored entry whose month changes twice is still deleted from the database
            For Each month As String In New String() {"2011/04", "2011/05"}
                Ctl(form, "txtQualificationName").Text = names(0)
                Ctl(form, "txtTiming").Text = month
                Press(form, "btnQualificationEntry")
            Next
            ' The handler is called directly with Nothing as sender; it empties the whole list.
            CallMethod(form, "tsmiAllDelete_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, list.Items.Count)
            Answering(Sub() Press(form, "btnF12"))
            ' Saving the empty list removes every stored qualification row, including the one
            ' whose month had changed twice.
            Assert.Equal(0, New dtApplicantB().GetApplicantData(no).Tables("dtApplicantQualification").Rows.Count)

            ' The search picks a name from the master
            id = New mtQualificationB().GetQualificationID(names(1))
            shown = Answering(Sub() Press(form, "btnQualificationSearch"), Nothing, _
                              Sub(dialog)
                                  Dim grid As DataGridView = GetField(Of DataGridView)(dialog, "dgvResult")
                                  For Each row As DataGridViewRow In grid.Rows
                                      ' The grid's current cell is moved to the row holding
                                      ' names(1), and OK copies that name into
                                      ' txtQualificationName.
                                      If row.Cells(0).Value.ToString() = names(1) Then grid.CurrentCell = row.Cells(0)
                                  Next
                                  Press(dialog, "btnOK")
                              End Sub)
            Assert.Equal(New String() {"SearchForm"}, shown.Forms.ToArray())
            Assert.Equal(names(1), Ctl(form, "txtQualificationName").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EntryInput_BirthdayEraAgeFuriganaAndAddressSearch()
        Using form As New EntryInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
            form.Show()
            Dim birthday As Control = Ctl(form, "txtBirthday")
            ' 1989/01/08 is the first day of 平成, so the era fields read 平成 01/01/08.
            birthday.Text = "1989/01/08"
            CallMethod(form, "txtBirthday_Validated", birthday, EventArgs.Empty)
            Assert.Equal("平成01/01/08", Ctl(form, "txtBirthdayEra").Text & Ctl(form, "txtBirthdayYear").Text & "/" & Ctl(form, "txtBirthdayMonth").Text & "/" & Ctl(form, "txtBirthdayDay").Text)
            ' The age label matches ConvertAge from the birthday to now.
            Assert.Equal(ConvertUtility.ConvertAge(#1/8/1989#, Now).ToString(), Ctl(form, "lblAge").Text)

            Ctl(form, "txtBirthdayEra").Text = "昭和"
            Ctl(form, "txtBirthdayYear").Text = "55"
            Ctl(form, "txtBirthdayMonth").Text = "2"
            Ctl(form, "txtBirthdayDay").Text = "29"
            ' Both the month box handler and the panel handler run. 昭和 55 is 1980, a leap year, so
            ' 2/29 gives "1980/02/29".
            CallMethod(form, "txtBirthdayJpn_Validated", Ctl(form, "txtBirthdayMonth"), EventArgs.Empty)
            CallMethod(form, "pnlBirthdayJpn_Validated", Ctl(form, "pnlBirthdayJpn"), EventArgs.Empty)
            Assert.Equal("1980/02/29", birthday.Text)

            Ctl(form, "txtFamilyName").Text = "佐藤"
            GetField(Of Control)(form, "txtFamilyNameKana").Text = "ｻﾄｳ"
            Dim e As New ComponentModel.CancelEventArgs()
            ' Validating turns the half-width "ｻﾄｳ" into the full-width "サトウ".
            CallMethod(form, "txtFamilyNameKana_Validating", Ctl(form, "txtFamilyNameKana"), e)
            Assert.Equal("サトウ", Ctl(form, "txtFamilyNameKana").Text)

            ' A fresh 7-digit postal code: "9" and then six digits of a GUID hash without its
            ' minus sign, padded to six. For example hash -123456789 gives "9123456", typed as
            ' "912-3456".
            Dim zip As String = "9" & Guid.NewGuid().GetHashCode().ToString("D").Replace("-", "").PadLeft(6, "0"c).Substring(0, 6)
            Dim db As New DataBaseB()
            db.Execute("INSERT INTO ""mtAddress"" (""ZipCode"", ""Address1"", ""Address2"", ""Address3"") VALUES (@p0, @p1, @p2, @p3)", zip, "東京都", "千代田区", "丸の内")
            Ctl(form, "txtZipCode").Text = zip.Insert(3, "-")
            Ctl(form, "txtAddressNO").Text = "1-1"
            Dim shown As Shown = Answering(Sub() Press(form, "btnAddressSearch"), Nothing, Sub(dialog) Press(dialog, "btnOK"))
            Assert.Equal(New String() {"AddressSelect"}, shown.Forms.ToArray())
            Assert.Equal("東京都", Ctl(form, "txtPrefecture").Text)
            Assert.Equal("千代田区丸の内", Ctl(form, "txtCity").Text)
            ' Choosing the address fills prefecture and city and empties txtAddressNO.
            Assert.Equal("", Ctl(form, "txtAddressNO").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EntryInput_OpensTheNoticeTheListAndRequestAndEscCloses()
        Dim briefing As Decimal = SaveBriefing("通知" & NewKana())
        Dim no As Decimal = SaveApplicant(NewKana(), briefing)
        Using form As New EntryInput(StartupLoginMenuTests.AdministratorLogin(), MenuTitle, no)
            form.Show()
            Dim rows As Integer = -1
            ' F10 opens ReportViewer. The handler reads the DataTable given to its report,
            ' late-bound through Object, which holds one row for this applicant.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF10"), Nothing, _
                                           Sub(viewer) rows = DirectCast(GetField(Of Object)(viewer, "crvReportViewer").ReportSource.DataSource, DataTable).Rows.Count)
            Assert.Equal(New String() {"ReportViewer"}, shown.Forms.ToArray())
            Assert.Equal(1, rows)
            Assert.Equal(New String() {"EntryList"}, Answering(Sub() Press(form, "btnF5")).Forms.ToArray())
            Assert.Equal(New String() {"RequestInput"}, Answering(Sub() Press(form, "btnF1")).Forms.ToArray())
            ' The entry form stays visible after the other screens close; only Esc hides it.
            Assert.True(form.Visible)
            Press(form, "btnEsc")
            Assert.False(form.Visible)
        End Using
    End Sub

    ' ---- EntryList / EntrySearch ----

    <Fact>
    Public Sub EntryList_SearchesAssignsTheBriefingToCheckedRowsAndOpensOneApplicant()
        Dim kana As String = NewKana()
        Dim nos As Decimal() = {SaveApplicant(kana, 0D), SaveApplicant(kana, 0D)}
        Dim name As String = "説明会" & NewKana()
        Dim briefing As Decimal = SaveBriefing(name)
        Using form As New EntryList(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
            form.Show()
            ' Both applicants saved with this kana are found.
            Assert.Equal(2, Search(form, kana).Rows.Count)
            Tick(form, nos(0))
            Dim combo As ComboBox = GetField(Of ComboBox)(form, "cboBriefingSelect")
            ' F3 with no briefing chosen in the combo gives one message.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF3"))
            Assert.Single(shown.Messages)
            combo.SelectedValue = briefing
            Assert.Equal(name, Ctl(form, "lblBriefingName").Text)
            ' Choosing the briefing shows its name and its stored date and time formatted as
            ' "2099/12/31  10:00".
            Assert.Equal("2099/12/31  10:00", Ctl(form, "lblBriefingDate").Text)
            shown = Answering(Sub() Press(form, "btnF3"))
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            Dim table As DataTable = DirectCast(GetField(Of DataGridView)(form, "dgvEntryInfo").DataSource, DataTable)
            ' After the assignment only nos(1), the row left unticked, is still listed.
            Assert.Equal(New String() {nos(1).ToString()}, table.Rows.Cast(Of DataRow).Select(Function(r) r("ApplicantNo").ToString()).ToArray())

            GetField(Of RadioButton)(form, "rdoBriefing2").Checked = True
            ' With rdoBriefing2 the search lists only applicants that have a briefing: here nos(0)
            ' with its new briefing name.
            Assert.Equal(New String() {name}, Search(form, kana).Rows.Cast(Of DataRow).Select(Function(r) r("BriefingName").ToString()).ToArray())

            shown = Answering(Sub() Press(form, "btnF2"))
            ' F2 with nothing ticked asks for exactly one row.
            Assert.Equal(New String() {"1件指定してください"}, shown.Messages.ToArray())
            Tick(form, nos(0))
            Dim opened As String = Nothing
            ' F2 opens EntryInput on the ticked applicant while the list stays visible.
            shown = Answering(Sub() Press(form, "btnF2"), Nothing, Sub(f) opened = Ctl(f, "lblApplicantNO").Text)
            Assert.Equal(New String() {"EntryInput"}, shown.Forms.ToArray())
            Assert.Equal(nos(0).ToString(), opened)
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EntryList_PrintsTheThreeReportsForTheCheckedApplicantsAndRefusesBadRanges()
        Dim kana As String = NewKana()
        Dim briefing As Decimal = SaveBriefing("帳票" & NewKana())
        Dim nos As Decimal() = {SaveApplicant(kana, briefing), SaveApplicant(kana, briefing)}
        Using form As New EntryList(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
            form.Show()
            GetField(Of RadioButton)(form, "rdoBriefing2").Checked = True
            Search(form, kana)
            Tick(form, nos(1))
            ' F10, F11 and F12 each open ReportViewer with a table that holds only the ticked
            ' applicant. The table is copied inside the handler, while the viewer is open.
            For Each key As String In New String() {"btnF10", "btnF11", "btnF12"}
                Dim data As DataTable = Nothing
                Dim shown As Shown = Answering(Sub() Press(form, key), Nothing, Sub(viewer) data = DirectCast(GetField(Of Object)(viewer, "crvReportViewer").ReportSource.DataSource, DataTable).Copy())
                Assert.Equal(New String() {"ReportViewer"}, shown.Forms.ToArray())
                Assert.Equal(nos(1), CDec(data.Rows.Cast(Of DataRow).Single()("ApplicantNO")))
            Next

            ' A start number larger than the end number makes F5 refuse with the start < end
            ' message.
            Ctl(form, "txtApplicantNoFrom").Text = "20"
            Ctl(form, "txtApplicantNoTo").Text = "3"
            Dim refused As Shown = Answering(Sub() Press(form, "btnF5"))
            Assert.Equal(New String() {"受付番号は開始＜終了で入力してください"}, refused.Messages.ToArray())
            Press(form, "btnEsc")
            Assert.False(form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EntrySearch_ReturnsTheOneCheckedApplicantAndZeroOnCancel()
        Dim kana As String = NewKana()
        Dim briefing As Decimal = SaveBriefing("指定" & NewKana())
        Dim no As Decimal = SaveApplicant(kana, briefing)
        Using form As New EntrySearch(StartupLoginMenuTests.AdministratorLogin(), "採用試験受付")
            Dim result As Decimal = -1
            Dim shown As Shown = Nothing
            ' ShowDialog here yields the picked applicant number; the handler works the dialog
            ' while it is open.
            Answering(Sub() result = form.ShowDialog(), Nothing, _
                      Sub(f)
                          Assert.Equal(1, Search(f, kana).Rows.Count)
                          ' F12 before any tick gives the "1件指定してください" message. After ticking, F12
                          ' closes with this applicant's number.
                          shown = Answering(Sub() Press(f, "btnF12"))
                          Tick(f, no)
                          Press(f, "btnF12")
                      End Sub)
            Assert.Equal(no, result)
            Assert.Equal(New String() {"1件指定してください"}, shown.Messages.ToArray())
        End Using
        Using form As New EntrySearch(StartupLoginMenuTests.AdministratorLogin(), "採用試験受付")
            Dim result As Decimal = -1
            ' F11 closes the dialog with 0.
            Answering(Sub() result = form.ShowDialog(), Nothing, Sub(f) Press(f, "btnF11"))
            Assert.Equal(0D, result)
        End Using
    End Sub

    ' ---- the rules the jobs rest on ----

    <Fact>
    Public Sub CheckLibrary_PanelComboBytesMaskDateNumberOrderAndSelection()
        Using tip As New ToolTip(), panel As New Panel(), combo As New ComboBox(), flp As New FlowLayoutPanel()
            Dim phone As New TextBox(), mobile As New TextBox(), radio As New RadioButton()
            panel.Controls.AddRange(New Control() {phone, mobile})
            flp.Controls.Add(radio)
            tip.SetToolTip(panel, "どちらか必須")
            Dim check As New CheckLibrary(tip)
            ' The helper runs the action, requires an InputItemCheckException, and returns its
            ' message.
            Dim fails = Function(a As Action) Assert.Throws(Of Exceptions.InputItemCheckException)(a).Message
            ' The panel check fails with the panel's tooltip text while both boxes are empty and
            ' passes once one has text.
            Assert.Equal("どちらか必須", fails(Sub() check.CheckNotInput(panel)))
            mobile.Text = "090"
            check.CheckNotInput(panel)
            combo.Items.Add("A")
            ' A combo with no selected item fails; selecting index 0 passes.
            fails(Sub() check.CheckNotInput(combo))
            combo.SelectedIndex = 0
            check.CheckNotInput(combo)

            ' Twenty full-width characters count as 40 and pass a limit of 40. One more half-width
            ' "a" makes 41 and fails.
            phone.Text = New String("あ"c, 20)
            check.CheckLengthExceeds(phone, 40)
            phone.Text &= "a"
            fails(Sub() check.CheckLengthExceeds(phone, 40))

            Dim zip As New Smart.Common.ControlLibrary.MaskedTextBox() With {.Mask = "000-0000"}
            ' An empty masked box passes the length check. Six digits fail, and seven digits pass,
            ' which shows as "123-4567", eight characters with the hyphen.
            check.CheckLengthNotEqual(zip, 8)
            zip.Text = "123456"
            fails(Sub() check.CheckLengthNotEqual(zip, 8))
            zip.Text = "1234567"
            check.CheckLengthNotEqual(zip, 8)

            Dim day As New Smart.Common.ControlLibrary.MaskedTextBox() With {.Mask = "0000/00/00"}
            ' An empty date passes. 2023/02/29 does not exist and fails with the item's name in
            ' the message; 2024/02/29 is a leap day and passes.
            check.CheckNotDate(day, "生年月日")
            day.Text = "20230229"
            Assert.Equal("生年月日は正しい日付を入力してください", fails(Sub() check.CheckNotDate(day, "生年月日")))
            day.Text = "20240229"
            check.CheckNotDate(day, "生年月日")

            phone.Text = "12a"
            Assert.Equal("受付番号は数値で入力してください", fails(Sub() check.CheckNotNumeric(phone, "受付番号")))
            phone.Text = "9" : mobile.Text = "10"
            ' "9" against "10" passes, so the order check compares numbers rather than text.
            check.CheckGreater(phone, mobile, "受付番号")
            Dim later As New Smart.Common.ControlLibrary.MaskedTextBox() With {.Mask = "0000/00/00", .Text = "20240228"}
            ' Start 2024/02/29 after end 2024/02/28 fails with the "開始＜終了" message.
            Assert.Equal("受付日は開始＜終了で入力してください", fails(Sub() check.CheckGreater(day, later, "受付日")))

            ' A container with no checked radio button fails; it passes once one is ticked.
            fails(Sub() check.CheckNoSelect(flp))
            radio.Checked = True
            check.CheckNoSelect(flp)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertUtility_ErasChangeOnTheirFirstDayAndTheAgeOnTheBirthday()
        ' Each pair is an era boundary: 1989/01/07 is still 昭和 64 and 01/08 is 平成 01. Likewise
        ' 2019/04/30 is 平成 31 and 05/01 is 令和 01.
        For Each pair As String() In New String()() { _
                New String() {"1989/01/07", "昭和,64,01,07"}, New String() {"1989/01/08", "平成,01,01,08"}, _
                New String() {"2019/04/30", "平成,31,04,30"}, New String() {"2019/05/01", "令和,01,05,01"}}
            Assert.Equal(pair(1), ConvertUtility.ConvertDate(pair(0), "yyyy/MM/dd", "gg,yy,MM,dd"))
            Dim parts As String() = pair(1).Split(","c)
            ' The era form is turned back to the western date, so each conversion must round-trip.
            Assert.Equal(pair(0), ConvertUtility.ConvertDate(String.Format("{0}{1}年{2}月{3}日", parts), "ggyy年MM月dd日", "yyyy/MM/dd"))
        Next
        ' 平成 31年05月01日 does not exist, since that day is already 令和, and 平成05年02月30日 is no real
        ' date; both throw.
        Assert.ThrowsAny(Of Exception)(Function() ConvertUtility.ConvertDate("平成31年05月01日", "ggyy年MM月dd日", "yyyy/MM/dd"))
        Assert.ThrowsAny(Of Exception)(Function() ConvertUtility.ConvertDate("平成05年02月30日", "ggyy年MM月dd日", "yyyy/MM/dd"))
        Assert.Equal("2024/04/01", ConvertUtility.ConvertDate("20240401", "yyyyMMdd", "yyyy/MM/dd"))
        ' At 23:00 the day before the 24th birthday the age is still 23. On the birthday it is 24.
        Assert.Equal(23, ConvertUtility.ConvertAge(#1/15/2000#, #1/14/2024 11:00:00 PM#))
        Assert.Equal(24, ConvertUtility.ConvertAge("2000/01/15", "yyyy/MM/dd", #1/15/2024#))
    End Sub

    <Fact>
    Public Sub SearchApplicantInfo_TellsUnsetFromSetWithAnEmptyNameAndMatchesWildcardsLiterally()
        Dim kana As String = NewKana()
        Dim briefing As Decimal = SaveBriefing("検索" & NewKana())
        ' The unset applicant's kana contains a literal "_" and the one with a briefing has "イ" in
        ' that place, so an unescaped "_" would match both.
        Dim unset As Decimal = SaveApplicant(kana & "_ア", 0D)
        Dim setOne As Decimal = SaveApplicant(kana & "イア", briefing)
        Dim find = Function(kanaText As String, briefingName As String) _
                       New dtApplicantB().SearchApplicantInfo(1D, 9999999999D, "00010101", "99991231", Classes.FormatLIKEString(kanaText), _
                           Classes.FormatLIKEString(""), Classes.FormatLIKEString(""), briefingName).Rows.Cast(Of DataRow).Select(Function(r) CDec(r("ApplicantNO"))).ToArray()
        Assert.NotEqual(String.Empty, Classes.FormatLIKEString(""))
        ' An empty briefing name finds only the applicant without a briefing. FormatLIKEString("")
        ' matches any briefing name, so it finds only the one with a briefing.
        Assert.Equal(New Decimal() {unset}, find(kana, String.Empty))
        Assert.Equal(New Decimal() {setOne}, find(kana, Classes.FormatLIKEString("")))
        ' FormatLIKEString escapes "_", so kana & "_" matches the literal underscore only. That is
        ' the unset applicant, and with the briefing filter on, nothing.
        Assert.Equal(New Decimal() {unset}, find(kana & "_", String.Empty))
        Assert.Empty(find(kana & "_", Classes.FormatLIKEString("")))
        ' FormatLIKEString wraps the text in % and puts a backslash before % and _, so "50%_"
        ' becomes "%50\%\_%".
        Assert.Equal("%50\%\_%", Classes.FormatLIKEString("50%_"))
    End Sub

    <Fact>
    Public Sub ExcuteApplicantData_InsertsUpdatesAndDeletesByTheRowStateTextAndKeepsTheBriefing()
        Dim briefing As Decimal = SaveBriefing("保存" & NewKana())
        Dim no As Decimal = SaveApplicant(NewKana(), briefing)
        Dim biz As New dtApplicantB()
        Dim ids As Decimal() = New Decimal(2) {}
        Dim master As New mtQualificationB()
        For i As Integer = 0 To 2
            master.Insert("資格" & i & NewKana(), ids(i))
        Next
        Dim ds As DataSet = biz.GetApplicantData(no)
        Dim q As DataTable = ds.Tables("dtApplicantQualification")
        ' With the applicant row removed from the set, this call only inserts the two
        ' qualification rows marked "Added".
        ds.Tables("dtApplicant").Rows.Clear()
        q.Rows.Add(no, ids(0), "200001", Nothing, "Added")
        q.Rows.Add(no, ids(1), "200002", Nothing, "Added")
        biz.ExcuteApplicantData(ds)

        ' As the screen sends an update: a row with RowState Modified and no BriefingID
        ds = biz.GetApplicantData(no)
        Dim row As DataRow = ds.Tables("dtApplicant").Rows(0)
        ' BriefingID is sent as DBNull, as the screen does. The saved row keeps its stored
        ' briefing, as the check after the reload confirms.
        row("FamilyName") = "田中" : row("BriefingID") = DBNull.Value : row("RowState") = "Modified"
        q = ds.Tables("dtApplicantQualification")
        q.Rows.Clear()
        ' The RowState text decides each action: Modified updates ids(0) to 201001, Deleted
        ' removes ids(1), and Unchanged writes nothing, so ids(2) is never stored.
        q.Rows.Add(no, ids(0), "201001", Nothing, "Modified")
        q.Rows.Add(no, ids(1), "200002", Nothing, "Deleted")
        q.Rows.Add(no, ids(2), "200003", Nothing, "Unchanged")
        biz.ExcuteApplicantData(ds)

        Dim saved As DataSet = biz.GetApplicantData(no)
        Assert.Equal("田中", saved.Tables("dtApplicant").Rows(0)("FamilyName"))
        Assert.Equal(briefing, CDec(saved.Tables("dtApplicant").Rows(0)("BriefingID")))
        Assert.Equal(New String() {ids(0) & ":201001"}, saved.Tables("dtApplicantQualification").Rows.Cast(Of DataRow).Select(Function(r) CDec(r("QualificationID")) & ":" & r("Timing").ToString()).ToArray())
        ' Rows loaded back carry the RowState text "Unchanged".
        Assert.Equal("Unchanged", saved.Tables("dtApplicantQualification").Rows(0)("RowState"))
    End Sub

    <Fact>
    Public Sub UpdateBriefingID_SetsOnlyTheCheckedRowsOfTheListTable()
        Dim briefing As Decimal = SaveBriefing("一括" & NewKana())
        Dim nos As Decimal() = {SaveApplicant(NewKana(), 0D), SaveApplicant(NewKana(), 0D)}
        ' The hand-built table has the shape of the list grid's table, with a Boolean RowState
        ' check column and text columns.
        Dim table As New DataTable("dtApplicant")
        table.Columns.Add("RowState", GetType(Boolean))
        For Each name As String In New String() {"ApplicantNo", "EntryDate", "Name", "City", "BriefingName", "BriefingID"}
            table.Columns.Add(name, GetType(String))
        Next
        table.Rows.Add(False, nos(0).ToString(), "2024/04/01", "山田  花子", "港区", "", "0")
        table.Rows.Add(True, nos(1).ToString(), "2024/04/01", "山田  花子", "港区", "", "0")
        ' Only the row with RowState True gets the briefing, and the return value counts it as 1;
        ' the unticked applicant keeps 0.
        Assert.Equal(1, New dtApplicantB().UpdateBriefingID(table, briefing))
        Dim briefingOf = Function(no As Decimal) CDec(New dtApplicantB().GetApplicantData(no).Tables("dtApplicant").Rows(0)("BriefingID"))
        Assert.Equal(0D, briefingOf(nos(0)))
        Assert.Equal(briefing, briefingOf(nos(1)))
    End Sub

    ' ---- BriefingPreparations ----

    <Fact>
    Public Sub BriefingPreparations_SavesRefusesADuplicateAssignsUnsetApplicantsAndDeletes()
        Dim unset As Decimal = SaveApplicant(NewKana(), 0D)
        Using form As New BriefingPreparations(StartupLoginMenuTests.AdministratorLogin(), MenuTitle)
            form.Show()
            ' F3 is pressed only if the screen did not open in Added mode.
            If Ctl(form, "lblEditMode").Text <> "Added" Then Press(form, "btnF3")
            Dim id As Decimal = CDec(Ctl(form, "lblBriefingID").Text)
            ' F4, which assigns the briefing to applicants, is refused while a new briefing is
            ' being made.
            Dim shown As Shown = Answering(Sub() Press(form, "btnF4"))
            Assert.Equal(New String() {"新規作成中は一括更新できません"}, shown.Messages.ToArray())
            Dim name As String = "説明会" & NewKana()
            Ctl(form, "txtBriefingName").Text = name
            Ctl(form, "txtBriefingDate").Text = "2030/04/01"
            Ctl(form, "txtBriefingTime").Text = "13:30"
            Ctl(form, "txtBriefingSite").Text = "本社会議室"
            shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            Dim saved As DataRow = New dtBriefingB().GetBriefingData(id).Rows(0)
            ' Date and time are stored as digits only: "2030/04/01" becomes "20300401" and "13:30"
            ' becomes "1330".
            Assert.Equal("20300401", saved("BriefingDate"))
            Assert.Equal("1330", saved("BriefingTime"))

            ' F2 copies into the next ID. Saving the copy is refused because the briefing name
            ' already exists, and F6 goes back to the saved one.
            Press(form, "btnF2")
            Assert.Equal(id + 1, CDec(Ctl(form, "lblBriefingID").Text))
            shown = Answering(Sub() Press(form, "btnF12"))
            Assert.Equal(New String() {"入力した会社説明会名称は既に存在します"}, shown.Messages.ToArray())
            Press(form, "btnF6")
            Assert.Equal(id, CDec(Ctl(form, "lblBriefingID").Text))

            shown = Answering(Sub() Press(form, "btnF4"))
            ' F4 now gives the saved briefing to applicants with BriefingID 0, such as the
            ' applicant saved at the start.
            Assert.Equal(New String() {"完了しました"}, shown.Messages.ToArray())
            Assert.Equal(id, CDec(New dtApplicantB().GetApplicantData(unset).Tables("dtApplicant").Rows(0)("BriefingID")))

            Assert.Equal(New String() {"EntryList"}, Answering(Sub() Press(form, "btnF5")).Forms.ToArray())
            ' F8 asks before deleting and then reports the deletion. The applicant's BriefingID
            ' goes back to 0.
            Assert.Equal(New String() {"削除しますか？", "削除しました"}, Answering(Sub() Press(form, "btnF8")).Messages.ToArray())
            Assert.Equal(0, New dtBriefingB().GetBriefingData(id).Rows.Count)
            Assert.Equal(0D, CDec(New dtApplicantB().GetApplicantData(unset).Tables("dtApplicant").Rows(0)("BriefingID")))
        End Using
    End Sub

End Class
