' Code-behind for an examinee entry form, covering its constructors, its load step and its Esc and
' F1 to F8 key buttons. Each constructor decrypts the incoming login string into m_loginInfo, and
' every child dialog gets a freshly encrypted copy of it. Load fills the kana converters and combo
' boxes, then shows either the last record or the examinee number passed in. Handlers that open a
' modal child hide this form first and restore it in a Finally block. The edit state in m_editMode
' decides whether F2, F3 and F8 act at all.
Imports TellaNex.Common
Imports Smart.Common.ControlLibrary
Imports Smart.Common.ClassLibrary
Imports TellaNex.Common.Classes
Imports TellaNex.Define.EnumDefine

Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "コンストラクタ"

    ''' <summary>
    ''' The login string arrives encrypted and is stored decrypted, so callers never pass plain
    ''' login data.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String)
        InitializeComponent()
        ' ログイン情報の設定
        m_loginInfo = DecryptLoginInfo(loginInfo)

    End Sub

    ''' <summary>
    ''' Same as the first constructor, but it also records the calling form's title.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
        InitializeComponent()
        ' ログイン情報の設定
        m_loginInfo = DecryptLoginInfo(loginInfo)
        Me.OwnerFormTitle = ownerFormTitle
    End Sub

    ''' <summary>
    ''' This overload also sets m_examineeNo, so Load opens on that examinee instead of the last
    ''' record.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String, ByVal examineeNo As Decimal)
        InitializeComponent()
        ' ログイン情報の設定
        m_loginInfo = DecryptLoginInfo(loginInfo)
        Me.OwnerFormTitle = ownerFormTitle
        m_examineeNo = examineeNo

    End Sub

