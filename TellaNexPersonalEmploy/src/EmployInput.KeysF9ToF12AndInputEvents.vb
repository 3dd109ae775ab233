' Handles the function keys and field events of the employee input form. F9 clears it, and F10
' opens the duty history dialog for an examinee already registered. F11 checks and saves the data,
' then closes the form, while F12 checks, saves and copies the data to the examinee. The Western
' birthday box and the four Japanese era parts are kept in step in both directions, and the age
' label is recomputed from whichever side was edited. Kana readings are normalised to full-width
' katakana, address dialogs fill the zip and address boxes, and school and company history are
' kept in display lists paired index-for-index with name lists.
Imports Smart.Common.ClassLibrary
Imports TellaNex.Common
Imports TellaNex.Common.Forms
Imports Smart.Common.ControlLibrary

Partial Public Class EmployInput
    Inherits InputLogBaseForm

#Region "F9～F12"

    ''' <summary>
    ''' F9 初期化・クリア処理 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Shadows Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
        Try
            ' Any failure while resetting the form is reported as a warning instead of escaping
            ' the click handler.
            ClearFormView()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F10 入社歴一覧登録入力 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Shadows Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Try
            ' Duty history can only be opened once the basic record exists. Any edit mode other
            ' than Modified takes the throw below, which lands in the catch and shows its message.
            If m_editMode = DataRowState.Modified Then
                ' The login info goes to the child dialog as an encrypted string, and this form is
                ' hidden while the modal duty history dialog is open.
                Dim encryptedLoginInfo As String = Classes.EncryptLoginInfo(m_loginInfo)
                Me.Hide()
                ' The examinee number is read back from the label. CDec throws if the label is not
                ' numeric, and that error is caught like any other; Using disposes the dialog once
                ' it closes.
                Using dutyHistory As New ExamineeDutyHistory(encryptedLoginInfo, CDec(Me.lblExamineeNo.Text), MyBase.FormTitle)
                    dutyHistory.ShowDialog()
                End Using
            Else
                Throw New ArgumentException("先に基本情報の登録を行ってください")
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            ' Runs on every path, so the form reappears after the dialog closes or after an error.
            ' When Hide was never reached, this simply leaves the form visible.
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' F11 登録 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Shadows Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
        ' Starts at OK, so registration proceeds unless a confirmation prompt is shown and
        ' answered with Cancel.
        Dim dlgresult As DialogResult = Windows.Forms.DialogResult.OK
        Try
            If "" <> String.Empty Then
                dlgresult = ShowQuestionMessage("", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If
            ' Order matters: CheckBeforeEntry must throw before UpdateApplicationData runs, so
            ' input that fails the check is never saved. If either call throws, the completion
            ' message and Close are skipped and the form stays open with the error shown.
            If dlgresult = Windows.Forms.DialogResult.OK Then
                '入力前チェック
                CheckBeforeEntry()

                '更新処理
                UpdateApplicationData()

                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle, 100)
                End If
                '入力フォームを閉じる
                Me.Close()
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            dlgresult = Windows.Forms.DialogResult.None
        End Try
    End Sub

    ''' <summary>
    ''' F12 登録後入力内容を応募者へコピー 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Shadows Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Dim dlgresult As DialogResult = Windows.Forms.DialogResult.OK

        Try
            If "" <> String.Empty Then
                dlgresult = ShowQuestionMessage("", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If
            ' Same check-then-save order as F11, followed by copying to the examinee whose number
            ' is in the label. The form stays open afterwards. A failure in the copy is reported
            ' after UpdateApplicationData has already returned.
            If dlgresult = Windows.Forms.DialogResult.OK Then
                '入力前チェック
                CheckBeforeEntry()
                '登録
                UpdateApplicationData()
                '複写
                MoveExamineeData(CDec(Me.lblExamineeNo.Text))
                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle, 100)
                End If
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            dlgresult = Windows.Forms.DialogResult.None
        End Try
    End Sub

#End Region

