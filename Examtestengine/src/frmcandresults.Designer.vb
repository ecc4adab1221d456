Namespace Examtestengine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcandresults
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
        Me.lstresults = New System.Windows.Forms.ListView()
        Me.butview = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstresults
        '
        Me.lstresults.FullRowSelect = True
        Me.lstresults.Location = New System.Drawing.Point(12, 12)
        Me.lstresults.Name = "lstresults"
        Me.lstresults.Size = New System.Drawing.Size(616, 330)
        Me.lstresults.TabIndex = 1
        Me.lstresults.View = System.Windows.Forms.View.Details
        Me.lstresults.MultiSelect = False
        '
        'butview
        '
        Me.butview.Location = New System.Drawing.Point(412, 355)
        Me.butview.Name = "butview"
        Me.butview.Size = New System.Drawing.Size(100, 28)
        Me.butview.TabIndex = 2
        Me.butview.Text = "View Report"
        '
        'butclose
        '
        Me.butclose.Location = New System.Drawing.Point(528, 355)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(100, 28)
        Me.butclose.TabIndex = 3
        Me.butclose.Text = "Close"
        '
        'frmcandresults
        '
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.lstresults)
        Me.Controls.Add(Me.butview)
        Me.Controls.Add(Me.butclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmcandresults"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Previous Results"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstresults As System.Windows.Forms.ListView
    Friend WithEvents butview As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button

End Class
End Namespace
