Namespace ControlLibrary

    ''' <summary>
    ''' カレンダーボタン
    ''' </summary>
    ''' <remarks>
    ''' クリックすると CalendarViewCounts か月分のカレンダーをボタンの下に開き、
    ''' 選んだ日付を "yyyy/MM/dd" 形式で OutputControl.Text に書き込む。
    ''' OutputControl の Text が "yyyy/MM/dd" の日付なら、その日を選んだ状態で開く。
    ''' カレンダーは Esc キーか、ほかの場所をクリックする（非アクティブになる）と閉じる。
    ''' </remarks>
    Public Class CalenderButton
        Inherits System.Windows.Forms.Button

        ''' <summary>日付の書式</summary>
        Private Const DateFormat As String = "yyyy/MM/dd"

        ''' <summary>表示する月数</summary>
        Private m_calendarViewCounts As Integer = 1

        ''' <summary>カレンダーの表示位置</summary>
        Private m_calenderAlign As CalenderAlignment = CalenderAlignment.BottomLeft

        ''' <summary>選んだ日付を書き込むコントロール</summary>
        Private m_outputControl As Control

        ''' <summary>開いているカレンダー</summary>
        Private m_popup As CalenderPopup

        ''' <summary>
        ''' 横に並べて表示する月数（1 以上）
        ''' </summary>
        <System.ComponentModel.DefaultValue(1)> _
        Public Property CalendarViewCounts() As Integer
            Get
                Return m_calendarViewCounts
            End Get
            Set(ByVal value As Integer)
                ' Values below 1 are raised to 1, so setting 0 or -3 stores 1 and the calendar
                ' always shows at least one month.
                m_calendarViewCounts = Math.Max(1, value)
            End Set
        End Property

        ''' <summary>
        ''' カレンダーの表示位置
        ''' </summary>
        <System.ComponentModel.DefaultValue(GetType(CalenderAlignment), "BottomLeft")> _
        Public Property CalenderAlign() As CalenderAlignment
            Get
                Return m_calenderAlign
            End Get
            Set(ByVal value As CalenderAlignment)
                m_calenderAlign = value
            End Set
        End Property

        ''' <summary>
        ''' 選んだ日付を書き込むコントロール
        ''' </summary>
        <System.ComponentModel.DefaultValue(GetType(Control), Nothing)> _
        Public Property OutputControl() As Control
            Get
                Return m_outputControl
            End Get
            Set(ByVal value As Control)
                m_outputControl = value
            End Set
        End Property

        ''' <summary>
        ''' クリック時：カレンダーを開く
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            ' The base call raises Click first, so handlers that a form attaches to Click run
            ' before the calendar opens.
            MyBase.OnClick(e)
            ShowCalendar()
        End Sub

        ''' <summary>
        ''' カレンダーを開く
        ''' </summary>
        Private Sub ShowCalendar()
            ' A second click while a calendar is still open closes that one before a new one is
            ' built, so m_popup always refers to the most recent popup.
            If m_popup IsNot Nothing AndAlso m_popup.IsDisposed = False Then
                m_popup.Close()
            End If

            ' Today is the fallback when there is no output control or its trimmed text does not
            ' match yyyy/MM/dd exactly under the invariant culture. For example, a text with a
            ' one-digit month fails the exact parse because MM needs two digits.
            Dim initialDate As DateTime = DateTime.Today
            If m_outputControl IsNot Nothing Then
                Dim parsed As DateTime
                If DateTime.TryParseExact(m_outputControl.Text.Trim(), DateFormat, _
                        Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsed) Then
                    initialDate = parsed
                End If
            End If

            ' The popup sizes itself in its constructor, so its Size is already final here and can
            ' be used to place it before Show.
            m_popup = New CalenderPopup(m_calendarViewCounts, initialDate)
            AddHandler m_popup.DateSelected, AddressOf Popup_DateSelected

            ' The location is set before Show. The popup uses a manual StartPosition, so this
            ' screen point is used as given.
            m_popup.Location = GetPopupLocation(m_popup.Size)
            ' Showing the popup with the containing form as owner keeps it above that form. A
            ' button that is not on any form opens the popup without an owner.
            Dim owner As Form = Me.FindForm()
            If owner IsNot Nothing Then
                m_popup.Show(owner)
            Else
                m_popup.Show()
            End If
        End Sub

        ''' <summary>
        ''' CalenderAlign に従ったカレンダーの位置（画面内に収める）
        ''' </summary>
        Private Function GetPopupLocation(ByVal popupSize As Size) As Point
            ' The button rectangle is taken in screen coordinates because the popup is a top-level
            ' form positioned on the screen.
            Dim buttonBounds As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
            Dim x As Integer
            ' With BottomRight, the popup's left edge lines up with the button's left edge and the
            ' popup extends right. Otherwise the right edges line up and it extends left. Example:
            ' a button spanning screen x 500 to 580 with a popup 230 wide gives x = 580 - 230 =
            ' 350.
            If m_calenderAlign = CalenderAlignment.BottomRight Then
                x = buttonBounds.Left
            Else
                x = buttonBounds.Right - popupSize.Width
            End If
            Dim y As Integer = buttonBounds.Bottom

            ' The popup is clamped to the working area of the screen that holds the button. A
            ' popup running past the right edge is pulled left, and the left edge wins if the
            ' popup is wider than the area. A popup that would run below the bottom flips above
            ' the button. Example: with area bottom 1040, button bottom 1000 and popup height 160,
            ' 1160 > 1040, so y becomes the button top minus 160.
            Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
            If x + popupSize.Width > area.Right Then x = area.Right - popupSize.Width
            If x < area.Left Then x = area.Left
            If y + popupSize.Height > area.Bottom Then y = buttonBounds.Top - popupSize.Height
            If y < area.Top Then y = area.Top
            Return New Point(x, y)
        End Function

        ''' <summary>
        ''' 日付が選ばれたとき：OutputControl に書き込む
        ''' </summary>
        Private Sub Popup_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs)
            ' Without an output control the chosen date is dropped. Only e.Start is used because
            ' the calendar allows a single day. The invariant culture makes "/" come out
            ' literally, whatever the user's date separator is. Focus then moves to the output
            ' control so typing continues there.
            If m_outputControl IsNot Nothing Then
                m_outputControl.Text = e.Start.ToString(DateFormat, Globalization.CultureInfo.InvariantCulture)
                If m_outputControl.CanFocus Then
                    m_outputControl.Focus()
                End If
            End If
        End Sub

        ''' <summary>
        ''' 破棄時：開いているカレンダーを閉じる
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' An open popup is closed only on an explicit Dispose, not during finalization.
            If disposing AndAlso m_popup IsNot Nothing AndAlso m_popup.IsDisposed = False Then
                m_popup.Close()
                m_popup = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>
    ''' カレンダーボタンが開く枠なしのカレンダー画面
    ''' </summary>
    Friend NotInheritable Class CalenderPopup
        Inherits Form

        ''' <summary>日付が選ばれたとき（選択後に画面は閉じる）</summary>
        Public Event DateSelected As DateRangeEventHandler

        ''' <summary>
        ''' WithEvents lets the Handles clause below wire DateSelected to the calendar created in
        ''' the constructor.
        ''' </summary>
        Private WithEvents m_calendar As MonthCalendar

        ''' <summary>日付が選ばれて閉じるところか</summary>
        Private m_closing As Boolean = False

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="viewCounts">横に並べる月数</param>
        ''' <param name="initialDate">最初に選ぶ日付</param>
        Public Sub New(ByVal viewCounts As Integer, ByVal initialDate As DateTime)
            ' KeyPreview lets the form's OnKeyDown see Esc and Enter even while the MonthCalendar
            ' has focus.
            Me.FormBorderStyle = FormBorderStyle.None
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.Manual
            Me.KeyPreview = True
            Me.Name = "CalenderPopup"
            Me.Text = String.Empty

            m_calendar = New MonthCalendar()
            m_calendar.MaxSelectionCount = 1
            ' Width is the number of months side by side in one row. The Max guard also covers
            ' callers that pass 0 or less.
            m_calendar.CalendarDimensions = New Size(Math.Max(1, viewCounts), 1)
            m_calendar.Location = New Point(0, 0)
            ' MonthCalendar.SetDate rejects dates outside MinDate..MaxDate, so such a date is
            ' skipped and the calendar keeps its default selection.
            If initialDate >= m_calendar.MinDate AndAlso initialDate <= m_calendar.MaxDate Then
                m_calendar.SetDate(initialDate)
            End If
            Me.Controls.Add(m_calendar)
            ' The client area is made equal to the calendar's size, which already reflects the
            ' dimensions set above, so the popup has no margin.
            Me.ClientSize = m_calendar.Size
        End Sub

        ''' <summary>
        ''' Once a date has been delivered, any later selection events are ignored, whether from an
        ''' Enter after a click or from events raised while closing. The button therefore receives
        ''' at most one date per popup.
        ''' </summary>
        Private Sub m_calendar_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles m_calendar.DateSelected
            If m_closing Then
                Return
            End If
            m_closing = True
            RaiseEvent DateSelected(Me, e)
            Me.Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter commits the currently highlighted day through the same handler, so it
                ' shares the m_closing guard.
                m_calendar_DateSelected(m_calendar, New DateRangeEventArgs(m_calendar.SelectionStart, m_calendar.SelectionEnd))
            End If
        End Sub

        ''' <summary>
        ''' Deactivate fires when the user clicks elsewhere. Closing is deferred with BeginInvoke so
        ''' it runs after the activation change completes, not inside it. It is skipped while a
        ''' selection is already closing the form.
        ''' </summary>
        Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
            MyBase.OnDeactivate(e)
            If m_closing = False AndAlso Me.IsDisposed = False Then
                Me.BeginInvoke(New MethodInvoker(AddressOf CloseIfOpen))
            End If
        End Sub

        ''' <summary>
        ''' まだ開いていれば閉じる
        ''' </summary>
        Private Sub CloseIfOpen()
            ' The deferred call can arrive after the form was already closed and disposed, for
            ' example by Esc, so it checks first.
            If Me.IsDisposed = False Then
                Me.Close()
            End If
        End Sub

    End Class

End Namespace