#Region "年齢計算"

    ''' <summary>
    ''' 基本情報 生年月日（西暦）からの生年月日（和暦）と年齢をセット
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtBirthday_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBirthday.KeyUp
        Try
            ' Enter recomputes immediately; the Validated handler below covers leaving the box
            ' without pressing Enter.
            If e.KeyCode = Keys.Enter Then
                SetJStyleBirthdayAndAge()
            End If
        Catch ex As Exception
            ' Exceptions rethrown by the conversion helper are shown here as error messages.
            ShowErrorMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（西暦）からの生年月日（和暦）と年齢をセット
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtBirthday_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBirthday.Validated
        Try
            SetJStyleBirthdayAndAge()
        Catch ex As Exception
            ShowErrorMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（和暦）→生年月日（西暦）と年齢をセット
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtBirthdayJpn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBirthdayDay.KeyUp, txtBirthdayMonth.KeyUp, txtBirthdayYear.KeyUp, txtBirthdayEra.KeyUp
        Try
            ' Shared by all four era-part boxes, so Enter in any of them attempts the conversion,
            ' which does nothing until all four are filled.
            If e.KeyCode = Keys.Enter Then
                SetADStyleBirthdayAndAge()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（和暦）→生年月日（西暦）と年齢をセット
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub pnlBirthdayJpn_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlBirthdayJpn.Validated
        Try
            ' Fires when focus leaves the panel that holds the era parts, so the Western date is
            ' refreshed once focus leaves the group.
            SetADStyleBirthdayAndAge()
        Catch ex As Exception
            ShowErrorMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（和暦）ゼロサプレス
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtBirthdayJpn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBirthdayDay.Validated, txtBirthdayMonth.Validated, txtBirthdayYear.Validated
        ' Pads a single digit to two, e.g. "4" becomes "04", to match the two-digit yy, MM and dd
        ' fields of the pattern in SetADStyleBirthdayAndAge. The era box is not wired to this
        ' handler, and empty text stays empty so the all-parts-filled check still treats it as
        ' missing.
        Dim txtBirthday As Smart.Common.ControlLibrary.MaskedTextBox = Nothing
        Try
            txtBirthday = CType(sender, Smart.Common.ControlLibrary.MaskedTextBox)
            If txtBirthday.Text <> String.Empty Then
                txtBirthday.Text = txtBirthday.Text.PadLeft(2, "0"c)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex.Message, Me.FormTitle, 100)
        Finally
            txtBirthday = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（和暦）から生年月日（西暦）に変換して年齢をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetADStyleBirthdayAndAge()

        Dim adStyleBirthday As String = String.Empty

        ' Only runs when all four parts are present; a partly filled date leaves the Western box
        ' and the age untouched.
        Try
            'Ⅰ 入力項目チェック
            If Me.txtBirthdayEra.Text <> String.Empty AndAlso _
                Me.txtBirthdayYear.Text <> String.Empty AndAlso _
                Me.txtBirthdayMonth.Text <> String.Empty AndAlso _
                Me.txtBirthdayDay.Text <> String.Empty Then
                'Ⅱ 日付チェック
                Dim tempDate As String = "{0}{1}年{2}月{3}日"
                ' Builds the era text followed by, e.g., "05年04月01日", laid out to line up with the
                ' ggyy年MM月dd日 pattern passed to ConvertDate below.
                Dim jpStyleBirthday As String = String.Format(tempDate, Me.txtBirthdayEra.Text, _
                                                              Me.txtBirthdayYear.Text, _
                                                              Me.txtBirthdayMonth.Text, _
                                                              Me.txtBirthdayDay.Text)
                'Ⅲ 和暦⇒西暦変換
                Try
                    ' Any exception from ConvertDate becomes an empty result, so bad input takes
                    ' the clearing branch instead of reaching the handler's error message.
                    adStyleBirthday = ConvertUtility.ConvertDate(jpStyleBirthday, "ggyy年MM月dd日", "yyyy/MM/dd")
                Catch ex As Exception
                    adStyleBirthday = String.Empty
                End Try
                ' Written even when empty, so a failed conversion also clears the Western box,
                ' leaving all birthday fields and the age blank together.
                Me.txtBirthday.Text = adStyleBirthday

                'Ⅳ 年齢計算
                If adStyleBirthday <> String.Empty Then
                    ' The age is computed against the current clock from the yyyy/MM/dd string
                    ' just produced.
                    Me.lblAge.Text = ConvertUtility.ConvertAge(adStyleBirthday, "yyyy/MM/dd", Now).ToString
                    'Ⅴ エラーの場合、年齢、生年月日（和暦）項目をクリア
                Else
                    Me.lblAge.Text = String.Empty
                    Me.txtBirthdayEra.Clear()
                    Me.txtBirthdayYear.Clear()
                    Me.txtBirthdayMonth.Clear()
                    Me.txtBirthdayDay.Clear()
                End If
            End If
        Catch
            ' The rethrow keeps the original exception, so the calling event handler shows its
            ' message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報 生年月日（西暦）から生年月日（和暦）に変換して年齢をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJStyleBirthdayAndAge()

        Dim birthday As String = String.Empty
        Dim jpStyleBirthday As String = String.Empty
        Dim birthdayDate As Date

        Try
            'Ⅰ 入力項目取得
            birthday = Me.txtBirthday.Text

            'Ⅱ 西暦⇒和暦変換
            Try
                ' The comma-separated output format lets the result be split into the four
                ' era-part boxes below.
                jpStyleBirthday = ConvertUtility.ConvertDate(birthday, "yyyy/MM/dd", "gg,yy,MM,dd")
            Catch ex As Exception
                jpStyleBirthday = String.Empty
            End Try

            ' An empty result means the typed text could not be converted; the else branch then
            ' clears the Western box and the age but leaves the era parts as they were. A
            ' non-empty result equal to the input is treated as not converted and clears the era
            ' parts, but the age is still set from CDate of the typed text.
            If jpStyleBirthday <> String.Empty Then
                'Ⅲ 年齢計算
                birthdayDate = CDate(birthday)

                '日付変換
                If birthday.Equals(jpStyleBirthday) = False Then
                    'Ⅳ 年度・月・日を入力にセット
                    Dim tempDay() As String = jpStyleBirthday.Split(","c)
                    ' Parts are taken by position: era, year, month and day, matching gg,yy,MM,dd.
                    Me.txtBirthdayEra.Text = tempDay(0)
                    Me.txtBirthdayYear.Text = tempDay(1)
                    Me.txtBirthdayMonth.Text = tempDay(2)
                    Me.txtBirthdayDay.Text = tempDay(3)
                Else
                    'エラーの場合、生年月日（和暦）項目をクリア
                    Me.txtBirthdayEra.Clear()
                    Me.txtBirthdayYear.Clear()
                    Me.txtBirthdayMonth.Clear()
                    Me.txtBirthdayDay.Clear()
                End If
                ' Uses the Date overload of ConvertAge, measured against the current clock.
                Me.lblAge.Text = ConvertUtility.ConvertAge(birthdayDate, Now).ToString
            Else
                'エラーの場合、年齢、生年月日項目をクリア
                Me.lblAge.Text = String.Empty
                Me.txtBirthday.Clear()
            End If
        Catch
            Throw
        End Try
    End Sub

