' Moves one applicant record and its qualifications between the entry screen's controls and the
' DataSet in m_applicantData, and drives validation, saving, deleting and browsing to the next
' record. SetApplicantInfo and SetApplicantQualificationInfo fill the screen from the dtApplicant
' and dtApplicantQualification tables. GetApplicantInfo and GetApplicantQualificationInfo rebuild
' those tables from the screen before UpdateApplicationData hands them to dtApplicantB.
' Qualifications are kept in two hidden list boxes, one for updates and one for deletions, whose
' items are backspace-separated ID, timing, name and row state, next to a visible display list.
' m_editMode, set through SetEditMode, decides whether the applicant row is sent as Added or
' Modified and whether moving to the next record is allowed.
Imports TellaNex.Business
Imports TellaNex.Define
Imports TellaNex.Common
Imports Smart.Common.ClassLibrary

Partial Public Class EntryInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "メンバー変数"
    '編集モード
    '応募者情報
#End Region

#Region "private function"

#Region "DB Related"

    ''' <summary>
    ''' 次応募者情報の取得処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MoveNextApplicantData(ByVal applicantNo As Decimal) As Boolean
        Dim bizApplicant As dtApplicantB = Nothing
        Dim objApplicantData As DataSet = Nothing
        Dim ret As Boolean = False
        Dim tmp As DataTable
        Try
            ' Outside update mode the function returns False without querying, so the next record
            ' can only be reached from an existing record.
            If m_editMode <> DataRowState.Modified Then Exit Function
            bizApplicant = New dtApplicantB
            objApplicantData = bizApplicant.GetNextApplicantData(applicantNo)
            ' A record counts as found only when the applicant table has rows. Only then do the
            ' screen, the edit mode and m_applicantData change; otherwise the current record stays
            ' on screen and False is returned.
            If 0 < objApplicantData.Tables("dtApplicant").Rows.Count Then
                ' Tables are handled by name. The first applicant row fills the main fields and
                ' the whole qualification table refills the qualification lists; any other table
                ' is ignored.
                For Each tmp In objApplicantData.Tables
                    If tmp.TableName.Equals("dtApplicant") Then
                        SetApplicantInfo(tmp.Rows(0))
                    ElseIf tmp.TableName.Equals("dtApplicantQualification") Then
                        SetApplicantQualificationInfo(tmp)
                    End If
                Next
                SetEditMode(DataRowState.Modified)
                ' The fetched DataSet becomes the working set that GetApplicantInfo and
                ' GetApplicantQualificationInfo later write into before a save.
                m_applicantData = objApplicantData
                lblEditMode.Text = m_editMode.ToString
                ret = True
            End If
            Return ret
        Catch ex As Exception
            Throw
        Finally
            If objApplicantData IsNot Nothing Then
                objApplicantData.Dispose()
                objApplicantData = Nothing
            End If
            bizApplicant = Nothing
        End Try
    End Function

#End Region

