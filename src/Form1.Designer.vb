Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelStatus = New System.Windows.Forms.Panel()
        Me.iconUSB = New System.Windows.Forms.PictureBox()
        Me.iconAuthentication = New System.Windows.Forms.PictureBox()
        Me.iconStatus = New System.Windows.Forms.PictureBox()
        Me.iconConnection = New System.Windows.Forms.PictureBox()
        Me.LabelUSB = New System.Windows.Forms.Label()
        Me.LabelAuthentication = New System.Windows.Forms.Label()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.LabelConnection = New System.Windows.Forms.Label()
        Me.panelLog = New System.Windows.Forms.Panel()
        Me.LabelLog = New System.Windows.Forms.Label()
        Me.panelLink = New System.Windows.Forms.Panel()
        Me.LinkLabelWebsite = New System.Windows.Forms.LinkLabel()
        Me.TabControlBar = New System.Windows.Forms.TabControl()
        Me.TabPageLogin = New System.Windows.Forms.TabPage()
        Me.ButtonLogin = New System.Windows.Forms.Button()
        Me.TextBoxLoginPassword = New System.Windows.Forms.TextBox()
        Me.TextBoxLoginUsername = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageMain = New System.Windows.Forms.TabPage()
        Me.LabelMainOkToUpload = New System.Windows.Forms.Label()
        Me.RichTextBoxMainNotice = New System.Windows.Forms.RichTextBox()
        Me.LinkLabelMainScan = New System.Windows.Forms.LinkLabel()
        Me.LabelMainOrStart = New System.Windows.Forms.Label()
        Me.ButtonMainManualUpload = New System.Windows.Forms.Button()
        Me.LinkLabelMainLoggedIn = New System.Windows.Forms.LinkLabel()
        Me.LabelYouAreLoggedIn = New System.Windows.Forms.Label()
        Me.LabelMainInstructions = New System.Windows.Forms.Label()
        Me.TabPageAccounts = New System.Windows.Forms.TabPage()
        Me.SplitContainerAccounts = New System.Windows.Forms.SplitContainer()
        Me.LinkLabelAccountsBack = New System.Windows.Forms.LinkLabel()
        Me.DataGridViewAccounts = New System.Windows.Forms.DataGridView()
        Me.account_loggedin = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.account_username = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_verified = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_action = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.account_token = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageHistory = New System.Windows.Forms.TabPage()
        Me.SplitContainerHistory = New System.Windows.Forms.SplitContainer()
        Me.LinkLabelHistoryBack = New System.Windows.Forms.LinkLabel()
        Me.DataGridViewHistory = New System.Windows.Forms.DataGridView()
        Me.historywhen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.histusername = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.histaction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.histdetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.histresults = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageLogs = New System.Windows.Forms.TabPage()
        Me.SplitContainerLogs = New System.Windows.Forms.SplitContainer()
        Me.LinkLabelLogsViewAll = New System.Windows.Forms.LinkLabel()
        Me.LabelLogTitle = New System.Windows.Forms.Label()
        Me.LinkLabelLogsRefresh = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelLogsBack = New System.Windows.Forms.LinkLabel()
        Me.TextBoxLogFile = New System.Windows.Forms.TextBox()
        Me.TabPageAbout = New System.Windows.Forms.TabPage()
        Me.TextBoxAboutLegal = New System.Windows.Forms.TextBox()
        Me.LabelAboutDesc = New System.Windows.Forms.Label()
        Me.LabelAboutAlnoRex = New System.Windows.Forms.Label()
        Me.LabelAboutTitle = New System.Windows.Forms.Label()
        Me.LabelAboutVersion = New System.Windows.Forms.Label()
        Me.TabPageSupport = New System.Windows.Forms.TabPage()
        Me.LinkLabelSupportEmail = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelRemoteSupport = New System.Windows.Forms.LinkLabel()
        Me.LabelSupportInfo1 = New System.Windows.Forms.Label()
        Me.LabelSupportPhone = New System.Windows.Forms.Label()
        Me.ButtonSupportCopy = New System.Windows.Forms.Button()
        Me.LabelSupportComputerInfo = New System.Windows.Forms.Label()
        Me.TextBoxSupportComputerInfo = New System.Windows.Forms.TextBox()
        Me.LabelSupportTitle = New System.Windows.Forms.Label()
        Me.LabelSupportVersion = New System.Windows.Forms.Label()
        Me.TabPageUploading = New System.Windows.Forms.TabPage()
        Me.LabelUploadingStatus = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabPageUploadComplete = New System.Windows.Forms.TabPage()
        Me.LinkLabelUploadCompleteCopyLink = New System.Windows.Forms.LinkLabel()
        Me.TextBoxUploadCompletedURL = New System.Windows.Forms.TextBox()
        Me.LabelUploadCompleteInstructions = New System.Windows.Forms.Label()
        Me.ButtonUploadComplete = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitContextMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panelStatus.SuspendLayout()
        CType(Me.iconUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconAuthentication, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconConnection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLog.SuspendLayout()
        Me.panelLink.SuspendLayout()
        Me.TabControlBar.SuspendLayout()
        Me.TabPageLogin.SuspendLayout()
        Me.TabPageMain.SuspendLayout()
        Me.TabPageAccounts.SuspendLayout()
        CType(Me.SplitContainerAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerAccounts.Panel1.SuspendLayout()
        Me.SplitContainerAccounts.Panel2.SuspendLayout()
        Me.SplitContainerAccounts.SuspendLayout()
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageHistory.SuspendLayout()
        CType(Me.SplitContainerHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerHistory.Panel1.SuspendLayout()
        Me.SplitContainerHistory.Panel2.SuspendLayout()
        Me.SplitContainerHistory.SuspendLayout()
        CType(Me.DataGridViewHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageLogs.SuspendLayout()
        CType(Me.SplitContainerLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerLogs.Panel1.SuspendLayout()
        Me.SplitContainerLogs.Panel2.SuspendLayout()
        Me.SplitContainerLogs.SuspendLayout()
        Me.TabPageAbout.SuspendLayout()
        Me.TabPageSupport.SuspendLayout()
        Me.TabPageUploading.SuspendLayout()
        Me.TabPageUploadComplete.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(794, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem, Me.UploadToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'UploadToolStripMenuItem
        '
        Me.UploadToolStripMenuItem.Name = "UploadToolStripMenuItem"
        Me.UploadToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.UploadToolStripMenuItem.Text = "Upload"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountsToolStripMenuItem, Me.HistoryToolStripMenuItem, Me.LogsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'AccountsToolStripMenuItem
        '
        Me.AccountsToolStripMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.AccountsToolStripMenuItem.Text = "Accounts"
        '
        'HistoryToolStripMenuItem
        '
        Me.HistoryToolStripMenuItem.Name = "HistoryToolStripMenuItem"
        Me.HistoryToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.HistoryToolStripMenuItem.Text = "History"
        '
        'LogsToolStripMenuItem
        '
        Me.LogsToolStripMenuItem.Name = "LogsToolStripMenuItem"
        Me.LogsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.LogsToolStripMenuItem.Text = "Logs"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.SupportToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.SupportToolStripMenuItem.Text = "Support"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.panelStatus, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panelLog, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.panelLink, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControlBar, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(794, 437)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'panelStatus
        '
        Me.panelStatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelStatus.Controls.Add(Me.iconUSB)
        Me.panelStatus.Controls.Add(Me.iconAuthentication)
        Me.panelStatus.Controls.Add(Me.iconStatus)
        Me.panelStatus.Controls.Add(Me.iconConnection)
        Me.panelStatus.Controls.Add(Me.LabelUSB)
        Me.panelStatus.Controls.Add(Me.LabelAuthentication)
        Me.panelStatus.Controls.Add(Me.LabelStatus)
        Me.panelStatus.Controls.Add(Me.LabelConnection)
        Me.panelStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelStatus.Location = New System.Drawing.Point(597, 3)
        Me.panelStatus.Name = "panelStatus"
        Me.panelStatus.Size = New System.Drawing.Size(194, 401)
        Me.panelStatus.TabIndex = 0
        '
        'iconUSB
        '
        Me.iconUSB.BackColor = System.Drawing.Color.Transparent
        Me.iconUSB.Image = My.Resources.Resources.grey
        Me.iconUSB.Location = New System.Drawing.Point(21, 254)
        Me.iconUSB.Name = "iconUSB"
        Me.iconUSB.Size = New System.Drawing.Size(25, 25)
        Me.iconUSB.TabIndex = 7
        Me.iconUSB.TabStop = False
        '
        'iconAuthentication
        '
        Me.iconAuthentication.BackColor = System.Drawing.Color.Transparent
        Me.iconAuthentication.Image = My.Resources.Resources.grey
        Me.iconAuthentication.Location = New System.Drawing.Point(21, 179)
        Me.iconAuthentication.Name = "iconAuthentication"
        Me.iconAuthentication.Size = New System.Drawing.Size(25, 25)
        Me.iconAuthentication.TabIndex = 6
        Me.iconAuthentication.TabStop = False
        '
        'iconStatus
        '
        Me.iconStatus.BackColor = System.Drawing.Color.Transparent
        Me.iconStatus.Image = My.Resources.Resources.grey
        Me.iconStatus.Location = New System.Drawing.Point(21, 100)
        Me.iconStatus.Name = "iconStatus"
        Me.iconStatus.Size = New System.Drawing.Size(25, 25)
        Me.iconStatus.TabIndex = 5
        Me.iconStatus.TabStop = False
        '
        'iconConnection
        '
        Me.iconConnection.BackColor = System.Drawing.Color.Transparent
        Me.iconConnection.Image = My.Resources.Resources.grey
        Me.iconConnection.Location = New System.Drawing.Point(21, 23)
        Me.iconConnection.Name = "iconConnection"
        Me.iconConnection.Size = New System.Drawing.Size(25, 25)
        Me.iconConnection.TabIndex = 4
        Me.iconConnection.TabStop = False
        '
        'LabelUSB
        '
        Me.LabelUSB.AutoSize = True
        Me.LabelUSB.Font = New System.Drawing.Font("Calibri", 14.0!)
        Me.LabelUSB.Location = New System.Drawing.Point(52, 255)
        Me.LabelUSB.Name = "LabelUSB"
        Me.LabelUSB.Size = New System.Drawing.Size(41, 23)
        Me.LabelUSB.TabIndex = 3
        Me.LabelUSB.Text = "USB"
        '
        'LabelAuthentication
        '
        Me.LabelAuthentication.AutoSize = True
        Me.LabelAuthentication.Font = New System.Drawing.Font("Calibri", 14.0!)
        Me.LabelAuthentication.Location = New System.Drawing.Point(52, 178)
        Me.LabelAuthentication.Name = "LabelAuthentication"
        Me.LabelAuthentication.Size = New System.Drawing.Size(125, 23)
        Me.LabelAuthentication.TabIndex = 2
        Me.LabelAuthentication.Text = "Authentication"
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Calibri", 14.0!)
        Me.LabelStatus.Location = New System.Drawing.Point(52, 101)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(58, 23)
        Me.LabelStatus.TabIndex = 1
        Me.LabelStatus.Text = "Status"
        '
        'LabelConnection
        '
        Me.LabelConnection.AutoSize = True
        Me.LabelConnection.Font = New System.Drawing.Font("Calibri", 14.0!)
        Me.LabelConnection.Location = New System.Drawing.Point(52, 24)
        Me.LabelConnection.Name = "LabelConnection"
        Me.LabelConnection.Size = New System.Drawing.Size(98, 23)
        Me.LabelConnection.TabIndex = 0
        Me.LabelConnection.Text = "Connection"
        '
        'panelLog
        '
        Me.panelLog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelLog.Controls.Add(Me.LabelLog)
        Me.panelLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLog.Location = New System.Drawing.Point(3, 410)
        Me.panelLog.Name = "panelLog"
        Me.panelLog.Size = New System.Drawing.Size(588, 24)
        Me.panelLog.TabIndex = 2
        '
        'LabelLog
        '
        Me.LabelLog.AutoSize = True
        Me.LabelLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelLog.Location = New System.Drawing.Point(9, 4)
        Me.LabelLog.Name = "LabelLog"
        Me.LabelLog.Size = New System.Drawing.Size(107, 13)
        Me.LabelLog.TabIndex = 0
        Me.LabelLog.Text = "Application Starting..."
        '
        'panelLink
        '
        Me.panelLink.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelLink.Controls.Add(Me.LinkLabelWebsite)
        Me.panelLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLink.Location = New System.Drawing.Point(597, 410)
        Me.panelLink.Name = "panelLink"
        Me.panelLink.Size = New System.Drawing.Size(194, 24)
        Me.panelLink.TabIndex = 3
        '
        'LinkLabelWebsite
        '
        Me.LinkLabelWebsite.AutoSize = True
        Me.LinkLabelWebsite.Location = New System.Drawing.Point(57, 5)
        Me.LinkLabelWebsite.Name = "LinkLabelWebsite"
        Me.LinkLabelWebsite.Size = New System.Drawing.Size(92, 13)
        Me.LinkLabelWebsite.TabIndex = 0
        Me.LinkLabelWebsite.TabStop = True
        Me.LinkLabelWebsite.Text = "www.results-portal.example"
        '
        'TabControlBar
        '
        Me.TabControlBar.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlBar.Controls.Add(Me.TabPageLogin)
        Me.TabControlBar.Controls.Add(Me.TabPageMain)
        Me.TabControlBar.Controls.Add(Me.TabPageAccounts)
        Me.TabControlBar.Controls.Add(Me.TabPageHistory)
        Me.TabControlBar.Controls.Add(Me.TabPageLogs)
        Me.TabControlBar.Controls.Add(Me.TabPageAbout)
        Me.TabControlBar.Controls.Add(Me.TabPageSupport)
        Me.TabControlBar.Controls.Add(Me.TabPageUploading)
        Me.TabControlBar.Controls.Add(Me.TabPageUploadComplete)
        Me.TabControlBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlBar.ItemSize = New System.Drawing.Size(0, 1)
        Me.TabControlBar.Location = New System.Drawing.Point(0, 0)
        Me.TabControlBar.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlBar.Name = "TabControlBar"
        Me.TabControlBar.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlBar.SelectedIndex = 0
        Me.TabControlBar.Size = New System.Drawing.Size(594, 407)
        Me.TabControlBar.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlBar.TabIndex = 4
        '
        'TabPageLogin
        '
        Me.TabPageLogin.BackColor = System.Drawing.Color.White
        Me.TabPageLogin.BackgroundImage = My.Resources.Resources.background
        Me.TabPageLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPageLogin.Controls.Add(Me.ButtonLogin)
        Me.TabPageLogin.Controls.Add(Me.TextBoxLoginPassword)
        Me.TabPageLogin.Controls.Add(Me.TextBoxLoginUsername)
        Me.TabPageLogin.Controls.Add(Me.Label1)
        Me.TabPageLogin.Location = New System.Drawing.Point(4, 5)
        Me.TabPageLogin.Name = "TabPageLogin"
        Me.TabPageLogin.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogin.Size = New System.Drawing.Size(586, 398)
        Me.TabPageLogin.TabIndex = 0
        Me.TabPageLogin.Text = "Login"
        '
        'ButtonLogin
        '
        Me.ButtonLogin.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLogin.Location = New System.Drawing.Point(188, 195)
        Me.ButtonLogin.Name = "ButtonLogin"
        Me.ButtonLogin.Size = New System.Drawing.Size(174, 31)
        Me.ButtonLogin.TabIndex = 3
        Me.ButtonLogin.Text = "Login"
        Me.ButtonLogin.UseVisualStyleBackColor = True
        '
        'TextBoxLoginPassword
        '
        Me.TextBoxLoginPassword.HideSelection = False
        Me.TextBoxLoginPassword.Location = New System.Drawing.Point(188, 163)
        Me.TextBoxLoginPassword.Name = "TextBoxLoginPassword"
        Me.TextBoxLoginPassword.Size = New System.Drawing.Size(174, 20)
        Me.TextBoxLoginPassword.TabIndex = 2
        Me.TextBoxLoginPassword.Text = "Password"
        '
        'TextBoxLoginUsername
        '
        Me.TextBoxLoginUsername.Location = New System.Drawing.Point(188, 137)
        Me.TextBoxLoginUsername.Name = "TextBoxLoginUsername"
        Me.TextBoxLoginUsername.Size = New System.Drawing.Size(174, 20)
        Me.TextBoxLoginUsername.TabIndex = 1
        Me.TextBoxLoginUsername.Text = "Username"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(222, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please Login"
        '
        'TabPageMain
        '
        Me.TabPageMain.BackColor = System.Drawing.Color.White
        Me.TabPageMain.BackgroundImage = My.Resources.Resources.background
        Me.TabPageMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPageMain.Controls.Add(Me.LabelMainOkToUpload)
        Me.TabPageMain.Controls.Add(Me.RichTextBoxMainNotice)
        Me.TabPageMain.Controls.Add(Me.LinkLabelMainScan)
        Me.TabPageMain.Controls.Add(Me.LabelMainOrStart)
        Me.TabPageMain.Controls.Add(Me.ButtonMainManualUpload)
        Me.TabPageMain.Controls.Add(Me.LinkLabelMainLoggedIn)
        Me.TabPageMain.Controls.Add(Me.LabelYouAreLoggedIn)
        Me.TabPageMain.Controls.Add(Me.LabelMainInstructions)
        Me.TabPageMain.Location = New System.Drawing.Point(4, 5)
        Me.TabPageMain.Name = "TabPageMain"
        Me.TabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMain.Size = New System.Drawing.Size(562, 414)
        Me.TabPageMain.TabIndex = 1
        Me.TabPageMain.Text = "Main"
        '
        'LabelMainOkToUpload
        '
        Me.LabelMainOkToUpload.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMainOkToUpload.ForeColor = System.Drawing.Color.Maroon
        Me.LabelMainOkToUpload.Location = New System.Drawing.Point(330, 113)
        Me.LabelMainOkToUpload.Name = "LabelMainOkToUpload"
        Me.LabelMainOkToUpload.Size = New System.Drawing.Size(157, 23)
        Me.LabelMainOkToUpload.TabIndex = 9
        Me.LabelMainOkToUpload.Text = "Not Ready To Upload"
        Me.LabelMainOkToUpload.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RichTextBoxMainNotice
        '
        Me.RichTextBoxMainNotice.BackColor = System.Drawing.Color.White
        Me.RichTextBoxMainNotice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxMainNotice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RichTextBoxMainNotice.Location = New System.Drawing.Point(27, 182)
        Me.RichTextBoxMainNotice.Name = "RichTextBoxMainNotice"
        Me.RichTextBoxMainNotice.ReadOnly = True
        Me.RichTextBoxMainNotice.Size = New System.Drawing.Size(290, 192)
        Me.RichTextBoxMainNotice.TabIndex = 8
        Me.RichTextBoxMainNotice.TabStop = False
        Me.RichTextBoxMainNotice.Text = ""
        '
        'LinkLabelMainScan
        '
        Me.LinkLabelMainScan.AutoSize = True
        Me.LinkLabelMainScan.Location = New System.Drawing.Point(60, 97)
        Me.LinkLabelMainScan.Name = "LinkLabelMainScan"
        Me.LinkLabelMainScan.Size = New System.Drawing.Size(120, 13)
        Me.LinkLabelMainScan.TabIndex = 6
        Me.LinkLabelMainScan.TabStop = True
        Me.LinkLabelMainScan.Text = "Scan Computer for USB"
        '
        'LabelMainOrStart
        '
        Me.LabelMainOrStart.AutoSize = True
        Me.LabelMainOrStart.Location = New System.Drawing.Point(39, 139)
        Me.LabelMainOrStart.Name = "LabelMainOrStart"
        Me.LabelMainOrStart.Size = New System.Drawing.Size(50, 13)
        Me.LabelMainOrStart.TabIndex = 5
        Me.LabelMainOrStart.Text = "Or start a"
        '
        'ButtonMainManualUpload
        '
        Me.ButtonMainManualUpload.Location = New System.Drawing.Point(91, 134)
        Me.ButtonMainManualUpload.Name = "ButtonMainManualUpload"
        Me.ButtonMainManualUpload.Size = New System.Drawing.Size(117, 23)
        Me.ButtonMainManualUpload.TabIndex = 4
        Me.ButtonMainManualUpload.Text = "Manual Upload"
        Me.ButtonMainManualUpload.UseVisualStyleBackColor = True
        '
        'LinkLabelMainLoggedIn
        '
        Me.LinkLabelMainLoggedIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelMainLoggedIn.Location = New System.Drawing.Point(330, 52)
        Me.LinkLabelMainLoggedIn.Name = "LinkLabelMainLoggedIn"
        Me.LinkLabelMainLoggedIn.Size = New System.Drawing.Size(157, 22)
        Me.LinkLabelMainLoggedIn.TabIndex = 3
        Me.LinkLabelMainLoggedIn.TabStop = True
        Me.LinkLabelMainLoggedIn.Text = "Please Login"
        Me.LinkLabelMainLoggedIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelYouAreLoggedIn
        '
        Me.LabelYouAreLoggedIn.AutoSize = True
        Me.LabelYouAreLoggedIn.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYouAreLoggedIn.Location = New System.Drawing.Point(326, 27)
        Me.LabelYouAreLoggedIn.Name = "LabelYouAreLoggedIn"
        Me.LabelYouAreLoggedIn.Size = New System.Drawing.Size(161, 23)
        Me.LabelYouAreLoggedIn.TabIndex = 2
        Me.LabelYouAreLoggedIn.Text = "You are logged in as"
        '
        'LabelMainInstructions
        '
        Me.LabelMainInstructions.AutoSize = True
        Me.LabelMainInstructions.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMainInstructions.Location = New System.Drawing.Point(38, 71)
        Me.LabelMainInstructions.Name = "LabelMainInstructions"
        Me.LabelMainInstructions.Size = New System.Drawing.Size(170, 23)
        Me.LabelMainInstructions.TabIndex = 1
        Me.LabelMainInstructions.Text = "Insert USB to Upload"
        '
        'TabPageAccounts
        '
        Me.TabPageAccounts.BackColor = System.Drawing.Color.White
        Me.TabPageAccounts.Controls.Add(Me.SplitContainerAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 5)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(562, 414)
        Me.TabPageAccounts.TabIndex = 2
        Me.TabPageAccounts.Text = "Accounts"
        '
        'SplitContainerAccounts
        '
        Me.SplitContainerAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAccounts.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerAccounts.IsSplitterFixed = True
        Me.SplitContainerAccounts.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerAccounts.Name = "SplitContainerAccounts"
        Me.SplitContainerAccounts.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerAccounts.Panel1
        '
        Me.SplitContainerAccounts.Panel1.Controls.Add(Me.LinkLabelAccountsBack)
        '
        'SplitContainerAccounts.Panel2
        '
        Me.SplitContainerAccounts.Panel2.Controls.Add(Me.DataGridViewAccounts)
        Me.SplitContainerAccounts.Size = New System.Drawing.Size(556, 408)
        Me.SplitContainerAccounts.SplitterDistance = 25
        Me.SplitContainerAccounts.TabIndex = 0
        '
        'LinkLabelAccountsBack
        '
        Me.LinkLabelAccountsBack.AutoSize = True
        Me.LinkLabelAccountsBack.Location = New System.Drawing.Point(3, 5)
        Me.LinkLabelAccountsBack.Name = "LinkLabelAccountsBack"
        Me.LinkLabelAccountsBack.Size = New System.Drawing.Size(32, 13)
        Me.LinkLabelAccountsBack.TabIndex = 1
        Me.LinkLabelAccountsBack.TabStop = True
        Me.LinkLabelAccountsBack.Text = "Back"
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.AllowUserToResizeRows = False
        Me.DataGridViewAccounts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.account_loggedin, Me.account_username, Me.account_status, Me.account_verified, Me.account_action, Me.account_token})
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        Me.DataGridViewAccounts.RowHeadersVisible = False
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(556, 379)
        Me.DataGridViewAccounts.TabIndex = 0
        '
        'account_loggedin
        '
        Me.account_loggedin.FillWeight = 75.0!
        Me.account_loggedin.HeaderText = "Logged In"
        Me.account_loggedin.Name = "account_loggedin"
        Me.account_loggedin.ReadOnly = True
        Me.account_loggedin.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.account_loggedin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'account_username
        '
        Me.account_username.FillWeight = 93.27411!
        Me.account_username.HeaderText = "Username"
        Me.account_username.Name = "account_username"
        Me.account_username.ReadOnly = True
        '
        'account_status
        '
        Me.account_status.FillWeight = 93.27411!
        Me.account_status.HeaderText = "Status"
        Me.account_status.Name = "account_status"
        Me.account_status.ReadOnly = True
        '
        'account_verified
        '
        Me.account_verified.FillWeight = 93.27411!
        Me.account_verified.HeaderText = "Verified"
        Me.account_verified.Name = "account_verified"
        Me.account_verified.ReadOnly = True
        '
        'account_action
        '
        Me.account_action.FillWeight = 93.27411!
        Me.account_action.HeaderText = "Action"
        Me.account_action.Name = "account_action"
        Me.account_action.ReadOnly = True
        Me.account_action.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.account_action.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'account_token
        '
        Me.account_token.HeaderText = "Token"
        Me.account_token.Name = "account_token"
        Me.account_token.ReadOnly = True
        Me.account_token.Visible = False
        '
        'TabPageHistory
        '
        Me.TabPageHistory.BackColor = System.Drawing.Color.White
        Me.TabPageHistory.Controls.Add(Me.SplitContainerHistory)
        Me.TabPageHistory.Location = New System.Drawing.Point(4, 5)
        Me.TabPageHistory.Name = "TabPageHistory"
        Me.TabPageHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageHistory.Size = New System.Drawing.Size(562, 414)
        Me.TabPageHistory.TabIndex = 3
        Me.TabPageHistory.Text = "History"
        '
        'SplitContainerHistory
        '
        Me.SplitContainerHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerHistory.IsSplitterFixed = True
        Me.SplitContainerHistory.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerHistory.Name = "SplitContainerHistory"
        Me.SplitContainerHistory.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerHistory.Panel1
        '
        Me.SplitContainerHistory.Panel1.Controls.Add(Me.LinkLabelHistoryBack)
        '
        'SplitContainerHistory.Panel2
        '
        Me.SplitContainerHistory.Panel2.Controls.Add(Me.DataGridViewHistory)
        Me.SplitContainerHistory.Size = New System.Drawing.Size(556, 408)
        Me.SplitContainerHistory.SplitterDistance = 25
        Me.SplitContainerHistory.TabIndex = 0
        '
        'LinkLabelHistoryBack
        '
        Me.LinkLabelHistoryBack.AutoSize = True
        Me.LinkLabelHistoryBack.Location = New System.Drawing.Point(3, 5)
        Me.LinkLabelHistoryBack.Name = "LinkLabelHistoryBack"
        Me.LinkLabelHistoryBack.Size = New System.Drawing.Size(32, 13)
        Me.LinkLabelHistoryBack.TabIndex = 2
        Me.LinkLabelHistoryBack.TabStop = True
        Me.LinkLabelHistoryBack.Text = "Back"
        '
        'DataGridViewHistory
        '
        Me.DataGridViewHistory.AllowUserToAddRows = False
        Me.DataGridViewHistory.AllowUserToDeleteRows = False
        Me.DataGridViewHistory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.historywhen, Me.histusername, Me.histaction, Me.histdetails, Me.histresults})
        Me.DataGridViewHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewHistory.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewHistory.Name = "DataGridViewHistory"
        Me.DataGridViewHistory.ReadOnly = True
        Me.DataGridViewHistory.RowHeadersVisible = False
        Me.DataGridViewHistory.Size = New System.Drawing.Size(556, 379)
        Me.DataGridViewHistory.TabIndex = 0
        '
        'historywhen
        '
        Me.historywhen.HeaderText = "When"
        Me.historywhen.Name = "historywhen"
        Me.historywhen.ReadOnly = True
        '
        'histusername
        '
        Me.histusername.HeaderText = "Username"
        Me.histusername.Name = "histusername"
        Me.histusername.ReadOnly = True
        '
        'histaction
        '
        Me.histaction.HeaderText = "Action"
        Me.histaction.Name = "histaction"
        Me.histaction.ReadOnly = True
        '
        'histdetails
        '
        Me.histdetails.HeaderText = "Details"
        Me.histdetails.Name = "histdetails"
        Me.histdetails.ReadOnly = True
        '
        'histresults
        '
        Me.histresults.HeaderText = "Results"
        Me.histresults.Name = "histresults"
        Me.histresults.ReadOnly = True
        '
        'TabPageLogs
        '
        Me.TabPageLogs.BackColor = System.Drawing.Color.White
        Me.TabPageLogs.Controls.Add(Me.SplitContainerLogs)
        Me.TabPageLogs.Location = New System.Drawing.Point(4, 5)
        Me.TabPageLogs.Name = "TabPageLogs"
        Me.TabPageLogs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLogs.Size = New System.Drawing.Size(562, 414)
        Me.TabPageLogs.TabIndex = 4
        Me.TabPageLogs.Text = "Logs"
        '
        'SplitContainerLogs
        '
        Me.SplitContainerLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLogs.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerLogs.IsSplitterFixed = True
        Me.SplitContainerLogs.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerLogs.Name = "SplitContainerLogs"
        Me.SplitContainerLogs.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerLogs.Panel1
        '
        Me.SplitContainerLogs.Panel1.Controls.Add(Me.LinkLabelLogsViewAll)
        Me.SplitContainerLogs.Panel1.Controls.Add(Me.LabelLogTitle)
        Me.SplitContainerLogs.Panel1.Controls.Add(Me.LinkLabelLogsRefresh)
        Me.SplitContainerLogs.Panel1.Controls.Add(Me.LinkLabelLogsBack)
        '
        'SplitContainerLogs.Panel2
        '
        Me.SplitContainerLogs.Panel2.Controls.Add(Me.TextBoxLogFile)
        Me.SplitContainerLogs.Size = New System.Drawing.Size(556, 408)
        Me.SplitContainerLogs.SplitterDistance = 25
        Me.SplitContainerLogs.TabIndex = 1
        '
        'LinkLabelLogsViewAll
        '
        Me.LinkLabelLogsViewAll.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LinkLabelLogsViewAll.AutoSize = True
        Me.LinkLabelLogsViewAll.Location = New System.Drawing.Point(286, 5)
        Me.LinkLabelLogsViewAll.Name = "LinkLabelLogsViewAll"
        Me.LinkLabelLogsViewAll.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabelLogsViewAll.TabIndex = 3
        Me.LinkLabelLogsViewAll.TabStop = True
        Me.LinkLabelLogsViewAll.Text = "View All"
        '
        'LabelLogTitle
        '
        Me.LabelLogTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelLogTitle.AutoSize = True
        Me.LabelLogTitle.Location = New System.Drawing.Point(211, 5)
        Me.LabelLogTitle.Name = "LabelLogTitle"
        Me.LabelLogTitle.Size = New System.Drawing.Size(70, 13)
        Me.LabelLogTitle.TabIndex = 2
        Me.LabelLogTitle.Text = "Today's Logs"
        '
        'LinkLabelLogsRefresh
        '
        Me.LinkLabelLogsRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelLogsRefresh.AutoSize = True
        Me.LinkLabelLogsRefresh.Location = New System.Drawing.Point(509, 5)
        Me.LinkLabelLogsRefresh.Name = "LinkLabelLogsRefresh"
        Me.LinkLabelLogsRefresh.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabelLogsRefresh.TabIndex = 1
        Me.LinkLabelLogsRefresh.TabStop = True
        Me.LinkLabelLogsRefresh.Text = "Refresh"
        '
        'LinkLabelLogsBack
        '
        Me.LinkLabelLogsBack.AutoSize = True
        Me.LinkLabelLogsBack.Location = New System.Drawing.Point(3, 5)
        Me.LinkLabelLogsBack.Name = "LinkLabelLogsBack"
        Me.LinkLabelLogsBack.Size = New System.Drawing.Size(32, 13)
        Me.LinkLabelLogsBack.TabIndex = 0
        Me.LinkLabelLogsBack.TabStop = True
        Me.LinkLabelLogsBack.Text = "Back"
        '
        'TextBoxLogFile
        '
        Me.TextBoxLogFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxLogFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLogFile.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxLogFile.Multiline = True
        Me.TextBoxLogFile.Name = "TextBoxLogFile"
        Me.TextBoxLogFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxLogFile.Size = New System.Drawing.Size(556, 379)
        Me.TextBoxLogFile.TabIndex = 0
        '
        'TabPageAbout
        '
        Me.TabPageAbout.BackColor = System.Drawing.Color.White
        Me.TabPageAbout.Controls.Add(Me.TextBoxAboutLegal)
        Me.TabPageAbout.Controls.Add(Me.LabelAboutDesc)
        Me.TabPageAbout.Controls.Add(Me.LabelAboutAlnoRex)
        Me.TabPageAbout.Controls.Add(Me.LabelAboutTitle)
        Me.TabPageAbout.Controls.Add(Me.LabelAboutVersion)
        Me.TabPageAbout.Location = New System.Drawing.Point(4, 5)
        Me.TabPageAbout.Name = "TabPageAbout"
        Me.TabPageAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAbout.Size = New System.Drawing.Size(562, 414)
        Me.TabPageAbout.TabIndex = 5
        Me.TabPageAbout.Text = "About"
        '
        'TextBoxAboutLegal
        '
        Me.TextBoxAboutLegal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxAboutLegal.Location = New System.Drawing.Point(22, 87)
        Me.TextBoxAboutLegal.Multiline = True
        Me.TextBoxAboutLegal.Name = "TextBoxAboutLegal"
        Me.TextBoxAboutLegal.ReadOnly = True
        Me.TextBoxAboutLegal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxAboutLegal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxAboutLegal.Size = New System.Drawing.Size(514, 294)
        Me.TextBoxAboutLegal.TabIndex = 4
        Me.TextBoxAboutLegal.Text = resources.GetString("TextBoxAboutLegal.Text")
        '
        'LabelAboutDesc
        '
        Me.LabelAboutDesc.AutoSize = True
        Me.LabelAboutDesc.Location = New System.Drawing.Point(173, 41)
        Me.LabelAboutDesc.Name = "LabelAboutDesc"
        Me.LabelAboutDesc.Size = New System.Drawing.Size(274, 13)
        Me.LabelAboutDesc.TabIndex = 3
        Me.LabelAboutDesc.Text = "This application uploads VNG test results to results-portal.example"
        '
        'LabelAboutAlnoRex
        '
        Me.LabelAboutAlnoRex.AutoSize = True
        Me.LabelAboutAlnoRex.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAboutAlnoRex.Location = New System.Drawing.Point(171, 16)
        Me.LabelAboutAlnoRex.Name = "LabelAboutAlnoRex"
        Me.LabelAboutAlnoRex.Size = New System.Drawing.Size(149, 23)
        Me.LabelAboutAlnoRex.TabIndex = 2
        Me.LabelAboutAlnoRex.Text = "AlnoRex"
        '
        'LabelAboutTitle
        '
        Me.LabelAboutTitle.AutoSize = True
        Me.LabelAboutTitle.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAboutTitle.Location = New System.Drawing.Point(17, 16)
        Me.LabelAboutTitle.Name = "LabelAboutTitle"
        Me.LabelAboutTitle.Size = New System.Drawing.Size(57, 23)
        Me.LabelAboutTitle.TabIndex = 1
        Me.LabelAboutTitle.Text = "About"
        '
        'LabelAboutVersion
        '
        Me.LabelAboutVersion.AutoSize = True
        Me.LabelAboutVersion.Location = New System.Drawing.Point(19, 41)
        Me.LabelAboutVersion.Name = "LabelAboutVersion"
        Me.LabelAboutVersion.Size = New System.Drawing.Size(94, 13)
        Me.LabelAboutVersion.TabIndex = 0
        Me.LabelAboutVersion.Text = "Version: Unknown"
        '
        'TabPageSupport
        '
        Me.TabPageSupport.BackColor = System.Drawing.Color.White
        Me.TabPageSupport.Controls.Add(Me.LinkLabelSupportEmail)
        Me.TabPageSupport.Controls.Add(Me.LinkLabelRemoteSupport)
        Me.TabPageSupport.Controls.Add(Me.LabelSupportInfo1)
        Me.TabPageSupport.Controls.Add(Me.LabelSupportPhone)
        Me.TabPageSupport.Controls.Add(Me.ButtonSupportCopy)
        Me.TabPageSupport.Controls.Add(Me.LabelSupportComputerInfo)
        Me.TabPageSupport.Controls.Add(Me.TextBoxSupportComputerInfo)
        Me.TabPageSupport.Controls.Add(Me.LabelSupportTitle)
        Me.TabPageSupport.Controls.Add(Me.LabelSupportVersion)
        Me.TabPageSupport.Location = New System.Drawing.Point(4, 5)
        Me.TabPageSupport.Name = "TabPageSupport"
        Me.TabPageSupport.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSupport.Size = New System.Drawing.Size(562, 414)
        Me.TabPageSupport.TabIndex = 6
        Me.TabPageSupport.Text = "Support"
        '
        'LinkLabelSupportEmail
        '
        Me.LinkLabelSupportEmail.AutoSize = True
        Me.LinkLabelSupportEmail.Location = New System.Drawing.Point(365, 60)
        Me.LinkLabelSupportEmail.Name = "LinkLabelSupportEmail"
        Me.LinkLabelSupportEmail.Size = New System.Drawing.Size(132, 13)
        Me.LinkLabelSupportEmail.TabIndex = 12
        Me.LinkLabelSupportEmail.TabStop = True
        Me.LinkLabelSupportEmail.Text = "support@helpdesk.example"
        '
        'LinkLabelRemoteSupport
        '
        Me.LinkLabelRemoteSupport.AutoSize = True
        Me.LinkLabelRemoteSupport.Location = New System.Drawing.Point(441, 41)
        Me.LinkLabelRemoteSupport.Name = "LinkLabelRemoteSupport"
        Me.LinkLabelRemoteSupport.Size = New System.Drawing.Size(84, 13)
        Me.LinkLabelRemoteSupport.TabIndex = 10
        Me.LinkLabelRemoteSupport.TabStop = True
        Me.LinkLabelRemoteSupport.Text = "Remote Support"
        '
        'LabelSupportInfo1
        '
        Me.LabelSupportInfo1.AutoSize = True
        Me.LabelSupportInfo1.BackColor = System.Drawing.Color.Transparent
        Me.LabelSupportInfo1.Location = New System.Drawing.Point(330, 41)
        Me.LabelSupportInfo1.Name = "LabelSupportInfo1"
        Me.LabelSupportInfo1.Size = New System.Drawing.Size(116, 13)
        Me.LabelSupportInfo1.TabIndex = 11
        Me.LabelSupportInfo1.Text = "When instructed, click "
        '
        'LabelSupportPhone
        '
        Me.LabelSupportPhone.AutoSize = True
        Me.LabelSupportPhone.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSupportPhone.Location = New System.Drawing.Point(310, 16)
        Me.LabelSupportPhone.Name = "LabelSupportPhone"
        Me.LabelSupportPhone.Size = New System.Drawing.Size(241, 23)
        Me.LabelSupportPhone.TabIndex = 9
        Me.LabelSupportPhone.Text = "Phone Support 555-010-0199"
        '
        'ButtonSupportCopy
        '
        Me.ButtonSupportCopy.Location = New System.Drawing.Point(22, 360)
        Me.ButtonSupportCopy.Name = "ButtonSupportCopy"
        Me.ButtonSupportCopy.Size = New System.Drawing.Size(123, 23)
        Me.ButtonSupportCopy.TabIndex = 8
        Me.ButtonSupportCopy.Text = "Copy to Clipboard"
        Me.ButtonSupportCopy.UseVisualStyleBackColor = True
        '
        'LabelSupportComputerInfo
        '
        Me.LabelSupportComputerInfo.AutoSize = True
        Me.LabelSupportComputerInfo.Location = New System.Drawing.Point(22, 74)
        Me.LabelSupportComputerInfo.Name = "LabelSupportComputerInfo"
        Me.LabelSupportComputerInfo.Size = New System.Drawing.Size(107, 13)
        Me.LabelSupportComputerInfo.TabIndex = 7
        Me.LabelSupportComputerInfo.Text = "Computer Information"
        '
        'TextBoxSupportComputerInfo
        '
        Me.TextBoxSupportComputerInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxSupportComputerInfo.Location = New System.Drawing.Point(22, 89)
        Me.TextBoxSupportComputerInfo.Multiline = True
        Me.TextBoxSupportComputerInfo.Name = "TextBoxSupportComputerInfo"
        Me.TextBoxSupportComputerInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxSupportComputerInfo.Size = New System.Drawing.Size(340, 265)
        Me.TextBoxSupportComputerInfo.TabIndex = 6
        '
        'LabelSupportTitle
        '
        Me.LabelSupportTitle.AutoSize = True
        Me.LabelSupportTitle.Font = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSupportTitle.Location = New System.Drawing.Point(19, 16)
        Me.LabelSupportTitle.Name = "LabelSupportTitle"
        Me.LabelSupportTitle.Size = New System.Drawing.Size(72, 23)
        Me.LabelSupportTitle.TabIndex = 3
        Me.LabelSupportTitle.Text = "Support"
        '
        'LabelSupportVersion
        '
        Me.LabelSupportVersion.AutoSize = True
        Me.LabelSupportVersion.Location = New System.Drawing.Point(21, 41)
        Me.LabelSupportVersion.Name = "LabelSupportVersion"
        Me.LabelSupportVersion.Size = New System.Drawing.Size(94, 13)
        Me.LabelSupportVersion.TabIndex = 2
        Me.LabelSupportVersion.Text = "Version: Unknown"
        '
        'TabPageUploading
        '
        Me.TabPageUploading.BackColor = System.Drawing.Color.White
        Me.TabPageUploading.BackgroundImage = My.Resources.Resources.background
        Me.TabPageUploading.Controls.Add(Me.LabelUploadingStatus)
        Me.TabPageUploading.Controls.Add(Me.ProgressBar1)
        Me.TabPageUploading.Location = New System.Drawing.Point(4, 5)
        Me.TabPageUploading.Name = "TabPageUploading"
        Me.TabPageUploading.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUploading.Size = New System.Drawing.Size(562, 414)
        Me.TabPageUploading.TabIndex = 7
        Me.TabPageUploading.Text = "Uploading"
        '
        'LabelUploadingStatus
        '
        Me.LabelUploadingStatus.Font = New System.Drawing.Font("Calibri", 14.0!)
        Me.LabelUploadingStatus.Location = New System.Drawing.Point(178, 137)
        Me.LabelUploadingStatus.Name = "LabelUploadingStatus"
        Me.LabelUploadingStatus.Size = New System.Drawing.Size(207, 27)
        Me.LabelUploadingStatus.TabIndex = 8
        Me.LabelUploadingStatus.Text = "Uploading..."
        Me.LabelUploadingStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(178, 167)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(207, 21)
        Me.ProgressBar1.TabIndex = 7
        Me.ProgressBar1.Visible = False
        '
        'TabPageUploadComplete
        '
        Me.TabPageUploadComplete.BackColor = System.Drawing.Color.White
        Me.TabPageUploadComplete.BackgroundImage = My.Resources.Resources.background
        Me.TabPageUploadComplete.Controls.Add(Me.LinkLabelUploadCompleteCopyLink)
        Me.TabPageUploadComplete.Controls.Add(Me.TextBoxUploadCompletedURL)
        Me.TabPageUploadComplete.Controls.Add(Me.LabelUploadCompleteInstructions)
        Me.TabPageUploadComplete.Controls.Add(Me.ButtonUploadComplete)
        Me.TabPageUploadComplete.Location = New System.Drawing.Point(4, 5)
        Me.TabPageUploadComplete.Name = "TabPageUploadComplete"
        Me.TabPageUploadComplete.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageUploadComplete.Size = New System.Drawing.Size(562, 414)
        Me.TabPageUploadComplete.TabIndex = 8
        Me.TabPageUploadComplete.Text = "UploadComplete"
        '
        'LinkLabelUploadCompleteCopyLink
        '
        Me.LinkLabelUploadCompleteCopyLink.AutoSize = True
        Me.LinkLabelUploadCompleteCopyLink.Location = New System.Drawing.Point(247, 269)
        Me.LinkLabelUploadCompleteCopyLink.Name = "LinkLabelUploadCompleteCopyLink"
        Me.LinkLabelUploadCompleteCopyLink.Size = New System.Drawing.Size(54, 13)
        Me.LinkLabelUploadCompleteCopyLink.TabIndex = 3
        Me.LinkLabelUploadCompleteCopyLink.TabStop = True
        Me.LinkLabelUploadCompleteCopyLink.Text = "Copy Link"
        '
        'TextBoxUploadCompletedURL
        '
        Me.TextBoxUploadCompletedURL.Location = New System.Drawing.Point(159, 241)
        Me.TextBoxUploadCompletedURL.Name = "TextBoxUploadCompletedURL"
        Me.TextBoxUploadCompletedURL.Size = New System.Drawing.Size(243, 20)
        Me.TextBoxUploadCompletedURL.TabIndex = 2
        Me.TextBoxUploadCompletedURL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelUploadCompleteInstructions
        '
        Me.LabelUploadCompleteInstructions.Location = New System.Drawing.Point(160, 152)
        Me.LabelUploadCompleteInstructions.Name = "LabelUploadCompleteInstructions"
        Me.LabelUploadCompleteInstructions.Size = New System.Drawing.Size(243, 86)
        Me.LabelUploadCompleteInstructions.TabIndex = 1
        Me.LabelUploadCompleteInstructions.Text = resources.GetString("LabelUploadCompleteInstructions.Text")
        '
        'ButtonUploadComplete
        '
        Me.ButtonUploadComplete.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUploadComplete.Location = New System.Drawing.Point(159, 96)
        Me.ButtonUploadComplete.Name = "ButtonUploadComplete"
        Me.ButtonUploadComplete.Size = New System.Drawing.Size(243, 47)
        Me.ButtonUploadComplete.TabIndex = 0
        Me.ButtonUploadComplete.Text = "Save Upload"
        Me.ButtonUploadComplete.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Alsalia"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowContextMenuItem, Me.ExitContextMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 48)
        '
        'ShowContextMenuItem
        '
        Me.ShowContextMenuItem.Name = "ShowContextMenuItem"
        Me.ShowContextMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ShowContextMenuItem.Text = "Show"
        '
        'ExitContextMenuItem
        '
        Me.ExitContextMenuItem.Name = "ExitContextMenuItem"
        Me.ExitContextMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitContextMenuItem.Text = "Exit"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 900000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(794, 461)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(750, 500)
        Me.Name = "Form1"
        Me.Text = "AlnoRex"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panelStatus.ResumeLayout(False)
        Me.panelStatus.PerformLayout()
        CType(Me.iconUSB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconAuthentication, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconConnection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLog.ResumeLayout(False)
        Me.panelLog.PerformLayout()
        Me.panelLink.ResumeLayout(False)
        Me.panelLink.PerformLayout()
        Me.TabControlBar.ResumeLayout(False)
        Me.TabPageLogin.ResumeLayout(False)
        Me.TabPageLogin.PerformLayout()
        Me.TabPageMain.ResumeLayout(False)
        Me.TabPageMain.PerformLayout()
        Me.TabPageAccounts.ResumeLayout(False)
        Me.SplitContainerAccounts.Panel1.ResumeLayout(False)
        Me.SplitContainerAccounts.Panel1.PerformLayout()
        Me.SplitContainerAccounts.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerAccounts.ResumeLayout(False)
        CType(Me.DataGridViewAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageHistory.ResumeLayout(False)
        Me.SplitContainerHistory.Panel1.ResumeLayout(False)
        Me.SplitContainerHistory.Panel1.PerformLayout()
        Me.SplitContainerHistory.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerHistory.ResumeLayout(False)
        CType(Me.DataGridViewHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageLogs.ResumeLayout(False)
        Me.SplitContainerLogs.Panel1.ResumeLayout(False)
        Me.SplitContainerLogs.Panel1.PerformLayout()
        Me.SplitContainerLogs.Panel2.ResumeLayout(False)
        Me.SplitContainerLogs.Panel2.PerformLayout()
        CType(Me.SplitContainerLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerLogs.ResumeLayout(False)
        Me.TabPageAbout.ResumeLayout(False)
        Me.TabPageAbout.PerformLayout()
        Me.TabPageSupport.ResumeLayout(False)
        Me.TabPageSupport.PerformLayout()
        Me.TabPageUploading.ResumeLayout(False)
        Me.TabPageUploadComplete.ResumeLayout(False)
        Me.TabPageUploadComplete.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