#End Region

#Region "ふりがな"

#Region "キーオブジェクト"
    ''' <summary>
    ''' Reading converters whose Converted events are handled below; WithEvents wires those handlers
    ''' to whatever instance is assigned to these fields.
    ''' </summary>
    Private WithEvents kanaFamilyName As FuriganaConvert
    Private WithEvents kanaFirstName As FuriganaConvert
#End Region

    ''' <summary>
    ''' 氏名テキスト変更時イベント
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtFamilyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFamilyName.TextChanged
        ' Emptying the name also empties its reading, so readings appended by the Converted
        ' handler start fresh for the next name.
        If Me.txtFamilyName.Text.Length = 0 Then
            Me.txtFamilyNameKana.Clear()
        End If
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        ' Same rule for the first name and its reading.
        If Me.txtFirstName.Text.Length = 0 Then
            Me.txtFirstNameKana.Clear()
        End If
    End Sub

    ''' <summary>
    ''' ふりがな設定処理/姓 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtFamilyNameKana_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFamilyNameKana.Validating
        Try
            '全角変換(ひらがな対策)
            Me.txtFamilyNameKana.Text = StrConv(Me.txtFamilyNameKana.Text, VbStrConv.Katakana)
            Me.txtFamilyNameKana.Text = StrConv(Me.txtFamilyNameKana.Text, VbStrConv.Wide)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' ふりがな設定処理/名
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub txtFirstNameKana_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFirstNameKana.Validating
        Try
            '全角変換(ひらがな対策)
            Me.txtFirstNameKana.Text = StrConv(Me.txtFirstNameKana.Text, VbStrConv.Katakana)
            Me.txtFirstNameKana.Text = StrConv(Me.txtFirstNameKana.Text, VbStrConv.Wide)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' ふりがな 変換イベント
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub kanaFamilyName_Converted(ByVal sender As Object, ByVal e As ConvertedEventArgs) Handles kanaFamilyName.Converted
        ' Only readings that CheckUtility.IsNarrow accepts are used. Each is widened and appended
        ' to the existing text, so the reading builds up as conversions arrive.
        If CheckUtility.IsNarrow(e.FuriganaString) Then
            'ふりがなを、全角変換して連結する
            Me.txtFamilyNameKana.Text &= StrConv(e.FuriganaString, VbStrConv.Wide)
        End If
    End Sub

    ''' <summary>
    ''' ふりがな 変換イベント
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub kanaFirstName_Converted(ByVal sender As Object, ByVal e As ConvertedEventArgs) Handles kanaFirstName.Converted
        ' Same appending rule as the family name reading.
        If CheckUtility.IsNarrow(e.FuriganaString) Then
            'ふりがなを、全角変換して連結する
            Me.txtFirstNameKana.Text &= StrConv(e.FuriganaString, VbStrConv.Wide)
        End If
    End Sub

