Imports System.Windows.Forms
Imports Examtestengine
Imports Xunit

Public Class SimulatorTests
    Private Const Folder As String = "Networking Basics_Jane Doe_01-02-26"

    Public Sub New()
        ResetProgramData()
        MakeModule(Folder, SampleData)
        open_module(Folder)
    End Sub

    <Fact>
    Public Sub ExamDetailsShowsTheModule()
        Using details As Form = functoret_firstscreen("examprop")
            details.Show()
            Dim shown = details.Controls.Find("lblexamname", True)(0)
            Assert.Equal("Networking Basics", shown.Text)
            Assert.Equal("NB-101", details.Controls.Find("lblexamnumber", True)(0).Text)
            Assert.Equal("30", details.Controls.Find("lbltimelimit", True)(0).Text)
            Assert.Equal("50", details.Controls.Find("lblpassscore", True)(0).Text)
            Assert.Equal("4", details.Controls.Find("lblquestions", True)(0).Text)
            Assert.Equal("2", details.Controls.Find("lblsections", True)(0).Text)
            Assert.EndsWith(Folder, details.Controls.Find("lblfilename", True)(0).Text)
        End Using
    End Sub

End Class