#Region "画面表示前チェック"
    ''' <summary>
    ''' 更新前処理
    ''' </summary>
    '''<remarks></remarks>
    Private Sub CheckBeforeEntry()
        Dim bizApplicant As dtApplicantB = Nothing
        Dim objCheck As Common.CheckLibrary = Nothing
        Try
            ' The checks run in screen order against one CheckLibrary bound to the tooltip. If a
            ' check throws, the checks after it do not run, so the first failing field is the one
            ' reported.
            objCheck = New Common.CheckLibrary(Me.ttipDescription)
            objCheck.CheckNoSelect(flpEntryClass)
            objCheck.CheckLengthExceeds(txtIntroducer, 40)
            objCheck.CheckNotInput(txtFamilyName)
            objCheck.CheckLengthExceeds(txtFamilyName, 40)
            objCheck.CheckNotInput(txtFirstName)
            objCheck.CheckLengthExceeds(txtFirstName, 40)
            objCheck.CheckLengthExceeds(txtFamilyNameKana, 40)
            objCheck.CheckLengthExceeds(txtFirstNameKana, 40)
            objCheck.CheckNoSelect(flpSex)
            objCheck.CheckNotInput(txtBirthday)
            ' Birthday must be present, at most 10 characters and a date. GetApplicantInfo later
            ' parses it with the exact pattern yyyy/MM/dd, which is exactly 10 characters long.
            objCheck.CheckLengthExceeds(txtBirthday, 10)
            objCheck.CheckNotDate(txtBirthday, lblBirthdayTitle.Text)
            objCheck.CheckLengthExceeds(txtBirthdayEra, 4)
            objCheck.CheckLengthExceeds(txtBirthdayYear, 2)
            objCheck.CheckLengthExceeds(txtBirthdayMonth, 2)
            objCheck.CheckLengthExceeds(txtBirthdayDay, 2)
            ' Zip code uses an exact-length check of 8 rather than a maximum, unlike the other
            ' text fields.
            objCheck.CheckLengthNotEqual(txtZipCode, 8)
            objCheck.CheckLengthExceeds(txtPrefecture, 8)
            objCheck.CheckLengthExceeds(txtCity, 60)
            objCheck.CheckLengthExceeds(txtAddressNO, 60)
            objCheck.CheckLengthExceeds(txtAddressOther, 60)
            objCheck.CheckLengthExceeds(txtTelephone, 15)
            objCheck.CheckLengthExceeds(txtPortablephone, 15)
            ' The phone panel as a whole must have input, checked after both phone number lengths.
            objCheck.CheckNotInput(pnlPhone)
            objCheck.CheckLengthExceeds(txtMailAddress, 60)
            objCheck.CheckLengthExceeds(txtPortableMailAddress, 60)
            objCheck.CheckLengthExceeds(txtSchoolName, 40)
            objCheck.CheckNoSelect(flpGraduateClass)
            objCheck.CheckNoSelect(flpNewGraduateClass)
            objCheck.CheckLengthExceeds(txtSelfAdvertisement, 255)
            objCheck.CheckLengthExceeds(txtRequestNotes, 255)
        Catch ex As Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            If objCheck IsNot Nothing Then
                objCheck.Dispose()
            End If
            objCheck = Nothing
            bizApplicant = Nothing
        End Try
    End Sub
#End Region

#Region "応募者情報登録処理"
    ''' <summary>
    ''' 応募者情報登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateApplicationData()
        Dim bizApplicant As dtApplicantB = Nothing
        Try
            '画面情報をdatarowに設定
            GetApplicantInfo()
            ' 画面情報をdataTableに設定
            GetApplicantQualificationInfo()
            '登録処理
            bizApplicant = New dtApplicantB
            ' Both tables of m_applicantData must be rebuilt from the screen before this call,
            ' because that DataSet is what gets submitted. Each row carries its intended action as
            ' text in its RowState column.
            bizApplicant.ExcuteApplicantData(m_applicantData)
            ' The applicant number is read back from the label after saving and passed to
            ' MoveApplicantData. CDec throws if the label is empty or not numeric.
            MoveApplicantData(CDec(Me.lblApplicantNO.Text))
            '編集モード
            SetEditMode(DataRowState.Modified)
            ' After any successful save, including a new entry, the form switches to update mode,
            ' and lblEditMode shows the mode name, e.g. Modified.
            lblEditMode.Text = m_editMode.ToString
        Catch ex As Exception
            Throw
        Finally
            bizApplicant = Nothing
        End Try
    End Sub
#End Region

#Region "応募者情報を削除する"
    ''' <summary>
    ''' 応募者情報を削除する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteApplicationData()
        Dim bizApplicant As dtApplicantB = Nothing
        Dim applicantNo As Decimal = 0
        Dim ret As Boolean = False
        Try
            ' The number to delete comes from the label, so the displayed record is the one
            ' removed.
            applicantNo = CDec(lblApplicantNO.Text)
            bizApplicant = New dtApplicantB
            bizApplicant.DeleteApplicantData(applicantNo)
            ' Fallback order after a deletion is the next record, then the previous record, then a
            ' blank new entry. Example: deleting the last applicant in sequence finds no next row,
            ' so the previous one is shown; if neither call finds a record,
            ' MoveNewApplicantData(True) is called. MoveNextApplicantData also returns False
            ' outside update mode.
            ret = MoveNextApplicantData(applicantNo) '次のデータを取得
            If ret = False Then                      '次がない場合
                ret = MovePreviousApplicantData(applicantNo) '前のデータを取得
                If ret = False Then                      '前もない場合
                    MoveNewApplicantData(True)           '新規データ
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            bizApplicant = Nothing
        End Try
    End Sub