#End Region

#Region "郵便番号/住所検索ボタン"

    ''' <summary>
    ''' 住所選択画面起動処理 郵便番号住所１
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnAddressSearchP_Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressSearchP.Click
        Dim preZipCode As String  '前回入力郵便番号
        Dim preAddress As String  '前回入力住所１+住所2

        Try

            ' The current zip code and the prefecture plus city text seed the dialog's search.
            preZipCode = Me.txtZipCodeP.Text
            preAddress = String.Format("{0}{1}", Me.txtPrefectureP.Text, Me.txtCityP.Text)

            ' Using disposes the dialog after its results are read; cancelling leaves every box
            ' unchanged.
            Using addressSelect As New AddressSelect()
                If addressSelect.ShowDialog(preZipCode, preAddress) = DialogResult.OK Then
                    ' On OK the selection replaces the zip code and prefecture, and the second and
                    ' third address parts are joined into the city box. The house number and other
                    ' lines are cleared because they belonged to the previous address.
                    Me.txtZipCodeP.Text = addressSelect.SelectedZipcode
                    Me.txtPrefectureP.Text = addressSelect.SelectedAddress1
                    Me.txtCityP.Text = String.Format("{0}{1}", addressSelect.SelectedAddress2, addressSelect.SelectedAddress3)
                    Me.txtAddressNOP.Clear()
                    Me.txtAddressOtherP.Clear()
                End If
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    ''' <summary>
    ''' 住所選択画面起動処理
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnAddressSearchC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddressSearchC.Click
        Dim preZipCode As String  '前回入力郵便番号
        Dim preAddress As String  '前回入力住所１+住所2

        Try
            ' Same flow as the first address search, applied to the C set of address boxes.
            preZipCode = Me.txtZipCodeC.Text
            preAddress = String.Format("{0}{1}", Me.txtPrefectureC.Text, Me.txtCityC.Text)

            Using addressSelect As New AddressSelect()
                If addressSelect.ShowDialog(preZipCode, preAddress) = DialogResult.OK Then
                    Me.txtZipCodeC.Text = addressSelect.SelectedZipcode
                    Me.txtPrefectureC.Text = addressSelect.SelectedAddress1
                    Me.txtCityC.Text = String.Format("{0}{1}", addressSelect.SelectedAddress2, addressSelect.SelectedAddress3)
                    Me.txtAddressNOC.Clear()
                    Me.txtAddressOtherC.Clear()
                End If
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

#End Region

#Region "学歴/経歴"

