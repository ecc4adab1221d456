Namespace Examtestengine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmforgotpass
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
        Me.lblmobile = New System.Windows.Forms.Label()
        Me.txtmobilenumber = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblmobile
        '
        Me.lblmobile.Location = New System.Drawing.Point(20, 20)
        Me.lblmobile.Name = "lblmobile"
        Me.lblmobile.Size = New System.Drawing.Size(380, 20)
        Me.lblmobile.TabIndex = 1
        Me.lblmobile.Text = "Enter the mobile number registered for your account"
        '
        'txtmobilenumber
        '
        Me.txtmobilenumber.Location = New System.Drawing.Point(20, 50)
        Me.txtmobilenumber.Name = "txtmobilenumber"
        Me.txtmobilenumber.Size = New System.Drawing.Size(380, 22)
        Me.txtmobilenumber.TabIndex = 2
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(190, 95)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(100, 28)
        Me.butok.TabIndex = 3
        Me.butok.Text = "OK"
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(300, 95)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(100, 28)
        Me.butcancel.TabIndex = 4
        Me.butcancel.Text = "Cancel"
        '
        'frmforgotpass
        '
        Me.ClientSize = New System.Drawing.Size(420, 140)
        Me.Controls.Add(Me.lblmobile)
        Me.Controls.Add(Me.txtmobilenumber)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.butcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmforgotpass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forgot Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblmobile As System.Windows.Forms.Label
    Friend WithEvents txtmobilenumber As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button

End Class
End Namespace
