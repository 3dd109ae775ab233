Namespace Define

    ''' <summary>
    ''' 共通の構造体
    ''' </summary>
    Public Class StructureDefine

        ''' <summary>
        ''' ログイン情報(画面間は暗号化した文字列で受け渡す)
        ''' </summary>
        <Serializable()> _
        Public Structure LoginInfoStructure
            Public OperatorID As Decimal
            Public OperatorName As String
            Public LoginID As String
            Public Authority As String
            Public SystemDate As Date
            ''' <summary>
            ''' Held as a plain Integer, while LicenseAttestation.LicenseType returns an
            ''' Exceptions.Type, so this field carries the number of the enum value.
            ''' </summary>
            Public LicenseType As Integer
            Public LicenseNo As String
            Public Licenser As String
            Public TimeLimit As String
        End Structure

    End Class

End Namespace
