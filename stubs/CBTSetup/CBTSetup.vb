' Stand-in for the maker's installer (CBTSetup.exe), which the launcher downloads and runs to update
' itself. It installs nothing: it records that it ran in CBTSetup.log beside itself.
Module CBTSetup
    Sub Main()
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CBTSetup.log"), "ran " & DateTime.Now.ToString("s") & vbLf)
    End Sub
End Module
