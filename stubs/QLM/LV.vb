' STAND-IN: licence validator. The real one checks keys against the maker's licensing library
' and licence server, which cannot be had here. This one always refuses and holds no key.
Namespace QLM

    Public Class LV

        Public ReadOnly Property ComputerKey As String = String.Empty

        Public Function ValidateLicenseAtStartup(ByVal computerID As String, ByRef needsActivation As Boolean, ByRef errorMsg As String) As Boolean
            errorMsg = "No licence server is available: the licence cannot be validated."
            Return False
        End Function

        Public Function ValidateLicense(ByVal activationKey As String, ByVal licenseKey As String, ByVal computerID As String, ByRef isValid As Boolean, ByRef errorMsg As String) As Boolean
            isValid = False
            errorMsg = "No licence server is available: the licence key cannot be validated."
            Return False
        End Function

    End Class

End Namespace
