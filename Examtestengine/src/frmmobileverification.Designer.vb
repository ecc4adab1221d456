Namespace Examtestengine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmmobileverification
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmobileverification))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblotppass = New System.Windows.Forms.Label()
        Me.txtotppassword = New System.Windows.Forms.TextBox()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.txtmobilenumber = New System.Windows.Forms.TextBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.lblmobilenum = New System.Windows.Forms.Label()
        Me.dgcatwisescore1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgcatwisescore1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblotppass)
        Me.Panel1.Controls.Add(Me.txtotppassword)
        Me.Panel1.Controls.Add(Me.butcancel)
        Me.Panel1.Controls.Add(Me.txtmobilenumber)
        Me.Panel1.Controls.Add(Me.butok)
        Me.Panel1.Controls.Add(Me.lblmobilenum)
        Me.Panel1.Location = New System.Drawing.Point(58, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(469, 152)
        Me.Panel1.TabIndex = 4
        '
        'lblotppass
        '
        Me.lblotppass.AutoSize = True
        Me.lblotppass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotppass.Location = New System.Drawing.Point(16, 63)
        Me.lblotppass.Name = "lblotppass"
        Me.lblotppass.Size = New System.Drawing.Size(136, 16)
        Me.lblotppass.TabIndex = 4
        Me.lblotppass.Text = "Enter OTP Password:"
        '
        'txtotppassword
        '
        Me.txtotppassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotppassword.Location = New System.Drawing.Point(165, 61)
        Me.txtotppassword.Name = "txtotppassword"
        Me.txtotppassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtotppassword.Size = New System.Drawing.Size(255, 22)
        Me.txtotppassword.TabIndex = 3
        '
        'butcancel
        '
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(356, 108)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(86, 29)
        Me.butcancel.TabIndex = 2
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'txtmobilenumber
        '
        Me.txtmobilenumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmobilenumber.Location = New System.Drawing.Point(165, 20)
        Me.txtmobilenumber.Name = "txtmobilenumber"
        Me.txtmobilenumber.Size = New System.Drawing.Size(255, 22)
        Me.txtmobilenumber.TabIndex = 0
        '
        'butok
        '
        Me.butok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butok.Location = New System.Drawing.Point(264, 108)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(86, 29)
        Me.butok.TabIndex = 1
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'lblmobilenum
        '
        Me.lblmobilenum.AutoSize = True
        Me.lblmobilenum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmobilenum.Location = New System.Drawing.Point(13, 23)
        Me.lblmobilenum.Name = "lblmobilenum"
        Me.lblmobilenum.Size = New System.Drawing.Size(137, 16)
        Me.lblmobilenum.TabIndex = 0
        Me.lblmobilenum.Text = "Enter Mobile Number:"
        '
        'dgcatwisescore1
        '
        Me.dgcatwisescore1.AllowUserToAddRows = False
        Me.dgcatwisescore1.AllowUserToDeleteRows = False
        Me.dgcatwisescore1.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcatwisescore1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgcatwisescore1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgcatwisescore1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column1})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcatwisescore1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcatwisescore1.Location = New System.Drawing.Point(94, 247)
        Me.dgcatwisescore1.Name = "dgcatwisescore1"
        Me.dgcatwisescore1.ReadOnly = True
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgcatwisescore1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgcatwisescore1.Size = New System.Drawing.Size(877, 87)
        Me.dgcatwisescore1.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.FillWeight = 77.31959!
        Me.DataGridViewTextBoxColumn1.HeaderText = "S.No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 111.3402!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Category/Sub category"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 111.3402!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Score Obtained"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Percentage obtained"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Max Score"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Pass Score"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Must Pass"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Result"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'frmmobileverification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1024, 361)
        Me.Controls.Add(Me.dgcatwisescore1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmobileverification"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Mobile Number"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgcatwisescore1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblotppass As System.Windows.Forms.Label
    Friend WithEvents txtotppassword As System.Windows.Forms.TextBox
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents txtmobilenumber As System.Windows.Forms.TextBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents lblmobilenum As System.Windows.Forms.Label
    Friend WithEvents dgcatwisescore1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
