<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EULA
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
        Me.txtDisclaimer = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.Location = New System.Drawing.Point(12, 12)
        Me.txtDisclaimer.Multiline = True
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.ReadOnly = True
        Me.txtDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisclaimer.Size = New System.Drawing.Size(496, 316)
        Me.txtDisclaimer.TabIndex = 0
        Me.txtDisclaimer.Text = "Computer Based Test Software and the test modules it runs are provided ""as is"", " & _
    "without warranty of any kind, express or implied." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "Scores and results are for practice only and certify no skill or qualification." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "The maker is not liable for any loss or damage arising from the use of this program, " & _
    "its test modules or their results."
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(408, 340)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 28)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'EULA
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.Controls.Add(Me.txtDisclaimer)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EULA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Disclaimer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button

End Class