#End Region

#End Region

#Region "画面情報をdataTableに設定"
    ''' <summary>
    ''' 応募者情報をdataRowに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetApplicantInfo()
        Dim newRow As DataRow
        Dim cValue As Object
        Dim entryClass As Integer
        Dim sexClass As Integer
        Dim graduateClass As Integer
        Dim newGraduateClass As Integer
        Try
            ' A group with no selection, or with a caption that is not an enum member, makes
            ' ConvertEnumObject return Nothing. CInt(Nothing) is 0, so such a group is stored as
            ' 0.
            cValue = ConvertEnumObject(flpEntryClass, GetType(EnumDefine.EntryClass))                    '自己啓発
            entryClass = CInt(cValue)
            cValue = ConvertEnumObject(flpSex, GetType(EnumDefine.SexClass))                       '性別区分
            sexClass = CInt(cValue)
            cValue = ConvertEnumObject(flpGraduateClass, GetType(EnumDefine.GraduateClass))              '在学中/卒業済区分
            graduateClass = CInt(cValue)
            cValue = ConvertEnumObject(flpNewGraduateClass, GetType(EnumDefine.NewGraduateClass))           '新卒/中途区分
            newGraduateClass = CInt(cValue)

            ' The row is built detached and added only after the table is cleared, so dtApplicant
            ' ends up holding exactly this one row.
            newRow = m_applicantData.Tables("dtApplicant").NewRow
            With newRow
                .Item("ApplicantNO") = lblApplicantNO.Text
                .Item("EntryClass") = entryClass
                ' Display dates in yyyy/MM/dd are stored as eight digits, yyyyMMdd. ParseExact
                ' throws FormatException for any other layout, such as a month without its leading
                ' zero.
                .Item("EntryDate") = Date.ParseExact(lblEntryDate.Text, "yyyy/MM/dd", Nothing).ToString("yyyyMMdd")
                .Item("EntryOperatorID") = lblEntryOperatorID.Text
                .Item("FamilyName") = txtFamilyName.Text
                .Item("FirstName") = txtFirstName.Text
                .Item("FamilyNameKana") = txtFamilyNameKana.Text
                .Item("FirstNameKana") = txtFirstNameKana.Text
                .Item("Sex") = sexClass
                .Item("Birthday") = Date.ParseExact(txtBirthday.Text, "yyyy/MM/dd", Nothing).ToString("yyyyMMdd")
                .Item("Introducer") = txtIntroducer.Text
                .Item("ZipCode") = txtZipCode.Text
                .Item("Prefecture") = txtPrefecture.Text
                .Item("City") = txtCity.Text
                .Item("AddressNO") = txtAddressNO.Text
                .Item("AddressOther") = txtAddressOther.Text
                .Item("Telephone") = txtTelephone.Text
                .Item("Portablephone") = txtPortablephone.Text
                .Item("MailAddress") = txtMailAddress.Text
                .Item("PortableMailAddress") = txtPortableMailAddress.Text
                .Item("SchoolName") = txtSchoolName.Text
                .Item("GraduateClass") = graduateClass
                .Item("NewGraduateClass") = newGraduateClass
                .Item("SelfAdvertisement") = txtSelfAdvertisement.Text
                .Item("RequestNotes") = txtRequestNotes.Text
                ' BriefingID is set to 0 only for new entries. In update mode it keeps the column
                ' default of this fresh row.
                If m_editMode = DataRowState.Added Then .Item("BriefingID") = CDec(0)
                .Item("OperatorName") = lblEntryOperatorName.Text
                ' The intended action travels as text, Added or Modified, in a RowState column. It
                ' cannot come from the DataRow's own state, which Rows.Add makes Added for every
                ' row added here.
                .Item("RowState") = m_editMode.ToString
            End With
            m_applicantData.Tables("dtApplicant").Rows.Clear()
            m_applicantData.Tables("dtApplicant").Rows.Add(newRow)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 応募者情報(資格)をdataTableに設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetApplicantQualificationInfo()
        Dim newRow As DataRow = Nothing
        Dim lstInfo As Integer = 0
        Dim values() As String = Nothing
        Dim rowState As DataRowState
        Try
            '更新用資格一覧を設定
            m_applicantData.Tables("dtApplicantQualification").Rows.Clear()
            ' The table is rebuilt from the hidden ID list. Each item is split on the backspace
            ' character into ID, timing, name and row state, the layout written by
            ' SetApplicantQualificationInfo.
            For lstInfo = 0 To Me.lstQualificationID.Items.Count - 1
                values = Me.lstQualificationID.Items(lstInfo).ToString.Split(New Char() {ControlChars.Back})
                ' Enum.Parse throws if the fourth part is not a DataRowState name, and values(3)
                ' throws for an item with fewer than four parts.
                rowState = [Enum].Parse(GetType(DataRowState), values(3))
                ' Entries in any other state, such as Unchanged, are skipped, so untouched
                ' qualifications are not resubmitted.
                If rowState = DataRowState.Added OrElse rowState = DataRowState.Modified Then
                    newRow = m_applicantData.Tables("dtApplicantQualification").NewRow
                    With newRow
                        .Item("ApplicantNO") = Me.lblApplicantNO.Text
                        .Item("QualificationID") = values(0)
                        .Item("Timing") = values(1)
                        .Item("QualificationName") = values(2)
                        .Item("RowState") = values(3)
                    End With
                    m_applicantData.Tables("dtApplicantQualification").Rows.Add(newRow)
                End If
            Next

            '削除用資格一覧を設定
            For lstInfo = 0 To Me.lstQualificationDelete.Items.Count - 1
                ' Every item in the deletion list is added without filtering. Its fourth part is
                ' copied unparsed as the RowState text.
                values = Me.lstQualificationDelete.Items(lstInfo).ToString.Split(New Char() {ControlChars.Back})
                newRow = m_applicantData.Tables("dtApplicantQualification").NewRow
                With newRow
                    .Item("ApplicantNO") = Me.lblApplicantNO.Text
                    .Item("QualificationID") = values(0)
                    .Item("Timing") = values(1)
                    .Item("QualificationName") = values(2)
                    .Item("RowState") = values(3)
                End With
                m_applicantData.Tables("dtApplicantQualification").Rows.Add(newRow)
            Next
        Catch ex As Exception
            Throw
        Finally
            newRow = Nothing
            values = Nothing
            rowState = Nothing
        End Try
    End Sub

