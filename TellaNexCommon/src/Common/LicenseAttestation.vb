Namespace Common

    ''' <summary>
    ''' ライセンス認証
    ''' ライセンスファイルの登録はこの版にはない。登録がなければライセンスエラー、
    ''' SetLicenseFree を呼んだときだけフリー版になる。
    ''' </summary>
    Public Class LicenseAttestation

        ''' <summary>
        ''' Starts as LicenseError, so a new instance reports a license error until SetLicenseFree
        ''' is called; that method is the only code that changes the field, and nothing sets it
        ''' back.
        ''' </summary>
        Private m_licenseType As Exceptions.Type = Exceptions.Type.LicenseError

        ''' <summary>ライセンスの種類</summary>
        Public ReadOnly Property LicenseType() As Exceptions.Type
            Get
                Return m_licenseType
            End Get
        End Property

        ''' <summary>試用期限日数</summary>
        Public ReadOnly Property LimitDays() As Long
            Get
                ' Fixed at zero whatever the license type; the trial day and start-count
                ' properties below all do the same.
                Return 0
            End Get
        End Property

        ''' <summary>試用経過日数</summary>
        Public ReadOnly Property TrialLapsedDays() As Long
            Get
                Return 0
            End Get
        End Property

        ''' <summary>試用起動回数の上限</summary>
        Public ReadOnly Property LimitStartFrequency() As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>試用起動回数</summary>
        Public ReadOnly Property TrialStartFrequency() As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>ライセンス番号(登録なし)</summary>
        Public ReadOnly Property LicenseNo() As String
            Get
                ' Returns no text in either license state, as UserName and LicenseValidityTo also
                ' do.
                Return String.Empty
            End Get
        End Property

        ''' <summary>使用者名(登録なし)</summary>
        Public ReadOnly Property UserName() As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>有効期限(登録なし)</summary>
        Public ReadOnly Property LicenseValidityTo() As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>エラー番号(1: ライセンス未登録)</summary>
        Public ReadOnly Property ErrorNo() As Integer
            Get
                ' Derived from m_licenseType rather than stored: 1 on a fresh instance, 0 once
                ' SetLicenseFree has run, since those are the only two values ever assigned.
                Return If(m_licenseType = Exceptions.Type.LicenseError, 1, 0)
            End Get
        End Property

        ''' <summary>
        ''' フリー版に切り替える
        ''' </summary>
        Public Sub SetLicenseFree()
            ' Calling it again changes nothing further; it is the only way ErrorNo goes from 1 to
            ' 0.
            m_licenseType = Exceptions.Type.Free
        End Sub

    End Class

End Namespace
