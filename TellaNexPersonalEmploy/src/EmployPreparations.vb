' Lets an operator browse, create, copy, save and delete recruitment test records, each with a
' schedule, a venue address, a transport note, a map image and a list of linked tests. Records are
' loaded through dtEmployTestB into the DataSet held in m_employTestData and copied onto the
' controls. On save, the control values are read back into that DataSet and handed to the same
' business class. The linked tests live in three list boxes: lstTestName shows the names, the
' parallel lstTestID holds ID, name and row state joined by a backspace character, and
' lstTestDelete holds stored entries removed on screen and awaiting deletion. m_editMode is Added
' for an unsaved record and Modified for a loaded one, and it decides which function keys act and
' how a save is checked.
Imports System.IO
Imports System.ComponentModel
Imports System.Reflection
Imports TellaNex.Common
Imports TellaNex.Common.Utility
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Exceptions
Imports TellaNex.Business
Imports TellaNex.Personal.Employ.Reports

''' <summary>
''' 採用試験準備クラス
''' </summary>
''' <remarks></remarks>
Public Class EmployPreparations
  Inherits InputLogBaseForm

#Region "メンバ変数"
  ''' <summary>
  ''' Added while the shown record is new and unsaved, Modified once a stored record is loaded. F2,
  ''' F3, F7, F8, F10 and the duplicate-name check all branch on it, and it is only assigned through
  ''' SetEditMode.
  ''' </summary>
  Private m_editMode As DataRowState
  ''' <summary>
  ''' Holds the tables dtEmployTest and dtEnforcementTest of the current record. The Move methods
  ''' replace it, and GetEmployTestInfo and GetEnforcementTestInfo rewrite its rows just before a
  ''' save.
  ''' </summary>
  Private m_employTestData As DataSet
  ''' <summary>
  ''' Field delimiter inside lstTestID and lstTestDelete items. After Split, index 0 is read as the
  ''' test ID, index 1 as the name and index 2 as the row state name throughout this class.
  ''' </summary>
  Private Const separator As Char = ControlChars.Back
#End Region

#Region "コンストラクタ"
  ''' <summary>
  ''' The encrypted login string is decrypted into the inherited m_loginInfo, which later supplies
  ''' the operator ID for the report and is encrypted again for child forms.
  ''' </summary>
  Public Sub New(ByVal loginInfo As String)
    MyBase.New()
    InitializeComponent()

    ' 引数の設定
    m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)
  End Sub
  ''' <summary>
  ''' Same as the other constructor, but also stores the caller's title so SetToolTip can name that
  ''' screen, instead of the menu, in the Esc and F11 tips.
  ''' </summary>
  Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
    MyBase.New()
    InitializeComponent()

    ' 引数の設定
    m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)
    Me.OwnerFormTitle = ownerFormTitle
  End Sub
#End Region

#Region "フォームイベント"
  Private Sub EmployPreparations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Tooltips are set first so the status text is ready. Then the last stored record is shown, or
    ' a new record with ID 1 if none exists. A failure is shown as a message and the form still
    ' opens.
    Try
      ' ツールチップの設定
      SetToolTip()

      ' 採用試験データを呼び出し
      MoveLastEmployTestData()
    Catch ex As Exception
      ShowExclamationMessage(ex.Message, FormTitle, 100)
    End Try
  End Sub
  Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      btnEsc.Enter, btnF1.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, btnF2.Enter, btnF3.Enter, _
      btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, _
      lstTestName.Enter, btnTestEntry.Enter, btnTestDelete.Enter, btnAddressSearch.Enter, _
      btnReference.Enter, btnTestSearch.Enter
    ' Focus on a function button, the test buttons or the test name list hides lstInputLog. Text
    ' boxes are not in this handler, so entering them leaves it as it is.
    Me.lstInputLog.Visible = False
  End Sub
  Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
    Try
      '自フォームを終了
      Me.Close()
    Catch ex As Exception
      ShowExclamationMessage(ex.Message, FormTitle, 100)
    End Try
  End Sub
#End Region

