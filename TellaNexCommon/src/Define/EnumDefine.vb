Namespace Define

    ''' <summary>
    ''' 区分の列挙体。メンバー名は画面のラジオボタン・コンボの表示文字列と同じにする。
    ''' 値はデータベースに保存される。
    ''' </summary>
    Public Class EnumDefine

        ''' <summary>受付区分</summary>
        Public Enum EntryClass
            電話 = 1
            メール = 2
            Ｗｅｂ = 3
            紹介 = 4
        End Enum

        ''' <summary>性別</summary>
        Public Enum SexClass
            男 = 1
            女 = 2
        End Enum

        ''' <summary>卒業区分</summary>
        Public Enum GraduateClass
            卒業 = 1
            卒業見込み = 2
            中退 = 3
        End Enum

        ''' <summary>新卒・中途区分</summary>
        Public Enum NewGraduateClass
            新卒 = 1
            中途 = 2
        End Enum

        ''' <summary>通知方法</summary>
        Public Enum NoticeClass
            郵送 = 1
            電話 = 2
            メール = 3
        End Enum

        ''' <summary>配偶者有無</summary>
        Public Enum MarriedCheck
            有 = 1
            無 = 2
        End Enum

        ''' <summary>配偶者の扶養義務</summary>
        Public Enum DependentCheck
            有 = 1
            無 = 2
        End Enum

        ''' <summary>職歴区分</summary>
        Public Enum CampanyHistoryClass
            入社 = 1
            退社 = 2
        End Enum

    End Class

End Namespace
