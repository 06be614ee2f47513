Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Wizard1 As Gui.Wizard.Wizard
    Friend WithEvents InfoPage1 As Gui.Wizard.InfoPage
    Friend WithEvents Intro As Gui.Wizard.WizardPage
    Friend WithEvents InfoPage2 As Gui.Wizard.InfoPage
    Friend WithEvents Header1 As Gui.Wizard.Header
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TempPath As Gui.Wizard.WizardPage
    Friend WithEvents Download As Gui.Wizard.WizardPage
    Friend WithEvents Header2 As Gui.Wizard.Header
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDown As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pbState As System.Windows.Forms.ProgressBar
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents Extract As Gui.Wizard.WizardPage
    Friend WithEvents Header3 As Gui.Wizard.Header
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents lblZIP As System.Windows.Forms.Label
    Friend WithEvents pbDir As System.Windows.Forms.ProgressBar
    Friend WithEvents pbZIP As System.Windows.Forms.ProgressBar
    Friend WithEvents DBinfo As Gui.Wizard.WizardPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTEST As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tboxPass As System.Windows.Forms.TextBox
    Friend WithEvents tboxUser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tboxDB As System.Windows.Forms.TextBox
    Friend WithEvents tboxServer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Header4 As Gui.Wizard.Header
    Friend WithEvents CreateSchema As Gui.Wizard.WizardPage
    Friend WithEvents Header5 As Gui.Wizard.Header
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblBCP As System.Windows.Forms.Label
    Friend WithEvents btnBCP As System.Windows.Forms.Button
    Friend WithEvents tboxBCP As System.Windows.Forms.TextBox
    Friend WithEvents btnCreateSchema As System.Windows.Forms.Button
    Friend WithEvents LoadData As Gui.Wizard.WizardPage
    Friend WithEvents Header6 As Gui.Wizard.Header
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbLoadDir As System.Windows.Forms.ProgressBar
    Friend WithEvents txtLoadDir As System.Windows.Forms.Label
    Friend WithEvents lblT1File As System.Windows.Forms.Label
    Friend WithEvents pbT1File As System.Windows.Forms.ProgressBar
    Friend WithEvents FIPS As Gui.Wizard.WizardPage
    Friend WithEvents Header7 As Gui.Wizard.Header
    Friend WithEvents btnFips As System.Windows.Forms.Button
    Friend WithEvents lblFIPS As System.Windows.Forms.Label
    Friend WithEvents Indexing As Gui.Wizard.WizardPage
    Friend WithEvents Header8 As Gui.Wizard.Header
    Friend WithEvents btnIndex As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Finished As Gui.Wizard.WizardPage
    Friend WithEvents Header9 As Gui.Wizard.Header
    Friend WithEvents Label7 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Main))
        Me.Wizard1 = New Gui.Wizard.Wizard
        Me.CreateSchema = New Gui.Wizard.WizardPage
        Me.btnCreateSchema = New System.Windows.Forms.Button
        Me.btnBCP = New System.Windows.Forms.Button
        Me.tboxBCP = New System.Windows.Forms.TextBox
        Me.lblBCP = New System.Windows.Forms.Label
        Me.Header5 = New Gui.Wizard.Header
        Me.DBinfo = New Gui.Wizard.WizardPage
        Me.Header4 = New Gui.Wizard.Header
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tboxPass = New System.Windows.Forms.TextBox
        Me.tboxUser = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tboxDB = New System.Windows.Forms.TextBox
        Me.tboxServer = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnTEST = New System.Windows.Forms.Button
        Me.Extract = New Gui.Wizard.WizardPage
        Me.pbZIP = New System.Windows.Forms.ProgressBar
        Me.pbDir = New System.Windows.Forms.ProgressBar
        Me.lblZIP = New System.Windows.Forms.Label
        Me.lblDir = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Header3 = New Gui.Wizard.Header
        Me.Download = New Gui.Wizard.WizardPage
        Me.lblState = New System.Windows.Forms.Label
        Me.pbState = New System.Windows.Forms.ProgressBar
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblDown = New System.Windows.Forms.Label
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.Header2 = New Gui.Wizard.Header
        Me.TempPath = New Gui.Wizard.WizardPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblPath = New System.Windows.Forms.Label
        Me.Header1 = New Gui.Wizard.Header
        Me.Intro = New Gui.Wizard.WizardPage
        Me.InfoPage2 = New Gui.Wizard.InfoPage
        Me.Finished = New Gui.Wizard.WizardPage
        Me.Header9 = New Gui.Wizard.Header
        Me.Indexing = New Gui.Wizard.WizardPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnIndex = New System.Windows.Forms.Button
        Me.Header8 = New Gui.Wizard.Header
        Me.FIPS = New Gui.Wizard.WizardPage
        Me.lblFIPS = New System.Windows.Forms.Label
        Me.btnFips = New System.Windows.Forms.Button
        Me.Header7 = New Gui.Wizard.Header
        Me.LoadData = New Gui.Wizard.WizardPage
        Me.lblT1File = New System.Windows.Forms.Label
        Me.pbT1File = New System.Windows.Forms.ProgressBar
        Me.txtLoadDir = New System.Windows.Forms.Label
        Me.pbLoadDir = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLoad = New System.Windows.Forms.Button
        Me.Header6 = New Gui.Wizard.Header
        Me.InfoPage1 = New Gui.Wizard.InfoPage
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog
        Me.ofd = New System.Windows.Forms.OpenFileDialog
        Me.Wizard1.SuspendLayout()
        Me.CreateSchema.SuspendLayout()
        Me.DBinfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Extract.SuspendLayout()
        Me.Download.SuspendLayout()
        Me.TempPath.SuspendLayout()
        Me.Intro.SuspendLayout()
        Me.Finished.SuspendLayout()
        Me.Indexing.SuspendLayout()
        Me.FIPS.SuspendLayout()
        Me.LoadData.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Controls.Add(Me.FIPS)
        Me.Wizard1.Controls.Add(Me.LoadData)
        Me.Wizard1.Controls.Add(Me.CreateSchema)
        Me.Wizard1.Controls.Add(Me.DBinfo)
        Me.Wizard1.Controls.Add(Me.Extract)
        Me.Wizard1.Controls.Add(Me.Download)
        Me.Wizard1.Controls.Add(Me.TempPath)
        Me.Wizard1.Controls.Add(Me.Intro)
        Me.Wizard1.Controls.Add(Me.Finished)
        Me.Wizard1.Controls.Add(Me.Indexing)
        Me.Wizard1.Controls.Add(Me.InfoPage1)
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wizard1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New Gui.Wizard.WizardPage() {Me.Intro, Me.TempPath, Me.Download, Me.Extract, Me.DBinfo, Me.CreateSchema, Me.LoadData, Me.FIPS, Me.Indexing, Me.Finished})
        Me.Wizard1.Size = New System.Drawing.Size(504, 365)
        Me.Wizard1.TabIndex = 0
        '
        'CreateSchema
        '
        Me.CreateSchema.Controls.Add(Me.btnCreateSchema)
        Me.CreateSchema.Controls.Add(Me.btnBCP)
        Me.CreateSchema.Controls.Add(Me.tboxBCP)
        Me.CreateSchema.Controls.Add(Me.lblBCP)
        Me.CreateSchema.Controls.Add(Me.Header5)
        Me.CreateSchema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreateSchema.IsFinishPage = False
        Me.CreateSchema.Location = New System.Drawing.Point(0, 0)
        Me.CreateSchema.Name = "CreateSchema"
        Me.CreateSchema.Size = New System.Drawing.Size(504, 317)
        Me.CreateSchema.TabIndex = 7
        '
        'btnCreateSchema
        '
        Me.btnCreateSchema.Location = New System.Drawing.Point(168, 160)
        Me.btnCreateSchema.Name = "btnCreateSchema"
        Me.btnCreateSchema.Size = New System.Drawing.Size(176, 23)
        Me.btnCreateSchema.TabIndex = 4
        Me.btnCreateSchema.Text = "Install Tables and Functions"
        '
        'btnBCP
        '
        Me.btnBCP.Location = New System.Drawing.Point(448, 88)
        Me.btnBCP.Name = "btnBCP"
        Me.btnBCP.Size = New System.Drawing.Size(48, 23)
        Me.btnBCP.TabIndex = 3
        Me.btnBCP.Text = "Browse"
        '
        'tboxBCP
        '
        Me.tboxBCP.Location = New System.Drawing.Point(112, 88)
        Me.tboxBCP.Name = "tboxBCP"
        Me.tboxBCP.ReadOnly = True
        Me.tboxBCP.Size = New System.Drawing.Size(328, 21)
        Me.tboxBCP.TabIndex = 2
        Me.tboxBCP.Text = ""
        '
        'lblBCP
        '
        Me.lblBCP.Location = New System.Drawing.Point(16, 88)
        Me.lblBCP.Name = "lblBCP"
        Me.lblBCP.Size = New System.Drawing.Size(88, 23)
        Me.lblBCP.TabIndex = 1
        Me.lblBCP.Text = "Path to BCP.exe"
        Me.lblBCP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Header5
        '
        Me.Header5.BackColor = System.Drawing.SystemColors.Control
        Me.Header5.CausesValidation = False
        Me.Header5.Description = "Install or Drop and Recreate Schema"
        Me.Header5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header5.Image = CType(resources.GetObject("Header5.Image"), System.Drawing.Image)
        Me.Header5.Location = New System.Drawing.Point(0, 0)
        Me.Header5.Name = "Header5"
        Me.Header5.Size = New System.Drawing.Size(504, 64)
        Me.Header5.TabIndex = 0
        Me.Header5.Title = "Create Tables and Functions"
        '
        'DBinfo
        '
        Me.DBinfo.Controls.Add(Me.Header4)
        Me.DBinfo.Controls.Add(Me.GroupBox1)
        Me.DBinfo.Controls.Add(Me.btnTEST)
        Me.DBinfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DBinfo.IsFinishPage = False
        Me.DBinfo.Location = New System.Drawing.Point(0, 0)
        Me.DBinfo.Name = "DBinfo"
        Me.DBinfo.Size = New System.Drawing.Size(504, 317)
        Me.DBinfo.TabIndex = 6
        '
        'Header4
        '
        Me.Header4.BackColor = System.Drawing.SystemColors.Control
        Me.Header4.CausesValidation = False
        Me.Header4.Description = "Enter the connection information for SQL Server"
        Me.Header4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header4.Image = CType(resources.GetObject("Header4.Image"), System.Drawing.Image)
        Me.Header4.Location = New System.Drawing.Point(0, 0)
        Me.Header4.Name = "Header4"
        Me.Header4.Size = New System.Drawing.Size(504, 64)
        Me.Header4.TabIndex = 16
        Me.Header4.Title = "You must create the empty database before completing this step."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tboxPass)
        Me.GroupBox1.Controls.Add(Me.tboxUser)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.tboxDB)
        Me.GroupBox1.Controls.Add(Me.tboxServer)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(112, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(256, 152)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Database"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "DB Password"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tboxPass
        '
        Me.tboxPass.Location = New System.Drawing.Point(120, 88)
        Me.tboxPass.Name = "tboxPass"
        Me.tboxPass.TabIndex = 10
        Me.tboxPass.Text = ""
        '
        'tboxUser
        '
        Me.tboxUser.Location = New System.Drawing.Point(120, 56)
        Me.tboxUser.Name = "tboxUser"
        Me.tboxUser.TabIndex = 8
        Me.tboxUser.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(48, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "DB Server"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(48, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "DB Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tboxDB
        '
        Me.tboxDB.Location = New System.Drawing.Point(120, 120)
        Me.tboxDB.Name = "tboxDB"
        Me.tboxDB.TabIndex = 12
        Me.tboxDB.Text = ""
        '
        'tboxServer
        '
        Me.tboxServer.Location = New System.Drawing.Point(120, 24)
        Me.tboxServer.Name = "tboxServer"
        Me.tboxServer.TabIndex = 6
        Me.tboxServer.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(56, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "DB User"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnTEST
        '
        Me.btnTEST.Location = New System.Drawing.Point(200, 264)
        Me.btnTEST.Name = "btnTEST"
        Me.btnTEST.Size = New System.Drawing.Size(104, 23)
        Me.btnTEST.TabIndex = 14
        Me.btnTEST.Text = "Test Connection"
        '
        'Extract
        '
        Me.Extract.Controls.Add(Me.pbZIP)
        Me.Extract.Controls.Add(Me.pbDir)
        Me.Extract.Controls.Add(Me.lblZIP)
        Me.Extract.Controls.Add(Me.lblDir)
        Me.Extract.Controls.Add(Me.Button3)
        Me.Extract.Controls.Add(Me.Header3)
        Me.Extract.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Extract.IsFinishPage = False
        Me.Extract.Location = New System.Drawing.Point(0, 0)
        Me.Extract.Name = "Extract"
        Me.Extract.Size = New System.Drawing.Size(504, 317)
        Me.Extract.TabIndex = 5
        '
        'pbZIP
        '
        Me.pbZIP.Location = New System.Drawing.Point(8, 112)
        Me.pbZIP.Name = "pbZIP"
        Me.pbZIP.Size = New System.Drawing.Size(488, 23)
        Me.pbZIP.TabIndex = 5
        '
        'pbDir
        '
        Me.pbDir.Location = New System.Drawing.Point(8, 187)
        Me.pbDir.Name = "pbDir"
        Me.pbDir.Size = New System.Drawing.Size(488, 23)
        Me.pbDir.TabIndex = 4
        '
        'lblZIP
        '
        Me.lblZIP.Location = New System.Drawing.Point(8, 80)
        Me.lblZIP.Name = "lblZIP"
        Me.lblZIP.Size = New System.Drawing.Size(488, 16)
        Me.lblZIP.TabIndex = 3
        Me.lblZIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDir
        '
        Me.lblDir.Location = New System.Drawing.Point(8, 147)
        Me.lblDir.Name = "lblDir"
        Me.lblDir.Size = New System.Drawing.Size(488, 23)
        Me.lblDir.TabIndex = 2
        Me.lblDir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(216, 224)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 24)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Extract"
        '
        'Header3
        '
        Me.Header3.BackColor = System.Drawing.SystemColors.Control
        Me.Header3.CausesValidation = False
        Me.Header3.Description = "Unzip Type 1 and Type 2 Records"
        Me.Header3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header3.Image = CType(resources.GetObject("Header3.Image"), System.Drawing.Image)
        Me.Header3.Location = New System.Drawing.Point(0, 0)
        Me.Header3.Name = "Header3"
        Me.Header3.Size = New System.Drawing.Size(504, 64)
        Me.Header3.TabIndex = 0
        Me.Header3.Title = "Extract"
        '
        'Download
        '
        Me.Download.Controls.Add(Me.lblState)
        Me.Download.Controls.Add(Me.pbState)
        Me.Download.Controls.Add(Me.Button2)
        Me.Download.Controls.Add(Me.lblDown)
        Me.Download.Controls.Add(Me.pb)
        Me.Download.Controls.Add(Me.Header2)
        Me.Download.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Download.IsFinishPage = False
        Me.Download.Location = New System.Drawing.Point(0, 0)
        Me.Download.Name = "Download"
        Me.Download.Size = New System.Drawing.Size(504, 317)
        Me.Download.TabIndex = 4
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(8, 152)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(488, 23)
        Me.lblState.TabIndex = 5
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbState
        '
        Me.pbState.Location = New System.Drawing.Point(8, 187)
        Me.pbState.Name = "pbState"
        Me.pbState.Size = New System.Drawing.Size(488, 23)
        Me.pbState.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(216, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 24)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Download"
        '
        'lblDown
        '
        Me.lblDown.Location = New System.Drawing.Point(8, 80)
        Me.lblDown.Name = "lblDown"
        Me.lblDown.Size = New System.Drawing.Size(488, 16)
        Me.lblDown.TabIndex = 2
        Me.lblDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(8, 112)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(488, 23)
        Me.pb.TabIndex = 1
        '
        'Header2
        '
        Me.Header2.BackColor = System.Drawing.SystemColors.Control
        Me.Header2.CausesValidation = False
        Me.Header2.Description = "Begin the 5 gigabyte census download."
        Me.Header2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header2.Image = CType(resources.GetObject("Header2.Image"), System.Drawing.Image)
        Me.Header2.Location = New System.Drawing.Point(0, 0)
        Me.Header2.Name = "Header2"
        Me.Header2.Size = New System.Drawing.Size(504, 64)
        Me.Header2.TabIndex = 0
        Me.Header2.Title = "Download"
        '
        'TempPath
        '
        Me.TempPath.Controls.Add(Me.Label7)
        Me.TempPath.Controls.Add(Me.Button1)
        Me.TempPath.Controls.Add(Me.lblPath)
        Me.TempPath.Controls.Add(Me.Header1)
        Me.TempPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TempPath.IsFinishPage = False
        Me.TempPath.Location = New System.Drawing.Point(0, 0)
        Me.TempPath.Name = "TempPath"
        Me.TempPath.Size = New System.Drawing.Size(504, 317)
        Me.TempPath.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(120, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(272, 23)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Thist directory needs to be at least 25 gigabytes."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(208, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Browse"
        '
        'lblPath
        '
        Me.lblPath.Location = New System.Drawing.Point(16, 96)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(472, 16)
        Me.lblPath.TabIndex = 1
        Me.lblPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Header1
        '
        Me.Header1.BackColor = System.Drawing.SystemColors.Control
        Me.Header1.CausesValidation = False
        Me.Header1.Description = "Choose a destination folder for the TIGER/Line files."
        Me.Header1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header1.Image = CType(resources.GetObject("Header1.Image"), System.Drawing.Image)
        Me.Header1.Location = New System.Drawing.Point(0, 0)
        Me.Header1.Name = "Header1"
        Me.Header1.Size = New System.Drawing.Size(504, 64)
        Me.Header1.TabIndex = 0
        Me.Header1.Title = "Download Folder"
        '
        'Intro
        '
        Me.Intro.Controls.Add(Me.InfoPage2)
        Me.Intro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Intro.IsFinishPage = False
        Me.Intro.Location = New System.Drawing.Point(0, 0)
        Me.Intro.Name = "Intro"
        Me.Intro.Size = New System.Drawing.Size(504, 317)
        Me.Intro.TabIndex = 2
        '
        'InfoPage2
        '
        Me.InfoPage2.BackColor = System.Drawing.Color.White
        Me.InfoPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoPage2.Image = CType(resources.GetObject("InfoPage2.Image"), System.Drawing.Image)
        Me.InfoPage2.Location = New System.Drawing.Point(0, 0)
        Me.InfoPage2.Name = "InfoPage2"
        Me.InfoPage2.PageText = "Beta .02"
        Me.InfoPage2.PageTitle = "Welcome to the Tiger/Line SQL Server Install Wizard"
        Me.InfoPage2.Size = New System.Drawing.Size(504, 317)
        Me.InfoPage2.TabIndex = 0
        '
        'Finished
        '
        Me.Finished.Controls.Add(Me.Header9)
        Me.Finished.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Finished.IsFinishPage = True
        Me.Finished.Location = New System.Drawing.Point(0, 0)
        Me.Finished.Name = "Finished"
        Me.Finished.Size = New System.Drawing.Size(504, 317)
        Me.Finished.TabIndex = 11
        '
        'Header9
        '
        Me.Header9.BackColor = System.Drawing.SystemColors.Control
        Me.Header9.CausesValidation = False
        Me.Header9.Description = ""
        Me.Header9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header9.Image = CType(resources.GetObject("Header9.Image"), System.Drawing.Image)
        Me.Header9.Location = New System.Drawing.Point(0, 0)
        Me.Header9.Name = "Header9"
        Me.Header9.Size = New System.Drawing.Size(504, 64)
        Me.Header9.TabIndex = 0
        Me.Header9.Title = "Done"
        '
        'Indexing
        '
        Me.Indexing.Controls.Add(Me.Label2)
        Me.Indexing.Controls.Add(Me.btnIndex)
        Me.Indexing.Controls.Add(Me.Header8)
        Me.Indexing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Indexing.IsFinishPage = False
        Me.Indexing.Location = New System.Drawing.Point(0, 0)
        Me.Indexing.Name = "Indexing"
        Me.Indexing.Size = New System.Drawing.Size(504, 317)
        Me.Indexing.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "This will take a while."
        '
        'btnIndex
        '
        Me.btnIndex.Location = New System.Drawing.Point(200, 168)
        Me.btnIndex.Name = "btnIndex"
        Me.btnIndex.TabIndex = 1
        Me.btnIndex.Text = "Index"
        '
        'Header8
        '
        Me.Header8.BackColor = System.Drawing.SystemColors.Control
        Me.Header8.CausesValidation = False
        Me.Header8.Description = "Generate the necessary indexes."
        Me.Header8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header8.Image = CType(resources.GetObject("Header8.Image"), System.Drawing.Image)
        Me.Header8.Location = New System.Drawing.Point(0, 0)
        Me.Header8.Name = "Header8"
        Me.Header8.Size = New System.Drawing.Size(504, 64)
        Me.Header8.TabIndex = 0
        Me.Header8.Title = "Indexing"
        '
        'FIPS
        '
        Me.FIPS.Controls.Add(Me.lblFIPS)
        Me.FIPS.Controls.Add(Me.btnFips)
        Me.FIPS.Controls.Add(Me.Header7)
        Me.FIPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FIPS.IsFinishPage = False
        Me.FIPS.Location = New System.Drawing.Point(0, 0)
        Me.FIPS.Name = "FIPS"
        Me.FIPS.Size = New System.Drawing.Size(504, 317)
        Me.FIPS.TabIndex = 9
        '
        'lblFIPS
        '
        Me.lblFIPS.Location = New System.Drawing.Point(64, 120)
        Me.lblFIPS.Name = "lblFIPS"
        Me.lblFIPS.Size = New System.Drawing.Size(392, 23)
        Me.lblFIPS.TabIndex = 2
        Me.lblFIPS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFips
        '
        Me.btnFips.Location = New System.Drawing.Point(216, 184)
        Me.btnFips.Name = "btnFips"
        Me.btnFips.TabIndex = 1
        Me.btnFips.Text = "Run"
        '
        'Header7
        '
        Me.Header7.BackColor = System.Drawing.SystemColors.Control
        Me.Header7.CausesValidation = False
        Me.Header7.Description = "Download, Extract, and Install FIPS 55 City/State/Zip Data."
        Me.Header7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header7.Image = CType(resources.GetObject("Header7.Image"), System.Drawing.Image)
        Me.Header7.Location = New System.Drawing.Point(0, 0)
        Me.Header7.Name = "Header7"
        Me.Header7.Size = New System.Drawing.Size(504, 64)
        Me.Header7.TabIndex = 0
        Me.Header7.Title = "FIPS 55 Data"
        '
        'LoadData
        '
        Me.LoadData.Controls.Add(Me.lblT1File)
        Me.LoadData.Controls.Add(Me.pbT1File)
        Me.LoadData.Controls.Add(Me.txtLoadDir)
        Me.LoadData.Controls.Add(Me.pbLoadDir)
        Me.LoadData.Controls.Add(Me.Label1)
        Me.LoadData.Controls.Add(Me.btnLoad)
        Me.LoadData.Controls.Add(Me.Header6)
        Me.LoadData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LoadData.IsFinishPage = False
        Me.LoadData.Location = New System.Drawing.Point(0, 0)
        Me.LoadData.Name = "LoadData"
        Me.LoadData.Size = New System.Drawing.Size(504, 317)
        Me.LoadData.TabIndex = 8
        '
        'lblT1File
        '
        Me.lblT1File.Location = New System.Drawing.Point(20, 168)
        Me.lblT1File.Name = "lblT1File"
        Me.lblT1File.Size = New System.Drawing.Size(464, 23)
        Me.lblT1File.TabIndex = 6
        Me.lblT1File.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbT1File
        '
        Me.pbT1File.Location = New System.Drawing.Point(20, 192)
        Me.pbT1File.Name = "pbT1File"
        Me.pbT1File.Size = New System.Drawing.Size(464, 23)
        Me.pbT1File.TabIndex = 5
        '
        'txtLoadDir
        '
        Me.txtLoadDir.Location = New System.Drawing.Point(24, 240)
        Me.txtLoadDir.Name = "txtLoadDir"
        Me.txtLoadDir.Size = New System.Drawing.Size(464, 23)
        Me.txtLoadDir.TabIndex = 4
        Me.txtLoadDir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbLoadDir
        '
        Me.pbLoadDir.Location = New System.Drawing.Point(24, 264)
        Me.pbLoadDir.Name = "pbLoadDir"
        Me.pbLoadDir.Size = New System.Drawing.Size(464, 23)
        Me.pbLoadDir.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(80, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 40)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Depending on your system, this may take several hours. To speed the load, indexes" & _
        " will be created later."
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(200, 120)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.TabIndex = 1
        Me.btnLoad.Text = "Load"
        '
        'Header6
        '
        Me.Header6.BackColor = System.Drawing.SystemColors.Control
        Me.Header6.CausesValidation = False
        Me.Header6.Description = "Load Type 1 data."
        Me.Header6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header6.Image = CType(resources.GetObject("Header6.Image"), System.Drawing.Image)
        Me.Header6.Location = New System.Drawing.Point(0, 0)
        Me.Header6.Name = "Header6"
        Me.Header6.Size = New System.Drawing.Size(504, 64)
        Me.Header6.TabIndex = 0
        Me.Header6.Title = "Load Data"
        '
        'InfoPage1
        '
        Me.InfoPage1.BackColor = System.Drawing.Color.White
        Me.InfoPage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoPage1.Image = CType(resources.GetObject("InfoPage1.Image"), System.Drawing.Image)
        Me.InfoPage1.Location = New System.Drawing.Point(0, 0)
        Me.InfoPage1.Name = "InfoPage1"
        Me.InfoPage1.PageText = "This wizard enables you to install the Tiger/Line census data."
        Me.InfoPage1.PageTitle = "Welcome to the Geocoding Wizard"
        Me.InfoPage1.Size = New System.Drawing.Size(504, 365)
        Me.InfoPage1.TabIndex = 1
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(504, 365)
        Me.Controls.Add(Me.Wizard1)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main"
        Me.Wizard1.ResumeLayout(False)
        Me.CreateSchema.ResumeLayout(False)
        Me.DBinfo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Extract.ResumeLayout(False)
        Me.Download.ResumeLayout(False)
        Me.TempPath.ResumeLayout(False)
        Me.Intro.ResumeLayout(False)
        Me.Finished.ResumeLayout(False)
        Me.Indexing.ResumeLayout(False)
        Me.FIPS.ResumeLayout(False)
        Me.LoadData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
