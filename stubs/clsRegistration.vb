' Stand-in for the maker's licence library (clsRegistration). It can't be had here, and no key,
' setting or date passes it: every check refuses, so the programs stay unlicensed.
Namespace Global.clsRegistration

    Public Class RegistrationClass

        Public Function IsMainValid(ByVal PID As String, ByVal dataPath As String, ByVal drive As String) As Boolean
            Return False
        End Function

    End Class

End Namespace
