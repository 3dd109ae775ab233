Namespace ControlLibrary

    ''' <summary>
    ''' ラジオボタン
    ''' </summary>
    ''' <remarks>画面側が TypeOf で見分けるための System.Windows.Forms.RadioButton の派生クラス。</remarks>
    Public Class RadioButton
        Inherits System.Windows.Forms.RadioButton

    End Class

End Namespace
