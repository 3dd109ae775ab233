Namespace Define

    ''' <summary>
    ''' 入力項目の桁数(バイト数)
    ''' </summary>
    Public Class AppRule
        ''' <summary>
        ''' Each limit is passed as the maximum to CheckLengthExceeds in CheckBeforeEntry, e.g.
        ''' txtIntroducer fails that check when its length goes over 40.
        ''' </summary>
        Public Const TEXT_INTRODUCER_LENGTH As Integer = 40
        Public Const TEXT_FAMILY_NAME_LENGTH As Integer = 40
        Public Const TEXT_FIRST_NAME_LENGTH As Integer = 40
        Public Const TEXT_FAMILY_NAME_KANA_LENGTH As Integer = 40
        Public Const TEXT_FIRST_NAME_KANA_LENGTH As Integer = 40
        ''' <summary>
        ''' The birthday parts are capped separately from txtBirthday, which must be exactly 10
        ''' long: 4 for the era and 2 each for year, month and day.
        ''' </summary>
        Public Const TEXT_BIRTHDAY_ERA_LENGTH As Integer = 4
        Public Const TEXT_BIRTHDAY_YEAR_LENGTH As Integer = 2
        Public Const TEXT_BIRTHDAY_MONTH_LENGTH As Integer = 2
        Public Const TEXT_BIRTHDAY_DAY_LENGTH As Integer = 2
        Public Const TEXT_ZIP_CODE1_LENGTH As Integer = 3
        Public Const TEXT_ZIP_CODE2_LENGTH As Integer = 4
        ''' <summary>
        ''' The address and telephone limits are shared by the current and contact addresses, e.g.
        ''' both prefecture fields are capped at 8.
        ''' </summary>
        Public Const TEXT_ADDRESS1_LENGTH As Integer = 8
        Public Const TEXT_ADDRESS2_LENGTH As Integer = 60
        Public Const TEXT_ADDRESS3_LENGTH As Integer = 60
        Public Const TEXT_ADDRESS4_LENGTH As Integer = 60
        Public Const TEXT_TELEPHONE_LENGTH As Integer = 15
        Public Const TEXT_PORTABLE_LENGTH As Integer = 15
        ''' <summary>
        ''' Used for both mail address text boxes.
        ''' </summary>
        Public Const TEXT_MAILADDRESS_LENGTH As Integer = 60
        Public Const TEXT_DEPENDENT_COUNT_LENGTH As Integer = 2
        Public Const TEXT_QUALIFICATION_NAME_LENGTH As Integer = 40
        Public Const TEXT_SCHOOL_NAME_LENGTH As Integer = 40
        Public Const TEXT_COMPANY_NAME_LENGTH As Integer = 40
        Public Const TEXT_AMBITION_LENGTH As Integer = 255
        Public Const TEXT_HOBBY_LENGTH As Integer = 255
        Public Const TEXT_REQUEST_DUTYPLACE_LENGTH As Integer = 255
        Public Const TEXT_REQUEST_OTHER_LENGTH As Integer = 255
        Public Const TEXT_IMPORTANT_NOTICE_LENGTH As Integer = 255
    End Class

End Namespace
