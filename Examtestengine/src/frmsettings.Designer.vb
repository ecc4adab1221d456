Namespace Examtestengine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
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
        Me.lblselset = New System.Windows.Forms.Label()
        Me.cboset = New System.Windows.Forms.ComboBox()
        Me.butnext = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblselset
        '
        Me.lblselset.Location = New System.Drawing.Point(20, 20)
        Me.lblselset.Name = "lblselset"
        Me.lblselset.Size = New System.Drawing.Size(380, 20)
        Me.lblselset.TabIndex = 1
        Me.lblselset.Text = "Select the questions to learn"
        '
        'cboset
        '
        Me.cboset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboset.Location = New System.Drawing.Point(20, 50)
        Me.cboset.Name = "cboset"
        Me.cboset.Size = New System.Drawing.Size(380, 24)
        Me.cboset.TabIndex = 2
        '
        'butnext
        '
        Me.butnext.Location = New System.Drawing.Point(300, 100)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(100, 28)
        Me.butnext.TabIndex = 3
        Me.butnext.Text = "Next"
        '
        'frmsettings
        '
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Controls.Add(Me.lblselset)
        Me.Controls.Add(Me.cboset)
        Me.Controls.Add(Me.butnext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmsettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Learn Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblselset As System.Windows.Forms.Label
    Friend WithEvents cboset As System.Windows.Forms.ComboBox
    Friend WithEvents butnext As System.Windows.Forms.Button

End Class
End Namespace
