' Validates, clears and fills the applicant entry form of EmployInput. CheckBeforeEntry runs field
' checks through a CheckLibrary and lets the first failure escape to its caller. ClearFormView
' resets every input and the hidden lists to a blank new-entry state. SetApplicantData loads one
' applicant through dtApplicantB and hands its qualification table to
' SetApplicantQualificationInfo. That method fills the visible qualification list and the hidden
' lstQualificationID list in step, one entry in each per shown qualification.
Imports TellaNex.Common
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Utility
Imports TellaNex.Define
Imports TellaNex.Business
Imports Smart.Common
Imports Smart.Common.ClassLibrary
Imports TellaNex.Common.Exceptions

Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region " Member Methods "

    ''' <summary>入力前チェック処理</summary>
    ''' <remarks>入力前チェックを行います</remarks>
    Private Sub CheckBeforeEntry()

        ' Declared outside the Try so the Finally block can dispose it even when the constructor
        ' or a check throws.
        Dim checkObject As CheckLibrary = Nothing

        Try
            'インスタンス生成
            checkObject = New CheckLibrary(ttipDescription)

            'ヘッダ部
            checkObject.CheckNoSelect(Me.flpEntryClass)
            ' The checks run strictly in the order written, header first, so the first one that
            ' throws stops all later checks and decides which field the user is told about.
            checkObject.CheckLengthExceeds(Me.txtIntroducer, AppRule.TEXT_INTRODUCER_LENGTH)

            'ヘッダ部（基本情報）
            checkObject.CheckNotInput(Me.txtFamilyName)
            checkObject.CheckLengthExceeds(Me.txtFamilyName, AppRule.TEXT_FAMILY_NAME_LENGTH)
            checkObject.CheckNotInput(Me.txtFirstName)
            checkObject.CheckLengthExceeds(Me.txtFirstName, AppRule.TEXT_FIRST_NAME_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtFamilyNameKana, AppRule.TEXT_FAMILY_NAME_KANA_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtFirstNameKana, AppRule.TEXT_FIRST_NAME_KANA_LENGTH)
            checkObject.CheckNoSelect(Me.flpSex)
            checkObject.CheckNotInput(Me.txtBirthday)
            checkObject.CheckLengthNotEqual(Me.txtBirthday, 10)
            checkObject.CheckNotDate(Me.txtBirthday, Me.lblBirthdayTitle.Text)
            checkObject.CheckLengthExceeds(Me.txtBirthdayEra, AppRule.TEXT_BIRTHDAY_ERA_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtBirthdayYear, AppRule.TEXT_BIRTHDAY_YEAR_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtBirthdayMonth, AppRule.TEXT_BIRTHDAY_MONTH_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtBirthdayDay, AppRule.TEXT_BIRTHDAY_DAY_LENGTH)

            '両方が未入力、もしくはマスクが完成していない場合
            If Not Me.txtZipCodeP.MaskCompleted And _
                    Not Me.txtZipCodeC.MaskCompleted Then
                ' Either zip code is enough: for example, a complete current-address zip with an
                ' empty contact zip passes, and the error is raised only when neither mask is
                ' complete. vbCrLf splits the message onto two lines.
                Throw New ArgumentException(String.Format( _
                    "どちらか必須入力です{0}" & _
                    "現住所または連絡先住所の郵便番号を入力して下さい", vbCrLf))
            End If
            ' The current-address (P) and contact-address (C) groups use the same AppRule limits,
            ' so changing one limit affects both addresses.
            checkObject.CheckLengthExceeds(Me.txtPrefectureP, AppRule.TEXT_ADDRESS1_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtCityP, AppRule.TEXT_ADDRESS2_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtAddressNOP, AppRule.TEXT_ADDRESS3_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtAddressOtherP, AppRule.TEXT_ADDRESS4_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtTelephoneP, AppRule.TEXT_TELEPHONE_LENGTH)

            checkObject.CheckLengthExceeds(Me.txtPrefectureC, AppRule.TEXT_ADDRESS1_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtCityC, AppRule.TEXT_ADDRESS2_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtAddressNOC, AppRule.TEXT_ADDRESS3_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtAddressOtherC, AppRule.TEXT_ADDRESS4_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtTelephoneC, AppRule.TEXT_TELEPHONE_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtPortablephone, AppRule.TEXT_PORTABLE_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtMailAddress, AppRule.TEXT_MAILADDRESS_LENGTH)
            checkObject.CheckLengthExceeds(Me.txtPortableMailAddress, AppRule.TEXT_MAILADDRESS_LENGTH)


        Catch inputEx As InputItemCheckException
            ' Input-check failures and any other exception both propagate unchanged; the Finally
            ' block below still disposes the checker first.
            Throw

        Catch ex As Exception
            Throw

        Finally
            'オブジェクトの解放
            If checkObject IsNot Nothing Then
                checkObject.Dispose()
            End If
            checkObject = Nothing
        End Try

    End Sub

    ''' <summary>フォーム上の部品クリア処理</summary>
    ''' <remarks>新規モードの追加状態に切り替えます</remarks>
    Private Sub ClearFormView()

        Try

            ' Option buttons are set rather than cleared, so a new entry starts with the first
            ' entry class, sex and notice choice and with the second option of the married and
            ' dependent pairs.
            rdoEntryClass1.Checked = True           '登録区分
            txtFamilyName.Clear()                   '名前
            txtFirstName.Clear()
            txtFamilyNameKana.Clear()               'フリガナ
            txtFirstNameKana.Clear()
            rdoSex1.Checked = True                  '性別
            txtBirthday.Clear()                     '生年月日
            txtBirthdayEra.Clear()
            txtBirthdayYear.Clear()
            txtBirthdayMonth.Clear()
            txtBirthdayDay.Clear()
            lblAge.Text = String.Empty
            ' The photo is reset through SetDefaultImage instead of being emptied.
            SetDefaultImage()                       '写真
            txtIntroducer.Clear()                   '紹介者
            txtPortablephone.Clear()                '携帯電話
            rdoNoticeClass1.Checked = True          '帯電通知
            txtMailAddress.Clear()                  '携帯メール（α）
            txtPortableMailAddress.Clear()          '携帯メール（ω）
            txtDependentCount.Clear()               '扶養人数
            rdoMarriedCheck2.Checked = True
            rdoDependentCheck2.Checked = True
            txtAmbition.Clear()                     '志望動機
            txtHobby.Clear()                        '趣味特技
            txtRequestDutyPlace.Clear()             '希望職種
            txtRequestOther.Clear()                 '希望その他
            txtImportantNotice.Clear()              'その他要注意事項
            txtZipCodeP.Clear()                     '現住所
            txtPrefectureP.Clear()
            txtCityP.Clear()
            txtAddressNOP.Clear()
            txtAddressOtherP.Clear()
            txtTelephoneP.Clear()
            txtZipCodeC.Clear()                     '連絡先住所
            txtPrefectureC.Clear()
            txtCityC.Clear()
            txtAddressNOC.Clear()
            txtAddressOtherC.Clear()
            txtTelephoneC.Clear()
            txtSchoolName.Clear()                   '学歴
            txtTimingS.Clear()
            cboSchoolHistoryClass.Text = String.Empty
            ' Each history section clears both its visible list and its companion hidden list, so
            ' no leftover entry from a previous applicant stays attached to the new one.
            lstExamineeSchoolHistory.Items.Clear()
            lstSchoolName.Items.Clear()
            txtCompanyName.Clear()                  '職歴
            txtTimingC.Clear()
            cboCompanyHistoryClass.Text = String.Empty
            lstExamineeCompanyHistory.Items.Clear()
            lstCompanyName.Items.Clear()
            txtQualificationName.Clear()            '資格
            txtTimingQ.Clear()
            lstExamineeQualification.Items.Clear()
            lstQualificationID.Items.Clear()
            ' lstQualificationDelete is emptied here but not by SetApplicantQualificationInfo, so
            ' only a full clear resets it.
            lstQualificationDelete.Items.Clear()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>デバッグモードデータ表示処理</summary>
    ''' <remarks>通常は非表示のデバッグ用項目を表示します</remarks>
    Private Sub SetDebugMode()
        ' Makes visible only the edit mode label, the entry operator label and the hidden
        ' qualification ID list.
        Me.lblEditMode.Visible = True             '編集モード
        Me.lblEntryOperatorID.Visible = True      '登録者
        Me.lstQualificationID.Visible = True           '登録ID一覧（保持データ）
    End Sub

    ''' <summary>データセット処理</summary>
    ''' <remarks>選択された応募者データをセットします</remarks>
    Private Sub SetApplicantData(ByVal ApplicantNo As Decimal)

        ' All working objects start as Nothing so the Finally block can tell which ones were
        ' created before a failure.
        Dim dsApplicant As DataSet = Nothing
        Dim dtApplicant As DataTable = Nothing
        Dim drApplicant As DataRow = Nothing
        Dim applicantbis As dtApplicantB = Nothing

        ' The Exit Sub on an empty result still passes through Finally, so the DataSet is disposed
        ' and the form keeps whatever it showed before.
        Try
            'ビジネスロジックオブジェクト生成
            applicantbis = New dtApplicantB

            '応募者データを取得
            dsApplicant = applicantbis.GetApplicantData(ApplicantNo)
            'データがない場合は処理を抜ける
            If dsApplicant.Tables("dtApplicant").Rows.Count = 0 Then Exit Sub

            'データを取得
            drApplicant = dsApplicant.Tables("dtApplicant").Rows(0)
            '取得データをフォームにセット
            '登録区分
            CheckedContainer(Me.flpEntryClass, CType(CInt(drApplicant("EntryClass")), EnumDefine.EntryClass).ToString)
            '紹介者
            Me.txtIntroducer.Text = drApplicant("Introducer").ToString
            '名前
            Me.txtFamilyName.Text = drApplicant("FamilyName").ToString
            ' Only the first row of dtApplicant is used, so any further rows are ignored.
            Me.txtFirstName.Text = drApplicant("FirstName").ToString
            Me.txtFamilyNameKana.Text = drApplicant("FamilyNameKana").ToString
            Me.txtFirstNameKana.Text = drApplicant("FirstNameKana").ToString
            '性別
            CheckedContainer(Me.flpSex, CType(CInt(drApplicant("Sex")), EnumDefine.SexClass).ToString)
            '生年月日
            Me.txtBirthday.Text = drApplicant("Birthday").ToString
            '携帯電話
            Me.txtPortablephone.Text = drApplicant("Portablephone").ToString
            '携帯メール（α）
            Me.txtMailAddress.Text = drApplicant("MailAddress").ToString
            '携帯メール（ω）
            Me.txtPortableMailAddress.Text = drApplicant("PortableMailAddress").ToString
            '希望その他
            Me.txtRequestOther.Text = drApplicant("RequestNotes").ToString
            ' Called once txtBirthday has been filled from the row.
            SetJStyleBirthdayAndAge()
            '登録者
            Me.lblEntryOperatorID.Text = drApplicant("EntryOperatorID").ToString

            '『資格』RowStateを初期化する
            dtApplicant = dsApplicant.Tables("dtApplicantQualification")
            ' Every loaded qualification row gets the text "Added" in its RowState column.
            ' SetApplicantQualificationInfo copies this column into the last field of each hidden
            ' list entry.
            For i As Integer = 0 To dtApplicant.Rows.Count - 1
                dtApplicant.Rows(i)("RowState") = DataRowState.Added.ToString
            Next
            '資格情報をセット
            SetApplicantQualificationInfo(dtApplicant)

            '現住所
            Me.txtZipCodeP.Text = drApplicant("ZipCode").ToString
            ' The contact address fields below are filled from the same ZipCode, Prefecture, City,
            ' AddressNO, AddressOther and Telephone columns as the current address.
            Me.txtPrefectureP.Text = drApplicant("Prefecture").ToString
            Me.txtCityP.Text = drApplicant("City").ToString
            Me.txtAddressNOP.Text = drApplicant("AddressNO").ToString
            Me.txtAddressOtherP.Text = drApplicant("AddressOther").ToString
            Me.txtTelephoneP.Text = drApplicant("Telephone").ToString
            '連絡先住所
            Me.txtZipCodeC.Text = drApplicant("ZipCode").ToString
            Me.txtPrefectureC.Text = drApplicant("Prefecture").ToString
            Me.txtCityC.Text = drApplicant("City").ToString
            Me.txtAddressNOC.Text = drApplicant("AddressNO").ToString
            Me.txtAddressOtherC.Text = drApplicant("AddressOther").ToString
            Me.txtTelephoneC.Text = drApplicant("Telephone").ToString


        Catch ex As Exception
            Throw
        Finally
            'オブジェクト開放
            If dsApplicant IsNot Nothing Then
                dsApplicant.Dispose()
                dsApplicant = Nothing
            End If
            If dtApplicant IsNot Nothing Then
                dtApplicant.Dispose()
                dtApplicant = Nothing
            End If
            drApplicant = Nothing

            applicantbis = Nothing
        End Try

    End Sub

    ''' <summary>資格情報データセット処理</summary>
    ''' <remarks>資格一覧に表示します。</remarks>
    Private Sub SetApplicantQualificationInfo(ByVal dt As DataTable)

        ' These are declared once outside the loop; strName and strTiming are reset at the top of
        ' every pass so an empty column does not reuse the previous row's value.
        Dim id As String = String.Empty
        Dim strName As String = String.Empty
        Dim strTiming As String = String.Empty
        Dim strState As String = String.Empty

        Try

            '資格一覧クリア
            Me.lstExamineeQualification.Items.Clear()

            '内部テーブル一覧のクリア
            Me.lstQualificationID.Items.Clear()

            ' Both lists were cleared just above, so each call replaces the contents rather than
            ' adding to them.
            For Each dr As DataRow In dt.Rows

                strName = String.Empty
                strTiming = String.Empty
                id = dr("QualificationID").ToString
                strState = dr("RowState").ToString

                If Not dr.IsNull("QualificationName") Then
                    strName = dr("QualificationName").ToString
                    ' The name is padded to width 40 so the timing after it lines up in the
                    ' visible list; the hidden entry stores the trimmed name instead.
                    strName = StringUtility.PadRight(strName, 40, " "c)
                End If

                If Not dr.IsNull("Timing") Then
                    '資格取得日
                    strTiming = dr("Timing").ToString
                    ' Timing is stored as yyyyMM and shown as yyyy/MM, for example 201004 becomes
                    ' 2010/04.
                    strTiming = ConvertUtility.ConvertDate(strTiming, "yyyyMM", "yyyy/MM")
                End If

                ' A row with neither name nor timing is skipped in both lists together, which
                ' keeps the visible and hidden lists index-aligned.
                If strName <> String.Empty OrElse strTiming <> String.Empty Then

                    '一覧の表示
                    Me.lstExamineeQualification.Items.Add(String.Format("{0} {1}{2}", strName, ControlChars.Back, strTiming))

                    '内部テーブル登録ID一覧の登録
                    Me.lstQualificationID.Items.Add(String.Format("{1}{0}{2}{0}{3}{0}{4}", ControlChars.Back, _
                                                                    id, _
                                                                    strTiming, _
                                                                    strName.Trim, _
                                                                    strState))

                End If

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region " Form Events "
    Private Sub txtRequestOther_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRequestOther.TextChanged

    End Sub

#End Region

End Class
