Namespace Examtestengine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmexamconf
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
        Me.chklearnmode = New System.Windows.Forms.CheckBox()
        Me.chkexammode = New System.Windows.Forms.CheckBox()
        Me.lblexams = New System.Windows.Forms.Label()
        Me.txtexams = New System.Windows.Forms.TextBox()
        Me.lblexamsenabled = New System.Windows.Forms.Label()
        Me.txtexamsenabled = New System.Windows.Forms.TextBox()
        Me.chkfinalexam = New System.Windows.Forms.CheckBox()
        Me.chkbookmarked = New System.Windows.Forms.CheckBox()
        Me.chkincorrect = New System.Windows.Forms.CheckBox()
        Me.chklogin = New System.Windows.Forms.CheckBox()
        Me.chkschedule = New System.Windows.Forms.CheckBox()
        Me.txtstarttime = New System.Windows.Forms.TextBox()
        Me.chkgeolocation = New System.Windows.Forms.CheckBox()
        Me.chkimagecasting = New System.Windows.Forms.CheckBox()
        Me.chkvideocasting = New System.Windows.Forms.CheckBox()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chklearnmode
        '
        Me.chklearnmode.Location = New System.Drawing.Point(20, 20)
        Me.chklearnmode.Name = "chklearnmode"
        Me.chklearnmode.Size = New System.Drawing.Size(260, 22)
        Me.chklearnmode.TabIndex = 1
        Me.chklearnmode.Text = "Learn Mode"
        '
        'chkexammode
        '
        Me.chkexammode.Location = New System.Drawing.Point(20, 50)
        Me.chkexammode.Name = "chkexammode"
        Me.chkexammode.Size = New System.Drawing.Size(260, 22)
        Me.chkexammode.TabIndex = 2
        Me.chkexammode.Text = "Exam Mode"
        '
        'lblexams
        '
        Me.lblexams.Location = New System.Drawing.Point(20, 82)
        Me.lblexams.Name = "lblexams"
        Me.lblexams.Size = New System.Drawing.Size(200, 20)
        Me.lblexams.TabIndex = 3
        Me.lblexams.Text = "Number of exams"
        '
        'txtexams
        '
        Me.txtexams.Location = New System.Drawing.Point(230, 80)
        Me.txtexams.Name = "txtexams"
        Me.txtexams.Size = New System.Drawing.Size(80, 22)
        Me.txtexams.TabIndex = 4
        '
        'lblexamsenabled
        '
        Me.lblexamsenabled.Location = New System.Drawing.Point(20, 112)
        Me.lblexamsenabled.Name = "lblexamsenabled"
        Me.lblexamsenabled.Size = New System.Drawing.Size(200, 20)
        Me.lblexamsenabled.TabIndex = 5
        Me.lblexamsenabled.Text = "Exams enabled (e.g. 1#2#3)"
        '
        'txtexamsenabled
        '
        Me.txtexamsenabled.Location = New System.Drawing.Point(230, 110)
        Me.txtexamsenabled.Name = "txtexamsenabled"
        Me.txtexamsenabled.Size = New System.Drawing.Size(300, 22)
        Me.txtexamsenabled.TabIndex = 6
        '
        'chkfinalexam
        '
        Me.chkfinalexam.Location = New System.Drawing.Point(20, 145)
        Me.chkfinalexam.Name = "chkfinalexam"
        Me.chkfinalexam.Size = New System.Drawing.Size(260, 22)
        Me.chkfinalexam.TabIndex = 7
        Me.chkfinalexam.Text = "Final Exam"
        '
        'chkbookmarked
        '
        Me.chkbookmarked.Location = New System.Drawing.Point(20, 175)
        Me.chkbookmarked.Name = "chkbookmarked"
        Me.chkbookmarked.Size = New System.Drawing.Size(260, 22)
        Me.chkbookmarked.TabIndex = 8
        Me.chkbookmarked.Text = "Bookmarked Questions Exam"
        '
        'chkincorrect
        '
        Me.chkincorrect.Location = New System.Drawing.Point(20, 205)
        Me.chkincorrect.Name = "chkincorrect"
        Me.chkincorrect.Size = New System.Drawing.Size(260, 22)
        Me.chkincorrect.TabIndex = 9
        Me.chkincorrect.Text = "Incorrect Questions Exam"
        '
        'chklogin
        '
        Me.chklogin.Location = New System.Drawing.Point(20, 235)
        Me.chklogin.Name = "chklogin"
        Me.chklogin.Size = New System.Drawing.Size(260, 22)
        Me.chklogin.TabIndex = 10
        Me.chklogin.Text = "Candidates may view Exam Configuration"
        '
        'chkschedule
        '
        Me.chkschedule.Location = New System.Drawing.Point(20, 265)
        Me.chkschedule.Name = "chkschedule"
        Me.chkschedule.Size = New System.Drawing.Size(260, 22)
        Me.chkschedule.TabIndex = 11
        Me.chkschedule.Text = "Scheduled start time"
        '
        'txtstarttime
        '
        Me.txtstarttime.Location = New System.Drawing.Point(290, 265)
        Me.txtstarttime.Name = "txtstarttime"
        Me.txtstarttime.Size = New System.Drawing.Size(120, 22)
        Me.txtstarttime.TabIndex = 12
        '
        'chkgeolocation
        '
        Me.chkgeolocation.Location = New System.Drawing.Point(20, 295)
        Me.chkgeolocation.Name = "chkgeolocation"
        Me.chkgeolocation.Size = New System.Drawing.Size(260, 22)
        Me.chkgeolocation.TabIndex = 13
        Me.chkgeolocation.Text = "Geolocation"
        '
        'chkimagecasting
        '
        Me.chkimagecasting.Location = New System.Drawing.Point(20, 325)
        Me.chkimagecasting.Name = "chkimagecasting"
        Me.chkimagecasting.Size = New System.Drawing.Size(260, 22)
        Me.chkimagecasting.TabIndex = 14
        Me.chkimagecasting.Text = "Image casting"
        '
        'chkvideocasting
        '
        Me.chkvideocasting.Location = New System.Drawing.Point(290, 325)
        Me.chkvideocasting.Name = "chkvideocasting"
        Me.chkvideocasting.Size = New System.Drawing.Size(260, 22)
        Me.chkvideocasting.TabIndex = 15
        Me.chkvideocasting.Text = "Video casting"
        '
        'butsave
        '
        Me.butsave.Location = New System.Drawing.Point(320, 375)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(100, 28)
        Me.butsave.TabIndex = 16
        Me.butsave.Text = "Save"
        '
        'butclose
        '
        Me.butclose.Location = New System.Drawing.Point(435, 375)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(100, 28)
        Me.butclose.TabIndex = 17
        Me.butclose.Text = "Close"
        '
        'frmexamconf
        '
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.chklearnmode)
        Me.Controls.Add(Me.chkexammode)
        Me.Controls.Add(Me.lblexams)
        Me.Controls.Add(Me.txtexams)
        Me.Controls.Add(Me.lblexamsenabled)
        Me.Controls.Add(Me.txtexamsenabled)
        Me.Controls.Add(Me.chkfinalexam)
        Me.Controls.Add(Me.chkbookmarked)
        Me.Controls.Add(Me.chkincorrect)
        Me.Controls.Add(Me.chklogin)
        Me.Controls.Add(Me.chkschedule)
        Me.Controls.Add(Me.txtstarttime)
        Me.Controls.Add(Me.chkgeolocation)
        Me.Controls.Add(Me.chkimagecasting)
        Me.Controls.Add(Me.chkvideocasting)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.butclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmexamconf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chklearnmode As System.Windows.Forms.CheckBox
    Friend WithEvents chkexammode As System.Windows.Forms.CheckBox
    Friend WithEvents lblexams As System.Windows.Forms.Label
    Friend WithEvents txtexams As System.Windows.Forms.TextBox
    Friend WithEvents lblexamsenabled As System.Windows.Forms.Label
    Friend WithEvents txtexamsenabled As System.Windows.Forms.TextBox
    Friend WithEvents chkfinalexam As System.Windows.Forms.CheckBox
    Friend WithEvents chkbookmarked As System.Windows.Forms.CheckBox
    Friend WithEvents chkincorrect As System.Windows.Forms.CheckBox
    Friend WithEvents chklogin As System.Windows.Forms.CheckBox
    Friend WithEvents chkschedule As System.Windows.Forms.CheckBox
    Friend WithEvents txtstarttime As System.Windows.Forms.TextBox
    Friend WithEvents chkgeolocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkimagecasting As System.Windows.Forms.CheckBox
    Friend WithEvents chkvideocasting As System.Windows.Forms.CheckBox
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button

End Class
End Namespace
