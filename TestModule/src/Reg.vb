''' <summary>
''' Registration form, shown when the unlicensed launcher closes. A registration tried here goes to the
''' licence library, which decides; closing the form ends the program.
''' </summary>
''' <remarks></remarks>
Public Class Reg

    Private Shared Function ProgramData_Path() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ExamEngine"
    End Function

    ''' <summary>
    ''' Product id of this program
    ''' </summary>
    Public Shared Function GetProdID() As String
        Return My.Application.Info.ProductName & "-" & My.Application.Info.Version.Major
    End Function

    ''' <summary>
    ''' Id of this computer, that the licence key is issued for
    ''' </summary>
    Public Shared Function GetPID() As String
        Dim hash() As Byte = Security.Cryptography.SHA1.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName))
        Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
    End Function

    Private Sub Reg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProdID.Text = "Product ID : " & GetProdID()
        lblPID.Text = "Computer ID : " & GetPID()
    End Sub

    Private Sub cmdRegister_Click(sender As Object, e As EventArgs) Handles cmdRegister.Click
        Dim regClass As New clsRegistration.RegistrationClass
        Dim Fir As String = My.Application.Info.DirectoryPath.Substring(0, 1)
        If regClass.IsMainValid(txtKey.Text.Trim, ProgramData_Path(), Fir) Then
            MsgBox("Registration successful. Please restart the application.", MsgBoxStyle.Information, "Registration")
        Else
            MsgBox("Invalid registration key.", MsgBoxStyle.Information, "Registration")
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
