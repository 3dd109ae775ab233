Namespace ControlLibrary

    ''' <summary>
    ''' カレンダーボタンが開くカレンダーの表示位置
    ''' </summary>
    Public Enum CalenderAlignment
        ''' <summary>ボタンの下、ボタンの右端にそろえて左へ広げる</summary>
        BottomLeft = 0
        ''' <summary>ボタンの下、ボタンの左端にそろえて右へ広げる</summary>
        BottomRight = 1
    End Enum

End Namespace