#End Region

    ''' <summary>
    ''' Zero means no examinee was requested, and Load then jumps to the last record.
    ''' </summary>
    Private m_examineeNo As Decimal = 0
    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EntryInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure while loading is shown as a warning and is not rethrown, so the form still
        ' opens even if no data was loaded.
        Try
            '  ふりがな変換オブジェクトの生成 ***20140804　テスト（官報）修正　
            kanaFamilyName = New FuriganaConvert(txtFamilyName)
            ' One converter is created per name box, each bound to its own text box.
            kanaFirstName = New FuriganaConvert(txtFirstName)
            SetToolTip()

            '****20140821　テスト（メール報告）追加　児童生徒等の学年　年、卒業、その他を追加　***********
            '卒業区分 ComboBox設定 
            Me.cboSchoolHistoryClass.Items.AddRange([Enum].GetNames(GetType(GraduateClass)))

            '転職区分 ComboBox設定 
            Me.cboCompanyHistoryClass.Items.AddRange([Enum].GetNames(GetType(CampanyHistoryClass)))
            '*****************************************************************************************

            If m_examineeNo = 0 Then

                ' データ検索(最後のレコードデータを取得する)
                MoveLastExamineeData()
            Else
                ' A nonzero number given to the constructor loads that record directly.
                MoveExamineeData(m_examineeNo)
            End If

        Catch ex As Exception

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every panel, tab, button, list and combo in its Handles clause, so adding
    ''' a control there extends the behaviour.
    ''' </summary>
    Private Sub flp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flpEntryClass.Enter, flpSex.Enter, tabAddress.Enter, btnReference.Enter, flpMarriedCheck.Enter, flpNoticeClass.Enter, tabHistoryInfomation.Enter, btnDeleteExamineeSchoolHistory.Enter, btnUpdateExamineeSchoolHistory.Enter, lstExamineeSchoolHistory.Enter, TabControl1.Enter, lstExamineeQualification.Enter, btnDeleteExamineeQualification.Enter, btnUpdateExamineeQualification.Enter, btnExamineeOtherEdit.Enter, flpDependentCheck.Enter, lstExamineeCompanyHistory.Enter, btnDeleteExamineeCompanyHistory.Enter, btnUpdateExamineeCompanyHistory.Enter, btnSearchExamineeQualification.Enter, btnAddressSearchP.Enter, btnAddressSearchC.Enter, cboSchoolHistoryClass.Enter, cboCompanyHistoryClass.Enter

        ' The input log list is hidden whenever focus lands on one of these non-text controls.
        lstInputLog.Visible = False

    End Sub

    ''' <summary>
    ''' The five free-text fields are edited in a separate dialog that works on the current examinee
    ''' row.
    ''' </summary>
    Private Sub btnExamineeOtherEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExamineeOtherEdit.Click
        Dim drExaminee As DataRow = Nothing
        Dim loginInfo As String
        Try

            ' 画面表示データの取得
            drExaminee = m_examineeData.Tables("dtExaminee").Rows(0)
            ' The on-screen text is written into the row first, so the child dialog starts from
            ' the current edits rather than the stored values.
            drExaminee.Item("Ambition") = txtAmbition.Text
            drExaminee.Item("Hobby") = txtHobby.Text
            drExaminee.Item("RequestDutyPlace") = txtRequestDutyPlace.Text
            drExaminee.Item("RequestOther") = txtRequestOther.Text
            drExaminee.Item("ImportantNotice") = txtImportantNotice.Text

            'ログイン情報を暗号化
            loginInfo = EncryptLoginInfo(m_loginInfo)

            ' 画面は閉じる前には非表示にする
            Me.Hide()

            ' The child gets the same DataRow object and its own encrypted copy of the login
            ' information.
            Using otherForm As New ExamineeOther(loginInfo, FormTitle, drExaminee)
                If otherForm.ShowDialog() = DialogResult.OK Then

                    ' The text boxes are updated only on OK, so Cancel leaves the screen
                    ' unchanged.
                    With otherForm
                        Me.txtAmbition.Text = .Ambition
                        Me.txtHobby.Text = .Hobby
                        Me.txtRequestDutyPlace.Text = .RequestDutyPlace
                        Me.txtRequestOther.Text = .RequestOther
                        Me.txtImportantNotice.Text = .ImportantNotice
                    End With
                End If
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            ' The Finally block shows the form again even if opening or running the dialog threw.
            Me.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Escボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try
            ' Closing is wrapped so that any exception raised while the form closes is shown
            ' instead of escaping.
            Me.Close()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F1ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Try
            'ログイン情報を暗号化
            Dim loginInfo As String = EncryptLoginInfo(m_loginInfo)
            ' 画面は閉じる前には非表示にする
            Me.Hide()

            ' The request dialog's result is ignored, and this form just reappears afterwards.
            Using f As New Common.Forms.RequestInput(loginInfo, FormTitle)
                f.ShowDialog()
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' F2ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
        Dim strArray As String()
        ' F2 acts only on an existing record (Modified), and in new mode nothing happens.
        Try

            '新規モードの場合は、装飾を外さない
            If m_editMode = DataRowState.Modified Then

                '画面情報を保持する。（再読込は行わない）
                MoveNewExamineeData(False)

                ' Each qualification entry is a string of fields joined by backspace characters,
                ' and field 3 holds a DataRowState name. For example, "x<BS>y<BS>z<BS>Modified"
                ' becomes "x<BS>y<BS>z<BS>Added", so the kept entries are marked as new rows. An
                ' entry with fewer than four fields throws, and the handler reports it.
                For i As Integer = 0 To lstQualificationID.Items.Count - 1
                    strArray = lstQualificationID.Items(i).ToString().Split(ControlChars.Back)
                    strArray(3) = DataRowState.Added.ToString()
                    lstQualificationID.Items(i) = Join(strArray, ControlChars.Back)
                Next

            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            strArray = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' F3ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' F3 also switches to new mode, but passes True to MoveNewExamineeData, unlike F2, which
        ' passes False to keep the screen values.
        Try

            If m_editMode = DataRowState.Modified Then

                ' 画面情報の取得
                MoveNewExamineeData(True)
            End If


        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F4ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
        ' A value of zero or less means no applicant was chosen.
        Dim applicantNo As Decimal = 0
        Dim loginInfo As String
        Try

            'ログイン情報を暗号化
            loginInfo = EncryptLoginInfo(m_loginInfo)

            ' 画面は閉じる前には非表示にする
            Me.Hide()

            ' The search dialog's numeric DialogResult value is used as the applicant number.
            Using f As New EntrySearch(loginInfo, FormTitle)
                ' The inner Finally restores visibility before the number is used, and the
                ' exception is then rethrown to the outer handler.
                Try
                    applicantNo = f.ShowDialog()
                Catch ex As System.Exception
                    Throw
                Finally
                    Me.Visible = True
                End Try

                ' Only a positive number resets the form to new mode and then overlays the
                ' applicant's data. The reset has to come first so that SetApplicantData writes
                ' onto a blank record.
                If 0 < applicantNo Then

                    ' 新規モードに初期化
                    Me.MoveNewExamineeData(True)

                    '志願者データを基本情報に上書き
                    SetApplicantData(applicantNo)

                End If

            End Using

            'フォーカスを明示　20140807　テスト（官報）
            Me.flpEntryClass.Focus()

        Catch ex As Exception
            ' Visibility is restored here as well, in case the failure happened after the dialog
            ' closed.
            Me.Visible = True

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F5ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        Dim examineeNo As Decimal = 0
        Dim loginInfo As String
        Try

            'ログイン情報を暗号化
            loginInfo = EncryptLoginInfo(m_loginInfo)

            ' 画面は閉じる前には非表示にする
            Me.Hide()

            ' As with F4, the dialog's result value is taken as the examinee number.
            Using f As New ExamineeSearch(loginInfo, FormTitle)
                Try
                    examineeNo = f.ShowDialog()
                Catch ex As System.Exception
                    Throw
                Finally
                    Me.Visible = True
                End Try
            End Using


            ' A result of zero or less leaves the current record on screen.
            If 0 < examineeNo Then MoveExamineeData(examineeNo)

            'フォーカスを明示　20140807　テスト（官報）
            Me.flpEntryClass.Focus()

        Catch ex As Exception
            Me.Visible = True

            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)

        End Try
    End Sub

    ''' <summary>
    ''' F6ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        Dim examineeNo As Decimal
        Dim bResult As Boolean = False
        Try
            ' The number is read from the label, so a blank or non-numeric label throws a cast
            ' exception, which is shown as a warning.
            examineeNo = CType(lblExamineeNo.Text, Decimal)
            ' Moves to the record before the one currently displayed, and the Boolean result tells
            ' whether such a record was found.
            bResult = MovePreviousExamineeData(examineeNo)
            If Not bResult AndAlso "" <> String.Empty Then ShowExclamationMessage("", Me.FormTitle, 100)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F7ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        Dim examineeNo As Decimal
        Dim bResult As Boolean = False
        Try
            examineeNo = CType(lblExamineeNo.Text, Decimal)
            ' Mirrors F6, but moves to the following record.
            bResult = MoveNextExamineeData(examineeNo)
            If Not bResult AndAlso "" <> String.Empty Then ShowExclamationMessage("", Me.FormTitle, 100)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F8ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
        ' Starts as OK, so deletion goes ahead only if the confirmation below also returns OK.
        Dim result As DialogResult = DialogResult.OK
        Try
            '新規モードの場合は、先に削除は行わない
            If m_editMode <> DataRowState.Added Then

                ' メッセージの表示
                If "削除しますか？" <> String.Empty Then result = ShowQuestionMessage("削除しますか？", Me.FormTitle, MessageBoxButtons.OKCancel, 100)

                ' Cancel on the confirmation skips the deletion entirely.
                If result = DialogResult.OK Then
                    ' データの削除
                    DeleteApplicationData()

                    If "" <> String.Empty Then ShowInformationMessage("", Me.FormTitle, 100)
                End If

            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            result = Nothing
        End Try
    End Sub

End Class
