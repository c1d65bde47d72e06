' Stand-in for the maker's licensing library and its licence server, which can't be had here.
' The licence server always refuses: init() and check() return False, so the registration
' panel covers the form. hash_generator does real work: Form1 de-duplicates pages by it.
Public Class RegHandler

    Public AppID As String = ""
    Public Response As String = ""
    Public RegEmail As String = ""
    Public DaysLeft As Integer = 0

    ' Would send usage figures to the maker's server: nothing is sent here.
    Public Sub initstats()
    End Sub

    Public Function init() As Boolean
        Response = "Error: No Saved License"
        Return False
    End Function

    Public Function check(email As String) As Boolean
        Response = "Error: License not found"
        Return False
    End Function

    Public Sub ClearLicense()
        RegEmail = ""
    End Sub

    ' The digest of text by the named algorithm, e.g. "sha256", as hex.
    Public Function hash_generator(kind As String, text As String) As String
        Using algorithm = System.Security.Cryptography.HashAlgorithm.Create(kind)
            Return BitConverter.ToString(algorithm.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))).Replace("-", "")
        End Using
    End Function

End Class
