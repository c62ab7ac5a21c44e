' Stand-in for the Nevron library: namespace Nevron (licence registration, shared enums).
' The licence manager keeps the key that the program registers and checks nothing.
Namespace Nevron

    Public Class NLicense

        Private _key As String

        Public Sub New(ByVal key As String)
            _key = key
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

    End Class

    Public Class NLicenseManager

        Private Shared _instance As New NLicenseManager()
        Private _license As NLicense

        Public Shared ReadOnly Property Instance As NLicenseManager
            Get
                Return _instance
            End Get
        End Property

        Public Property LockLicense As Boolean

        Public ReadOnly Property License As NLicense
            Get
                Return _license
            End Get
        End Property

        Public Sub SetLicense(ByVal license As NLicense)
            _license = license
        End Sub

    End Class

    Public Enum VertAlign
        Top = 0
        Bottom = 2
    End Enum

End Namespace