#Region "学歴"

    ''' <summary>
    ''' 経歴 追加・更新処理（学歴） 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnUpdateExamineeSchoolHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateExamineeSchoolHistory.Click
        Dim schoolHistoryItem As String = String.Empty
        Dim schoolHistory As String = String.Empty
        Dim index As Integer = -1

        Try
            ' All three inputs are required; if any is empty the click does nothing.
            If Me.txtSchoolName.Text <> String.Empty AndAlso _
                Me.txtTimingS.Text <> String.Empty AndAlso _
                Me.cboSchoolHistoryClass.Text <> String.Empty Then
                ' The timing is a year and month, so "/01" is appended to make a full date for
                ' IsDate. For example, "2010/04" passes, while "2010/13" fails and shows the
                ' format warning.
                If IsDate(String.Format("{0}/01", Me.txtTimingS.Text)) = True Then
                    ' The name padded to 40 columns is the search key. An item matches when it
                    ' starts with this padded name and ends with the same class, whatever its
                    ' timing, so because of the padding "ABC" does not match an entry for "ABCD".
                    schoolHistoryItem = StringUtility.PadRight(Me.txtSchoolName.Text.Trim, 40, " "c)
                    For i As Integer = 0 To Me.lstExamineeSchoolHistory.Items.Count - 1
                        If Me.lstExamineeSchoolHistory.Items(i).ToString.StartsWith(schoolHistoryItem) AndAlso _
                           Me.lstExamineeSchoolHistory.Items(i).ToString.EndsWith(Me.cboSchoolHistoryClass.Text) Then
                            index = i
                            Exit For
                        End If
                    Next

                    ' The entry text is the padded name, a space, a Backspace character, the
                    ' timing, a space, another Backspace and the class.
                    ' tsmiSchoolHistoryEdit_Click splits on the Backspace characters.
                    schoolHistory = String.Format("{0} {1}{2} {1}{3}", schoolHistoryItem, ControlChars.Back, Me.txtTimingS.Text, Me.cboSchoolHistoryClass.Text)
                    schoolHistoryItem = Me.txtSchoolName.Text.Trim

                    '学歴既存チェック・・・既存の場合、一覧のトップに移動
                    If -1 < index Then
                        ' An identical entry stays where it is. A changed one, for example with a
                        ' new timing, is removed and reinserted at the top, and lstSchoolName is
                        ' changed at the same index each time so the two lists stay aligned.
                        If Me.lstExamineeSchoolHistory.Items(index).Equals(schoolHistory) = False Then
                            Me.lstExamineeSchoolHistory.Items.RemoveAt(index)
                            Me.lstSchoolName.Items.RemoveAt(index)
                            Me.lstExamineeSchoolHistory.Items.Insert(0, schoolHistory)
                            Me.lstSchoolName.Items.Insert(0, Me.txtSchoolName.Text.Trim)
                        End If
                    Else
                        ' New entries also go to the top of both lists.
                        Me.lstExamineeSchoolHistory.Items.Insert(0, schoolHistory)
                        Me.lstSchoolName.Items.Insert(0, Me.txtSchoolName.Text.Trim)
                    End If
                    ' The inputs are cleared once the entry is taken.
                    Me.txtSchoolName.Clear()
                    Me.txtTimingS.Clear()
                    Me.cboSchoolHistoryClass.Text = String.Empty
                Else
                    ShowExclamationMessage("取得年月の形式が正しくありません", Me.FormTitle, 100)
                End If
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 経歴 削除処理（学歴） 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnDeleteExamineeSchoolHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteExamineeSchoolHistory.Click
        Dim deleteIndex As Integer

        Try
            ' SelectedIndex is -1 when nothing is selected, and then nothing is removed.
            deleteIndex = Me.lstExamineeSchoolHistory.SelectedIndex
            If -1 < deleteIndex Then
                ' The same index is removed from the paired name list to keep the two aligned.
                Me.lstExamineeSchoolHistory.Items.RemoveAt(deleteIndex)
                Me.lstSchoolName.Items.RemoveAt(deleteIndex)
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 経歴 実行処理（学歴）
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub lstExamineeSchoolHistory_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstExamineeSchoolHistory.DoubleClick
        If -1 < Me.lstExamineeSchoolHistory.SelectedIndex Then
            ' A double-click reuses the edit menu item's handler to load the selected entry into
            ' the inputs.
            Me.tsmiSchoolHistoryEdit.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' コンテキストメニュー選択制御処理（学歴）
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub cmsSchoolHistory_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsSchoolHistory.Opening
        ' Edit and delete are offered only when an entry is selected; the all-delete item is not
        ' changed here.
        Me.tsmiSchoolHistoryEdit.Enabled = (-1 < Me.lstExamineeSchoolHistory.SelectedIndex)
        Me.tsmiSchoolHistoryDelete.Enabled = (-1 < Me.lstExamineeSchoolHistory.SelectedIndex)
    End Sub

    ''' <summary>
    ''' 再編集処理（学歴）
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub tsmiSchoolHistoryEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSchoolHistoryEdit.Click
        Dim schoolHistory As String
        Dim schoolHistorys() As String
        Try
            ' Reads the selected entry; a failure here is caught and shown as a warning.
            schoolHistory = Me.lstExamineeSchoolHistory.Items(Me.lstExamineeSchoolHistory.SelectedIndex).ToString
            '学校名称
            '取得年月（年・月）
            '区分
            schoolHistorys = schoolHistory.Split(ControlChars.Back)
            ' The parts are name, timing and class, and Trim strips the 40-column padding and the
            ' spaces before each separator. Adding again with the same name and class then
            ' replaces this entry instead of duplicating it.
            Me.txtSchoolName.Text = schoolHistorys(0).Trim
            Me.txtTimingS.Text = schoolHistorys(1).Trim
            Me.cboSchoolHistoryClass.Text = schoolHistorys(2).Trim
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 削除処理（学歴）
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub tsmiSchoolHistoryDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSchoolHistoryDelete.Click
        ' Delegates to the delete button, so both paths share the index-aligned removal.
        Me.btnDeleteExamineeSchoolHistory.PerformClick()
    End Sub

    ''' <summary>
    ''' 全削除処理（学歴）
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub tsmiSchoolHistoryAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSchoolHistoryAllDelete.Click
        ' Both lists are cleared together so they stay aligned.
        Me.lstExamineeSchoolHistory.Items.Clear()
        Me.lstSchoolName.Items.Clear()
    End Sub

