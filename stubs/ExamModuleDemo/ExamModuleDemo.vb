' Stand-in for the maker's author program (ExamModuleDemo.exe), which the launcher starts for Login As
' Author and waits for. The author program can't be had here: this one opens a window and ends when it
' is closed.
Module ExamModuleDemo
    Sub Main()
        Application.Run(New Form With {.Text = "Exam Module (Author)"})
    End Sub
End Module
