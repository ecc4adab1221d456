Imports System.Windows.Forms
Imports Xunit

Public Class LauncherTests

    Private Shared Function Texts(ByVal launcher As TestModule.frmTestModule) As List(Of String)
        Return launcher.dynamicTable.Controls.OfType(Of Label).Select(Function(l) l.Text.Trim).ToList()
    End Function

    <Fact>
    Public Sub StartListsTheInstalledModules()
        ResetProgramData()
        MakeModule("Networking Basics_Jane Doe_01-02-26")
        MakeModule("Security_John Roe_03-04-26")
        Using launcher As New TestModule.frmTestModule
            launcher.Show()
            Assert.Equal({"Networking Basics", "Jane Doe", "01-02-26", "Security", "John Roe", "03-04-26"}, Texts(launcher))
            Dim radios = launcher.dynamicTable.Controls.OfType(Of RadioButton).ToList()
            Assert.Equal(2, radios.Count)
            Assert.True(radios(0).Checked)
            Assert.Equal(4, launcher.dynamicTable.Controls.OfType(Of Button).Count)
        End Using
    End Sub

End Class
