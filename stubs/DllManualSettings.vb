' Stand-in for the maker's settings library (DllManualSettings), which sets up the viewer of the
' exam manual on Windows. There is nothing to set up here: ChangeSettings changes nothing and says so.
Namespace Global.DllManualSettings

    Public Class ClsSettings

        Public Function ChangeSettings() As Boolean
            Return False
        End Function

    End Class

    ' The library's manual settings; the simulator's results login only imports the name.
    Public Class ManSet
    End Class

End Namespace
