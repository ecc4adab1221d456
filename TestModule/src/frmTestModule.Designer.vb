<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestModule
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTestModule))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdImportTestUrl = New System.Windows.Forms.Button()
        Me.cmdImportTest = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTestModuleLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTestModuleUrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveTestModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewPreviousResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncResultsWithServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCustomLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToDefaultLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginAsAuthorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisclaimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddCustomLogoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToDefaultLogoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.6601!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.80333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.53657!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 617)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 3)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 570)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(978, 44)
        Me.Panel3.TabIndex = 7
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 324.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 252.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdExit, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblcopyright, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblVersion, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(976, 42)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdExit.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(762, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(175, 34)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit Application"
        Me.ToolTip1.SetToolTip(Me.cmdExit, "Click to exit the application")
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'lblcopyright
        '
        Me.lblcopyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblcopyright.AutoSize = True
        Me.lblcopyright.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyright.Location = New System.Drawing.Point(527, 11)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(69, 19)
        Me.lblcopyright.TabIndex = 4
        Me.lblcopyright.Text = "copyright"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(284, 11)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(72, 19)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "lblVersion"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(100, 11)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(41, 20)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "Open Web Help")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox1, 3)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(978, 110)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 445)
        Me.Panel1.TabIndex = 10
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PanelMain, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(978, 445)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(3, 103)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(972, 339)
        Me.PanelMain.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.PanelMain, "Test Module Options")
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(972, 44)
        Me.Panel4.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.60452!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.39548!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 264.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.cmdImportTestUrl, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmdImportTest, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(970, 42)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'cmdImportTestUrl
        '
        Me.cmdImportTestUrl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdImportTestUrl.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportTestUrl.Image = CType(resources.GetObject("cmdImportTestUrl.Image"), System.Drawing.Image)
        Me.cmdImportTestUrl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportTestUrl.Location = New System.Drawing.Point(440, 4)
        Me.cmdImportTestUrl.Name = "cmdImportTestUrl"
        Me.cmdImportTestUrl.Size = New System.Drawing.Size(245, 34)
        Me.cmdImportTestUrl.TabIndex = 7
        Me.cmdImportTestUrl.Text = "Import Test Module (URL)"
        Me.ToolTip1.SetToolTip(Me.cmdImportTestUrl, "Click to import test module from the web by providing the URL. File will have .au" & _
        "th extension.")
        Me.cmdImportTestUrl.UseVisualStyleBackColor = True
        '
        'cmdImportTest
        '
        Me.cmdImportTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdImportTest.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportTest.Image = CType(resources.GetObject("cmdImportTest.Image"), System.Drawing.Image)
        Me.cmdImportTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportTest.Location = New System.Drawing.Point(715, 4)
        Me.cmdImportTest.Name = "cmdImportTest"
        Me.cmdImportTest.Size = New System.Drawing.Size(245, 34)
        Me.cmdImportTest.TabIndex = 1
        Me.cmdImportTest.Text = "Import Test Module (Local)"
        Me.ToolTip1.SetToolTip(Me.cmdImportTest, "Click to import test module from local system. File will have .auth extension.")
        Me.cmdImportTest.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Book Antiqua", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(31, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(358, 19)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "Test Modules Currently Installed On Your System"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(972, 44)
        Me.Panel2.TabIndex = 2
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.MenuStrip1.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExamToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 25)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestModuleToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(41, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'TestModuleToolStripMenuItem
        '
        Me.TestModuleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTestModuleLocalToolStripMenuItem, Me.AddTestModuleUrlToolStripMenuItem, Me.RemoveTestModuleToolStripMenuItem})
        Me.TestModuleToolStripMenuItem.Name = "TestModuleToolStripMenuItem"
        Me.TestModuleToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TestModuleToolStripMenuItem.Text = "Test Module"
        Me.TestModuleToolStripMenuItem.ToolTipText = "Test Module Options"
        '
        'AddTestModuleLocalToolStripMenuItem
        '
        Me.AddTestModuleLocalToolStripMenuItem.Name = "AddTestModuleLocalToolStripMenuItem"
        Me.AddTestModuleLocalToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AddTestModuleLocalToolStripMenuItem.Text = "Import Test Module (Local)"
        Me.AddTestModuleLocalToolStripMenuItem.ToolTipText = "Click to import test module from local system. File will have .auth extension."
        '
        'AddTestModuleUrlToolStripMenuItem
        '
        Me.AddTestModuleUrlToolStripMenuItem.Name = "AddTestModuleUrlToolStripMenuItem"
        Me.AddTestModuleUrlToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AddTestModuleUrlToolStripMenuItem.Text = "Import Test Module (URL)"
        Me.AddTestModuleUrlToolStripMenuItem.ToolTipText = "Click to import test module from the web by providing the URL. File will have .au" & _
    "th extension."
        '
        'RemoveTestModuleToolStripMenuItem
        '
        Me.RemoveTestModuleToolStripMenuItem.Name = "RemoveTestModuleToolStripMenuItem"
        Me.RemoveTestModuleToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RemoveTestModuleToolStripMenuItem.Text = "Remove Test Module"
        Me.RemoveTestModuleToolStripMenuItem.ToolTipText = "Click to remove the selected exam"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit Application"
        Me.ExitToolStripMenuItem.ToolTipText = "Click to exit the application"
        '
        'ExamToolStripMenuItem
        '
        Me.ExamToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExamConfigurationToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.ViewPreviousResultsToolStripMenuItem, Me.SyncResultsWithServerToolStripMenuItem})
        Me.ExamToolStripMenuItem.Name = "ExamToolStripMenuItem"
        Me.ExamToolStripMenuItem.Size = New System.Drawing.Size(53, 21)
        Me.ExamToolStripMenuItem.Text = "Exam"
        '
        'ExamConfigurationToolStripMenuItem
        '
        Me.ExamConfigurationToolStripMenuItem.Name = "ExamConfigurationToolStripMenuItem"
        Me.ExamConfigurationToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ExamConfigurationToolStripMenuItem.Text = "Exam Configuration"
        Me.ExamConfigurationToolStripMenuItem.ToolTipText = "Set exam configuration options (number of questions per exam, exam time, pass per" & _
    "centage etc), " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "allowed exam modes (learn, exam), permitted buttons (review, pause" & _
    " timer, bookmarking etc)"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.PropertiesToolStripMenuItem.Text = "Exam Details"
        Me.PropertiesToolStripMenuItem.ToolTipText = "View selected exam details like number of questions, categories, pass percentage " & _
    "etc."
        '
        'ViewPreviousResultsToolStripMenuItem
        '
        Me.ViewPreviousResultsToolStripMenuItem.Name = "ViewPreviousResultsToolStripMenuItem"
        Me.ViewPreviousResultsToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ViewPreviousResultsToolStripMenuItem.Text = "View Previous Results"
        Me.ViewPreviousResultsToolStripMenuItem.ToolTipText = "View saved results for selected exam."
        '
        'SyncResultsWithServerToolStripMenuItem
        '
        Me.SyncResultsWithServerToolStripMenuItem.Name = "SyncResultsWithServerToolStripMenuItem"
        Me.SyncResultsWithServerToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SyncResultsWithServerToolStripMenuItem.Text = "Sync Results with Server"
        Me.SyncResultsWithServerToolStripMenuItem.ToolTipText = "Sync the results saved locally with server."
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCustomLogoToolStripMenuItem, Me.ResetToDefaultLogoToolStripMenuItem, Me.LoginAsAuthorToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(67, 21)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'AddCustomLogoToolStripMenuItem
        '
        Me.AddCustomLogoToolStripMenuItem.Name = "AddCustomLogoToolStripMenuItem"
        Me.AddCustomLogoToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.AddCustomLogoToolStripMenuItem.Text = "Add Custom Logo"
        Me.AddCustomLogoToolStripMenuItem.ToolTipText = "Add your own logo as header image."
        '
        'ResetToDefaultLogoToolStripMenuItem
        '
        Me.ResetToDefaultLogoToolStripMenuItem.Name = "ResetToDefaultLogoToolStripMenuItem"
        Me.ResetToDefaultLogoToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ResetToDefaultLogoToolStripMenuItem.Text = "Reset to Default Logo"
        Me.ResetToDefaultLogoToolStripMenuItem.ToolTipText = "Reset header image to LannoZo default logo."
        '
        'LoginAsAuthorToolStripMenuItem
        '
        Me.LoginAsAuthorToolStripMenuItem.Name = "LoginAsAuthorToolStripMenuItem"
        Me.LoginAsAuthorToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.LoginAsAuthorToolStripMenuItem.Text = "Login As Author"
        Me.LoginAsAuthorToolStripMenuItem.ToolTipText = "Login as an Author/Admin to use the Author module."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FlowChartToolStripMenuItem, Me.DisclaimerToolStripMenuItem, Me.ViewHelpToolStripMenuItem, Me.VersionHistoryToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(49, 21)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'FlowChartToolStripMenuItem
        '
        Me.FlowChartToolStripMenuItem.Name = "FlowChartToolStripMenuItem"
        Me.FlowChartToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.FlowChartToolStripMenuItem.Text = "Quick Start"
        '
        'DisclaimerToolStripMenuItem
        '
        Me.DisclaimerToolStripMenuItem.Name = "DisclaimerToolStripMenuItem"
        Me.DisclaimerToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DisclaimerToolStripMenuItem.Text = "Disclaimer"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View Help"
        '
        'VersionHistoryToolStripMenuItem
        '
        Me.VersionHistoryToolStripMenuItem.Name = "VersionHistoryToolStripMenuItem"
        Me.VersionHistoryToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.VersionHistoryToolStripMenuItem.Text = "Version History"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Updates"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCustomLogoToolStripMenuItem1, Me.ResetToDefaultLogoToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(199, 48)
        '
        'AddCustomLogoToolStripMenuItem1
        '
        Me.AddCustomLogoToolStripMenuItem1.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddCustomLogoToolStripMenuItem1.Name = "AddCustomLogoToolStripMenuItem1"
        Me.AddCustomLogoToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.AddCustomLogoToolStripMenuItem1.Text = "Add Custom Logo"
        '
        'ResetToDefaultLogoToolStripMenuItem1
        '
        Me.ResetToDefaultLogoToolStripMenuItem1.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetToDefaultLogoToolStripMenuItem1.Name = "ResetToDefaultLogoToolStripMenuItem1"
        Me.ResetToDefaultLogoToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ResetToDefaultLogoToolStripMenuItem1.Text = "Reset to Default Logo"
        '
        'frmTestModule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(984, 642)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1000, 680)
        Me.Name = "frmTestModule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Computer Based Test Software"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents cmdImportTest As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisclaimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExamConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewPreviousResultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdImportTestUrl As System.Windows.Forms.Button
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCustomLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToDefaultLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAsAuthorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TestModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTestModuleLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTestModuleUrlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveTestModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddCustomLogoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToDefaultLogoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncResultsWithServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
