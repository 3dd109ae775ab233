Namespace ClassLibrary

    ''' <summary>
    ''' FuriganaConvert.Converted イベントのデータ
    ''' </summary>
    Public Class ConvertedEventArgs
        Inherits EventArgs

        ''' <summary>読み（半角カタカナ）</summary>
        Private ReadOnly m_furiganaString As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="furiganaString">読み（半角カタカナ）</param>
        Public Sub New(ByVal furiganaString As String)
            ' Carries one reading from FuriganaConvert's Converted event. A Nothing argument is
            ' stored as an empty string, so FuriganaString never returns Nothing.
            m_furiganaString = If(furiganaString, String.Empty)
        End Sub

        ''' <summary>
        ''' 読み（半角カタカナ）
        ''' </summary>
        Public ReadOnly Property FuriganaString() As String
            Get
                Return m_furiganaString
            End Get
        End Property

    End Class

End Namespace
