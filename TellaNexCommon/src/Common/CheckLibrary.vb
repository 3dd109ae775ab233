Imports System.Text
Imports TellaNex.Common.Exceptions

Namespace Common

    ''' <summary>
    ''' 入力チェック
    ''' 失敗すると InputItemCheckException を投げ、その項目にフォーカスを移す。
    ''' 項目名を受け取らないチェックのメッセージは、その項目のツールチップ(入力の説明)を使う。
    ''' 桁数はシフトJISのバイト数で数える。
    ''' </summary>
    Public Class CheckLibrary
        Implements IDisposable

        ''' <summary>
        ''' May be Nothing; GetToolTipMessage then falls back to a fixed message.
        ''' </summary>
        Private m_toolTip As ToolTip
        ''' <summary>
        ''' Code page 932 is Shift-JIS, where ASCII characters count 1 byte and kanji or kana count
        ''' 2, so "山田A" is 5 bytes.
        ''' </summary>
        Private Shared ReadOnly m_encoding As Encoding = Encoding.GetEncoding(932)

        Public Sub New(ByVal toolTip As ToolTip)
            m_toolTip = toolTip
        End Sub

        ''' <summary>未入力(パネルは中のどれか1つに入力があればよい、コンボは未選択か空の行を選択)</summary>
        Public Sub CheckNotInput(ByVal target As Control)
            Dim isEmpty As Boolean
            ' For a combo box only the trimmed Text is checked, so a selected row whose text is
            ' blank counts as empty.
            If TypeOf target Is ComboBox Then
                isEmpty = DirectCast(target, ComboBox).Text.Trim() = String.Empty
            ElseIf TypeOf target Is TextBoxBase Then
                isEmpty = GetInputText(target) = String.Empty
            Else
                ' Any other control is treated as a container and only its direct TextBoxBase
                ' children are checked. A container with none of them always counts as empty.
                isEmpty = True
                For Each child As Control In target.Controls
                    If TypeOf child Is TextBoxBase AndAlso GetInputText(child) <> String.Empty Then
                        isEmpty = False
                    End If
                Next
            End If
            If isEmpty Then
                Throw CreateException(target, GetToolTipMessage(target))
            End If
        End Sub

        ''' <summary>桁数(バイト数)超過</summary>
        Public Sub CheckLengthExceeds(ByVal target As Control, ByVal maxLength As Integer)
            ' The empty test uses the trimmed value, but the byte count uses the raw Text, spaces
            ' and mask literals included.
            If GetInputText(target) <> String.Empty AndAlso m_encoding.GetByteCount(target.Text) > maxLength Then
                Throw CreateException(target, GetToolTipMessage(target))
            End If
        End Sub

        ''' <summary>桁数不一致(未入力は可)</summary>
        Public Sub CheckLengthNotEqual(ByVal target As Control, ByVal length As Integer)
            ' Here the trimmed text must be exactly length bytes; a length of 7 accepts "1234567"
            ' only.
            If GetInputText(target) <> String.Empty AndAlso m_encoding.GetByteCount(target.Text.Trim()) <> length Then
                Throw CreateException(target, GetToolTipMessage(target))
            End If
        End Sub

        ''' <summary>日付でない(未入力は可)</summary>
        Public Sub CheckNotDate(ByVal target As Control, ByVal itemName As String)
            Dim value As Date
            ' Only the exact pattern yyyy/MM/dd passes, with invariant culture, so a one-digit
            ' month or day without a leading zero, or another separator, is rejected.
            If GetInputText(target) <> String.Empty AndAlso _
               Not Date.TryParseExact(target.Text.Trim(), "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, value) Then
                Throw CreateException(target, String.Format("{0}は正しい日付を入力してください", itemName))
            End If
        End Sub

        ''' <summary>数値でない(未入力は可)</summary>
        Public Sub CheckNotNumeric(ByVal target As Control, ByVal itemName As String)
            Dim value As Decimal
            ' Decimal.TryParse uses the current culture's number rules, so a sign, a decimal point
            ' and thousands separators such as "1,000" pass.
            If GetInputText(target) <> String.Empty AndAlso Not Decimal.TryParse(target.Text.Trim(), value) Then
                Throw CreateException(target, String.Format("{0}は数値で入力してください", itemName))
            End If
        End Sub

        ''' <summary>開始が終了より大きい(数値は数値、日付は日付として比べる。どちらか未入力は可)</summary>
        Public Sub CheckGreater(ByVal fromTarget As Control, ByVal toTarget As Control, ByVal itemName As String)
            If GetInputText(fromTarget) = String.Empty OrElse GetInputText(toTarget) = String.Empty Then
                Return
            End If
            Dim fromText As String = fromTarget.Text.Trim()
            Dim toText As String = toTarget.Text.Trim()
            Dim fromNumber, toNumber As Decimal
            Dim fromDate, toDate As Date
            Dim isGreater As Boolean
            ' Both values are compared as numbers if both parse, else as dates if both parse, else
            ' as ordinal strings. For example, "9" and "10" compare as 9 < 10 and pass, though as
            ' strings "9" would be greater. Equal values pass; only a strictly greater start
            ' throws.
            If Decimal.TryParse(fromText, fromNumber) AndAlso Decimal.TryParse(toText, toNumber) Then
                isGreater = fromNumber > toNumber
            ElseIf Date.TryParse(fromText, fromDate) AndAlso Date.TryParse(toText, toDate) Then
                isGreater = fromDate > toDate
            Else
                isGreater = String.CompareOrdinal(fromText, toText) > 0
            End If
            If isGreater Then
                Throw CreateException(fromTarget, String.Format("{0}は開始＜終了で入力してください", itemName))
            End If
        End Sub

        ''' <summary>未選択(コンボは選択なし、パネルはチェックされたラジオボタンなし)</summary>
        Public Sub CheckNoSelect(ByVal target As Control)
            Dim isSelected As Boolean = False
            ' A combo box needs a selected index of 0 or more; any other control needs a checked
            ' RadioButton among its direct children.
            If TypeOf target Is ComboBox Then
                isSelected = DirectCast(target, ComboBox).SelectedIndex >= 0
            Else
                For Each child As Control In target.Controls
                    If TypeOf child Is RadioButton AndAlso DirectCast(child, RadioButton).Checked Then
                        isSelected = True
                    End If
                Next
            End If
            If Not isSelected Then
                Throw CreateException(target, GetToolTipMessage(target))
            End If
        End Sub

        ''' <summary>一覧に行がない</summary>
        Public Sub CheckNotExistsRow(ByVal grid As DataGridView, ByVal itemName As String)
            ' Rows.Count includes a grid's new-row placeholder when the grid allows adding rows.
            If grid.Rows.Count = 0 Then
                Throw CreateException(grid, String.Format("{0}が存在しません", itemName))
            End If
        End Sub

        ''' <summary>入力値(マスク付きはリテラルと空白を除く)</summary>
        Private Shared Function GetInputText(ByVal target As Control) As String
            Dim masked As MaskedTextBox = TryCast(target, MaskedTextBox)
            ' The format is switched to ExcludePromptAndLiterals only long enough to read the
            ' text, then restored, so the control's own Text format does not change. With mask
            ' "000-0000" and nothing typed, the result is "" rather than "-".
            If masked IsNot Nothing AndAlso masked.Mask <> String.Empty Then
                Dim saved As MaskFormat = masked.TextMaskFormat
                masked.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
                Dim value As String = masked.Text.Trim()
                masked.TextMaskFormat = saved
                Return value
            End If
            Return target.Text.Trim()
        End Function

        Private Function GetToolTipMessage(ByVal target As Control) As String
            Dim message As String = String.Empty
            If m_toolTip IsNot Nothing Then
                message = m_toolTip.GetToolTip(target).Trim()
            End If
            ' Used when there is no ToolTip or the control's tip is blank.
            If message = String.Empty Then
                message = "入力内容が正しくありません"
            End If
            Return message
        End Function

        ''' <summary>
        ''' Focus moves only when CanFocus allows it, so a hidden or disabled control is skipped.
        ''' The exception is returned rather than thrown here, and each check throws it after focus
        ''' has moved.
        ''' </summary>
        Private Shared Function CreateException(ByVal target As Control, ByVal message As String) As InputItemCheckException
            If target.CanFocus Then
                target.Focus()
            End If
            Return New InputItemCheckException(target, message)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Only the reference is dropped; the ToolTip itself is not disposed here.
            m_toolTip = Nothing
        End Sub

    End Class

End Namespace