#End Region

#Region "職歴"

    ''' <summary>
    ''' 経歴 追加・更新処理（職歴） 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnUpdateExamineeCompanyHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateExamineeCompanyHistory.Click
        Dim compayHistoryItem As String = String.Empty
        Dim companyHistory As String = String.Empty
        Dim index As Integer = -1

        Try
            ' Same rules as adding school history: all three inputs are required, and the timing
            ' is checked by appending "/01".
            If Me.txtCompanyName.Text <> String.Empty AndAlso _
                    Me.txtTimingC.Text <> String.Empty AndAlso _
                    Me.cboCompanyHistoryClass.Text <> String.Empty Then
                If IsDate(String.Format("{0}/01", Me.txtTimingC.Text)) Then
                    ' The key is the company name padded to 40 columns; a match needs the same
                    ' padded name as prefix and the same class as suffix.
                    compayHistoryItem = StringUtility.PadRight(Me.txtCompanyName.Text.Trim, 40, " "c)
                    For i As Integer = 0 To Me.lstExamineeCompanyHistory.Items.Count - 1
                        If Me.lstExamineeCompanyHistory.Items(i).ToString.StartsWith(compayHistoryItem) AndAlso _
                           Me.lstExamineeCompanyHistory.Items(i).ToString.EndsWith(Me.cboCompanyHistoryClass.Text) Then
                            index = i
                            Exit For
                        End If
                    Next
                    ' Same Backspace-separated layout as school history entries.
                    companyHistory = String.Format("{0} {1}{2} {1}{3}", compayHistoryItem, ControlChars.Back, Me.txtTimingC.Text, Me.cboCompanyHistoryClass.Text)
                    compayHistoryItem = Me.txtCompanyName.Text.Trim

                    '職歴既存チェック・・・既存の場合、一覧のトップに移動
                    If -1 < index Then
                        ' An unchanged entry stays where it is, and a changed one moves to the
                        ' top. lstCompanyName is edited at the same index so the two lists stay
                        ' aligned.
                        If Me.lstExamineeCompanyHistory.Items(index).Equals(companyHistory) = False Then
                            Me.lstExamineeCompanyHistory.Items.RemoveAt(index)
                            Me.lstCompanyName.Items.RemoveAt(index)
                            Me.lstExamineeCompanyHistory.Items.Insert(0, companyHistory)
                            Me.lstCompanyName.Items.Insert(0, Me.txtCompanyName.Text.Trim)
                        End If
                    Else
                        Me.lstExamineeCompanyHistory.Items.Insert(0, companyHistory)
                        Me.lstCompanyName.Items.Insert(0, Me.txtCompanyName.Text.Trim)
                    End If
                    Me.txtCompanyName.Clear()
                    Me.txtTimingC.Clear()
                    Me.cboCompanyHistoryClass.Text = String.Empty
                Else
                    ShowExclamationMessage("取得年月の形式が正しくありません", Me.FormTitle, 100)
                End If
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 経歴 削除処理（職歴） 
    ''' </summary>
    ''' <param name="sender">呼び出し元のオブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnDeleteExamineeCompanyHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteExamineeCompanyHistory.Click
        Dim deleteIndex As Integer

        Try
            ' With no selection the index is -1 and nothing is removed; otherwise both paired
            ' lists lose the same index.
            deleteIndex = Me.lstExamineeCompanyHistory.SelectedIndex
            If -1 < deleteIndex Then
                Me.lstExamineeCompanyHistory.Items.RemoveAt(deleteIndex)
                Me.lstCompanyName.Items.RemoveAt(deleteIndex)
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

#End Region

#End Region

End Class
