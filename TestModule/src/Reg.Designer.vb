<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProdID = New System.Windows.Forms.Label()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProdID
        '
        Me.lblProdID.Location = New System.Drawing.Point(20, 20)
        Me.lblProdID.Name = "lblProdID"
        Me.lblProdID.Size = New System.Drawing.Size(420, 20)
        Me.lblProdID.TabIndex = 0
        Me.lblProdID.Text = ""
        '
        'lblPID
        '
        Me.lblPID.Location = New System.Drawing.Point(20, 45)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.Size = New System.Drawing.Size(420, 20)
        Me.lblPID.TabIndex = 1
        Me.lblPID.Text = ""
        '
        'lblKey
        '
        Me.lblKey.Location = New System.Drawing.Point(20, 80)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(120, 20)
        Me.lblKey.TabIndex = 2
        Me.lblKey.Text = "Registration Key"
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(140, 78)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(300, 22)
        Me.txtKey.TabIndex = 3
        '
        'cmdRegister
        '
        Me.cmdRegister.Location = New System.Drawing.Point(230, 150)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(100, 28)
        Me.cmdRegister.TabIndex = 4
        Me.cmdRegister.Text = "Register"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(340, 150)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 28)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        '
        'Reg
        '
        Me.ClientSize = New System.Drawing.Size(460, 200)
        Me.Controls.Add(Me.lblProdID)
        Me.Controls.Add(Me.lblPID)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register Computer Based Test Software"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProdID As System.Windows.Forms.Label
    Friend WithEvents lblPID As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

End Class
