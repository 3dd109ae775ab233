'==============================================================================
' STAND-IN for the IME reading: the IME that supplies the reading of a converted
' word is not available under Mono/X11, so Converted carries the kana typed into
' the box (as half-width katakana) instead of the IME's reading.
'
' 代替実装（スタンドイン）：IME の読みの取得はここでは行わない。
'
' 本来のふりがな変換は、テキストボックスの IME が確定した変換の「読み」を取り出して
' Converted イベントで渡すものである。このプログラムは Mono（Linux、X11）の上で動かし、
' そこでは Windows の IME（IMM32 の読み文字列）を取り出す手段がないため、この実装は
' IME の読みを使わない。代わりに、対象のテキストボックスに入力されたかな
' （ひらがな・カタカナ・半角カナ）を、入力されるたびに半角カタカナにして Converted で渡す。
' 漢字など、かな以外の入力からは読みを作らない（イベントは起きない）。
'==============================================================================
Imports System.Collections.Generic
Imports System.Text

Namespace ClassLibrary

    ''' <summary>
    ''' ふりがな変換（テキストボックスに取り付け、入力の読みを Converted イベントで知らせる）
    ''' </summary>
    ''' <remarks>
    ''' IME の読みの代わりに、テキストボックスに入力されたかなを半角カタカナにして渡す代替実装
    ''' （ファイル先頭の説明を参照）。
    ''' ・テキストボックスにフォーカスがあるとき（利用者の入力）だけ働く。プログラムが Text を
    '''   設定しても（レコードの表示など）イベントは起きない。
    ''' ・入力のたびに、新しく入った部分に含まれるかなだけを 1 回のイベントで渡す。
    ''' </remarks>
    Public Class FuriganaConvert
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' 読みが得られたとき
        ''' </summary>
        ''' <param name="sender">この FuriganaConvert</param>
        ''' <param name="e">読み（半角カタカナ）</param>
        Public Event Converted(ByVal sender As Object, ByVal e As ConvertedEventArgs)

        ''' <summary>全角カタカナと半角カナの対応（U+FF61～U+FF9F の順）</summary>
        Private Const WideKana As String = _
            "。「」、・ヲァィゥェォャュョッーアイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワン゛゜"

        ''' <summary>濁音（カ行・サ行・タ行・ハ行）</summary>
        Private Const VoicedKana As String = "ガギグゲゴザジズゼゾダヂヅデドバビブベボ"
        ''' <summary>濁音に対応する清音</summary>
        Private Const VoicedBase As String = "カキクケコサシスセソタチツテトハヒフヘホ"
        ''' <summary>半濁音</summary>
        Private Const SemiVoicedKana As String = "パピプペポ"
        ''' <summary>半濁音に対応する清音</summary>
        Private Const SemiVoicedBase As String = "ハヒフヘホ"

        ''' <summary>全角カタカナ 1 文字 → 半角カナ</summary>
        Private Shared ReadOnly s_narrowMap As Dictionary(Of Char, String) = CreateNarrowMap()

        ''' <summary>対象のテキストボックス</summary>
        Private m_target As System.Windows.Forms.TextBox

        ''' <summary>直前の Text</summary>
        Private m_lastText As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="target">読みを取るテキストボックス</param>
        Public Sub New(ByVal target As System.Windows.Forms.TextBox)
            ' Watches a TextBox and, when kana is typed into it, raises Converted with that kana
            ' as half-width katakana. The constructor records the current text and subscribes to
            ' TextChanged. Each change diffs the previous and current text with GetInsertedText,
            ' passes the inserted part through ToNarrowKatakana, and raises the event only if some
            ' kana remains. The shared s_narrowMap, built once by CreateNarrowMap, drives the
            ' conversion. Dispose unsubscribes from the TextBox and drops the reference.
            If target Is Nothing Then
                Throw New ArgumentNullException("target")
            End If
            m_target = target
            ' Starting from the box's current text means text already present when this is
            ' attached is never reported.
            m_lastText = target.Text
            AddHandler m_target.TextChanged, AddressOf Target_TextChanged
        End Sub

        ''' <summary>
        ''' 読みを取るテキストボックス
        ''' </summary>
        Public ReadOnly Property Target() As System.Windows.Forms.TextBox
            Get
                Return m_target
            End Get
        End Property

        ''' <summary>
        ''' テキストボックスの入力：新しく入ったかなを読みとして知らせる
        ''' </summary>
        Private Sub Target_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim previous As String = If(m_lastText, String.Empty)
            Dim current As String = m_target.Text
            ' The last text is updated before the focus test. So a change made while the box is
            ' not focused becomes the baseline and is not reported with the next typed change.
            m_lastText = current

            If m_target.Focused = False Then
                Return
            End If

            Dim inserted As String = GetInsertedText(previous, current)
            ' Pure deletions leave nothing inserted and raise no event.
            If inserted.Length = 0 Then
                Return
            End If

            Dim reading As String = ToNarrowKatakana(inserted)
            ' Inserted text with no kana, such as kanji or digits, raises nothing.
            If reading.Length > 0 Then
                RaiseEvent Converted(Me, New ConvertedEventArgs(reading))
            End If
        End Sub

        ''' <summary>
        ''' 変更前後の文字列から、新しく入った部分を取り出す（前後の共通部分を除いた変更後の部分）
        ''' </summary>
        Private Shared Function GetInsertedText(ByVal previous As String, ByVal current As String) As String
            ' The common prefix and suffix are limited by the shorter string, and the suffix may
            ' not overlap the prefix. For example, previous "あい" and current "あかい" give prefix 1
            ' and suffix 1, and return "か".
            Dim maxCommon As Integer = Math.Min(previous.Length, current.Length)
            Dim prefix As Integer = 0
            Do While prefix < maxCommon AndAlso previous(prefix) = current(prefix)
                prefix += 1
            Loop
            Dim suffix As Integer = 0
            Do While suffix < maxCommon - prefix AndAlso _
                    previous(previous.Length - 1 - suffix) = current(current.Length - 1 - suffix)
                suffix += 1
            Loop
            Return current.Substring(prefix, current.Length - prefix - suffix)
        End Function

        ''' <summary>
        ''' 文字列のうち、かなだけを半角カタカナにして返す（かな以外は捨てる）
        ''' </summary>
        Friend Shared Function ToNarrowKatakana(ByVal value As String) As String
            Dim result As New StringBuilder
            For Each c As Char In value
                Dim code As Integer = AscW(c)
                If code >= &HFF61 AndAlso code <= &HFF9F Then
                    ' 半角カナはそのまま
                    result.Append(c)
                    Continue For
                End If
                ' ひらがな（ぁ～ゖ、ゝゞ）はカタカナにする
                If (code >= &H3041 AndAlso code <= &H3096) OrElse code = &H309D OrElse code = &H309E Then
                    ' Adding 0x60 moves a hiragana code to the katakana of the same sound, for
                    ' example あ U+3042 to ア U+30A2, so both scripts go through one table.
                    c = ChrW(code + &H60)
                End If
                Dim narrow As String = Nothing
                ' Characters with no table entry, such as kanji and Latin letters, are dropped.
                If s_narrowMap.TryGetValue(c, narrow) Then
                    result.Append(narrow)
                End If
            Next
            Return result.ToString()
        End Function

        ''' <summary>
        ''' 全角カタカナ → 半角カナの表を作る
        ''' </summary>
        Private Shared Function CreateNarrowMap() As Dictionary(Of Char, String)
            Dim map As New Dictionary(Of Char, String)
            ' Each WideKana character maps to the half-width code at the same offset from U+FF61,
            ' so the string's order must follow that block exactly.
            For i As Integer = 0 To WideKana.Length - 1
                map(WideKana(i)) = ChrW(&HFF61 + i).ToString()
            Next
            For i As Integer = 0 To VoicedKana.Length - 1
                ' Voiced kana reuse an already-built base mapping plus the half-width voiced mark,
                ' so these loops must run after the first one. The paired strings match by
                ' position.
                map(VoicedKana(i)) = map(VoicedBase(i)) & "ﾞ"
            Next
            For i As Integer = 0 To SemiVoicedKana.Length - 1
                map(SemiVoicedKana(i)) = map(SemiVoicedBase(i)) & "ﾟ"
            Next
            ' Rare and small katakana with no half-width form map to the nearest half-width
            ' letter, with a voiced mark where the original had one.
            map("ヴ"c) = "ｳﾞ"
            map("ヮ"c) = "ﾜ"
            map("ヰ"c) = "ｲ"
            map("ヱ"c) = "ｴ"
            map("ヵ"c) = "ｶ"
            map("ヶ"c) = "ｹ"
            map("ヷ"c) = "ﾜﾞ"
            map("ヺ"c) = "ｦﾞ"
            ' 結合用の濁点・半濁点
            map(ChrW(&H3099)) = "ﾞ"
            map(ChrW(&H309A)) = "ﾟ"
            Return map
        End Function

        ''' <summary>
        ''' 破棄：テキストボックスから外す
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Only an explicit dispose detaches. Afterwards m_target is Nothing, so a second call
            ' only reaches the base, and Target returns Nothing.
            If disposing AndAlso m_target IsNot Nothing Then
                RemoveHandler m_target.TextChanged, AddressOf Target_TextChanged
                m_target = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
