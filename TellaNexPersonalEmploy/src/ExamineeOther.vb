' A modal dialog that shows one applicant's header details (number, name, sex, birthday with an
' era-style date and age) from a DataRow and lets the user edit five free-text fields: motivation,
' hobbies, preferred work place, other requests and special notes. On load it sets the tooltips,
' blanks the form, then fills it from the row given to the constructor. F12 copies the five text
' boxes into private fields and marks the result OK, and the caller reads them through the
' read-only properties once ShowDialog returns OK. Esc, F11 or closing the window leave the result
' Cancel, F9 empties only the text boxes, and F1 hides this form while a RequestInput form runs.
Imports Smart.Common.ClassLibrary
Imports Smart.Common.ConfigurationSettings
Imports Smart.Common.ControlLibrary
Imports TellaNex.Business
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Utility
Imports TellaNex.Define

''' <summary>
''' 応募者選考・その他
''' </summary>
''' <remarks></remarks>
Public Class ExamineeOther
    Inherits InputLogBaseForm

#Region "Constractors"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <param name="dr">志望申込DataRow</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String, ByVal dr As DataRow)

        InitializeComponent()
        ' The login info arrives as an encoded string and is kept in decrypted form; btnF1
        ' encrypts it again before handing it to the next form.
        m_loginInfo = DecryptLoginInfo(loginInfo)
        ' The row is only stored here and is read when the form loads, so it must hold every
        ' column that SetExamineeData reads.
        m_examineeRow = dr

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <param name="ownerFormTitle">親フォームタイトル</param>
    ''' <param name="dr">志望申込DataRow</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String, ByVal dr As DataRow)

        InitializeComponent()
        m_loginInfo = DecryptLoginInfo(loginInfo)
        ' Same as the first constructor, but it also records the owner form's title.
        Me.OwnerFormTitle = ownerFormTitle
        m_examineeRow = dr

    End Sub

#End Region

#Region "Properties"

#Region "Private変数"
    ''' <summary>志望申込データ</summary>
    ''' <remarks></remarks>
    Private m_examineeRow As DataRow

    ''' <summary>ダイアログ結果</summary>
    ''' <remarks></remarks>
    Private m_result As DialogResult = DialogResult.Cancel

    ''' <summary>志望動機</summary>
    ''' <remarks></remarks>
    Private m_ambition As String

    ''' <summary>趣味特技</summary>
    ''' <remarks></remarks>
    Private m_hobby As String

    ''' <summary>希望勤務地</summary>
    ''' <remarks></remarks>
    Private m_requestDutyPlace As String

    ''' <summary>希望その他</summary>
    ''' <remarks></remarks>
    Private m_requestOther As String

    ''' <summary>特記事項</summary>
    ''' <remarks></remarks>
    Private m_importantNotice As String

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 志望動機プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>志望動機</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Ambition() As String
        Get
            ' Stays Nothing until F12 is pressed, so callers should read it only after ShowDialog
            ' returned OK; the same holds for the other four properties.
            Return m_ambition
        End Get
    End Property

    ''' <summary>
    ''' 趣味特技プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>趣味特技</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Hobby() As String
        Get
            Return m_hobby
        End Get
    End Property

    ''' <summary>
    ''' 希望勤務地プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>希望勤務地</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RequestDutyPlace() As String
        Get
            Return m_requestDutyPlace
        End Get
    End Property

    ''' <summary>
    ''' 希望その他プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>希望その他</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RequestOther() As String
        Get
            Return m_requestOther
        End Get
    End Property

    ''' <summary>
    ''' 特記事項プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>特記事項</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ImportantNotice() As String
        Get
            Return m_importantNotice
        End Get
    End Property
#End Region

#End Region

#Region "Public Method"

    ''' <summary>
    ''' モーダ起動プロシージャ
    ''' </summary>
    ''' <returns>Form.ShowDialog()</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog() As DialogResult

        ' The base dialog's own result is discarded; the form's outcome is tracked in m_result
        ' instead.
        MyBase.ShowDialog()

        ' This is Cancel unless btnF12_Click ran, so Esc, F11 and the window's close box all
        ' report Cancel.
        Return m_result

    End Function

#End Region

#Region "イベントプロシージャ"
    ''' <summary>
    ''' OnLoadイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ExamineeOther_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The order matters: tooltips first, then a full clear, then the fill, so no text from
            ' the designer survives.
            SetToolTip()

            ClearFormView()

            SetExamineeData(m_examineeRow)

        Catch ex As Exception
            ' Load errors are rethrown unchanged rather than shown in a message box as the button
            ' handlers do.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' btnEsc_Clickイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try

            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' btnF1_Clickイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Try

            ' The child form expects the login info in encoded form, so the decrypted copy held
            ' here is encrypted again before it is passed on.
            Dim loginInfo As String = EncryptLoginInfo(m_loginInfo)
            ' The dialog is hidden while the child runs, and the Finally block shows it again even
            ' if the child throws.
            Me.Hide()
            ' Using disposes the child form when it closes; nothing is read back from it.
            Using form As RequestInput = New RequestInput(loginInfo, Me.FormTitle)
                form.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' btnF9_Clickイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click
        Try

            ' Passing False keeps the applicant header labels and empties only the five text
            ' boxes; the private fields and m_result are not touched.
            ClearFormView(False)

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' btnF11_Clickイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
        Try

            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' btnF12_Clickイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Try

            ' The text boxes are copied as typed, with no trimming and no length check, and this
            ' happens only on this path.
            m_ambition = txtAmbition.Text    '志望動機
            m_hobby = txtHobby.Text           '趣味特技
            m_requestDutyPlace = txtRequestDutyPlace.Text    '希望勤務地
            m_requestOther = txtRequestOther.Text        '希望その他
            m_importantNotice = txtImportantNotice.Text   '特記事項

            ' This is the only place the result becomes OK, which the overridden ShowDialog then
            ' returns.
            m_result = DialogResult.OK

            Me.Close()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Control_Enterイベント
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmbition.Enter, txtHobby.Enter, txtRequestDutyPlace.Enter, txtRequestOther.Enter, txtImportantNotice.Enter

        ' Every handled sender is one of the five text boxes, so the cast holds; the status strip
        ' then shows that box's length hint as focus enters it.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(DirectCast(sender, Control))

    End Sub

#End Region

#Region "Private Method"

    ''' <summary>
    ''' ツールチップの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTip()
        Try

            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")
            ' Keys F2 to F8 and F10 get only a full-width space rather than a description.
            Me.ttipDescription.SetToolTip(Me.btnF2, "　")
            Me.ttipDescription.SetToolTip(Me.btnF3, "　")
            Me.ttipDescription.SetToolTip(Me.btnF4, "　")
            Me.ttipDescription.SetToolTip(Me.btnF5, "　")
            Me.ttipDescription.SetToolTip(Me.btnF6, "　")
            Me.ttipDescription.SetToolTip(Me.btnF7, "　")
            Me.ttipDescription.SetToolTip(Me.btnF8, "　")
            Me.ttipDescription.SetToolTip(Me.btnF9, "入力データをクリアします")
            Me.ttipDescription.SetToolTip(Me.btnF10, "　")
            Me.ttipDescription.SetToolTip(Me.btnF11, "入力データをｷｬﾝｾﾙして、戻ります")
            Me.ttipDescription.SetToolTip(Me.btnF12, "入力データを決定して、戻ります")

            '入力エリアのツールチップ設定
            Me.ttipDescription.SetToolTip(Me.txtAmbition, String.Format("{0}は{1}文字以下で入力してください", Me.lblAmbitionTitle.Text, Fix(127.5)))
            ' Fix truncates 127.5 to 127, so each hint reads as a limit of 127 characters; the
            ' hint is text only and nothing here enforces the limit.
            Me.ttipDescription.SetToolTip(Me.txtHobby, String.Format("{0}は{1}文字以下で入力してください", Me.lblHobbyTitle.Text, Fix(127.5)))
            Me.ttipDescription.SetToolTip(Me.txtRequestDutyPlace, String.Format("{0}は{1}文字以下で入力してください", Me.lblRequestDutyPlaceTitle.Text, Fix(127.5)))
            Me.ttipDescription.SetToolTip(Me.txtRequestOther, String.Format("{0}は{1}文字以下で入力してください", Me.lblRequestOtherTitle.Text, Fix(127.5)))
            Me.ttipDescription.SetToolTip(Me.txtImportantNotice, String.Format("{0}は{1}文字以下で入力してください", Me.lblImportantNoticeTitle.Text, Fix(127.5)))

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 生年月日と年齢を和暦表示形式にして設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJStyleBirthdayAndAge()

        Dim birthday As String = String.Empty
        Dim birthdayJpn As String = String.Empty

        Try
            ' Reads the birthday back from the label, so SetExamineeData must set lblBirthday in
            ' yyyy/MM/dd form before calling this.
            birthday = Me.lblBirthday.Text
            Try
                ' A failed conversion is caught and treated as an empty result, which sends
                ' control to the branch that clears all three labels.
                birthdayJpn = ConvertUtility.ConvertDate(birthday, "yyyy/MM/dd", "gg yy 年 MM 月 dd 日")
            Catch ex As Exception
                birthdayJpn = String.Empty
            End Try

            If birthdayJpn <> String.Empty Then
                ' CDate parses the same yyyy/MM/dd text; an exception here is not caught locally
                ' and is rethrown below.
                Dim dateBirthday As Date = CDate(birthday)
                ' The era label is filled only when the converted text differs from the input.
                If Not birthday.Equals(birthdayJpn) Then
                    '和暦表記の生年月日
                    Me.lblBirthdayJpn.Text = birthdayJpn
                Else
                    '和暦表記の生年月日
                    Me.lblBirthdayJpn.Text = String.Empty
                    Me.lblAge.Text = String.Empty
                End If
                '年齢
                Me.lblAge.Text = ConvertUtility.ConvertAge(dateBirthday, Now).ToString()
            Else
                ' An unconvertible birthday also blanks the birthday label itself, not only the
                ' derived era date and age.
                Me.lblBirthday.Text = String.Empty
                Me.lblBirthdayJpn.Text = String.Empty
                Me.lblAge.Text = String.Empty
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 応募者データを設定
    ''' </summary>
    ''' <param name="dr">応募者DataRow</param>
    ''' <remarks></remarks>
    Private Sub SetExamineeData(ByVal dr As DataRow)
        Try

            With m_examineeRow
                ' Every value is read from m_examineeRow, the row saved by the constructor.
                Me.lblExamineeNo.Text = .Item("ExamineeNO").ToString()
                Me.lblName.Text = String.Format("{0}　{1}", .Item("FamilyName").ToString().Trim, .Item("FirstName").ToString().Trim)
                ' Sex must hold a number, because CInt throws on other values; it is cast to
                ' EnumDefine.SexClass, and ToString shows the enum member's name, or the bare
                ' number when no member matches.
                Me.lblSex.Text = CType(CInt(.Item("Sex")), EnumDefine.SexClass).ToString()
                ' The stored birthday is yyyyMMdd; for example 19850412 becomes 1985/04/12, the
                ' form SetJStyleBirthdayAndAge expects.
                Me.lblBirthday.Text = ConvertUtility.ConvertDate(.Item("Birthday").ToString(), "yyyyMMdd", "yyyy/MM/dd")

                Me.txtAmbition.Text = .Item("Ambition").ToString()
                Me.txtHobby.Text = .Item("Hobby").ToString()
                Me.txtRequestDutyPlace.Text = .Item("RequestDutyPlace").ToString()
                Me.txtRequestOther.Text = .Item("RequestOther").ToString()
                Me.txtImportantNotice.Text = .Item("ImportantNotice").ToString()

                '和暦の生年月日と年齢
                SetJStyleBirthdayAndAge()

            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' フォームの表示初期化
    ''' </summary>
    ''' <param name="isAllClear">全部クリアか否かのフラグ</param>
    ''' <remarks></remarks>
    Private Sub ClearFormView(Optional ByVal isAllClear As Boolean = True)

        ' True is the default used on load and clears the header labels as well; F9 passes False
        ' so the applicant's identity stays on screen.
        If isAllClear Then

            Me.lblExamineeNo.Text = String.Empty
            Me.lblName.Text = String.Empty
            Me.lblSex.Text = String.Empty
            Me.lblBirthday.Text = String.Empty
            Me.lblBirthdayJpn.Text = String.Empty
            Me.lblAge.Text = String.Empty

        End If

        Me.txtAmbition.Clear()          '志望動機
        Me.txtHobby.Clear()             '趣味特技
        Me.txtRequestDutyPlace.Clear()  '希望勤務地
        Me.txtRequestOther.Clear()      '希望その他
        Me.txtImportantNotice.Clear()   '特記事項

    End Sub

#End Region

End Class