#Region "ファンクションボタンイベント"
  ''' <summary>F1:要望入力へ遷移</summary>
  Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
    Try
      ' The decrypted login info is encrypted again because the child form takes the same
      ' encrypted form this form was given.
      Dim loginInfo As String = EncryptLoginInfo(m_loginInfo)

      '採用試験準備フォームを隠す
      Me.Hide()
      '要望入力
      Using frm As New Common.Forms.RequestInput(loginInfo, Me.FormTitle)
        frm.ShowDialog()
      End Using
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      ' Finally shows this form again whether the request form closed normally or failed to open.
      Me.Visible = True
    End Try
  End Sub

  ''' <summary>F2:コピーをして新規作成</summary>
  Private Sub btnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF2.Click
    Dim splitArray() As String = Nothing

    Try
      ' Copy applies only to a stored record, so F2 on a new record does nothing. The field values
      ' and test list stay on screen while a new ID is taken.
      If m_editMode = DataRowState.Modified Then

        '新しい採用試験をセット
        MoveNewEmployTestData(False)

        '受験試験すべてを新規扱い
        For i As Integer = 0 To Me.lstTestID.Items.Count - 1
          ' Each test entry is rewritten with state Added so the save inserts it for the new ID.
          ' For example, an entry with ID 3, name A and state Unchanged becomes ID 3, name A,
          ' state Added.
          splitArray = Me.lstTestID.Items(i).ToString.Split(separator)
          splitArray(2) = DataRowState.Added.ToString
          Me.lstTestID.Items(i) = String.Join(separator, splitArray)
        Next i
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      splitArray = Nothing
    End Try
  End Sub

  ''' <summary>F3:クリアして新規作成</summary>
  Private Sub btnF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF3.Click
    ' Unlike F9, this also assigns a fresh ID (the highest stored ID plus one) and switches to
    ' Added, but only when starting from a stored record.
    Try
      'モードが更新の場合のみ
      If m_editMode = DataRowState.Modified Then

        '新しい採用試験をセット
        MoveNewEmployTestData(True)
      End If
    Catch ex As Exception
      ShowExclamationMessage(ex.Message, FormTitle, 100)
    End Try
  End Sub

  ''' <summary>F5:受験者指定</summary>
  Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
    Try
      Dim loginInfo As String = EncryptLoginInfo(m_loginInfo)

      '採用試験準備フォームを隠す
      Using frm As New ExamineeList(loginInfo, Me.FormTitle)
        ' The form is hidden only after the examinee list has been constructed, and it is shown
        ' again once that dialog returns.
        Me.Hide()
        '受験者指定
        frm.ShowDialog()
        Me.Visible = True
      End Using
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub

  ''' <summary>F6:前の採用試験を表示</summary>
  Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
    Dim employTestID As Decimal
    'データが取得できた場合にtrue
    Dim isExistsData As Boolean = False

    Try
      ' The shown ID is the key for moving. An empty or non-numeric label makes CDec throw, and
      ' the Catch shows the error.
      employTestID = CDec(Me.lblEmployTestID.Text)

      '前の採用試験をセット
      isExistsData = MovePreviousEmployTestData(employTestID)

      '前の採用試験がない場合
      If isExistsData = False AndAlso EMPLOY_TEST_ID_HEAD <> String.Empty Then
        ' When there is no earlier record the form keeps the current record, and a message appears
        ' only if the EMPLOY_TEST_ID_HEAD text is non-empty.
        ShowExclamationMessage(EMPLOY_TEST_ID_HEAD, FormTitle, 100)
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub

  ''' <summary>F7:次の採用試験を表示</summary>
  Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
    Dim employTestID As Decimal
    'データが取得できた場合にtrue
    Dim isExistsData As Boolean = False

    Try
      ' MoveNextEmployTestData returns False at once in Added mode, so F7 on an unsaved record at
      ' most shows the EMPLOY_TEST_ID_TAIL text.
      employTestID = CDec(Me.lblEmployTestID.Text)

      '次の採用試験をセット
      isExistsData = MoveNextEmployTestData(employTestID)

      '次の採用試験がない場合
      If isExistsData = False AndAlso EMPLOY_TEST_ID_TAIL <> String.Empty Then
        ShowExclamationMessage(EMPLOY_TEST_ID_TAIL, FormTitle, 100)
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub

  ''' <summary>F8:採用試験を削除</summary>
  Private Sub btnF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF8.Click
    ' res starts as OK so the deletion can proceed even when no question is asked.
    Dim res As System.Windows.Forms.DialogResult = DialogResult.OK

    Try
      '登録されたレコードの場合
      If Me.m_editMode <> DataRowState.Added Then

        If "削除しますか？" <> String.Empty Then
          res = ShowQuestionMessage("削除しますか？", FormTitle, MessageBoxButtons.OKCancel, 100)
        End If

        ' CheckBeforeDelete throws when examinees use this record. DeleteEmployTestData and the
        ' notice are then skipped, and the exception message is shown instead.
        If res = Windows.Forms.DialogResult.OK Then

          '削除チェック
          CheckBeforeDelete()

          '採用試験を削除
          DeleteEmployTestData()

          If Common.Forms.InputLogBaseForm.NOTICE_DELETED <> String.Empty Then
            ShowInformationMessage(Common.Forms.InputLogBaseForm.NOTICE_DELETED, FormTitle, 100)
          End If
        End If
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      res = Windows.Forms.DialogResult.None
    End Try
  End Sub

  ''' <summary>F9:クリア</summary>
  Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
    ' Only the inputs, the test lists and the map are cleared. The ID label, the edit mode and the
    ' held DataSet stay as they are.
    Try
      'フォームをクリア
      ClearFormView()
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub

  ''' <summary>F10:採用試験日程通知書</summary>
  Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
    Dim employTestData As DataTable = Nothing
    Dim empTestID As Decimal
    Dim employReportBiz As rtEmployReportB

    Try
      Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

      '採用試験をチェック
      If m_editMode = DataRowState.Added Then
        ' A new record has no stored row to report on, so the check throws before any data is
        ' fetched. The throw lands in this handler's Catch and is shown as a message.
        Throw New InputItemCheckException(txtEmployTestName, "有効な採用試験ではありません")
      End If

      ' The ID comes from the row of the held DataSet rather than from the label, so it is the ID
      ' of the record last loaded.
      empTestID = CDec(m_employTestData.Tables("dtEmployTest").Rows(0).Item("EmployTestID"))
      employReportBiz = New rtEmployReportB(m_loginInfo.OperatorID)
      employTestData = employReportBiz.GetEmployTestScheduleData(empTestID)

      Using report As New EmployTestSchedule
        report.SetDataSource(employTestData)

        '帳票プレビューフォームを開く
        Using preview As New ReportViewer
          preview.crvReportViewer.ReportSource = report

          ' The wait cursor is dropped before the modal preview opens, because ShowDialog blocks
          ' until the preview closes. Finally resets the cursor again on the error path.
          Me.Cursor = System.Windows.Forms.Cursors.Default

          preview.ShowDialog()
        End Using
      End Using
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      Me.Cursor = System.Windows.Forms.Cursors.Default
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employReportBiz = Nothing
    End Try
  End Sub


  ''' <summary>F11:終了</summary>
  Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
    ' res defaults to OK, so when CONFIRM_SAVE is empty the save runs without a question.
    Dim res As System.Windows.Forms.DialogResult = DialogResult.OK

    Try
      If Common.Forms.InputLogBaseForm.CONFIRM_SAVE <> String.Empty Then
        res = ShowQuestionMessage(Common.Forms.InputLogBaseForm.CONFIRM_SAVE, FormTitle, MessageBoxButtons.OKCancel, 100)
      End If

      ' Same path as F12, but the form closes only after a successful save. A failed check or a
      ' failed save leaves the form open with the message.
      If res = Windows.Forms.DialogResult.OK Then

        '登録・更新前チェック
        CheckBeforeEntry()

        '採用試験を登録
        UpdateEmployTestData()

        If "完了しました" <> String.Empty Then
          ShowInformationMessage("完了しました", FormTitle, 100)
        End If
        Me.Close()
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      res = Windows.Forms.DialogResult.None
    End Try
  End Sub

  ''' <summary>F12:登録</summary>
  Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click
    Dim res As System.Windows.Forms.DialogResult = DialogResult.OK

    Try
      If Common.Forms.InputLogBaseForm.CONFIRM_SAVE <> String.Empty Then
        res = ShowQuestionMessage(Common.Forms.InputLogBaseForm.CONFIRM_SAVE, FormTitle, MessageBoxButtons.OKCancel, 100)
      End If

      ' CheckBeforeEntry runs first, so a check that throws stops the save before
      ' UpdateEmployTestData touches the held DataSet or the database.
      If res = Windows.Forms.DialogResult.OK Then

        '登録・更新前チェック
        CheckBeforeEntry()

        '採用試験を登録
        UpdateEmployTestData()

        If "完了しました" <> String.Empty Then
          ShowInformationMessage("完了しました", FormTitle, 100)
        End If
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      res = Windows.Forms.DialogResult.None
    End Try
  End Sub
#End Region

#Region "画面コントロールイベント"
  Private Sub btnAddressSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressSearch.Click
    Try
      ' The current zip code, and the prefecture joined with the city, are passed in so the dialog
      ' can start from what is already typed.
      Dim zipCode As String = Me.txtZipCode.Text
      Dim address As String = String.Format("{0}{1}", Me.txtPrefecture.Text, Me.txtCity.Text)

      Using selectAddress As New AddressSelect()

        If selectAddress.ShowDialog(zipCode, address) = DialogResult.OK Then
          Me.txtZipCode.Text = selectAddress.SelectedZipcode
          Me.txtPrefecture.Text = selectAddress.SelectedAddress1
          ' The city box receives the second and third address parts joined together. The house
          ' number and the other line are cleared because they belonged to the previous address.
          Me.txtCity.Text = String.Format("{0}{1}", selectAddress.SelectedAddress2, selectAddress.SelectedAddress3)

          Me.txtAddressNO.Clear()
          Me.txtAddressOther.Clear()
        End If
      End Using

    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub
  ''' <summary>
  ''' コントロールフォーカス取得．コントロールに対し設定したツールチップを
  ''' 説明文へ表示します
  ''' </summary>
  Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      btnEsc.Enter, btnF1.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, btnF2.Enter, btnF3.Enter, _
      btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, _
      txtAddressOther.Enter, txtAddressNO.Enter, txtCity.Enter, txtPrefecture.Enter, txtZipCode.Enter, _
      txtTestName.Enter, txtEmployTestName.Enter, txtEmployTestSite.Enter, txtTransportation.Enter, _
      txtEmployTestDate.Enter, txtEmployTestTime.Enter, btnTestEntry.Enter, btnTestDelete.Enter, _
      btnAddressSearch.Enter, btnReference.Enter, btnTestSearch.Enter
    ' フォーカスを得たコントロールのツールチップを説明文へ設定
    tsslDescription.Text = ttipDescription.GetToolTip(CType(sender, Control))
  End Sub
  ''' <summary>ツールチップの設定</summary>
  Private Sub SetToolTip()
    ' The Esc and F11 texts name the owner screen when OwnerFormTitle is set, and name the menu
    ' otherwise.
    Try
      'ファンクションボタン
      If Me.OwnerFormTitle = String.Empty Then
        Me.ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")
      Else
        Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
      End If
      Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")
      Me.ttipDescription.SetToolTip(btnF2, "データをコピーして新規作成します")
      Me.ttipDescription.SetToolTip(btnF3, "データをクリアして新規作成します")
      Me.ttipDescription.SetToolTip(btnF4, "　")
      Me.ttipDescription.SetToolTip(btnF5, "受験者指定画面に遷移します")
      Me.ttipDescription.SetToolTip(btnF6, "前のレコードに移動します")
      Me.ttipDescription.SetToolTip(btnF7, "次のレコードに移動します")
      Me.ttipDescription.SetToolTip(btnF8, "データを削除します")
      Me.ttipDescription.SetToolTip(btnF9, "入力データをクリアします")
      Me.ttipDescription.SetToolTip(btnF10, "採用試験日程通知書を出力します")
      If Me.OwnerFormTitle = String.Empty Then
        Me.ttipDescription.SetToolTip(btnF11, "入力データを登録し、メニューに戻ります")
      Else
        Me.ttipDescription.SetToolTip(btnF11, String.Format("入力データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
      End If
      Me.ttipDescription.SetToolTip(btnF12, "入力データを登録します")
      Me.ttipDescription.SetToolTip(btnAddressSearch, "住所を検索します")
      Me.ttipDescription.SetToolTip(btnReference, "取り込む地図を参照指定します")
      Me.ttipDescription.SetToolTip(btnTestSearch, "試験情報を検索します")
      Me.ttipDescription.SetToolTip(btnTestEntry, "試験情報をリストに登録します")
      Me.ttipDescription.SetToolTip(btnTestDelete, "試験情報をリストから削除します")

      '※NotInputCheckを除いたのとラベル文字での参照の記述は最後に記述
      Me.ttipDescription.SetToolTip(txtEmployTestName, String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblEmployTestNameTitle.Text, Fix(40 / 2)))
      Me.ttipDescription.SetToolTip(txtEmployTestDate, String.Format("{0}は""yyyy/MM/dd""形式で入力してください", Me.lblEmployTestDateTitle.Text))
      Me.ttipDescription.SetToolTip(txtEmployTestTime, String.Format("{0}は""HH:mm""形式で入力してください", Me.lblEmployTestTimeTitle.Text))
      Me.ttipDescription.SetToolTip(txtEmployTestSite, String.Format("{0}は{1}文字以下で入力してください", Me.lblEmployTestSiteTitle.Text, Fix(40 / 2)))
      Me.ttipDescription.SetToolTip(txtZipCode, String.Format("{0}は{1}文字で入力してください", Me.lblZipCodeTitle.Text, 8))
      Me.ttipDescription.SetToolTip(txtPrefecture, String.Format("{0}は{1}文字以下で入力してください", Me.lblPrefectureTitle.Text, Fix(8 / 2)))
      Me.ttipDescription.SetToolTip(txtCity, String.Format("{0}は{1}文字以下で入力してください", Me.lblCityTitle.Text, Fix(60 / 2)))
      Me.ttipDescription.SetToolTip(txtAddressNO, String.Format("{0}は{1}文字以下で入力してください", Me.lblAddressNOTitle.Text, Fix(60 / 2)))
      Me.ttipDescription.SetToolTip(txtAddressOther, String.Format("{0}は{1}文字以下で入力してください", Me.lblAddressOtherTitle.Text, Fix(60 / 2)))
      Me.ttipDescription.SetToolTip(txtTransportation, String.Format("{0}は{1}文字以下で入力してください", Me.lblTransportationTitle.Text, Fix(255 / 2)))
      Me.ttipDescription.SetToolTip(txtTestName, String.Format("{0} {1}は{2}文字以下で入力してください", Me.lblTestInfoTitle.Text, Me.lblTestNameTitle.Text, Fix(40 / 2)))
    Catch ex As Exception
      ' Rethrown so that the Load handler reports it.
      Throw
    End Try
  End Sub
  Private Sub btnTestEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestEntry.Click
    ' testID -1 is the value treated below as an unknown name. itemIndex -1 means no match, and
    ' the same variable is reused for the delete-list search, which relies on it still being -1
    ' when the first search finds nothing.
    Dim testID As Decimal = -1
    Dim testBiz As mtTestB
    Dim testName As String = String.Empty
    Dim splitArray() As String = Nothing
    Dim itemIndex As Integer = -1

    Try
      If Me.txtTestName.Text <> String.Empty Then

        testName = Me.txtTestName.Text

        '追加済みか？
        For i As Integer = 0 To Me.lstTestName.Items.Count - 1
          ' lstTestName and lstTestID are parallel lists: the same index is the same test, so
          ' every insert or removal below is done on both at that index. A shown name equal to the
          ' typed text counts as already added.
          If Me.lstTestName.Items(i).ToString.Equals(testName) Then
            itemIndex = i
            Exit For
          End If
        Next i

        ' 一覧に追加された項目内での置き換え
        ' 追加->削除->追加ならRowstate=Added
        ' 削除->追加なら、DB上RowState=Unchanged だったから
        ' RowState=Unchanged
        If -1 < itemIndex Then
          ' An already listed name is moved to the top of both lists with its ID and state
          ' unchanged, so entering a name twice never creates a second entry.
          splitArray = Me.lstTestID.Items(itemIndex).ToString.Split(separator)
          Me.lstTestName.Items.RemoveAt(itemIndex)
          Me.lstTestID.Items.RemoveAt(itemIndex)
          Me.lstTestName.Items.Insert(0, testName)
          Me.lstTestID.Items.Insert(0, String.Join(separator, splitArray))

          ' 新規追加された項目
        Else
          ' 追加された項目間の上書き判定
          '試験名のID
          testBiz = New mtTestB()
          ' A result of -1 is treated as an unknown name. The exception is thrown inside this Try,
          ' so the Catch below shows it and the name stays in the box.
          testID = testBiz.GetTestID(testName)
          If testID = -1 Then
            'ID取得時、エラーならキーとなるコントロールをチェック
            '試験選択時にすべきエラー処理なので、適切なコントロールを渡す
            '試験のNotInputチェックでよいが、採用試験有効性とは関係ないエラーメッセージとなるため
            '別メッセージで表示
            Throw New InputItemCheckException(Me.txtTestName, String.Format("{0}{1}が候補に存在しません", "試験", "名称"))
          End If

          ' 既存項目による判定
          ' 一旦削除した項目ならその時のrowStateで登録し、一覧から削除
          ' RowState=Unchanged
          For i As Integer = 0 To Me.lstTestDelete.Items.Count - 1
            ' lstTestDelete entries share the ID, name and state layout, so index 1 is compared
            ' with the typed name.
            splitArray = Me.lstTestDelete.Items(i).ToString.Split(separator)
            If splitArray(1).Equals(testName) Then
              itemIndex = i
              Exit For
            End If
          Next i
          ' Worked case: stored test A is deleted on screen, which puts A with state Deleted into
          ' lstTestDelete. Entering A again takes that entry back out, restores state Unchanged
          ' and keeps the stored ID, so the save neither deletes nor re-inserts it. A name never
          ' stored instead gets the fetched ID and state Added.
          If -1 < itemIndex Then
            '以前一覧へ追加された（DBに存在する）なら一覧から削除
            Me.lstTestDelete.Items.RemoveAt(itemIndex)
            ' 最後の削除とRowStateはUnchanged
            splitArray(2) = DataRowState.Unchanged.ToString
          Else
            'DBに存在しないので、新規追加状態
            splitArray = {testID.ToString, testName, DataRowState.Added.ToString}
          End If
          '一覧（名称、ID）へ追加
          Me.lstTestName.Items.Insert(0, testName)
          Me.lstTestID.Items.Insert(0, String.Join(separator, splitArray))
        End If
        ' The box is cleared only after a successful add, because a throw skips this line.
        Me.txtTestName.Clear()
      End If
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      testBiz = Nothing
      splitArray = Nothing
    End Try
  End Sub
  Private Sub btnTestDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDelete.Click
    Dim examineeTestBiz As dtExamineeTestB
    Dim existsData As Boolean = False
    Dim index As Integer
    Dim strTest() As String

    Try
      ' The selection in the name list is used as the index into lstTestID too, because the two
      ' lists are parallel.
      index = Me.lstTestName.SelectedIndex()
      If index > -1 Then
        '選択されたTestIDとRowStateを取得
        strTest = lstTestID.Items(index).ToString.Split(separator)

        '受験試験が使われているか
        examineeTestBiz = New dtExamineeTestB()
        ' The pair of record ID and test ID is checked against examinee data. A test already
        ' assigned to examinees stays in the list, and a message explains why.
        existsData = examineeTestBiz.Containts(CDec(lblEmployTestID.Text), CDec(strTest(0)))
        If existsData Then
          'データが存在する場合、処理を行わない
          ShowExclamationMessage(String.Format("対象の採用試験には既に受験者が設定されているため削除できません"), FormTitle, 100)
          ' GoTo skips the removal and jumps past the Select to the end of the Try block; Finally
          ' still runs.
          GoTo END_BLOCK
        End If

        '一覧から採用試験名を削除
        Me.lstTestName.Items.RemoveAt(index)

        ' 以前の状態により結果登録（削除）する一覧が異なる
        ' 新規の場合、DBにレコードがなく以前の処理での登録もないため
        ' TodoリストからIDを削除するのみ
        ' DB上Unchangedなら、登録削除リストへ
        Select Case CInt([Enum].Parse(GetType(DataRowState), strTest(2)))

          ' An Added entry was never stored, so its ID entry is simply dropped.
          Case DataRowState.Added
            Me.lstTestID.Items.RemoveAt(index)

          ' An Unchanged entry exists in the database, so it moves to the top of lstTestDelete
          ' with state Deleted. GetEnforcementTestInfo turns it into a delete row on save.
          Case DataRowState.Unchanged
            strTest(2) = DataRowState.Deleted.ToString
            Me.lstTestID.Items.RemoveAt(index)
            Me.lstTestDelete.Items.Insert(0, String.Join(separator, strTest))
        End Select
      End If
END_BLOCK:
    Catch ex As InputItemCheckException
      ' Check exceptions are rethrown to the caller, while all other errors are shown here.
      Throw
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    Finally
      examineeTestBiz = Nothing
      strTest = Nothing
    End Try
  End Sub
  Private Sub btnTestSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSearch.Click
    Dim searchResult As System.Windows.Forms.DialogResult
    Dim sortExpression As String

    Try
      sortExpression = String.Format("{0} ASC", "TestID")

      Using searchForm As New SearchForm
        ' The search runs over mtTest, showing TestName keyed by TestID and sorted by TestID
        ' ascending. Choosing a result only fills txtTestName, so the entry button must still be
        ' pressed to add it.
        searchResult = searchForm.ShowDialog("試験", "mtTest", New String() {"TestName"}, New String() {"TestID"}, sortExpression)
        If searchResult = Windows.Forms.DialogResult.OK Then
          Me.txtTestName.Text = searchForm.SelectedText
        End If
      End Using
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub
  Private Sub lstTestName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTestName.DoubleClick
    If -1 < Me.lstTestName.SelectedIndex Then
      ' A double-click reuses the Edit menu item, which copies the selected name into txtTestName.
      Me.tsmiEdit.PerformClick()
    End If
  End Sub
  Private Sub cmsEmployTest_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsTest.Opening
    ' Edit and Delete are enabled only while a name is selected, since both read SelectedIndex.
    tsmiEdit.Enabled = -1 < Me.lstTestName.SelectedIndex
    tsmiDelete.Enabled = -1 < Me.lstTestName.SelectedIndex
  End Sub

  Private Sub tsmiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEdit.Click
    Try
      Me.txtTestName.Text = Me.lstTestName.Items(Me.lstTestName.SelectedIndex).ToString
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub
  Private Sub tsmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDelete.Click
    btnTestDelete.PerformClick()
  End Sub
  Private Sub tsmiAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAllDelete.Click
    ' The loop walks from the last index down, so each removal does not shift items not yet
    ' visited. Entries blocked by examinees stay in place and the loop carries on.
    For i As Integer = lstTestName.Items.Count - 1 To 0 Step -1
      Me.lstTestName.SelectedIndex = i
      btnTestDelete.PerformClick()
    Next i
  End Sub
  Private Sub tsmiChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiChange.Click
    btnReference.PerformClick()
  End Sub
  Private Sub tsmiClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiClear.Click
    Try
      ' Resets the map to the embedded default image, which also deletes any temporary map file
      ' for the shown ID.
      SetDefaultImage()
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub
  Private Sub btnReference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReference.Click
    Try
      Using dialog As New OpenFileDialog()
        With dialog
          ' The dialog opens on the desktop, and RestoreDirectory puts the process's current
          ' directory back once it closes.
          .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
          .Filter = "イメージファイル(*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png)|*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png|すべてのファイル(*.*)|*.*"
          .FilterIndex = 1
          .Title = "表示する地図画像を選択してください"
          .RestoreDirectory = True
          .CheckFileExists = True
          .CheckPathExists = True

          If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only a confirmed, existing file is loaded. A decode failure in SetFileImage is
            ' rethrown and shown here, and the old map stays in place.
            SetFileImage(.FileName)
          End If
        End With
      End Using
    Catch ex As Exception
      Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
    End Try
  End Sub
#End Region

#Region "メソッド"
  ''' <summary>
  ''' Loads an image file into picMap. The new bitmap is built before the old one is disposed, so an
  ''' unreadable file leaves the current map shown.
  ''' </summary>
  Private Sub SetFileImage(ByVal imageFilePath As String)
    Dim bmp As Bitmap = Nothing

    Try
      ' An image made by FromStream needs its stream for as long as it lives. The copy made by New
      ' Bitmap(img) is what the PictureBox keeps, so the stream can close and the file is not left
      ' locked.
      Using fs As New FileStream(imageFilePath, FileMode.Open, FileAccess.Read)
        Using img As Image = Image.FromStream(fs)
          bmp = New Bitmap(img)
        End Using
      End Using

      ' The old image is disposed once the new one has loaded, so its GDI+ resources are freed at once.
      If Me.picMap.Image IsNot Nothing Then
        Me.picMap.Image.Dispose()
        Me.picMap.Image = Nothing
      End If
      Me.picMap.Image = bmp
      bmp = Nothing
    Catch ex As Exception
      Throw
    Finally
      ' bmp is set to Nothing once picMap owns it, so Finally disposes it only when an error came
      ' before the hand-over.
      If bmp IsNot Nothing Then
        bmp.Dispose()
      End If
      bmp = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Decodes the stored map bytes into picMap. The old image is disposed before decoding, so
  ''' unreadable bytes leave picMap empty. The copy made with New Bitmap is what stays, and bmp is
  ''' disposed in Finally.
  ''' </summary>
  Private Sub SetBinaryImage(ByVal buff() As Byte)
    Dim bmp As Bitmap = Nothing

    Try
      If Me.picMap.Image IsNot Nothing Then
        Me.picMap.Image.Dispose()
        Me.picMap.Image = Nothing
      End If

      Using ms As New MemoryStream(buff)
        bmp = CType(Bitmap.FromStream(ms), Bitmap)
        Me.picMap.Image = New Bitmap(bmp)
      End Using
    Catch ex As Exception
      Throw
    Finally
      If bmp IsNot Nothing Then
        bmp.Dispose()
      End If
      bmp = Nothing
    End Try
  End Sub
  ''' <summary>
  ''' Shows the default image embedded in this assembly. It then deletes the temporary map file for
  ''' the shown ID, which is the same path GetEmployTestInfo writes to.
  ''' </summary>
  Private Sub SetDefaultImage()
    Dim resourceName As String
    Dim assem As Reflection.Assembly
    Dim binFilePath As String


    Try
      If Me.picMap.Image IsNot Nothing Then
        Me.picMap.Image.Dispose()
        Me.picMap.Image = Nothing
      End If

      'アセンブリ名前空間[.]リソースファイル名の形式
      'リソース名の[-]はアンダーバー[_]として扱われる
      resourceName = String.Format("{0}.{1}", "TellaNex.Personal.Employ", "noimage.jpg")
      assem = System.Reflection.Assembly.GetExecutingAssembly
      ' GetManifestResourceStream returns Nothing when the name matches no embedded resource, and
      ' the Bitmap constructor then throws.
      Me.picMap.Image = New Bitmap(assem.GetManifestResourceStream(resourceName))

      'もし物理ファイルの地図画像が存在する場合、ファイルを削除
      binFilePath = String.Format("{0}\{1}.jpg", VariableDefine.g_systemDataDirPath, Me.lblEmployTestID.Text)
      If IO.File.Exists(binFilePath) Then
        IO.File.Delete(binFilePath)
      End If
    Catch ex As Exception
      Throw
    Finally
      assem = Nothing
    End Try
  End Sub
  ''' <summary>最終採用試験データ呼出し</summary>
  Private Sub MoveLastEmployTestData()
    Dim employTestBiz As dtEmployTestB = Nothing
    Dim employTestData As DataSet = Nothing
    Dim employTestDR As DataRow = Nothing

    Try
      ' The form is cleared first so no field of the previous record remains. Of the fetched
      ' tables, only dtEmployTest and dtEnforcementTest are applied; any other table is ignored.
      ClearFormView()

      employTestBiz = New dtEmployTestB()
      employTestData = employTestBiz.GetLastEmployTestData()

      '最終データが存在する場合,データを設定
      If 0 < employTestData.Tables("dtEmployTest").Rows.Count Then
        For Each dt As DataTable In employTestData.Tables

          If dt.TableName.Equals("dtEmployTest") Then

            'DataTable "dtEmployTest"
            SetEmployTestInfo(dt.Rows(0))
          ElseIf dt.TableName.Equals("dtEnforcementTest") Then

            'DataTable "dtEnforcementTest"
            SetEnforcementTestInfo(dt)
          End If
        Next

        '登録済みのレコードを編集状態に
        SetEditMode(DataRowState.Modified)
      Else

        '採用試験データが登録されていなければ、新規レコード追加
        employTestDR = employTestData.Tables("dtEmployTest").NewRow()

        With employTestDR
          ' With no stored record at all, a first record gets ID 1 and state Added. It is added to
          ' the fetched table, so the held DataSet has one row.
          .Item("EmployTestID") = 1L
          .Item("RowState") = DataRowState.Added.ToString

          '画面に表示
          Me.lblEmployTestID.Text = .Item("EmployTestID").ToString
          SetDefaultImage()
        End With
        employTestData.Tables("dtEmployTest").Rows.Add(employTestDR)

        'モードを新規に変更
        SetEditMode(DataRowState.Added)

      End If

      '保持データの設定
      m_employTestData = employTestData

      '登録モードを画面に表示
      Me.lblEditMode.Text = m_editMode.ToString()

    Catch ex As Exception
      Throw
    Finally
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employTestBiz = Nothing

    End Try
  End Sub
  ''' <summary>採用試験の呼出し</summary>
  ''' <param name="employTestID">採用試験ID</param>
  Private Sub MoveEmployTestData(ByVal employTestID As Decimal)
    Dim employTestBiz As dtEmployTestB = Nothing
    Dim employTestData As DataSet = Nothing
    Dim employTestDR As DataRow = Nothing

    Try
      ' Same flow as MoveLastEmployTestData, but for one ID. UpdateEmployTestData calls it to
      ' reload what was just saved, so the lists and states come back from the database and
      ' lstTestDelete starts empty. If the ID is not found, it falls back to a new record with ID
      ' 1.
      ClearFormView()

      employTestBiz = New dtEmployTestB()
      employTestData = employTestBiz.GetEmployTestData(employTestID)

      'データが存在する場合,データを設定
      If 0 < employTestData.Tables("dtEmployTest").Rows.Count Then
        For Each dt As DataTable In employTestData.Tables

          If dt.TableName.Equals("dtEmployTest") Then

            'DataTable "dtEmployTest"
            SetEmployTestInfo(dt.Rows(0))
          ElseIf dt.TableName.Equals("dtEnforcementTest") Then

            'DataTable "dtEnforcementTest"
            SetEnforcementTestInfo(dt)
          End If
        Next

        '登録済みのレコードを編集状態に
        SetEditMode(DataRowState.Modified)
      Else

        '採用試験データが登録されていなければ、新規レコード追加
        employTestDR = employTestData.Tables("dtEmployTest").NewRow()

        With employTestDR
          .Item("EmployTestID") = 1L
          .Item("RowState") = DataRowState.Added.ToString

          '画面に表示
          Me.lblEmployTestID.Text = .Item("EmployTestID").ToString
          SetDefaultImage()
        End With
        employTestData.Tables("dtEmployTest").Rows.Add(employTestDR)

        'モードを新規に変更
        SetEditMode(DataRowState.Added)

      End If

      '保持データの設定
      m_employTestData = employTestData

      '登録モードを画面に表示
      Me.lblEditMode.Text = m_editMode.ToString()

    Catch ex As Exception
      Throw
    Finally
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employTestBiz = Nothing

    End Try
  End Sub
  ''' <summary>
  ''' Starts a new record: the ID is the highest stored ID plus one, the mode becomes Added, and the
  ''' held DataSet is replaced with the one from GetEmptyEmployTestData. With isFormClear False, as
  ''' F2 uses it, the inputs, test lists and map stay on screen.
  ''' </summary>
  Private Sub MoveNewEmployTestData(ByVal isFormClear As Boolean)
    Dim employTestBiz As dtEmployTestB = Nothing
    Dim employTestData As DataSet = Nothing
    Dim employTestDR As DataRow

    Try
      If isFormClear Then
        ClearFormView()
      End If

      employTestBiz = New dtEmployTestB()
      employTestData = employTestBiz.GetEmptyEmployTestData()

      employTestDR = employTestData.Tables("dtEmployTest").NewRow()

      With employTestDR
        ' For example, a highest stored ID of 12 gives 13, which then appears in the ID label.
        .Item("EmployTestID") = employTestBiz.GetMaxEmployTestID() + 1
        .Item("RowState") = DataRowState.Added.ToString

        '画面に表示
        Me.lblEmployTestID.Text = .Item("EmployTestID").ToString
        If isFormClear Then
          SetDefaultImage()
        End If
      End With

      SetEditMode(DataRowState.Added)

      '保持データの設定
      Me.m_employTestData = employTestData

      '登録モードを画面に表示
      Me.lblEditMode.Text = m_editMode.ToString()

    Catch ex As Exception
      Throw
    Finally
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employTestBiz = Nothing

    End Try
  End Sub
  ''' <param name="employTestID">採用試験ID</param>
  Private Function MovePreviousEmployTestData(ByVal employTestID As Decimal) As Boolean
    Dim employTestBiz As dtEmployTestB = Nothing
    Dim employTestData As DataSet = Nothing
    'データが取得できた場合にtrue
    Dim isExistsData As Boolean = False

    Try
      ' IDs of 1 or less are taken as the first record, so no query is made and False is returned.
      ' When the query returns no row, the form and the held data stay untouched, so the caller
      ' keeps showing the current record.
      If 1 < employTestID Then
        employTestBiz = New dtEmployTestB

        'DBより前の採用試験データを取得
        employTestData = employTestBiz.GetPreviousEmployTestData(employTestID)

        'データが存在する場合,データを設定
        If 0 < employTestData.Tables("dtEmployTest").Rows.Count Then
          For Each dt As DataTable In employTestData.Tables

            If dt.TableName.Equals("dtEmployTest") Then

              'DataTable "dtEmployTest"
              SetEmployTestInfo(dt.Rows(0))
            ElseIf dt.TableName.Equals("dtEnforcementTest") Then

              'DataTable "dtEnforcementTest"
              SetEnforcementTestInfo(dt)
            End If
          Next

          '登録済みのレコードを編集状態に
          SetEditMode(DataRowState.Modified)

          '保持データの設定
          m_employTestData = employTestData

          '編集モードを画面に表示
          Me.lblEditMode.Text = m_editMode.ToString()

          'データ取得済みにする
          isExistsData = True
        End If
      End If
      Return isExistsData
    Catch ex As Exception
      Throw
    Finally
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employTestBiz = Nothing
    End Try
  End Function
  Private Function MoveNextEmployTestData(ByVal EmployTestID As Decimal) As Boolean
    Dim employTestBiz As dtEmployTestB = Nothing
    Dim employTestData As DataSet = Nothing
    'データが取得できた場合にtrue
    Dim isExistsData As Boolean = False

    Try
      ' Only a stored record can have a next one, so in Added mode this returns False without
      ' querying. An empty result leaves the form as it is.
      If m_editMode = DataRowState.Modified Then
        employTestBiz = New dtEmployTestB

        'DBより次の採用試験データを取得
        employTestData = employTestBiz.GetNextEmployTestData(EmployTestID)

        'データが存在する場合,データを設定
        If 0 < employTestData.Tables("dtEmployTest").Rows.Count Then
          For Each dt As DataTable In employTestData.Tables

            If dt.TableName.Equals("dtEmployTest") Then

              'DataTable "dtEmployTest"
              SetEmployTestInfo(dt.Rows(0))
            ElseIf dt.TableName.Equals("dtEnforcementTest") Then

              'DataTable "dtEnforcementTest"
              SetEnforcementTestInfo(dt)
            End If
          Next

          '登録済みのレコードを編集状態に
          SetEditMode(DataRowState.Modified)

          '保持データの設定
          m_employTestData = employTestData

          '登録モードを画面に表示
          Me.lblEditMode.Text = m_editMode.ToString()

          'データ取得済みにする
          isExistsData = True

        End If
      End If
      Return isExistsData
    Catch ex As Exception
      Throw
    Finally
      If employTestData IsNot Nothing Then
        employTestData.Dispose()
        employTestData = Nothing
      End If
      employTestBiz = Nothing
    End Try
  End Function

  ''' <summary>
  ''' Validates the inputs before a save. The byte limits here match the character counts shown in
  ''' SetToolTip. The date must also pass CheckNotDate, while the time has only a length limit.
  ''' </summary>
  Private Sub CheckBeforeEntry()
    Dim checker As CheckLibrary = Nothing
    Dim employTestBiz As dtEmployTestB

    Try
      'チェック対象コントロールをContainerから取得する
      checker = New CheckLibrary(Me.ttipDescription)

      ' 採用試験名称

      'Containerの採用試験名称が未入力であるかをチェック
      checker.CheckNotInput(Me.txtEmployTestName)
      'Containerの採用試験名称が40バイト以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtEmployTestName, 40)

      ' 実施日

      'Containerの実施日が未入力であるかをチェック
      checker.CheckNotInput(Me.txtEmployTestDate)
      'Containerの実施日が10バイト以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtEmployTestDate, 10)
      'Containerの実施日が日付であるかをチェック
      checker.CheckNotDate(Me.txtEmployTestDate, Me.lblEmployTestDateTitle.Text)

      ' 実施時間

      'Containerの実施時間の数値が5バイトを越えるかをチェック
      checker.CheckLengthExceeds(Me.txtEmployTestTime, 5)

      ' 実施場所

      'Containerの実施場所が40バイト以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtEmployTestSite, 40)

      ' 郵便番号

      'Containerの郵便番号が8文字でないかをチェック
      checker.CheckLengthNotEqual(Me.txtZipCode, 8)

      ' 都道府県

      'Containerの都道府県が8数値以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtPrefecture, 8)

      ' 市町村

      'Containerの市町村が60数値以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtCity, 60)

      ' 番地

      'Containerの番地が60数値以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtAddressNO, 60)

      ' その他

      'Containerの地域名が60数値以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtAddressOther, 60)

      ' 交通手段

      'Containerの沿線及び最寄駅が255バイト以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtTransportation, 255)

      '追加・更新時の検査
      If m_editMode = DataRowState.Added Then
        '採用試験の存在をチェック
        employTestBiz = New dtEmployTestB()
        '採用試験名称ですでに登録されていればエラー
        If employTestBiz.Containts(Me.txtEmployTestName.Text) Then
          ' Only a new record reaches this check. A stored record can therefore be saved again
          ' under its own name, while a new record may not reuse the name of any stored one.
          Dim message As String = String.Format("入力した{0}{1}は既に存在します", "採用試験", "名称")
          Throw New InputItemCheckException(Me.txtEmployTestName, message)
        End If
      End If

    Catch ex As InputItemCheckException
      ' Both catches rethrow unchanged, and Finally disposes the checker either way.
      Throw
    Catch ex As Exception
      Throw
    Finally
      If checker IsNot Nothing Then
        checker.Dispose()
        checker = Nothing
      End If
      employTestBiz = Nothing
    End Try
  End Sub
  ''' <summary>削除チェック</summary>
  Private Sub CheckBeforeDelete()
    Dim examineeTestBiz As dtExamineeTestB

    Try
      '受験者データが使用されているか（受験試験の基準は受験者の存在による）
      examineeTestBiz = New dtExamineeTestB()
      ' Any examinee linked to this record ID blocks deletion. The exception is tied to
      ' txtEmployTestName and reaches the F8 handler, which shows it.
      If examineeTestBiz.Containts(CDec(Me.lblEmployTestID.Text())) Then
        Dim message As String = String.Format("対象の採用試験には既に受験者が設定されているため削除できません")
        Throw New InputItemCheckException(Me.txtEmployTestName, message)
      End If

    Catch ex As InputItemCheckException
      Throw
    Catch ex As Exception
      Throw
    Finally
      examineeTestBiz = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Checks the test name box on its own: it must be filled in and be at most 40 bytes.
  ''' </summary>
  Private Sub CheckTestEntry()
    Dim checker As CheckLibrary = Nothing

    Try
      'チェック対象コントロールをContainerから取得する
      checker = New CheckLibrary(Me.ttipDescription)

      ' 試験名

      'Containerの試験名称が未入力であるかをチェック
      checker.CheckNotInput(Me.txtTestName)
      'Containerの試験名称が40バイト以下であるかをチェック
      checker.CheckLengthExceeds(Me.txtTestName, 40)

    Catch ex As InputItemCheckException
      Throw
    Catch ex As Exception
      Throw
    Finally
      If checker IsNot Nothing Then
        checker.Dispose()
        checker = Nothing
      End If
    End Try
  End Sub

  ''' <summary>採用試験データの登録</summary>
  Private Sub UpdateEmployTestData()
    Dim employTestBiz As dtEmployTestB

    ' Steps in order: the header row and the test rows are rebuilt from the screen into
    ' m_employTestData, ExcuteEmployTestData writes the DataSet, and the record is reloaded by ID.
    ' The reload replaces the form and lists from the database, so the states shown afterwards are
    ' the stored ones.
    Try
      '採用試験情報を取得
      GetEmployTestInfo()

      '受験試験情報を取得
      GetEnforcementTestInfo()

      employTestBiz = New dtEmployTestB()
      employTestBiz.ExcuteEmployTestData(m_employTestData)

      '登録した採用試験を参照
      MoveEmployTestData(CDec(Me.lblEmployTestID.Text))

      ' After a successful write the record counts as stored, so an Added record becomes Modified.
      SetEditMode(DataRowState.Modified)

      '登録モードを画面に表示
      Me.lblEditMode.Text = m_editMode.ToString()

    Catch ex As Exception
      Throw
    Finally
      employTestBiz = Nothing
    End Try
  End Sub
  ''' <summary>採用試験データの削除</summary>
  Private Sub DeleteEmployTestData()
    Dim employTestBiz As dtEmployTestB
    Dim employTestID As Decimal

    Try
      ' F8 calls this only in Modified mode, which MoveNextEmployTestData needs. After the
      ' database delete, the next record is shown, else the previous one, else a cleared new
      ' record. For example, deleting ID 5 shows the next stored ID above 5 if there is one,
      ' otherwise the one below it.
      employTestID = CDec(Me.lblEmployTestID.Text)
      employTestBiz = New dtEmployTestB()
      employTestBiz.DeleteEmployTestData(employTestID)

      '次の採用試験データ
      Dim isExistsData As Boolean = MoveNextEmployTestData(employTestID)

      '次の採用試験がない場合，前の採用試験データ
      If isExistsData = False Then
        isExistsData = MovePreviousEmployTestData(employTestID)

        '前の採用試験がない場合、新規データを参照
        If isExistsData = False Then
          MoveNewEmployTestData(True)
        End If
      End If

    Catch ex As Exception
      Throw
    Finally
      employTestBiz = Nothing
    End Try
  End Sub
  ''' <summary>画面にある採用試験情報を取得</summary>
  Private Sub GetEmployTestInfo()
    Dim buff() As Byte
    Dim employTestDR As DataRow
    Dim x As Integer = 0 '大きさ取得済み
    Dim binFilePath As String

    Try
      '画面の画像をバイナリに変換して取得
      binFilePath = System.IO.Path.Combine(VariableDefine.g_systemDataDirPath, Me.lblEmployTestID.Text & ".jpg")
      Me.picMap.Image.Save(binFilePath)
      Using fs As New FileStream(binFilePath, FileMode.OpenOrCreate, FileAccess.Read)
        buff = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(buff, 0, CInt(fs.Length))
        fs.Close()
      End Using
      IO.File.Delete(binFilePath)

      employTestDR = m_employTestData.Tables("dtEmployTest").NewRow()

      With employTestDR
        .Item("EmployTestID") = Me.lblEmployTestID.Text
        .Item("EmployTestName") = Me.txtEmployTestName.Text
        ' The date box must hold yyyy/MM/dd and is stored as yyyyMMdd. The time box must hold
        ' HH:mm and is stored as HHmm, so 09:30 becomes 0930. With Nothing as the provider the
        ' current culture is used, so '/' and ':' are read as its date and time separators.
        .Item("EmployTestDate") = Date.ParseExact(Me.txtEmployTestDate.Text, "yyyy/MM/dd", Nothing).ToString("yyyyMMdd")
        .Item("EmployTestTime") = Date.ParseExact(Me.txtEmployTestTime.Text, "HH:mm", Nothing).ToString("HHmm")
        .Item("EmployTestSite") = Me.txtEmployTestSite.Text
        .Item("ZipCode") = Me.txtZipCode.Text
        .Item("Prefecture") = Me.txtPrefecture.Text
        .Item("City") = Me.txtCity.Text
        .Item("AddressNO") = Me.txtAddressNO.Text
        .Item("AddressOther") = Me.txtAddressOther.Text
        .Item("Transportation") = Me.txtTransportation.Text
        .Item("Map") = buff
        .Item("RowState") = m_editMode.ToString
      End With

      'テーブルをクリア後、新規データを追加
      m_employTestData.Tables("dtEmployTest").Rows.Clear()
      m_employTestData.Tables("dtEmployTest").Rows.Add(employTestDR)
    Catch ex As Exception
      Throw
    End Try
  End Sub
  ''' <summary>画面にある受験試験情報を取得</summary>
  Private Sub GetEnforcementTestInfo()
    Dim enforcementTest As DataRow
    Dim splitArray() As String
    Dim rowState As DataRowState

    Try
      'テーブルスキーマを確定
      'Deleteはないが、この操作でUpdate時には、"削除状態で挿入されているレコード"となる
      'Delete,Addedは確定済みなので、DeleteはUnchangedへと変更（この状態もDBに登録されているため）
      'このようにする必要あり
      m_employTestData.Tables("dtEnforcementTest").Rows.Clear()

      'DBに登録中のデータとして採用試験と試験のテーブルに登録されている
      '追加削除問わず、更新状態で登録を行う
      '登録追加と登録削除リストの作成
      For i As Integer = 0 To Me.lstTestID.Items.Count - 1
        splitArray = Me.lstTestID.Items(i).ToString.Split(separator)
        rowState = CType([Enum].Parse(GetType(DataRowState), splitArray(2)), DataRowState) '区分値取得
        ' Unchanged entries are skipped because they need no write. Worked case: lstTestID holds A
        ' (Added) and B (Unchanged), and lstTestDelete holds C (Deleted). The table ends with rows
        ' A and C, each carrying its state text.
        If rowState = DataRowState.Added OrElse rowState = DataRowState.Modified Then
          enforcementTest = m_employTestData.Tables("dtEnforcementTest").NewRow()
          With enforcementTest
            .Item("EmployTestID") = Me.lblEmployTestID.Text
            .Item("TestID") = splitArray(0)
            .Item("TestName") = splitArray(1)
            .Item("RowState") = splitArray(2)
          End With
          m_employTestData.Tables("dtEnforcementTest").Rows.Add(enforcementTest)
        End If
      Next i

      ' Every delete-list entry is added with the state text it holds, which btnTestDelete sets to
      ' Deleted.
      For i As Integer = 0 To Me.lstTestDelete.Items.Count - 1
        splitArray = Me.lstTestDelete.Items(i).ToString.Split(separator)
        enforcementTest = m_employTestData.Tables("dtEnforcementTest").NewRow()
        With enforcementTest
          .Item("EmployTestID") = Me.lblEmployTestID.Text
          .Item("TestID") = splitArray(0)
          .Item("TestName") = splitArray(1)
          .Item("RowState") = splitArray(2)
        End With
        m_employTestData.Tables("dtEnforcementTest").Rows.Add(enforcementTest)
      Next i
    Catch ex As Exception
      Throw
    Finally
      enforcementTest = Nothing
      splitArray = Nothing
      rowState = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' 採用試験部分を設定
  ''' </summary>
  ''' <param name="dr"></param>
  ''' <remarks></remarks>
  Private Sub SetEmployTestInfo(ByVal dr As DataRow)
    Dim buff() As Byte = Nothing

    Try
      Me.lblEmployTestID.Text = dr("EmployTestID").ToString
      Me.txtEmployTestName.Text = dr("EmployTestName").ToString
      ' Stored dates are yyyyMMdd and are shown as yyyy/MM/dd, the form ParseExact expects on
      ' save. The time is copied as stored.
      Me.txtEmployTestDate.Text = Date.ParseExact(dr("EmployTestDate").ToString, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
      Me.txtEmployTestTime.Text = dr("EmployTestTime").ToString
      Me.txtEmployTestSite.Text = dr("EmployTestSite").ToString
      Me.txtZipCode.Text = dr("ZipCode").ToString
      Me.txtPrefecture.Text = dr("Prefecture").ToString
      Me.txtCity.Text = dr("City").ToString
      Me.txtAddressNO.Text = dr("AddressNO").ToString
      Me.txtAddressOther.Text = dr("AddressOther").ToString
      Me.txtTransportation.Text = dr("Transportation").ToString

      '地図データ
      If dr.IsNull("Map") = False Then
        buff = CType(dr("Map"), Byte())
        SetBinaryImage(buff)
      Else
        SetDefaultImage()
      End If

    Catch ex As Exception
      Throw
    Finally
      buff = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' 受験試験部分を設定
  ''' </summary>
  ''' <param name="dt"></param>
  ''' <remarks>
  ''' 試験・試験結果の繰り返しとレコードのステータスを取得
  ''' </remarks>
  Private Sub SetEnforcementTestInfo(ByVal dt As DataTable)
    Dim testID As String = String.Empty
    Dim testName As String = String.Empty
    Dim rowState As String = String.Empty

    Try
      ' All three lists are emptied, so the screen holds only the loaded record's tests and no
      ' pending deletions.
      Me.lstTestName.Items.Clear()
      Me.lstTestID.Items.Clear()
      Me.lstTestDelete.Items.Clear()

      For Each dr As DataRow In dt.Rows
        testID = dr("TestID").ToString
        rowState = dr("RowState").ToString
        testName = String.Empty
        If dr.IsNull("TestName") = False Then
          testName = dr("TestName").ToString
        End If

        ' Rows without a name are skipped in both lists, which keeps them parallel. Example:
        ' TestID 3, name 'A ', state Unchanged shows 'A ' in the name list and stores 3, A,
        ' Unchanged joined by the separator; the name is trimmed only in the ID list.
        If testName <> String.Empty Then
          Me.lstTestName.Items.Add(testName)
          Me.lstTestID.Items.Add(String.Format("{1}{0}{2}{0}{3}", separator, testID, testName.Trim, rowState))
        End If
      Next
    Catch ex As Exception
      Throw
    End Try
  End Sub

  ''' <summary>フォームをクリア</summary>
  Private Sub ClearFormView()

    '採用試験部分をクリア
    Me.txtEmployTestName.Clear()
    Me.txtEmployTestDate.Clear()
    Me.txtEmployTestTime.Clear()
    Me.txtEmployTestSite.Clear()
    Me.txtZipCode.Clear()
    Me.txtPrefecture.Clear()
    Me.txtCity.Clear()
    Me.txtAddressNO.Clear()
    Me.txtAddressOther.Clear()
    Me.txtTransportation.Clear()
    Me.txtTestName.Clear()
    Me.lstTestName.Items.Clear()
    Me.lstTestID.Items.Clear()
    Me.lstTestDelete.Items.Clear()

    ' The ID label and the edit mode are left as they are. SetDefaultImage also deletes the
    ' temporary map file for the ID still shown.
    SetDefaultImage()
  End Sub
#Region "モード設定"
  ''' <summary>
  ''' Stores the mode and colours the mode title: blue with 新規 for Added, orange with 更新 for
  ''' Modified. Any other state changes only the field. Callers set lblEditMode themselves
  ''' afterwards.
  ''' </summary>
  Private Sub SetEditMode(ByVal editMode As DataRowState)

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
#End Region

#End Region

End Class
