Namespace ControlLibrary

    ''' <summary>
    ''' ラベルの枠線の種類
    ''' </summary>
    ''' <remarks>None / FixedSingle / Fixed3D は System.Windows.Forms.BorderStyle と同じ表示。</remarks>
    Public Enum BorderStyles
        ''' <summary>枠線なし</summary>
        None = 0
        ''' <summary>一重線</summary>
        FixedSingle = 1
        ''' <summary>立体枠線</summary>
        Fixed3D = 2
        ''' <summary>二重線（BorderColor と BorderWidth で描画する）</summary>
        DoubleBorder = 3
    End Enum

End Namespace
