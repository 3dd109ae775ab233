Namespace ControlLibrary

    ''' <summary>
    ''' コンボボックス
    ''' </summary>
    ''' <remarks>System.Windows.Forms.ComboBox の派生クラス。画面は標準のメンバーだけを使う。</remarks>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

    End Class

End Namespace