#End Region

#Region "画面情報に反映"
    ''' <summary>
    ''' 応募者情報を画面に反映する
    ''' </summary>
    ''' <param name="dr"></param>
    ''' <remarks></remarks>
    Private Sub SetApplicantInfo(ByVal dr As DataRow)
        Try
            ' Text columns holding DBNull become empty strings through ToString. CInt on a DBNull
            ' class column throws instead.
            lblApplicantNO.Text = dr("ApplicantNO").ToString
            lblEntryOperatorName.Text = dr("OperatorName").ToString
            ' The entry date is converted from stored yyyyMMdd to yyyy/MM/dd for display, the
            ' reverse of GetApplicantInfo.
            lblEntryDate.Text = Date.ParseExact(dr("EntryDate").ToString, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
            ' The stored class number is cast to the enum, and the radio button whose caption
            ' equals the member name is checked. Captions must therefore match member names
            ' exactly, in both this direction and ConvertEnumObject.
            CheckedContainer(flpEntryClass, CType(CInt(dr("EntryClass")), EnumDefine.EntryClass).ToString) '自己啓発
            txtIntroducer.Text = dr("Introducer").ToString
            txtFamilyName.Text = dr("FamilyName").ToString
            txtFirstName.Text = dr("FirstName").ToString
            txtFamilyNameKana.Text = dr("FamilyNameKana").ToString
            txtFirstNameKana.Text = dr("FirstNameKana").ToString
            CheckedContainer(flpSex, CType(CInt(dr("Sex")), EnumDefine.SexClass).ToString)  '性別区分
            txtBirthday.Text = dr("Birthday").ToString
            txtZipCode.Text = dr("ZipCode").ToString
            txtPrefecture.Text = dr("Prefecture").ToString
            txtCity.Text = dr("City").ToString
            txtAddressNO.Text = dr("AddressNO").ToString
            txtAddressOther.Text = dr("AddressOther").ToString
            txtTelephone.Text = dr("Telephone").ToString
            txtPortablephone.Text = dr("Portablephone").ToString
            txtMailAddress.Text = dr("MailAddress").ToString
            txtPortableMailAddress.Text = dr("PortableMailAddress").ToString
            txtSchoolName.Text = dr("SchoolName").ToString
            CheckedContainer(flpGraduateClass, CType(CInt(dr("GraduateClass")), EnumDefine.GraduateClass).ToString) '在学中/卒業済区分
            CheckedContainer(flpNewGraduateClass, CType(CInt(dr("NewGraduateClass")), EnumDefine.NewGraduateClass).ToString) '新卒/中途区分
            txtSelfAdvertisement.Text = dr("SelfAdvertisement").ToString
            txtRequestNotes.Text = dr("RequestNotes").ToString
            ' Runs only after txtBirthday and the other fields have been filled from the row.
            SetJStyleBirthdayAndAge()
            lblEntryOperatorID.Text = dr("EntryOperatorID").ToString
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 応募者情報(資格)を画面に反映する
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub SetApplicantQualificationInfo(ByVal dt As DataTable)
        Dim qualificationID As String = String.Empty
        Dim qualificationName As String = String.Empty
        Dim qualificationtiming As String = String.Empty
        Dim rowState As String = String.Empty
        Dim rowQualificationData As DataRow
        Try

            '初期化
            lstQualificationInfo.Items.Clear()
            lstQualificationID.Items.Clear() '更新対象資格IDリストボックスを初期化
            lstQualificationDelete.Items.Clear() '削除対象資格IDリストボックスを初期化

            ' Each row produces one visible entry and one hidden entry at the same index. Rows
            ' with neither a name nor a timing are skipped in both lists.
            For Each rowQualificationData In dt.Rows
                qualificationName = String.Empty
                qualificationtiming = String.Empty
                qualificationID = rowQualificationData("QualificationID").ToString
                rowState = rowQualificationData("RowState").ToString
                ' The name is right-padded with spaces to 40 characters so the timing column lines
                ' up in the visible list.
                If rowQualificationData.IsNull("QualificationName") = False Then
                    'データベースの値を取得
                    qualificationName = rowQualificationData("QualificationName").ToString
                    '固定スペースサイズの調整
                    qualificationName = StringUtility.PadRight(qualificationName, 40, " "c)
                End If

                If rowQualificationData.IsNull("Timing") = False Then
                    'データベースの値を取得
                    qualificationtiming = rowQualificationData("Timing").ToString
                End If

                ' The display text is the padded name, a space, the backspace character, then the
                ' timing with a slash after its fourth character. For example, 123456 shows as
                ' 1234/56, and timings shorter than 4 characters are shown unchanged.
                If qualificationName <> String.Empty OrElse qualificationtiming <> String.Empty Then
                    '表示用資格名 + 区切り文字 + 取得時期
                    lstQualificationInfo.Items.Add(String.Format("{0} {1}{2}", qualificationName, ControlChars.Back, If(qualificationtiming.Length >= 4, qualificationtiming.Insert(4, "/"), qualificationtiming)))
                    '更新対象資格IDの設定 + 削除対象資格IDの設定
                    lstQualificationID.Items.Add(String.Format("{1}{0}{2}{0}{3}{0}{4}", ControlChars.Back, qualificationID, qualificationtiming, qualificationName.Trim, rowState))
                End If
            Next
            ' The visible list is a tab stop only while it has entries.
            lstQualificationInfo.TabStop = (0 < lstQualificationInfo.Items.Count)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 選択コントロール内部の選択項目を特定の列挙体に変換する
    ''' </summary>
    ''' <param name="container"></param>
    ''' <param name="enumType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvertEnumObject(ByVal container As Control, ByVal enumType As Type) As Object
        Dim results As Object
        Try
            ' The checked control's text is parsed as a member name of enumType.
            ' ArgumentException, which includes ArgumentNullException, yields Nothing instead of
            ' an error, e.g. when the text is empty or matches no member.
            Dim enumName As String = Classes.GetCheckedTrueText(container)
            results = [Enum].Parse(enumType, enumName)
        Catch argEx As ArgumentException
            results = Nothing
        Catch ex As Exception
            Throw
        End Try
        Return results
    End Function

    ''' <summary>
    ''' コンテナ配下のコントロール(ラジオボタン)を指定された値でチェックする
    ''' </summary>
    ''' <param name="container"></param>
    ''' <param name="searchValue"></param>
    ''' <remarks></remarks>
    Private Sub CheckedContainer(ByVal container As Control, ByVal searchValue As String)
        Dim childControl As Control
        Try
            ' Only direct children of the specified RadioButton type are visited. Each one is
            ' checked exactly when its Text equals searchValue (case-sensitive), so a value with
            ' no match leaves the whole group unchecked.
            For Each childControl In container.Controls
                If TypeOf (childControl) Is Smart.Common.ControlLibrary.RadioButton Then
                    CType(childControl, Smart.Common.ControlLibrary.RadioButton).Checked = childControl.Text.Equals(searchValue)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "その他"
    ''' <summary>
    ''' 編集モード設定
    ''' </summary>
    ''' <param name="editMode"></param>
    ''' <remarks></remarks>
    Private Sub SetEditMode(ByVal editMode As DataRowState)
        ' Only Added and Modified change the title label, to blue 新規 or orange 更新; any other state
        ' is stored but leaves the label as it was. lblEditMode is not updated here and is set by
        ' the callers.
        m_editMode = editMode
        Select Case m_editMode
            Case DataRowState.Added
                Me.lblEditModeTitle.BackColor = Color.Blue
                Me.lblEditModeTitle.ForeColor = Color.White
                Me.lblEditModeTitle.Text = "新規"
            Case DataRowState.Modified
                Me.lblEditModeTitle.BackColor = Color.Orange
                Me.lblEditModeTitle.ForeColor = Color.White
                Me.lblEditModeTitle.Text = "更新"
        End Select
    End Sub

    ''' <summary>
    ''' 画面表示を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFormView()
        ' The first option of each radio group is checked so that ConvertEnumObject finds a
        ' selection after clearing.
        rdoEntryClass1.Checked = True
        txtIntroducer.Clear()
        txtFamilyName.Clear()
        txtFirstName.Clear()
        txtFamilyNameKana.Clear()
        txtFirstNameKana.Clear()
        rdoSex1.Checked = True
        txtBirthday.Clear()
        txtBirthdayEra.Clear()
        txtBirthdayYear.Clear()
        txtBirthdayMonth.Clear()
        txtBirthdayDay.Clear()
        lblAge.Text = String.Empty
        txtZipCode.Clear()
        txtPrefecture.Clear()
        txtCity.Clear()
        txtAddressNO.Clear()
        txtAddressOther.Clear()
        txtTelephone.Clear()
        txtPortablephone.Clear()
        txtMailAddress.Clear()
        txtPortableMailAddress.Clear()
        txtSchoolName.Clear()
        rdoGraduateClass1.Checked = True
        rdoNewGraduateClass1.Checked = True
        txtSelfAdvertisement.Clear()
        txtRequestNotes.Clear()
        txtQualificationName.Clear()
        txtTiming.Clear()
        '資格一覧(表示)を初期化
        lstQualificationInfo.Items.Clear()
        '更新対象資格ID一覧を初期化
        lstQualificationID.Items.Clear()
        '削除対象資格ID一覧を初期化
        lstQualificationDelete.Items.Clear()
    End Sub
#End Region

#Region "debug時制御"
    Private Sub SetDebugMode()
        ' These three controls show the state carried between methods: the mode name, the operator
        ' ID written back into the row, and the backspace-separated qualification entries.
        lblEditMode.Visible = True
        lblEntryOperatorID.Visible = True
        lstQualificationID.Visible = True
    End Sub
#End Region

End Class
