' Moves an applicant's record both ways between the input form and the m_examineeData DataSet. The
' Get methods rebuild dtExaminee, dtExamineeQualification, dtExamineeAddress,
' dtExamineeSchoolHistory and dtExamineeCompanyHistory from the controls, and each clears its
' table first. SetInfo works the other way: it takes a fetched DataSet and sends each table to a
' Set method that fills the controls, or, when nothing was found, it starts a new applicant with
' the next number. SetEditMode records the resulting state in m_editMode, which the Get methods
' later write into RowState columns. List boxes hold strings whose fields are separated by
' ControlChars.Back, and hidden lists run in parallel with them. The Set methods write these
' formats and the Get methods split them, so both sides must keep the same layout.
#Region " Option "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports Smart.Common.ClassLibrary
Imports Smart.Common.ControlLibrary
Imports TellaNex.Common
Imports TellaNex.Define
Imports TellaNex.Business

#End Region

Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region " Private Methods(Getter) "

    ''' <summary>
    ''' 応募者の基本情報を設定する
    ''' </summary>
    Private Sub GetExamineeInfo()

        ' Builds one dtExaminee row from the form and makes it the table's only row. The photo
        ' goes in as bytes, radio groups as enum integers, and date labels lose their slashes, so
        ' "yyyy/MM/dd" text is stored as "yyyyMMdd". The RowState column comes from m_editMode, so
        ' SetEditMode must have run before this.
        Dim dr As DataRow

        Try
            Dim photoBytes() As Byte

            Dim noticeClass As Integer      '通知有無
            Dim entryClass As Integer       '応募区分
            Dim sex As Integer              '性別
            Dim marriedCheck As Integer     '配偶者有
            Dim dependentCheck As Integer     '扶養家族有

            Dim result As Integer = 0
            Dim tempValue As Object


            '加工データを再作成
            ' Joined with the system separator: Image.Save writes through libgdiplus, which does not map "\".
            Dim filePath As String = System.IO.Path.Combine(VariableDefine.g_systemDataDirPath, lblExamineeNo.Text & ".jpg")

            ' The photo is round-tripped through a temporary file named after the examinee number:
            ' saved, read back whole into photoBytes, then deleted. The directory is created first
            ' so the save has somewhere to write. picPhoto must hold an image; SetInfo and
            ' SetExamineeInfo load a default one when there is no photo.
            If Not System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(filePath)) Then

                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(filePath))

            End If

            '画像
            picPhoto.Image.Save(filePath)

            'データセット
            Using fs As New System.IO.FileStream(filePath, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
                ' ReDim takes an upper bound, hence length minus one; a 1000-byte file gives
                ' indices 0 to 999.
                ReDim photoBytes(CInt(fs.Length) - 1)
                fs.Read(photoBytes, 0, CInt(fs.Length))
                fs.Close()
            End Using

            '画像データを削除
            System.IO.File.Delete(filePath)

            '応募区分
            tempValue = ConvertEnumObject(flpEntryClass, GetType(EnumDefine.EntryClass))
            ' ConvertEnumObject returns Nothing when the checked text is not a member name.
            ' CType(Nothing, Integer) then yields 0, so an unanswered group here and in the four
            ' groups below is stored as 0 rather than raising an error.
            entryClass = CType(tempValue, Integer)

            '性別
            tempValue = ConvertEnumObject(flpSex, GetType(EnumDefine.SexClass))
            sex = CType(tempValue, Integer)

            'ハガキ発送区分
            tempValue = ConvertEnumObject(flpNoticeClass, GetType(EnumDefine.NoticeClass))
            noticeClass = CType(tempValue, Integer)

            '未婚・既婚
            tempValue = ConvertEnumObject(flpMarriedCheck, GetType(EnumDefine.MarriedCheck))
            marriedCheck = CType(tempValue, Integer)

            '有・無
            tempValue = ConvertEnumObject(flpDependentCheck, GetType(EnumDefine.DependentCheck))
            dependentCheck = CType(tempValue, Integer)

            ' The row is created from the table before the table is cleared below, then added back
            ' as its sole row.
            dr = m_examineeData.Tables("dtExaminee").NewRow()

            With dr

                '応募者番号
                .Item("ExamineeNO") = lblExamineeNo.Text

                '応募区分
                .Item("EntryClass") = entryClass

                '応募日
                .Item("EntryDate") = lblEntryDate.Text.Replace("/", String.Empty)

                '入力者ID 
                .Item("EntryOperatorID") = lblEntryOperatorID.Text

                '姓
                .Item("FamilyName") = txtFamilyName.Text

                '名
                .Item("FirstName") = txtFirstName.Text

                'ふりがな姓
                .Item("FamilyNameKana") = txtFamilyNameKana.Text

                '　　名
                .Item("FirstNameKana") = txtFirstNameKana.Text

                '性別
                .Item("Sex") = sex

                '生年月日
                .Item("Birthday") = txtBirthday.Text.Replace("/", String.Empty)

                '紹介者
                .Item("Introducer") = txtIntroducer.Text

                '携帯
                .Item("Portablephone") = txtPortablephone.Text

                '発送区分
                .Item("NoticeClass") = noticeClass

                'PC Mailアドレス 
                .Item("MailAddress") = txtMailAddress.Text

                '携帯Mailアドレス
                .Item("PortableMailAddress") = txtPortableMailAddress.Text

                '扶養家族数
                .Item("DependentCount") = txtDependentCount.Text

                '配偶者有無
                .Item("MarriedCheck") = marriedCheck

                '扶養家族有無
                .Item("DependentCheck") = dependentCheck

                '志望動機
                .Item("Ambition") = txtAmbition.Text

                '趣味
                .Item("Hobby") = txtHobby.Text

                '希望勤務地
                .Item("RequestDutyPlace") = txtRequestDutyPlace.Text

                '希望その他
                .Item("RequestOther") = txtRequestOther.Text

                '重要な連絡等
                .Item("ImportantNotice") = txtImportantNotice.Text

                '顔写真
                .Item("Photo") = photoBytes

                '採用チェックは新規の場合０セットする
                If m_editMode = DataRowState.Added Then
                    ' For an existing applicant EmployCheck keeps the new row's column default,
                    ' because the row is built fresh instead of being copied from the loaded one.
                    .Item("EmployCheck") = CStr(0)
                End If

                '入力者名
                .Item("OperatorName") = lblEntryOperatorName.Text

                ' Stored as the enum name, such as "Added" or "Modified", the same kind of text
                ' the qualification code parses back with Enum.Parse.
                .Item("RowState") = m_editMode.ToString()

            End With

            '基本情報の削除
            m_examineeData.Tables("dtExaminee").Rows.Clear()
            ' Clearing first keeps dtExaminee at exactly one row however many times this runs.
            m_examineeData.Tables("dtExaminee").Rows.Add(dr)

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 応募者資格情報を設定する
    ''' </summary>
    Private Sub GetExamineeQualificationInfo()

        ' Rewrites dtExamineeQualification from two hidden lists: lstQualificationID holds current
        ' qualifications and lstQualificationDelete the removed ones. Each item holds ID, timing,
        ' name and row state separated by ControlChars.Back, the order
        ' SetExamineeQualificationInfo writes.
        Dim dr As DataRow
        Dim index As Integer = 0
        Dim work() As String
        Dim rowState As DataRowState

        Try

            '資格の削除
            m_examineeData.Tables("dtExamineeQualification").Rows.Clear()

            '資格情報
            For index = 0 To lstQualificationID.Items.Count - 1

                work = lstQualificationID.Items(index).ToString().Split(ControlChars.Back)
                ' The fourth field must be a DataRowState name, or Enum.Parse throws and the whole
                ' save fails.
                rowState = CType([Enum].Parse(GetType(System.Data.DataRowState), work(3)), DataRowState)

                '追加or修正の場合
                If rowState = DataRowState.Added OrElse rowState = DataRowState.Modified Then

                    dr = m_examineeData.Tables("dtExamineeQualification").NewRow()

                    With dr

                        .Item("ExamineeNO") = lblExamineeNo.Text
                        .Item("QualificationID") = work(0)
                        ' A "yyyy/MM" timing is stored as "yyyyMM"; timings already without
                        ' slashes pass through unchanged.
                        .Item("Timing") = work(1).Replace("/", String.Empty)
                        .Item("QualificationName") = work(2)
                        .Item("RowState") = work(3)

                    End With

                    '現在の行を追加
                    m_examineeData.Tables("dtExamineeQualification").Rows.Add(dr)

                End If

            Next

            '削除された資格
            For index = 0 To lstQualificationDelete.Items.Count - 1

                ' Deleted items are all written, each with whatever row state its fourth field
                ' carries; no state filter applies here.
                work = lstQualificationDelete.Items(index).ToString().Split(ControlChars.Back)

                dr = m_examineeData.Tables("dtExamineeQualification").NewRow()

                With dr

                    .Item("ExamineeNO") = lblExamineeNo.Text
                    .Item("QualificationID") = work(0)
                    .Item("Timing") = work(1).Replace("/", String.Empty)
                    .Item("QualificationName") = work(2)
                    .Item("RowState") = work(3)

                End With

                '現在の行を追加
                m_examineeData.Tables("dtExamineeQualification").Rows.Add(dr)

            Next

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
            work = Nothing
            rowState = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 現住所、携帯先の住所情報を設定する
    ''' </summary>
    Private Sub GetExamineeAddressInfo()

        ' Always writes exactly two rows after clearing: AddressClass "1" from the P (home) fields
        ' and "2" from the C (portable) fields, both tagged with m_editMode.
        ' SetExamineeAddressInfo reads them back by position, so this order matters.
        Dim dr As DataRow
        Dim index As Integer = 0

        Try

            '住所の削除
            m_examineeData.Tables("dtExamineeAddress").Rows.Clear()

            '住所1（自宅）
            dr = m_examineeData.Tables("dtExamineeAddress").NewRow()

            With dr

                .Item("ExamineeNO") = lblExamineeNo.Text
                .Item("AddressClass") = CStr(1)
                ' A masked zip code that is not fully entered is saved as an empty string rather
                ' than as partial digits.
                .Item("ZipCode") = IIf(txtZipCodeP.MaskCompleted, _
                                       txtZipCodeP.Text, String.Empty)

                .Item("Prefecture") = txtPrefectureP.Text
                .Item("City") = txtCityP.Text
                .Item("AddressNO") = txtAddressNOP.Text
                .Item("AddressOther") = txtAddressOtherP.Text
                .Item("Telephone") = txtTelephoneP.Text
                .Item("RowState") = m_editMode.ToString()

            End With

            '現在の行を追加
            m_examineeData.Tables("dtExamineeAddress").Rows.Add(dr)

            '住所2（携帯）
            dr = m_examineeData.Tables("dtExamineeAddress").NewRow()

            With dr

                .Item("ExamineeNO") = lblExamineeNo.Text
                .Item("AddressClass") = CStr(2)
                .Item("ZipCode") = IIf(txtZipCodeC.MaskCompleted, _
                                       txtZipCodeC.Text, String.Empty)

                .Item("Prefecture") = txtPrefectureC.Text
                .Item("City") = txtCityC.Text
                .Item("AddressNO") = txtAddressNOC.Text
                .Item("AddressOther") = txtAddressOtherC.Text
                .Item("Telephone") = txtTelephoneC.Text
                .Item("RowState") = m_editMode.ToString()

            End With

            '現在の行を追加
            m_examineeData.Tables("dtExamineeAddress").Rows.Add(dr)

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 応募者出身校の情報を設定する
    ''' </summary>
    Private Sub GetExamineeSchoolHistoryInfo()

        ' Rebuilds dtExamineeSchoolHistory from the display list. Each item, as
        ' SetExamineeSchoolHistoryInfo formats it, splits on ControlChars.Back into the padded
        ' name, a "yyyy/MM " timing and a GraduateClass member name. The saved name comes from
        ' lstSchoolName at the same index, so the two lists must stay aligned item for item.
        Dim dr As DataRow
        Dim index As Integer = 0
        Dim work() As String

        Try

            '出身校の削除
            m_examineeData.Tables("dtExamineeSchoolHistory").Rows.Clear()

            For index = 0 To lstExamineeSchoolHistory.Items.Count - 1

                work = lstExamineeSchoolHistory.Items(index).ToString().Split(ControlChars.Back)

                dr = m_examineeData.Tables("dtExamineeSchoolHistory").NewRow()

                With dr

                    .Item("ExamineeNO") = lblExamineeNo.Text
                    ' IDs are renumbered 1, 2, 3… in list order on every save. Every row is marked
                    ' Added because the table is rebuilt from scratch.
                    .Item("SchoolHistoryID") = index + 1
                    ' A "yyyy/MM " part becomes "yyyy/MM" after Trim and then "yyyyMM".
                    .Item("Timing") = work(1).Trim().Replace("/", String.Empty)
                    .Item("SchoolName") = lstSchoolName.Items(index).ToString()
                    ' The last split part is parsed as a GraduateClass member name, then converted
                    ' to Integer and then String, so a member whose value is 2 is stored as "2".
                    .Item("SchoolHistoryClass") = CType(CType([Enum].Parse(GetType(EnumDefine.GraduateClass), work(work.GetUpperBound(0))), Integer), String)
                    .Item("RowState") = DataRowState.Added

                End With

                '現在の行を追加
                m_examineeData.Tables("dtExamineeSchoolHistory").Rows.Add(dr)

            Next

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 応募者会社情報を設定する
    ''' </summary>
    Private Sub GetExamineeCompanyHistoryInfo()

        ' Follows the same scheme as the school history for dtExamineeCompanyHistory. Display
        ' items split on ControlChars.Back, and the company name comes from lstCompanyName at the
        ' same index. IDs renumber from 1, every row is marked Added, and the last part is parsed
        ' as a CampanyHistoryClass member name.
        Dim work() As String
        Dim dr As DataRow
        Dim index As Integer = 0

        Try

            '勤務先の削除
            m_examineeData.Tables("dtExamineeCompanyHistory").Rows.Clear()

            For index = 0 To lstExamineeCompanyHistory.Items.Count - 1

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '' デリミタに" "を使用しないように変更
                ''   値渡したが表示させない
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                work = lstExamineeCompanyHistory.Items(index).ToString().Split(ControlChars.Back)


                dr = m_examineeData.Tables("dtExamineeCompanyHistory").NewRow()

                With dr

                    .Item("ExamineeNO") = lblExamineeNo.Text
                    .Item("CompanyHistoryID") = index + 1
                    .Item("Timing") = work(1).Trim().Replace("/", String.Empty)
                    .Item("CompanyName") = lstCompanyName.Items(index).ToString()
                    .Item("CompanyHistoryClass") = CType(CType([Enum].Parse(GetType(EnumDefine.CampanyHistoryClass), work(work.GetUpperBound(0))), Integer), String)
                    .Item("RowState") = DataRowState.Added

                End With

                '現在の行を追加
                m_examineeData.Tables("dtExamineeCompanyHistory").Rows.Add(dr)

            Next

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

    End Sub

#End Region

#Region " Private Methods(Setter) "

    ''' <summary>
    ''' 応募者情報を設定する
    ''' </summary>
    ''' <param name="ds">取得した応募意象を含むデータセット</param>
    ''' <param name="found">検索条件に合う応募者が見つかったかの判定を表すフラグ</param>
    Private Sub SetInfo(ByRef ds As DataSet, Optional ByRef found As Boolean = True)

        ' Loads a fetched DataSet into the form when dtExaminee has a row. When it has none and
        ' found is True, it prepares a new applicant instead. Tables are routed by TableName, and
        ' tables with any other name are ignored. m_examineeData is replaced by ds only when found
        ' ends True, so a call with found False and no rows changes nothing.
        Dim dr As DataRow

        '応募者Bクラスの作成
        Dim business As dtExamineeB = Nothing

        Try

            business = New dtExamineeB()

            '応募者データが存在する場合
            If ds.Tables("dtExaminee").Rows.Count > 0 Then

                Dim dt As DataTable

                For Each dt In ds.Tables

                    Select Case dt.TableName

                        Case "dtExaminee"       ' 応募者基本情報

                            ' Only the first dtExaminee row is shown.
                            SetExamineeInfo(dt.Rows(0))

                        Case "dtExamineeQualification"    ' 応募者保有資格

                            SetExamineeQualificationInfo(dt)

                        Case "dtExamineeAddress"    ' 応募者住所

                            SetExamineeAddressInfo(dt)

                        Case "dtExamineeSchoolHistory"  ' 応募者出身校

                            Call SetExamineeSchoolHistoryInfo(dt)

                        Case "dtExamineeCompanyHistory" ' 応募者前職

                            Call SetExamineeCompanyHistoryInfo(dt)

                    End Select

                Next

                '編集モードを現在の編集状態を"更新"に設定
                Call SetEditMode(DataRowState.Modified)
                found = True

            ElseIf found = True Then

                dr = ds.Tables("dtExaminee").NewRow()

                With dr

                    ' The new number is one more than the current maximum; a maximum of 1205 gives
                    ' 1206.
                    .Item("ExamineeNO") = business.GetMaxExamineeNo() + 1
                    .Item("EntryOperatorID") = m_loginInfo.OperatorID
                    .Item("OperatorName") = m_loginInfo.OperatorName
                    ' Formatted with slashes for the entry-date label; GetExamineeInfo strips them
                    ' when saving.
                    .Item("EntryDate") = m_loginInfo.SystemDate.ToString("yyyy/MM/dd")
                    .Item("RowState") = DataRowState.Added.ToString()

                    lblExamineeNo.Text = .Item("ExamineeNO").ToString()
                    lblEntryOperatorID.Text = .Item("EntryOperatorID").ToString()
                    lblEntryOperatorName.Text = .Item("OperatorName").ToString()
                    lblEntryDate.Text = .Item("EntryDate").ToString()
                    ' A new applicant starts with the default photo, so GetExamineeInfo always has
                    ' an image to save.
                    SetDefaultImage()

                End With

                ds.Tables("dtExaminee").Rows.Add(dr)
                Call SetEditMode(DataRowState.Added)

            End If

            ' Both earlier branches leave found True; in the no-row case it keeps the value the
            ' caller passed.
            If found = True Then
                m_examineeData = ds
                lblEditMode.Text = m_editMode.ToString()
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 応募者基本情報を設定する
    ''' </summary>
    ''' <param name="dr">基本情報を含む行</param>
    Private Sub SetExamineeInfo(ByVal dr As DataRow)

        ' Copies one dtExaminee row to the controls. Each enum column is cast to its enum and
        ' turned into a member name, and CheckedContainer matches that name against radio button
        ' texts. This mirrors ConvertEnumObject, so button texts must equal member names. A value
        ' with no defined member prints as digits and leaves every button in its group unchecked.
        Try
            '応募者番号
            lblExamineeNo.Text = dr("ExamineeNO").ToString()

            '入力者名
            lblEntryOperatorName.Text = dr("OperatorName").ToString()

            ' 応募日
            lblEntryDate.Text = ConvertUtility.ConvertDate(dr("EntryDate").ToString(), "yyyyMMdd", "yyyy/MM/dd")

            '応募区分
            CheckedContainer(flpEntryClass, CType(dr("EntryClass"), EnumDefine.EntryClass).ToString())

            '紹介者
            txtIntroducer.Text = dr("Introducer").ToString()

            ' 姓
            txtFamilyName.Text = dr("FamilyName").ToString()

            '　　名
            txtFirstName.Text = dr("FirstName").ToString()

            '　　フリガナ　姓
            txtFamilyNameKana.Text = dr("FamilyNameKana").ToString()

            '          名
            txtFirstNameKana.Text = dr("FirstNameKana").ToString()

            ' 性別
            CheckedContainer(flpSex, CType(dr("Sex"), EnumDefine.SexClass).ToString())

            ' 生年月日
            txtBirthday.Text = dr("Birthday").ToString()

            '携帯電話
            txtPortablephone.Text = dr("Portablephone").ToString()

            'メル配区分
            CheckedContainer(flpNoticeClass, CType(dr("NoticeClass"), EnumDefine.NoticeClass).ToString())

            'PCメールアドレス
            txtMailAddress.Text = dr("MailAddress").ToString()

            '携帯メールアドレス
            txtPortableMailAddress.Text = dr("PortableMailAddress").ToString()

            '扶養家族数
            txtDependentCount.Text = dr("DependentCount").ToString()

            '配偶者の有無
            CheckedContainer(flpMarriedCheck, CType(dr("MarriedCheck"), EnumDefine.MarriedCheck).ToString())

            '扶養家族の有無
            CheckedContainer(flpDependentCheck, CType(dr("DependentCheck"), EnumDefine.DependentCheck).ToString())

            '志望動機
            txtAmbition.Text = dr("Ambition").ToString()

            '趣味
            txtHobby.Text = dr("Hobby").ToString()

            '希望勤務地
            txtRequestDutyPlace.Text = dr("RequestDutyPlace").ToString()

            '希望その他
            txtRequestOther.Text = dr("RequestOther").ToString()

            '重要な連絡事項
            txtImportantNotice.Text = dr("ImportantNotice").ToString()

            '年齢
            SetJStyleBirthdayAndAge()

            '入力者ID
            lblEntryOperatorID.Text = dr("EntryOperatorID").ToString()

            '顔写真
            If Not dr.IsNull("Photo") Then
                ' A non-null Photo column is shown from its bytes; a null one falls back to the
                ' default image.
                Dim photoBytes() As Byte = CType(dr("Photo"), Byte())
                SetBinaryImage(photoBytes)
            Else
                SetDefaultImage()
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 応募者資格情報を設定する
    ''' </summary>
    ''' <param name="dt">資格情報を含むデータテーブル</param>
    Private Sub SetExamineeQualificationInfo(ByVal dt As DataTable)

        ' Refills the visible list and the hidden ID list in parallel, and empties the delete list
        ' so removals from a previous applicant do not carry over. A visible item is the name
        ' padded to 40, a space, ControlChars.Back and the timing with a slash after the year
        ' ("yyyyMM" becomes "yyyy/MM"). A hidden item is ID, timing, trimmed name and row state,
        ' in the layout GetExamineeQualificationInfo splits.
        Dim qualificationID As String = String.Empty
        Dim qualificationName As String = String.Empty
        Dim timing As String = String.Empty
        Dim rowState As String = String.Empty

        Try

            '応募者保有資格クリア
            lstExamineeQualification.Items.Clear()
            lstQualificationID.Items.Clear()
            lstQualificationDelete.Items.Clear()

            For Each dr As DataRow In dt.Rows

                qualificationID = dr("QualificationID").ToString()
                rowState = dr("RowState").ToString()
                qualificationName = String.Empty
                timing = String.Empty
                If Not dr.IsNull("QualificationName") Then
                    qualificationName = dr("QualificationName").ToString()
                    qualificationName = StringUtility.PadRight(qualificationName, 40, " "c)
                End If

                If Not dr.IsNull("Timing") Then
                    timing = dr("Timing").ToString()
                End If

                ' Rows whose Timing is null or empty are not listed; the slash insert at position
                ' 4 needs at least four characters.
                If timing <> String.Empty OrElse timing <> String.Empty Then
                    lstExamineeQualification.Items.Add(String.Format("{0} {1}{2}", qualificationName, ControlChars.Back, timing.Insert(4, "/")))
                    lstQualificationID.Items.Add(String.Format("{1}{0}{2}{0}{3}{0}{4}", ControlChars.Back, qualificationID, timing, qualificationName.Trim(), rowState))
                End If

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 応募者住所情報を設定する
    ''' </summary>
    ''' <param name="dt">住所情報を含むデータテーブル</param>
    Private Sub SetExamineeAddressInfo(ByVal dt As DataTable)

        Dim dr As DataRow = Nothing

        Try

            ' Rows are taken by position: the first fills the P fields and the second the C
            ' fields, matching the order GetExamineeAddressInfo writes; AddressClass is not
            ' checked. With no rows the fields keep their previous values, and rows past the
            ' second are ignored.
            If dt.Rows.Count > 0 Then

                '応募者住所現住所

                dr = dt.Rows(0)
                txtZipCodeP.Text = dr("ZipCode").ToString()
                txtPrefectureP.Text = dr("Prefecture").ToString()
                txtCityP.Text = dr("City").ToString()
                txtAddressNOP.Text = dr("AddressNO").ToString()
                txtAddressOtherP.Text = dr("AddressOther").ToString()
                txtTelephoneP.Text = dr("Telephone").ToString()

                'データが複数あるならその次を調べる
                If dt.Rows.Count > 1 Then

                    '応募者住所携帯先住所
                    dr = dt.Rows(1)
                    txtZipCodeC.Text = dr("ZipCode").ToString()
                    txtPrefectureC.Text = dr("Prefecture").ToString()
                    txtCityC.Text = dr("City").ToString()
                    txtAddressNOC.Text = dr("AddressNO").ToString()
                    txtAddressOtherC.Text = dr("AddressOther").ToString()
                    txtTelephoneC.Text = dr("Telephone").ToString()

                End If

            End If

        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 学校の情報を設定する
    ''' </summary>
    ''' <param name="dt">出身学校を含むデータテーブル</param>
    Private Sub SetExamineeSchoolHistoryInfo(ByVal dt As DataTable)

        ' Each display item is the padded name, a space, ControlChars.Back, the "yyyy/MM" timing,
        ' a space, ControlChars.Back and the GraduateClass member name. This is the layout
        ' GetExamineeSchoolHistoryInfo splits, trims and parses back. lstSchoolName keeps the
        ' unpadded name at the same index.
        Dim schoolName As String = String.Empty
        Dim timing As String = String.Empty

        Try

            lstExamineeSchoolHistory.Items.Clear()
            lstSchoolName.Items.Clear()
            For Each dr As DataRow In dt.Rows

                schoolName = dr("SchoolName").ToString()
                schoolName = StringUtility.PadRight(schoolName, 40, " "c)
                timing = dr("Timing").ToString()
                ' Stored "yyyyMM" becomes "yyyy/MM" for display.
                timing = ConvertUtility.ConvertDate(timing, "yyyyMM", "yyyy/MM")

                '入学年月　卒業区分制御
                lstExamineeSchoolHistory.Items.Add(String.Format("{0} {1}{2} {1}{3}" _
                                                                 , schoolName _
                                                                 , ControlChars.Back _
                                                                 , timing _
                                                                 , CType(dr("SchoolHistoryClass"), EnumDefine.GraduateClass)))

                lstSchoolName.Items.Add(dr("SchoolName").ToString())

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 応募者前職情報を設定する
    ''' </summary>
    ''' <param name="dt">前職情報を含むデータテーブル</param>
    Private Sub SetExamineeCompanyHistoryInfo(ByVal dt As DataTable)

        ' Uses the same display layout and parallel name list as the school history, with the
        ' CampanyHistoryClass member name as the last field and lstCompanyName holding the
        ' unpadded name.
        Dim companyName As String = String.Empty
        Dim timing As String = String.Empty

        Try

            '応募者前職をクリア
            lstExamineeCompanyHistory.Items.Clear()
            lstCompanyName.Items.Clear()
            For Each dr As DataRow In dt.Rows

                companyName = dr("CompanyName").ToString()
                companyName = StringUtility.PadRight(companyName, 40, " "c)
                timing = dr("Timing").ToString()
                timing = ConvertUtility.ConvertDate(timing, "yyyyMM", "yyyy/MM")

                '入社年月　勤続区分制御
                lstExamineeCompanyHistory.Items.Add(String.Format("{0} {1}{2} {1}{3}" _
                                                                  , companyName _
                                                                  , ControlChars.Back _
                                                                  , timing _
                                                                  , CType(dr("CompanyHistoryClass"), EnumDefine.CampanyHistoryClass)))

                lstCompanyName.Items.Add(dr("CompanyName").ToString())

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンテナコントロールの選択されているボタンをEnumの文字列に変換する
    ''' </summary>
    ''' <param name="container">変換対象であるコンテナコントロール</param>
    ''' <param name="enumType">コンテナコントロールに格納されている値のEnumである型</param>
    ''' <returns>コンテナコントロールの選択されているボタン</returns>
    Private Function ConvertEnumObject(ByVal container As Control, ByVal enumType As Type) As Object

        ' The checked button's text is parsed as a member name of enumType. ArgumentException
        ' covers empty text, text matching no member, and null via its ArgumentNullException
        ' subclass, and in all these cases the result is Nothing rather than an error.
        Try

            Dim inputText As String = GetCheckedTrueText(container)
            Return [Enum].Parse(enumType, inputText)

        Catch ex As System.ArgumentException
            Return Nothing
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' コンテナコントロールのチェック状態を設定する
    ''' </summary>
    ''' <param name="container">保有するコントロールに対してチェック状態をセットしたいコンテナーコントロール</param>
    ''' <param name="searchValue">一致したらチェックon</param>
    Private Sub CheckedContainer(ByVal container As Control, ByVal searchValue As String)

        Try

            ' Only direct child controls are visited. Every radio button is set, checked or
            ' unchecked, so only buttons whose Text equals searchValue exactly, with case counted,
            ' end up checked.
            For Each radio As Control In container.Controls
                If TypeOf radio Is RadioButton Then
                    CType(radio, RadioButton).Checked = radio.Text.Equals(searchValue)
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 編集状態を設定する
    ''' </summary>
    ''' <param name="editMode">編集状態</param>
    Private Sub SetEditMode(ByVal editMode As DataRowState)

        ' m_editMode drives RowState in GetExamineeInfo and GetExamineeAddressInfo, and SetInfo
        ' shows it in lblEditMode. Only Added and Modified restyle the title label; any other
        ' state still updates m_editMode but leaves the label as it was.
        m_editMode = editMode

        Select Case m_editMode
            Case DataRowState.Added
                lblEditModeTitle.BackColor = Color.Blue
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "新規"
            Case DataRowState.Modified
                lblEditModeTitle.BackColor = Color.Orange
                lblEditModeTitle.ForeColor = Color.White
                lblEditModeTitle.Text = "更新"
        End Select

    End Sub

#End Region

End Class
