' Runs the applicant entry screen. The constructors store login info and, optionally, an applicant
' number. Load sets up kana conversion and shows either the last applicant or the chosen one. The
' function-key buttons move between records, copy, save, delete, clear, open the request or list
' screens, or preview a report. The birthday is kept in two linked forms: a Western-calendar text
' box and four Japanese-era mask boxes. Enter or validation in either form rewrites the other form
' and recomputes the age label. The class fields m_loginInfo and m_editMode, the qualification
' list boxes and the applicant number label are read across these handlers.
Imports Smart.Common.InheritFormLibrary
Imports System.ComponentModel
Imports TellaNex.Common
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Utility
Imports TellaNex.Define
Imports TellaNex.Personal.Employ.Reports
Imports Smart.Common.ClassLibrary
Imports TellaNex.Business
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class EntryInput
    Inherits InputLogBaseForm

#Region " Fields "
    ''' <summary>遷移元で選択された求職者No</summary>
    Private m_applicantNo As Decimal = 0

#End Region

#Region " Constructor and EntryInput_Load Event "

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks> </remarks>
    Public Sub New(ByVal loginInfo As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <param name="ownerFormTitle">所有者のフォームタイトル</param>
    ''' <remarks> </remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)

        ' The title of the calling form is kept on the form. m_applicantNo stays at its default of
        ' 0, so Load shows the last applicant rather than a chosen one.
        Me.OwnerFormTitle = ownerFormTitle

    End Sub

    ''' <summary>
    ''' コンストラクタ(検索)
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <param name="ownerFormTitle">所有者のフォームタイトル</param>
    ''' <remarks>検索用</remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String, ByVal applicantNo As Decimal)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = Classes.DecryptLoginInfo(loginInfo)

        ' m_applicantNo is stored after the title. Any nonzero value makes Load show that
        ' applicant, and passing 0 behaves exactly like the two-argument constructor.
        Me.OwnerFormTitle = ownerFormTitle
        m_applicantNo = applicantNo

    End Sub

    ''' <summary>
    ''' InputLogBase_Load イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub EntryInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load

        ' Any exception during loading is shown as an exclamation message and the form still
        ' opens, possibly with empty fields.
        Try
            ' FuriganaConvert インスタンス生成
            kanaFamilyName = New FuriganaConvert(txtFamilyName)
            ' The converters watch the name boxes and raise Converted events that fill the kana
            ' boxes. They are created here, before the first record is shown, so the handlers
            ' further down have instances to receive events from.
            kanaFirstName = New FuriganaConvert(txtFirstName)

            ' Zero is the "nothing chosen" value left by the first two constructors. For example,
            ' New EntryInput(info, title, 125) makes Load call MoveApplicantData(125), while the
            ' two-argument constructor leads to MoveLastApplicantData.
            SetToolTip()

            '最終データ移動
            If m_applicantNo = 0 Then
                MoveLastApplicantData()
                '検索データ移動
            Else
                MoveApplicantData(m_applicantNo)
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

#End Region


#Region " Inherit Control Event "

    ''' <summary>
    ''' コントロールイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub flp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flpGraduateClass.Enter, flpEntryClass.Enter, flpNewGraduateClass.Enter, flpSex.Enter, lstQualificationInfo.Enter, btnQualificationEntry.Enter, btnQualificationDelete.Enter, btnQualificationSearch.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, btnEsc.Enter, btnAddressSearch.Enter

        ' Entering any of these option groups, list controls or buttons hides the input-history
        ' list lstInputLog, so it does not stay open beside controls that take no typed text.
        lstInputLog.Visible = False

    End Sub

#End Region

#Region " Button Click Event "

    ''' <summary>
    ''' Esc ボタンをクリックしたときの処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnEsc.Click

        Try
            ' Closing is wrapped like every other handler, so an exception raised while the form
            ' closes is shown as a message instead of escaping.
            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

    ''' <summary>
    ''' F1      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 
    ''' </remarks>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click

        'ワーニング対策
        Dim StrLoginInfo As String

        Try

            ' The login info is turned back into a string because the child form's constructor
            ' takes a string, in the same form this form's constructors accept.
            StrLoginInfo = Classes.EncryptLoginInfo(m_loginInfo)

            ' The form hides while the modal child is open and is shown again in Finally. It
            ' therefore reappears even if building or showing the child throws.
            Me.Hide()

            ' Using disposes the child form as soon as its dialog closes.
            Using frm As New RequestInput(StrLoginInfo, Me.FormTitle)
                frm.ShowDialog()
            End Using

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            Me.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' F2      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' データソース(m_uData)はDataTableでの更新記録のないデータ
    ''' </remarks>
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click

        'ワーニング対策
        Dim Splits() As String

        Try
            ' The copy runs only while an existing record is being edited. In any other mode the
            ' button just returns focus to the entry-class group.
            If m_editMode = DataRowState.Modified Then
                'データソース(m_uData)更新 ＋ listboxの更新フラグをAddedとする
                MoveNewApplicantData(False)
                ' MoveNewApplicantData is called with False here, where F3 passes True. F3 also
                ' leaves the qualification list untouched.
                Dim i As Integer
                For i = 0 To lstQualificationID.Items.Count - 1
                    ' Each qualification item is one string whose fields are separated by the Back
                    ' control character, and field index 3 holds a DataRowState name. Rewriting
                    ' that field to Added marks every qualification as new for the copied
                    ' applicant; for example, "A{Back}B{Back}C{Back}Modified" becomes
                    ' "A{Back}B{Back}C{Back}Added". An item with fewer than four fields throws
                    ' IndexOutOfRangeException, which is caught and shown, leaving the remaining
                    ' items unchanged.
                    Splits = lstQualificationID.Items(i).ToString.Split(ControlChars.Back)
                    Splits(3) = DataRowState.Added.ToString()
                    lstQualificationID.Items(i) = Join(Splits, ControlChars.Back)
                Next
            End If

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            Splits = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' F3      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 
    ''' データソース(m_uData)はDataTableでの更新記録のないデータ
    ''' </remarks>
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click

        Try
            ' As with F2, nothing is copied unless m_editMode is Modified.
            If m_editMode = DataRowState.Modified Then

                'データソース(m_uData)更新
                MoveNewApplicantData(True)

            End If

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

    ''' <summary>
    ''' F5      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click

        'ワーニング対策
        Dim StrLoginInfo As String

        Try

            ' The login info is encrypted again and passed to the list form as a string, in the
            ' same way as F1. The form is hidden while the list is open and made visible again in
            ' Finally.
            StrLoginInfo = Classes.EncryptLoginInfo(m_loginInfo)

            Me.Hide()

            Using frm As New EntryList(StrLoginInfo, Me.FormTitle)
                frm.ShowDialog()
            End Using

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            Me.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' F6      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click

        Dim NowApplicantNO As Decimal
        Dim resFlag As Boolean = False

        ' The current applicant number is read back from lblApplicantNO. A blank or non-numeric
        ' label makes CType throw InvalidCastException, which is caught and shown, so no move
        ' happens.
        Try

            '現在表示している求職者No.を取得
            NowApplicantNO = CType(lblApplicantNO.Text, Decimal)

            '前のデータへ
            resFlag = MovePreviousApplicantData(NowApplicantNO)

            '移動結果がFalseの時メッセージを出す
            If resFlag = False AndAlso "" <> String.Empty Then
                ShowExclamationMessage("", Me.FormTitle)
            End If

            ' The Boolean result of MovePreviousApplicantData only decides whether the message
            ' above may be shown. Focus returns to the entry-class group in every case.
            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

    ''' <summary>
    ''' F7      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click

        Dim NowApplicantNO As Decimal
        Dim resFlag As Boolean = False

        ' This handler mirrors F6 but calls MoveNextApplicantData. The same rule applies: the
        ' label must parse as a Decimal, or the move is skipped and the cast error is shown.
        Try

            '現在表示している求職者No.を取得
            NowApplicantNO = CType(lblApplicantNO.Text, Decimal)

            '次のデータへ
            resFlag = MoveNextApplicantData(NowApplicantNO)

            '移動結果がFalseの時メッセージを出す
            If resFlag = False AndAlso "" <> String.Empty Then
                ShowExclamationMessage("", Me.FormTitle)
            End If

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

    ''' <summary>
    ''' F8      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click

        'ワーニング対策
        Dim answer As DialogResult = DialogResult.OK

        Try

            ' Deletion is offered only when the record is not in Added mode. For a new record the
            ' button just returns focus.
            If m_editMode <> DataRowState.Added Then
                '確認
                If "削除しますか？" <> String.Empty Then
                    answer = ShowQuestionMessage("削除しますか？", Me.FormTitle)
                End If
                ' DeleteApplicationData runs only when the question dialog returns OK. Any other
                ' answer leaves the record as it is.
                If answer = DialogResult.OK Then
                    '削除処理
                    DeleteApplicationData()
                    If "" <> String.Empty Then
                        ShowInformationMessage("", Me.FormTitle)
                    End If
                End If

            End If

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            ' The answer is reset to None in Finally, whether the dialog path ran or an exception
            ' was thrown.
            answer = DialogResult.None
        End Try

    End Sub

    ''' <summary>
    ''' F9      ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click

        Try
            ' ClearFormView empties the screen, and focus then returns to the first input group.
            ClearFormView()

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        End Try

    End Sub

    ''' <summary>
    ''' F10     ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click

        'ワーニング対策
        Dim UData() As Decimal
        ' rSet starts as Nothing so that Finally can test it before disposing it, even when the
        ' data fetch throws.
        Dim rSet As DataTable = Nothing
        Dim dsRtEmployReportB As rtEmployReportB

        Try

            Me.Cursor = Cursors.WaitCursor

            'データ取得 
            dsRtEmployReportB = New rtEmployReportB(m_loginInfo.OperatorID)
            ' The report data is fetched for a one-element array holding the current applicant
            ' number, so the briefing-schedule report covers only the applicant on screen. A
            ' non-numeric label makes CType throw before any report object is created.
            rSet = dsRtEmployReportB.GetBriefingScheduleData(New Decimal() {CType(Me.lblApplicantNO.Text, Decimal)})

            'レポートヘッダーパラメータ作成
            Using crParamValHeader As New BriefingSchedule
                'DataSet
                crParamValHeader.SetDataSource(rSet)

                'プレビュー
                Using frmPreview As New ReportViewer
                    ' The fetched table becomes the report's data source, and the report becomes
                    ' the viewer's source. Both are disposed by their Using blocks once the modal
                    ' preview closes.
                    frmPreview.crvReportViewer.ReportSource = crParamValHeader
                    ' The wait cursor is cleared before the modal preview opens, so the preview is
                    ' not used under a wait cursor. Finally clears it again for the error path.
                    Me.Cursor = Cursors.Default
                    frmPreview.ShowDialog()
                End Using
            End Using

        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle)
        Finally
            Me.Cursor = Cursors.Default
            ' The fetched table is disposed in every path, including when the report or viewer
            ' fails to build.
            If rSet IsNot Nothing Then rSet.Dispose() : rSet = Nothing
            UData = Nothing
            dsRtEmployReportB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' F11     ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click

        'ワーニング対策
        Dim answer As DialogResult = DialogResult.OK

        Try

            '確認
            If "" <> String.Empty Then
                answer = ShowQuestionMessage("", Me.FormTitle)
            End If
            ' answer starts as OK, so the save goes ahead unless a shown question returns
            ' something else.
            If answer = DialogResult.OK Then

                '変更チェック
                CheckBeforeEntry()

                ' CheckBeforeEntry runs before UpdateApplicationData. If it throws, the update and
                ' the Close are both skipped and its message is shown, so the form stays open for
                ' correction.
                UpdateApplicationData()

                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle)
                End If

                ' F11 closes the form after a successful save, unlike F12, which saves and stays
                ' open.
                Me.Close()

            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            answer = DialogResult.None
        End Try

    End Sub

    ''' <summary>
    ''' F12     ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> </remarks>
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click

        'ワーニング対策
        Dim answer As DialogResult = DialogResult.OK

        Try

            '確認
            If "" <> String.Empty Then
                answer = ShowQuestionMessage("", Me.FormTitle)
            End If

            If answer = DialogResult.OK Then

                '変更チェック
                CheckBeforeEntry()

                ' This follows the same order as F11: the check first, then the update, then a
                ' completion message. The form stays open and focus returns to the entry-class
                ' group.
                UpdateApplicationData()

                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle)
                End If

            End If

            flpEntryClass.Focus()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)

        Finally
            answer = DialogResult.None
        End Try

    End Sub

#End Region

#Region " Control Event "
    ''' <summary>
    ''' txtBirthdayKeyUp イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 生年月日の変換処理 </remarks>
    Private Sub txtBirthday_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
            Handles txtBirthday.KeyUp

        Try
            ' Enter in the Western-calendar box fills the era boxes from it. Other keys do nothing
            ' here.
            If e.KeyCode = Keys.Enter Then
                Call SetJStyleBirthdayAndAge()
            End If
        Catch exp As Exception
            ShowErrorMessage(exp.Message, FormTitle)
        End Try
    End Sub

    ''' <summary>
    ''' txtBirthday Validated イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 生年月日の変換処理 </remarks>
    Private Sub txtBirthday_Validated(ByVal sender As Object, ByVal e As EventArgs) _
            Handles txtBirthday.Validated
        Try
            ' Leaving the box converts again, so a date typed without pressing Enter still updates
            ' the era boxes and the age.
            Call SetJStyleBirthdayAndAge()
        Catch exp As Exception
            ShowErrorMessage(exp.Message, FormTitle)
        End Try
    End Sub

    ''' <summary>
    ''' txtBirthdayJpn_KeyUp イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 生年月日の変換処理 </remarks>
    Private Sub txtBirthdayJpn_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
                Handles txtBirthdayYear.KeyUp, txtBirthdayMonth.KeyUp, _
                        txtBirthdayDay.KeyUp, txtBirthdayEra.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter in any of the four era boxes converts the other way, from the era parts to
                ' the Western date.
                Call SetADStyleBirthdayAndAge()
            End If
        Catch exp As Exception
            ShowErrorMessage(exp.Message, FormTitle)
        End Try
    End Sub

    ''' <summary>
    ''' pnlBirthdayJpn_Validated イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 生年月日の変換処理 </remarks>
    Private Sub pnlBirthdayJpn_Validated(ByVal sender As Object, ByVal e As EventArgs) _
                Handles pnlBirthdayJpn.Validated
        ' When focus leaves the whole era panel, the Western date is rebuilt from whatever the
        ' four boxes hold at that point.
        Try
            'コード変換処理
            Call SetADStyleBirthdayAndAge()
        Catch exp As Exception
            ShowErrorMessage(exp.Message, FormTitle)
        End Try
    End Sub

    ''' <summary>
    ''' txtBirthdayJpn_Validated イベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks> 生年月日の変換処理 </remarks>
    Private Sub txtBirthdayJpn_Validated(ByVal sender As Object, ByVal e As EventArgs) _
                Handles txtBirthdayYear.Validated, txtBirthdayMonth.Validated, txtBirthdayDay.Validated
        ' A sender that is not a MaskedTextBox makes CType throw, and the error is shown. Only the
        ' year, month and day boxes are wired to this handler.
        Dim MaskBox As Smart.Common.ControlLibrary.MaskedTextBox = Nothing
        Try
            MaskBox = CType(sender, Smart.Common.ControlLibrary.MaskedTextBox)
            If MaskBox.Text <> String.Empty Then
                ' A single digit is padded to two, for example "5" becomes "05", so it matches the
                ' yy, MM and dd parts of the pattern used in SetADStyleBirthdayAndAge. An empty
                ' box is left empty, so it still blocks conversion.
                MaskBox.Text = MaskBox.Text.PadLeft(2, "0"c)
            End If


        Catch exp As Exception
            ShowErrorMessage(exp.Message, FormTitle)
        Finally
            MaskBox = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' 指定された日付書式でマスク入力項目のデータを渡された文字列に変換する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetADStyleBirthdayAndAge()

        Dim retDay As String = String.Empty
        Dim beforeDayStr As String

        Try
            ' The conversion runs only when all four era parts are filled. A partly typed date
            ' leaves the Western box and the age untouched.
            If txtBirthdayEra.Text <> String.Empty _
                AndAlso txtBirthdayYear.Text <> String.Empty _
                AndAlso txtBirthdayMonth.Text <> String.Empty _
                AndAlso txtBirthdayDay.Text <> String.Empty Then

                ' The parts are joined into the pattern text. For example, era "平成" with year
                ' "05", month "04" and day "01" gives "平成05年04月01日".
                beforeDayStr = String.Format("{0}{1}年{2}月{3}日", _
                                             txtBirthdayEra.Text, _
                                             txtBirthdayYear.Text, _
                                             txtBirthdayMonth.Text, _
                                              txtBirthdayDay.Text)

                '西暦変換処理
                Try
                    ' Any parse or conversion failure becomes an empty result instead of an error.
                    retDay = ConvertUtility.ConvertDate(beforeDayStr, "ggyy年MM月dd日", "yyyy/MM/dd")
                Catch ex As Exception
                    retDay = String.Empty
                End Try
                ' The Western box is overwritten even when the result is empty, so an invalid era
                ' date also clears the Western date.
                txtBirthday.Text = retDay

                If retDay <> String.Empty Then
                    'Ver1.20
                    Me.lblAge.Text = ConvertUtility.ConvertAge(retDay, "yyyy/MM/dd", Now()).ToString()
                Else
                    ' An unconvertible era date clears the age and all four era boxes, so neither
                    ' form of the birthday keeps an invalid value.
                    Me.lblAge.Text = String.Empty
                    txtBirthdayEra.Clear()
                    txtBirthdayYear.Clear()
                    txtBirthdayMonth.Clear()
                    txtBirthdayDay.Clear()
                End If

            End If

        Catch ex As Exception
            ' Exceptions are rethrown so that the calling event handler shows them with
            ' ShowErrorMessage.
            Throw

        End Try

    End Sub


    ''' <summary>
    ''' 指定された日付書式でマスク入力項目のデータを渡された文字列に変換する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJStyleBirthdayAndAge()

        Dim dtBirthday As DateTime
        Dim tmpstr As String = String.Empty
        Dim carray() As String
        Dim retstr As String = String.Empty

        Try
            ' The Western date is converted into a comma-separated "gg,yy,MM,dd" string, so that
            ' it can be split into era, year, month and day in that order.
            tmpstr = txtBirthday.Text

            '和暦変換処理
            Try
                retstr = ConvertUtility.ConvertDate(tmpstr, "yyyy/MM/dd", "gg,yy,MM,dd")
            Catch ex As Exception
                ' A conversion failure becomes an empty string. Execution then falls through to
                ' the clearing code below.
                retstr = String.Empty
            End Try

            If retstr <> String.Empty Then
                ' The age is computed from a DateTime parsed out of the text the user typed, not
                ' from the converted era string.
                dtBirthday = CType(tmpstr, DateTime)

                '入力値と変換値が異なる場合のみ再設定する
                If tmpstr.Equals(retstr) = False Then
                    ' Indexes 0 to 3 follow the order of the "gg,yy,MM,dd" pattern: era, year,
                    ' month, day.
                    carray = retstr.Split(","c)
                    txtBirthdayEra.Text = carray(0)
                    txtBirthdayYear.Text = carray(1)
                    txtBirthdayMonth.Text = carray(2)
                    txtBirthdayDay.Text = carray(3)
                Else
                    txtBirthdayEra.Clear()
                    txtBirthdayYear.Clear()
                    txtBirthdayMonth.Clear()
                    txtBirthdayDay.Clear()
                End If

                '年齢を算出する
                Me.lblAge.Text = ConvertUtility.ConvertAge(dtBirthday, Now()).ToString()


                ' Return skips the clearing below, which applies only when conversion failed or
                ' the box was empty.
                Return
            End If

            ' An empty or unconvertible Western date clears both the age and the box itself.
            Me.lblAge.Text = String.Empty
            txtBirthday.Clear()

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' frKanaConvert
    ''' </summary>
    ''' <remarks> 
    ''' フリガナ変換クラスのインスタンス
    ''' </remarks>
    Private WithEvents kanaFamilyName As FuriganaConvert

    ''' <summary>
    ''' frKanaConvert
    ''' </summary>
    ''' <remarks> 
    ''' フリガナ変換クラスのインスタンス
    ''' </remarks>
    Private WithEvents kanaFirstName As FuriganaConvert

    ''' <summary>
    ''' textBoxFamilyName_TextChangedイベント 
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' 姓が空になった場合、フリガナをクリアする。
    ''' </remarks>
    Private Sub txtFamilyName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtFamilyName.TextChanged
        ' Emptying the family name also clears its reading, so the kana box never keeps a reading
        ' for a name that is no longer there. Partial edits keep the reading.
        If txtFamilyName.Text.Length = 0 Then
            txtFamilyNameKana.Clear()
        End If
    End Sub

    ''' <summary>
    ''' textBoxFirstName_TextChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' 名が空になった場合、フリガナをクリアする。
    ''' </remarks>
    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtFirstName.TextChanged
        ' Emptying the first name clears its reading, in the same way as for the family name.
        If txtFirstName.Text.Length = 0 Then
            txtFirstNameKana.Clear()
        End If
    End Sub

    ''' <summary>
    ''' txtFamilyNameKana_Validatingイベント 
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' フリガナ変換処理 
    ''' </remarks>
    Private Sub txtFamilyNameKana_Validating(ByVal sender _
        As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtFamilyNameKana.Validating

        ' Katakana conversion runs before Wide, so hiragana becomes katakana and any half-width
        ' characters then become full-width; for example, "やまだ" becomes "ヤマダ". An error is shown
        ' but does not cancel validation.
        Try
            'カナは全てカナカナ全にする
            txtFamilyNameKana.Text = StrConv(txtFamilyNameKana.Text, VbStrConv.Katakana)
            txtFamilyNameKana.Text = StrConv(txtFamilyNameKana.Text, VbStrConv.Wide)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try

    End Sub

    ''' <summary>
    ''' textBoxFirstNameKana_Validatingイベント 
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' フリガナ変換処理 
    ''' </remarks>
    Private Sub txtFirstNameKana_Validating(ByVal sender _
        As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles txtFirstNameKana.Validating

        ' The first-name reading gets the same two-step conversion to full-width katakana as the
        ' family-name reading.
        Try
            'カナは全てカナカナ全にする
            txtFirstNameKana.Text = StrConv(txtFirstNameKana.Text, VbStrConv.Katakana)
            txtFirstNameKana.Text = StrConv(txtFirstNameKana.Text, VbStrConv.Wide)
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try

    End Sub

    ''' <summary>
    ''' kana_KanaConvertedイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' フリガナに変換する
    ''' </remarks>
    Private Sub kanaFamilyName_Converted(ByVal sender As Object, ByVal e As Smart.Common.ClassLibrary.ConvertedEventArgs) _
        Handles kanaFamilyName.Converted
        'ひらがなが入った時だけ、カナに置き換えたものを与える
        If CheckUtility.IsNarrow(e.FuriganaString) = True Then
            ' The widened string is appended rather than replacing the box's content, so readings
            ' accumulate as the name is typed. Only strings that CheckUtility.IsNarrow accepts are
            ' appended; others are ignored.
            txtFamilyNameKana.Text += StrConv(e.FuriganaString, VbStrConv.Wide)
        End If
    End Sub


    ''' <summary>
    ''' kana_KanaConvertedイベント
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' フリガナに変換する
    ''' </remarks>
    Private Sub kanaFirstName_Converted(ByVal sender As Object, ByVal e As Smart.Common.ClassLibrary.ConvertedEventArgs) _
        Handles kanaFirstName.Converted
        'ひらがなが入った時だけ、カナに置き換えたものを与える
        If CheckUtility.IsNarrow(e.FuriganaString) = True Then
            ' The first-name reading accumulates in the same way as the family-name reading, by
            ' widening and appending accepted strings.
            txtFirstNameKana.Text += StrConv(e.FuriganaString, VbStrConv.Wide)
        End If
    End Sub

    ''' <summary>
    ''' 住所検索ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>
    ''' 郵便番号から住所を検索する
    ''' </remarks>
    Private Sub btnAddressSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnAddressSearch.Click
        Try
            ' The current zip code, and the prefecture and city joined together, are passed as the
            ' starting point for the address search.
            Dim zipcode As String = txtZipCode.Text
            Dim address As String = String.Format("{0}{1}", txtPrefecture.Text, txtCity.Text)
            Using frm As New AddressSelect
                ' Only an OK result changes the fields. Any other result leaves the address as it
                ' was.
                Select Case frm.ShowDialog(zipcode, address)
                    Case System.Windows.Forms.DialogResult.OK
                        txtZipCode.Text = frm.SelectedZipcode
                        txtPrefecture.Text = frm.SelectedAddress1
                        ' Address parts 2 and 3 are joined into the city box. The house-number and
                        ' other-address boxes are then cleared, so earlier details are not kept
                        ' alongside the newly chosen address.
                        txtCity.Text = String.Format("{0}{1}", frm.SelectedAddress2, frm.SelectedAddress3)
                        txtAddressNO.Clear()
                        txtAddressOther.Clear()
                    Case Else
                End Select
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle)
        End Try
    End Sub

#End Region


End Class
