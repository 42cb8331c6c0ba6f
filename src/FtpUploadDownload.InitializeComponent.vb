Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FtpUploadDownload))
        Me.client = New Atp.Net.Ftp(Me.components)
        Me.toolbar = New System.Windows.Forms.ToolStrip()
        Me.btnUpdate = New System.Windows.Forms.ToolStripButton()
        Me.btnHotFix = New System.Windows.Forms.ToolStripButton()
        Me.btnAbort = New System.Windows.Forms.ToolStripButton()
        Me.btnUpgrade = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblConnectionStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tcUpdate = New DevExpress.XtraTab.XtraTabControl()
        Me.tcProcess = New DevExpress.XtraTab.XtraTabPage()
        Me.gc03AnalyzingNewUpdates = New DevExpress.XtraEditors.GroupControl()
        Me.pnl03Check = New DevExpress.XtraEditors.PanelControl()
        Me.lblAnalyzingNewUpdates = New DevExpress.XtraEditors.LabelControl()
        Me.gc02DownloadingUpdate = New DevExpress.XtraEditors.GroupControl()
        Me.progressBar = New DevExpress.XtraEditors.ProgressBarControl()
        Me.pnl02Check = New DevExpress.XtraEditors.PanelControl()
        Me.lblDownloadSpeedValue = New DevExpress.XtraEditors.LabelControl()
        Me.lblEstimatedTimeValue = New DevExpress.XtraEditors.LabelControl()
        Me.lblFileSizeValue = New DevExpress.XtraEditors.LabelControl()
        Me.lblRemainingValue = New DevExpress.XtraEditors.LabelControl()
        Me.lblReceivedValue = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblDownloadingUpdate = New DevExpress.XtraEditors.LabelControl()
        Me.gc01CheckAvailableUpdate = New DevExpress.XtraEditors.GroupControl()
        Me.pnl01Check = New DevExpress.XtraEditors.PanelControl()
        Me.lblCheckAvailableUpdate = New DevExpress.XtraEditors.LabelControl()
        Me.tcChangeLog = New DevExpress.XtraTab.XtraTabPage()
        Me.ucProductChangeLog = New FtpSamples.SmartProductChangeLog()
        Me.tpProgramParameter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcShowParam = New DevExpress.XtraEditors.GroupControl()
        Me.txtDBHotfix = New System.Windows.Forms.TextBox()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtProgramHotfix = New System.Windows.Forms.TextBox()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.dgHotfix = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HotfixNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsHotfix = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsFtpDirectory = New System.Data.DataSet()
        Me.dtUpdate = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.dtUpgrade = New System.Data.DataTable()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn10 = New System.Data.DataColumn()
        Me.dtHotfix = New System.Data.DataTable()
        Me.DataColumn11 = New System.Data.DataColumn()
        Me.DataColumn12 = New System.Data.DataColumn()
        Me.DataColumn13 = New System.Data.DataColumn()
        Me.DataColumn14 = New System.Data.DataColumn()
        Me.DataColumn15 = New System.Data.DataColumn()
        Me.DataColumn16 = New System.Data.DataColumn()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDBBuild = New System.Windows.Forms.TextBox()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDBVersion = New System.Windows.Forms.TextBox()
        Me.dgUpdate = New System.Windows.Forms.DataGridView()
        Me.FullNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildNoDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsLatest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsUpdate = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgUpgrade = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsUpgrade = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtLog = New System.Windows.Forms.RichTextBox()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtProgramToUpdatePath = New System.Windows.Forms.TextBox()
        Me.txtProgramVersion = New System.Windows.Forms.TextBox()
        Me.txtProgramBuild = New System.Windows.Forms.TextBox()
        Me.txtProgramName = New System.Windows.Forms.TextBox()
        Me.toolbar.SuspendLayout()
        Me.sbarMain.SuspendLayout()
        CType(Me.tcUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcUpdate.SuspendLayout()
        Me.tcProcess.SuspendLayout()
        CType(Me.gc03AnalyzingNewUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gc03AnalyzingNewUpdates.SuspendLayout()
        CType(Me.pnl03Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc02DownloadingUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gc02DownloadingUpdate.SuspendLayout()
        CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl02Check, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc01CheckAvailableUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gc01CheckAvailableUpdate.SuspendLayout()
        CType(Me.pnl01Check, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcChangeLog.SuspendLayout()
        Me.tpProgramParameter.SuspendLayout()
        CType(Me.gcShowParam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShowParam.SuspendLayout()
        CType(Me.dgHotfix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsHotfix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFtpDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtHotfix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'client
        '
        Me.client.SynchronizingObject = Me
        '
        'toolbar
        '
        Me.toolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUpdate, Me.btnHotFix, Me.btnAbort, Me.btnUpgrade})
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(734, 39)
        Me.toolbar.TabIndex = 0
        '
        'btnUpdate
        '
        Me.btnUpdate.Image = Global.FtpSamples.My.Resources.Resources.Updater_64
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(81, 36)
        Me.btnUpdate.Text = "Update"
        '
        'btnHotFix
        '
        Me.btnHotFix.Image = Global.FtpSamples.My.Resources.Resources.Updater_64
        Me.btnHotFix.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHotFix.Name = "btnHotFix"
        Me.btnHotFix.Size = New System.Drawing.Size(80, 36)
        Me.btnHotFix.Text = "Hot Fix"
        '
        'btnAbort
        '
        Me.btnAbort.Enabled = False
        Me.btnAbort.Image = CType(resources.GetObject("btnAbort.Image"), System.Drawing.Image)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(79, 36)
        Me.btnAbort.Text = "Cancel"
        '
        'btnUpgrade
        '
        Me.btnUpgrade.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnUpgrade.Image = Global.FtpSamples.My.Resources.Resources.Upgrade
        Me.btnUpgrade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(177, 36)
        Me.btnUpgrade.Text = "Upgrade to Latest Version"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripStatusLabel1.Text = "Server Status:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel2.Text = "-"
        '
        'sbarMain
        '
        Me.sbarMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.lblConnectionStatus})
        Me.sbarMain.Location = New System.Drawing.Point(0, 489)
        Me.sbarMain.Name = "sbarMain"
        Me.sbarMain.Size = New System.Drawing.Size(734, 22)
        Me.sbarMain.TabIndex = 132
        Me.sbarMain.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripStatusLabel3.Text = "Server Status:"
        '
        'lblConnectionStatus
        '
        Me.lblConnectionStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblConnectionStatus.Name = "lblConnectionStatus"
        Me.lblConnectionStatus.Size = New System.Drawing.Size(12, 17)
        Me.lblConnectionStatus.Text = "-"
        '
        'tcUpdate
        '
        Me.tcUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcUpdate.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.tcUpdate.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tcUpdate.Location = New System.Drawing.Point(0, 39)
        Me.tcUpdate.Name = "tcUpdate"
        Me.tcUpdate.SelectedTabPage = Me.tcProcess
        Me.tcUpdate.Size = New System.Drawing.Size(734, 450)
        Me.tcUpdate.TabIndex = 1
        Me.tcUpdate.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tcProcess, Me.tcChangeLog, Me.tpProgramParameter})
        '
        'tcProcess
        '
        Me.tcProcess.Controls.Add(Me.gc03AnalyzingNewUpdates)
        Me.tcProcess.Controls.Add(Me.gc02DownloadingUpdate)
        Me.tcProcess.Controls.Add(Me.gc01CheckAvailableUpdate)
        Me.tcProcess.ImageOptions.Image = Global.FtpSamples.My.Resources.Resources.magic_wand
        Me.tcProcess.Name = "tcProcess"
        Me.tcProcess.Size = New System.Drawing.Size(624, 448)
        Me.tcProcess.Text = "Information"
        '
        'gc03AnalyzingNewUpdates
        '
        Me.gc03AnalyzingNewUpdates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.Options.UseFont = True
        Me.gc03AnalyzingNewUpdates.Controls.Add(Me.pnl03Check)
        Me.gc03AnalyzingNewUpdates.Controls.Add(Me.lblAnalyzingNewUpdates)
        Me.gc03AnalyzingNewUpdates.Location = New System.Drawing.Point(22, 344)
        Me.gc03AnalyzingNewUpdates.Name = "gc03AnalyzingNewUpdates"
        Me.gc03AnalyzingNewUpdates.Size = New System.Drawing.Size(552, 80)
        Me.gc03AnalyzingNewUpdates.TabIndex = 2
        Me.gc03AnalyzingNewUpdates.Text = "3. Analyzing New Update"
        '
        'pnl03Check
        '
        Me.pnl03Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl03Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl03Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl03Check.Location = New System.Drawing.Point(497, 28)
        Me.pnl03Check.Name = "pnl03Check"
        Me.pnl03Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl03Check.TabIndex = 143
        '
        'lblAnalyzingNewUpdates
        '
        Me.lblAnalyzingNewUpdates.Location = New System.Drawing.Point(17, 39)
        Me.lblAnalyzingNewUpdates.Name = "lblAnalyzingNewUpdates"
        Me.lblAnalyzingNewUpdates.Size = New System.Drawing.Size(119, 13)
        Me.lblAnalyzingNewUpdates.TabIndex = 32
        Me.lblAnalyzingNewUpdates.Text = "[Analyzing new updates]"
        '
        'gc02DownloadingUpdate
        '
        Me.gc02DownloadingUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc02DownloadingUpdate.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc02DownloadingUpdate.AppearanceCaption.Options.UseFont = True
        Me.gc02DownloadingUpdate.Controls.Add(Me.progressBar)
        Me.gc02DownloadingUpdate.Controls.Add(Me.pnl02Check)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblDownloadSpeedValue)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblEstimatedTimeValue)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblFileSizeValue)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblRemainingValue)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblReceivedValue)
        Me.gc02DownloadingUpdate.Controls.Add(Me.LabelControl5)
        Me.gc02DownloadingUpdate.Controls.Add(Me.LabelControl4)
        Me.gc02DownloadingUpdate.Controls.Add(Me.LabelControl3)
        Me.gc02DownloadingUpdate.Controls.Add(Me.LabelControl2)
        Me.gc02DownloadingUpdate.Controls.Add(Me.LabelControl1)
        Me.gc02DownloadingUpdate.Controls.Add(Me.lblDownloadingUpdate)
        Me.gc02DownloadingUpdate.Location = New System.Drawing.Point(24, 152)
        Me.gc02DownloadingUpdate.Name = "gc02DownloadingUpdate"
        Me.gc02DownloadingUpdate.Size = New System.Drawing.Size(550, 174)
        Me.gc02DownloadingUpdate.TabIndex = 1
        Me.gc02DownloadingUpdate.Text = "2. Downloading Update"
        '
        'progressBar
        '
        Me.progressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.progressBar.Location = New System.Drawing.Point(2, 154)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Properties.ShowTitle = True
        Me.progressBar.Size = New System.Drawing.Size(546, 18)
        Me.progressBar.TabIndex = 144
        '
        'pnl02Check
        '
        Me.pnl02Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl02Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl02Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl02Check.Location = New System.Drawing.Point(495, 28)
        Me.pnl02Check.Name = "pnl02Check"
        Me.pnl02Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl02Check.TabIndex = 143
        '
        'lblDownloadSpeedValue
        '
        Me.lblDownloadSpeedValue.Location = New System.Drawing.Point(328, 96)
        Me.lblDownloadSpeedValue.Name = "lblDownloadSpeedValue"
        Me.lblDownloadSpeedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblDownloadSpeedValue.TabIndex = 48
        Me.lblDownloadSpeedValue.Text = "-"
        '
        'lblEstimatedTimeValue
        '
        Me.lblEstimatedTimeValue.Location = New System.Drawing.Point(101, 123)
        Me.lblEstimatedTimeValue.Name = "lblEstimatedTimeValue"
        Me.lblEstimatedTimeValue.Size = New System.Drawing.Size(4, 13)
        Me.lblEstimatedTimeValue.TabIndex = 47
        Me.lblEstimatedTimeValue.Text = "-"
        '
        'lblFileSizeValue
        '
        Me.lblFileSizeValue.Location = New System.Drawing.Point(73, 69)
        Me.lblFileSizeValue.Name = "lblFileSizeValue"
        Me.lblFileSizeValue.Size = New System.Drawing.Size(4, 13)
        Me.lblFileSizeValue.TabIndex = 46
        Me.lblFileSizeValue.Text = "-"
        '
        'lblRemainingValue
        '
        Me.lblRemainingValue.Location = New System.Drawing.Point(297, 69)
        Me.lblRemainingValue.Name = "lblRemainingValue"
        Me.lblRemainingValue.Size = New System.Drawing.Size(4, 13)
        Me.lblRemainingValue.TabIndex = 45
        Me.lblRemainingValue.Text = "-"
        '
        'lblReceivedValue
        '
        Me.lblReceivedValue.Location = New System.Drawing.Point(73, 96)
        Me.lblReceivedValue.Name = "lblReceivedValue"
        Me.lblReceivedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblReceivedValue.TabIndex = 44
        Me.lblReceivedValue.Text = "-"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(19, 123)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl5.TabIndex = 43
        Me.LabelControl5.Text = "Estimated Time:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(238, 96)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl4.TabIndex = 42
        Me.LabelControl4.Text = "Download Speed:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(238, 69)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl3.TabIndex = 41
        Me.LabelControl3.Text = "Remaining:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(19, 96)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl2.TabIndex = 40
        Me.LabelControl2.Text = "Received:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 69)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl1.TabIndex = 39
        Me.LabelControl1.Text = "File Size:"
        '
        'lblDownloadingUpdate
        '
        Me.lblDownloadingUpdate.Location = New System.Drawing.Point(19, 38)
        Me.lblDownloadingUpdate.Name = "lblDownloadingUpdate"
        Me.lblDownloadingUpdate.Size = New System.Drawing.Size(39, 13)
        Me.lblDownloadingUpdate.TabIndex = 37
        Me.lblDownloadingUpdate.Text = "[Status]"
        '
        'gc01CheckAvailableUpdate
        '
        Me.gc01CheckAvailableUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc01CheckAvailableUpdate.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc01CheckAvailableUpdate.AppearanceCaption.Options.UseFont = True
        Me.gc01CheckAvailableUpdate.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.gc01CheckAvailableUpdate.Controls.Add(Me.pnl01Check)
        Me.gc01CheckAvailableUpdate.Controls.Add(Me.lblCheckAvailableUpdate)
        Me.gc01CheckAvailableUpdate.Location = New System.Drawing.Point(24, 12)
        Me.gc01CheckAvailableUpdate.Name = "gc01CheckAvailableUpdate"
        Me.gc01CheckAvailableUpdate.Size = New System.Drawing.Size(550, 121)
        Me.gc01CheckAvailableUpdate.TabIndex = 0
        Me.gc01CheckAvailableUpdate.Text = "1. Product Information"
        '
        'pnl01Check
        '
        Me.pnl01Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl01Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl01Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl01Check.Location = New System.Drawing.Point(495, 30)
        Me.pnl01Check.Name = "pnl01Check"
        Me.pnl01Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl01Check.TabIndex = 142
        '
        'lblCheckAvailableUpdate
        '
        Me.lblCheckAvailableUpdate.Location = New System.Drawing.Point(19, 45)
        Me.lblCheckAvailableUpdate.Name = "lblCheckAvailableUpdate"
        Me.lblCheckAvailableUpdate.Size = New System.Drawing.Size(119, 13)
        Me.lblCheckAvailableUpdate.TabIndex = 141
        Me.lblCheckAvailableUpdate.Text = "[Check for new updates]"
        '
        'tcChangeLog
        '
        Me.tcChangeLog.Controls.Add(Me.ucProductChangeLog)
        Me.tcChangeLog.ImageOptions.Image = Global.FtpSamples.My.Resources.Resources.contract
        Me.tcChangeLog.Name = "tcChangeLog"
        Me.tcChangeLog.PageVisible = False
        Me.tcChangeLog.Size = New System.Drawing.Size(624, 448)
        Me.tcChangeLog.Text = "Change Log"
        '
        'ucProductChangeLog
        '
        Me.ucProductChangeLog.BackColor = System.Drawing.Color.Transparent
        Me.ucProductChangeLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucProductChangeLog.Location = New System.Drawing.Point(0, 0)
        Me.ucProductChangeLog.Name = "ucProductChangeLog"
        Me.ucProductChangeLog.Size = New System.Drawing.Size(624, 448)
        Me.ucProductChangeLog.TabIndex = 147
        '
        'tpProgramParameter
        '
        Me.tpProgramParameter.Controls.Add(Me.gcShowParam)
        Me.tpProgramParameter.Name = "tpProgramParameter"
        Me.tpProgramParameter.PageVisible = False
        Me.tpProgramParameter.Size = New System.Drawing.Size(624, 448)
        Me.tpProgramParameter.Text = "Program Parameter"
        '
        'gcShowParam
        '
        Me.gcShowParam.Controls.Add(Me.txtDBHotfix)
        Me.gcShowParam.Controls.Add(Me.LabelControl16)
        Me.gcShowParam.Controls.Add(Me.txtProgramHotfix)
        Me.gcShowParam.Controls.Add(Me.LabelControl15)
        Me.gcShowParam.Controls.Add(Me.LabelControl14)
        Me.gcShowParam.Controls.Add(Me.dgHotfix)
        Me.gcShowParam.Controls.Add(Me.LabelControl13)
        Me.gcShowParam.Controls.Add(Me.LabelControl12)
        Me.gcShowParam.Controls.Add(Me.txtDBBuild)
        Me.gcShowParam.Controls.Add(Me.LabelControl11)
        Me.gcShowParam.Controls.Add(Me.LabelControl6)
        Me.gcShowParam.Controls.Add(Me.txtDBVersion)
        Me.gcShowParam.Controls.Add(Me.dgUpdate)
        Me.gcShowParam.Controls.Add(Me.dgUpgrade)
        Me.gcShowParam.Controls.Add(Me.txtLog)
        Me.gcShowParam.Controls.Add(Me.LabelControl10)
        Me.gcShowParam.Controls.Add(Me.LabelControl9)
        Me.gcShowParam.Controls.Add(Me.LabelControl8)
        Me.gcShowParam.Controls.Add(Me.LabelControl7)
        Me.gcShowParam.Controls.Add(Me.txtProgramToUpdatePath)
        Me.gcShowParam.Controls.Add(Me.txtProgramVersion)
        Me.gcShowParam.Controls.Add(Me.txtProgramBuild)
        Me.gcShowParam.Controls.Add(Me.txtProgramName)
        Me.gcShowParam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcShowParam.Location = New System.Drawing.Point(0, 0)
        Me.gcShowParam.Name = "gcShowParam"
        Me.gcShowParam.Size = New System.Drawing.Size(624, 448)
        Me.gcShowParam.TabIndex = 139
        Me.gcShowParam.Text = "Params"
        '
        'txtDBHotfix
        '
        Me.txtDBHotfix.Location = New System.Drawing.Point(406, 110)
        Me.txtDBHotfix.Name = "txtDBHotfix"
        Me.txtDBHotfix.Size = New System.Drawing.Size(115, 21)
        Me.txtDBHotfix.TabIndex = 6
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(312, 113)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl16.TabIndex = 166
        Me.LabelControl16.Text = "To Update Hotfix"
        '
        'txtProgramHotfix
        '
        Me.txtProgramHotfix.Location = New System.Drawing.Point(101, 113)
        Me.txtProgramHotfix.Name = "txtProgramHotfix"
        Me.txtProgramHotfix.Size = New System.Drawing.Size(115, 21)
        Me.txtProgramHotfix.TabIndex = 3
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(25, 112)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl15.TabIndex = 164
        Me.LabelControl15.Text = "Hotfix"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(209, 167)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl14.TabIndex = 163
        Me.LabelControl14.Text = "Hotfix"
        '
        'dgHotfix
        '
        Me.dgHotfix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgHotfix.AutoGenerateColumns = False
        Me.dgHotfix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgHotfix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.HotfixNo, Me.DataGridViewTextBoxColumn8})
        Me.dgHotfix.DataSource = Me.bsHotfix
        Me.dgHotfix.Location = New System.Drawing.Point(209, 186)
        Me.dgHotfix.Name = "dgHotfix"
        Me.dgHotfix.Size = New System.Drawing.Size(191, 184)
        Me.dgHotfix.TabIndex = 9
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "FullName"
        Me.DataGridViewTextBoxColumn5.HeaderText = "FullName"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "BuildNo"
        Me.DataGridViewTextBoxColumn7.HeaderText = "BuildNo"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'HotfixNo
        '
        Me.HotfixNo.DataPropertyName = "HotfixNo"
        Me.HotfixNo.HeaderText = "HotfixNo"
        Me.HotfixNo.Name = "HotfixNo"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "IsLatest"
        Me.DataGridViewTextBoxColumn8.HeaderText = "IsLatest"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'bsHotfix
        '
        Me.bsHotfix.DataMember = "dtHotfix"
        Me.bsHotfix.DataSource = Me.dsFtpDirectory
        '
        'dsFtpDirectory
        '
        Me.dsFtpDirectory.DataSetName = "NewDataSet"
        Me.dsFtpDirectory.Tables.AddRange(New System.Data.DataTable() {Me.dtUpdate, Me.dtUpgrade, Me.dtHotfix})
        '
        'dtUpdate
        '
        Me.dtUpdate.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn7, Me.DataColumn9})
        Me.dtUpdate.TableName = "dtUpdate"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "FullName"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "Name"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "BuildNo"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "IsLatest"
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "FtpVersionName"
        '
        'dtUpgrade
        '
        Me.dtUpgrade.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn8, Me.DataColumn10})
        Me.dtUpgrade.TableName = "dtUpgrade"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "FullName"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "Name"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "BuildNo"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "IsLatest"
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "FtpVersionName"
        '
        'dtHotfix
        '
        Me.dtHotfix.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16})
        Me.dtHotfix.TableName = "dtHotfix"
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "FullName"
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "Name"
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "BuildNo"
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "HotfixNo"
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "IsLatest"
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "FtpVersionName"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(406, 167)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl13.TabIndex = 161
        Me.LabelControl13.Text = "Upgrades"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(25, 167)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl12.TabIndex = 160
        Me.LabelControl12.Text = "Updates"
        '
        'txtDBBuild
        '
        Me.txtDBBuild.Location = New System.Drawing.Point(406, 85)
        Me.txtDBBuild.Name = "txtDBBuild"
        Me.txtDBBuild.Size = New System.Drawing.Size(115, 21)
        Me.txtDBBuild.TabIndex = 5
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(312, 85)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl11.TabIndex = 158
        Me.LabelControl11.Text = "To Update Build"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(312, 62)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(88, 13)
        Me.LabelControl6.TabIndex = 157
        Me.LabelControl6.Text = "To Update Version"
        '
        'txtDBVersion
        '
        Me.txtDBVersion.Location = New System.Drawing.Point(406, 59)
        Me.txtDBVersion.Name = "txtDBVersion"
        Me.txtDBVersion.Size = New System.Drawing.Size(115, 21)
        Me.txtDBVersion.TabIndex = 4
        '
        'dgUpdate
        '
        Me.dgUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgUpdate.AutoGenerateColumns = False
        Me.dgUpdate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUpdate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullNameDataGridViewTextBoxColumn1, Me.NameDataGridViewTextBoxColumn1, Me.BuildNoDataGridViewTextBoxColumn1, Me.IsLatest})
        Me.dgUpdate.DataSource = Me.bsUpdate
        Me.dgUpdate.Location = New System.Drawing.Point(25, 186)
        Me.dgUpdate.Name = "dgUpdate"
        Me.dgUpdate.Size = New System.Drawing.Size(178, 184)
        Me.dgUpdate.TabIndex = 8
        '
        'FullNameDataGridViewTextBoxColumn1
        '
        Me.FullNameDataGridViewTextBoxColumn1.DataPropertyName = "FullName"
        Me.FullNameDataGridViewTextBoxColumn1.HeaderText = "FullName"
        Me.FullNameDataGridViewTextBoxColumn1.Name = "FullNameDataGridViewTextBoxColumn1"
        '
        'NameDataGridViewTextBoxColumn1
        '
        Me.NameDataGridViewTextBoxColumn1.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn1.Name = "NameDataGridViewTextBoxColumn1"
        '
        'BuildNoDataGridViewTextBoxColumn1
        '
        Me.BuildNoDataGridViewTextBoxColumn1.DataPropertyName = "BuildNo"
        Me.BuildNoDataGridViewTextBoxColumn1.HeaderText = "BuildNo"
        Me.BuildNoDataGridViewTextBoxColumn1.Name = "BuildNoDataGridViewTextBoxColumn1"
        '
        'IsLatest
        '
        Me.IsLatest.DataPropertyName = "IsLatest"
        Me.IsLatest.HeaderText = "IsLatest"
        Me.IsLatest.Name = "IsLatest"
        '
        'bsUpdate
        '
        Me.bsUpdate.DataMember = "dtUpdate"
        Me.bsUpdate.DataSource = Me.dsFtpDirectory
        '
        'dgUpgrade
        '
        Me.dgUpgrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgUpgrade.AutoGenerateColumns = False
        Me.dgUpgrade.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUpgrade.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgUpgrade.DataSource = Me.bsUpgrade
        Me.dgUpgrade.Location = New System.Drawing.Point(409, 186)
        Me.dgUpgrade.Name = "dgUpgrade"
        Me.dgUpgrade.Size = New System.Drawing.Size(196, 184)
        Me.dgUpgrade.TabIndex = 10
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "FullName"
        Me.DataGridViewTextBoxColumn1.HeaderText = "FullName"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "BuildNo"
        Me.DataGridViewTextBoxColumn3.HeaderText = "BuildNo"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "IsLatest"
        Me.DataGridViewTextBoxColumn4.HeaderText = "IsLatest"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'bsUpgrade
        '
        Me.bsUpgrade.DataMember = "dtUpgrade"
        Me.bsUpgrade.DataSource = Me.dsFtpDirectory
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.Color.Black
        Me.txtLog.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtLog.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.ForeColor = System.Drawing.Color.Silver
        Me.txtLog.Location = New System.Drawing.Point(2, 385)
        Me.txtLog.MaxLength = 0
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(620, 61)
        Me.txtLog.TabIndex = 151
        Me.txtLog.Text = ""
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(25, 137)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl10.TabIndex = 149
        Me.LabelControl10.Text = "Directory"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(25, 36)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl9.TabIndex = 148
        Me.LabelControl9.Text = "Program Name"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(25, 84)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl8.TabIndex = 145
        Me.LabelControl8.Text = "Build"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(25, 60)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl7.TabIndex = 144
        Me.LabelControl7.Text = "Version"
        '
        'txtProgramToUpdatePath
        '
        Me.txtProgramToUpdatePath.Location = New System.Drawing.Point(101, 140)
        Me.txtProgramToUpdatePath.Name = "txtProgramToUpdatePath"
        Me.txtProgramToUpdatePath.Size = New System.Drawing.Size(420, 21)
        Me.txtProgramToUpdatePath.TabIndex = 7
        '
        'txtProgramVersion
        '
        Me.txtProgramVersion.Location = New System.Drawing.Point(101, 59)
        Me.txtProgramVersion.Name = "txtProgramVersion"
        Me.txtProgramVersion.Size = New System.Drawing.Size(115, 21)
        Me.txtProgramVersion.TabIndex = 1
        '
        'txtProgramBuild
        '
        Me.txtProgramBuild.Location = New System.Drawing.Point(101, 85)
        Me.txtProgramBuild.Name = "txtProgramBuild"
        Me.txtProgramBuild.Size = New System.Drawing.Size(115, 21)
        Me.txtProgramBuild.TabIndex = 2
        '
        'txtProgramName
        '
        Me.txtProgramName.Location = New System.Drawing.Point(101, 33)
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.Size = New System.Drawing.Size(420, 21)
        Me.txtProgramName.TabIndex = 0
        '
        'FtpUploadDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 511)
        Me.Controls.Add(Me.tcUpdate)
        Me.Controls.Add(Me.sbarMain)
        Me.Controls.Add(Me.toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(514, 423)
        Me.Name = "FtpUploadDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smart Updater 2025.1"
        Me.toolbar.ResumeLayout(False)
        Me.toolbar.PerformLayout()
        Me.sbarMain.ResumeLayout(False)
        Me.sbarMain.PerformLayout()
        CType(Me.tcUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcUpdate.ResumeLayout(False)
        Me.tcProcess.ResumeLayout(False)
        CType(Me.gc03AnalyzingNewUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gc03AnalyzingNewUpdates.ResumeLayout(False)
        Me.gc03AnalyzingNewUpdates.PerformLayout()
        CType(Me.pnl03Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc02DownloadingUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gc02DownloadingUpdate.ResumeLayout(False)
        Me.gc02DownloadingUpdate.PerformLayout()
        CType(Me.progressBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl02Check, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc01CheckAvailableUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gc01CheckAvailableUpdate.ResumeLayout(False)
        Me.gc01CheckAvailableUpdate.PerformLayout()
        CType(Me.pnl01Check, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcChangeLog.ResumeLayout(False)
        Me.tpProgramParameter.ResumeLayout(False)
        CType(Me.gcShowParam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShowParam.ResumeLayout(False)
        Me.gcShowParam.PerformLayout()
        CType(Me.dgHotfix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsHotfix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFtpDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtHotfix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
