''' <summary>
''' Holds application-wide settings; ApplicationName is a shared field rather than a constant, so
''' code can reassign it at runtime.
''' </summary>
Public Class ConstantDefine

    Public Const DefaultImageName As String = "noimage.jpg"
    Public Const g_isLicenseFree As Boolean = True

    Public Shared ApplicationName As String = "Employ"

End Class
