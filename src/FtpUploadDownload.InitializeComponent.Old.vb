Partial Public Class FtpUploadDownload
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FtpUploadDownload))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.client = New Atp.Net.Ftp(Me.components)
        Me.toolbar = New System.Windows.Forms.ToolStrip()
        Me.btnUpdate = New System.Windows.Forms.ToolStripButton()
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
        Me.ucProductChangeLog = New SmartProductChangeLog()
        Me.tpProgramParameter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcShowParam = New DevExpress.XtraEditors.GroupControl()
        Me.dgUpdate = New System.Windows.Forms.DataGridView()
        Me.FullNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuildNoDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsLatest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsUpdate = New System.Windows.Forms.BindingSource(Me.components)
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
        CType(Me.dgUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFtpDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtUpgrade, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUpdate, Me.btnAbort, Me.btnUpgrade})
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(704, 39)
        Me.toolbar.TabIndex = 0
        '
        'btnUpdate
        '
        Me.btnUpdate.Image = Global.FtpSamples.My.Resources.Resources.Updater_64
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(81, 36)
        Me.btnUpdate.Text = "Update"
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
        Me.btnUpgrade.Size = New System.Drawing.Size(178, 36)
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
        Me.sbarMain.Location = New System.Drawing.Point(0, 460)
        Me.sbarMain.Name = "sbarMain"
        Me.sbarMain.Size = New System.Drawing.Size(704, 22)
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
        Me.tcUpdate.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.AppearancePage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.AppearancePage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.AppearancePage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.AppearancePage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.AppearancePage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.AppearancePage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.AppearancePage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.AppearancePage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.AppearancePage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.AppearancePage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.AppearancePage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.AppearancePage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.AppearancePage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.AppearancePage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.AppearancePage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.AppearancePage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.AppearancePage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.AppearancePage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.AppearancePage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.AppearancePage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.AppearancePage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcUpdate.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcUpdate.AppearancePage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcUpdate.AppearancePage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcUpdate.AppearancePage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcUpdate.AppearancePage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcUpdate.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.tcUpdate.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.tcUpdate.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.[Default]
        Me.tcUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcUpdate.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcUpdate.HeaderButtons = DevExpress.XtraTab.TabButtons.[Default]
        Me.tcUpdate.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.[Default]
        Me.tcUpdate.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.tcUpdate.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tcUpdate.Location = New System.Drawing.Point(0, 39)
        Me.tcUpdate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.tcUpdate.MultiLine = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcUpdate.Name = "tcUpdate"
        Me.tcUpdate.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near
        Me.tcUpdate.SelectedTabPage = Me.tcProcess
        Me.tcUpdate.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcUpdate.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcUpdate.ShowToolTips = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcUpdate.Size = New System.Drawing.Size(704, 421)
        Me.tcUpdate.TabIndex = 1
        Me.tcUpdate.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tcProcess, Me.tcChangeLog, Me.tpProgramParameter})
        '
        'tcProcess
        '
        Me.tcProcess.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcProcess.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcProcess.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcProcess.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcProcess.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcProcess.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcProcess.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcProcess.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcProcess.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcProcess.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcProcess.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcProcess.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcProcess.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcProcess.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcProcess.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcProcess.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcProcess.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcProcess.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcProcess.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcProcess.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcProcess.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcProcess.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcProcess.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcProcess.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcProcess.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcProcess.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcProcess.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcProcess.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcProcess.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcProcess.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcProcess.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tcProcess.Controls.Add(Me.gc03AnalyzingNewUpdates)
        Me.tcProcess.Controls.Add(Me.gc02DownloadingUpdate)
        Me.tcProcess.Controls.Add(Me.gc01CheckAvailableUpdate)
        Me.tcProcess.Image = Global.FtpSamples.My.Resources.Resources.magic_wand
        Me.tcProcess.Name = "tcProcess"
        Me.tcProcess.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcProcess.Size = New System.Drawing.Size(590, 414)
        Me.tcProcess.Text = "Information"
        Me.tcProcess.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gc03AnalyzingNewUpdates
        '
        Me.gc03AnalyzingNewUpdates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc03AnalyzingNewUpdates.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc03AnalyzingNewUpdates.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc03AnalyzingNewUpdates.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc03AnalyzingNewUpdates.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc03AnalyzingNewUpdates.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc03AnalyzingNewUpdates.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.Options.UseFont = True
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc03AnalyzingNewUpdates.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc03AnalyzingNewUpdates.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gc03AnalyzingNewUpdates.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gc03AnalyzingNewUpdates.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gc03AnalyzingNewUpdates.Controls.Add(Me.pnl03Check)
        Me.gc03AnalyzingNewUpdates.Controls.Add(Me.lblAnalyzingNewUpdates)
        Me.gc03AnalyzingNewUpdates.Location = New System.Drawing.Point(22, 301)
        Me.gc03AnalyzingNewUpdates.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gc03AnalyzingNewUpdates.Name = "gc03AnalyzingNewUpdates"
        Me.gc03AnalyzingNewUpdates.Size = New System.Drawing.Size(552, 80)
        Me.gc03AnalyzingNewUpdates.TabIndex = 2
        Me.gc03AnalyzingNewUpdates.Text = "3. Analyzing New Update"
        '
        'pnl03Check
        '
        Me.pnl03Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl03Check.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnl03Check.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnl03Check.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pnl03Check.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnl03Check.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pnl03Check.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pnl03Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl03Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl03Check.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnl03Check.Location = New System.Drawing.Point(497, 28)
        Me.pnl03Check.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnl03Check.Name = "pnl03Check"
        Me.pnl03Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl03Check.TabIndex = 143
        '
        'lblAnalyzingNewUpdates
        '
        Me.lblAnalyzingNewUpdates.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblAnalyzingNewUpdates.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblAnalyzingNewUpdates.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAnalyzingNewUpdates.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblAnalyzingNewUpdates.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblAnalyzingNewUpdates.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblAnalyzingNewUpdates.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblAnalyzingNewUpdates.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblAnalyzingNewUpdates.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblAnalyzingNewUpdates.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblAnalyzingNewUpdates.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblAnalyzingNewUpdates.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblAnalyzingNewUpdates.Location = New System.Drawing.Point(17, 39)
        Me.lblAnalyzingNewUpdates.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblAnalyzingNewUpdates.Name = "lblAnalyzingNewUpdates"
        Me.lblAnalyzingNewUpdates.Size = New System.Drawing.Size(119, 13)
        Me.lblAnalyzingNewUpdates.TabIndex = 32
        Me.lblAnalyzingNewUpdates.Text = "[Analyzing new updates]"
        Me.lblAnalyzingNewUpdates.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gc02DownloadingUpdate
        '
        Me.gc02DownloadingUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc02DownloadingUpdate.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc02DownloadingUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc02DownloadingUpdate.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc02DownloadingUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc02DownloadingUpdate.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc02DownloadingUpdate.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc02DownloadingUpdate.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc02DownloadingUpdate.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc02DownloadingUpdate.AppearanceCaption.Options.UseFont = True
        Me.gc02DownloadingUpdate.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc02DownloadingUpdate.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc02DownloadingUpdate.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc02DownloadingUpdate.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc02DownloadingUpdate.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc02DownloadingUpdate.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gc02DownloadingUpdate.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gc02DownloadingUpdate.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.gc02DownloadingUpdate.Location = New System.Drawing.Point(24, 112)
        Me.gc02DownloadingUpdate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gc02DownloadingUpdate.Name = "gc02DownloadingUpdate"
        Me.gc02DownloadingUpdate.Size = New System.Drawing.Size(550, 174)
        Me.gc02DownloadingUpdate.TabIndex = 1
        Me.gc02DownloadingUpdate.Text = "2. Downloading Update"
        '
        'progressBar
        '
        Me.progressBar.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.progressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.progressBar.Location = New System.Drawing.Point(2, 154)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.progressBar.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.progressBar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.progressBar.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.progressBar.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.progressBar.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.progressBar.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.progressBar.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.progressBar.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.progressBar.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.progressBar.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.progressBar.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.progressBar.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.progressBar.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.progressBar.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.progressBar.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.progressBar.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.progressBar.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.progressBar.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.progressBar.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.progressBar.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.progressBar.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.progressBar.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.progressBar.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.progressBar.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.progressBar.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.progressBar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.progressBar.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.progressBar.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.progressBar.Properties.ProgressKind = DevExpress.XtraEditors.Controls.ProgressKind.Horizontal
        Me.progressBar.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid
        Me.progressBar.Properties.ShowTitle = True
        Me.progressBar.Size = New System.Drawing.Size(546, 18)
        Me.progressBar.TabIndex = 144
        Me.progressBar.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'pnl02Check
        '
        Me.pnl02Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl02Check.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnl02Check.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnl02Check.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pnl02Check.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnl02Check.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pnl02Check.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pnl02Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl02Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl02Check.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnl02Check.Location = New System.Drawing.Point(495, 28)
        Me.pnl02Check.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnl02Check.Name = "pnl02Check"
        Me.pnl02Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl02Check.TabIndex = 143
        '
        'lblDownloadSpeedValue
        '
        Me.lblDownloadSpeedValue.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblDownloadSpeedValue.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblDownloadSpeedValue.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDownloadSpeedValue.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblDownloadSpeedValue.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblDownloadSpeedValue.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblDownloadSpeedValue.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblDownloadSpeedValue.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblDownloadSpeedValue.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblDownloadSpeedValue.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblDownloadSpeedValue.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblDownloadSpeedValue.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblDownloadSpeedValue.Location = New System.Drawing.Point(328, 96)
        Me.lblDownloadSpeedValue.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblDownloadSpeedValue.Name = "lblDownloadSpeedValue"
        Me.lblDownloadSpeedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblDownloadSpeedValue.TabIndex = 48
        Me.lblDownloadSpeedValue.Text = "-"
        Me.lblDownloadSpeedValue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblEstimatedTimeValue
        '
        Me.lblEstimatedTimeValue.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblEstimatedTimeValue.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblEstimatedTimeValue.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstimatedTimeValue.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblEstimatedTimeValue.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblEstimatedTimeValue.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblEstimatedTimeValue.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblEstimatedTimeValue.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblEstimatedTimeValue.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblEstimatedTimeValue.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblEstimatedTimeValue.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblEstimatedTimeValue.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblEstimatedTimeValue.Location = New System.Drawing.Point(101, 123)
        Me.lblEstimatedTimeValue.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblEstimatedTimeValue.Name = "lblEstimatedTimeValue"
        Me.lblEstimatedTimeValue.Size = New System.Drawing.Size(4, 13)
        Me.lblEstimatedTimeValue.TabIndex = 47
        Me.lblEstimatedTimeValue.Text = "-"
        Me.lblEstimatedTimeValue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblFileSizeValue
        '
        Me.lblFileSizeValue.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblFileSizeValue.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblFileSizeValue.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFileSizeValue.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblFileSizeValue.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblFileSizeValue.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblFileSizeValue.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblFileSizeValue.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblFileSizeValue.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblFileSizeValue.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblFileSizeValue.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblFileSizeValue.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblFileSizeValue.Location = New System.Drawing.Point(73, 69)
        Me.lblFileSizeValue.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblFileSizeValue.Name = "lblFileSizeValue"
        Me.lblFileSizeValue.Size = New System.Drawing.Size(4, 13)
        Me.lblFileSizeValue.TabIndex = 46
        Me.lblFileSizeValue.Text = "-"
        Me.lblFileSizeValue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblRemainingValue
        '
        Me.lblRemainingValue.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblRemainingValue.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblRemainingValue.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRemainingValue.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblRemainingValue.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblRemainingValue.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblRemainingValue.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblRemainingValue.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblRemainingValue.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblRemainingValue.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblRemainingValue.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblRemainingValue.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblRemainingValue.Location = New System.Drawing.Point(297, 69)
        Me.lblRemainingValue.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblRemainingValue.Name = "lblRemainingValue"
        Me.lblRemainingValue.Size = New System.Drawing.Size(4, 13)
        Me.lblRemainingValue.TabIndex = 45
        Me.lblRemainingValue.Text = "-"
        Me.lblRemainingValue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblReceivedValue
        '
        Me.lblReceivedValue.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblReceivedValue.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblReceivedValue.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblReceivedValue.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblReceivedValue.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblReceivedValue.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblReceivedValue.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblReceivedValue.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblReceivedValue.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblReceivedValue.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblReceivedValue.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblReceivedValue.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblReceivedValue.Location = New System.Drawing.Point(73, 96)
        Me.lblReceivedValue.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblReceivedValue.Name = "lblReceivedValue"
        Me.lblReceivedValue.Size = New System.Drawing.Size(4, 13)
        Me.lblReceivedValue.TabIndex = 44
        Me.lblReceivedValue.Text = "-"
        Me.lblReceivedValue.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl5
        '
        Me.LabelControl5.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl5.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl5.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl5.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl5.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl5.Location = New System.Drawing.Point(19, 123)
        Me.LabelControl5.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl5.TabIndex = 43
        Me.LabelControl5.Text = "Estimated Time:"
        Me.LabelControl5.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl4.Location = New System.Drawing.Point(238, 96)
        Me.LabelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl4.TabIndex = 42
        Me.LabelControl4.Text = "Download Speed:"
        Me.LabelControl4.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl3
        '
        Me.LabelControl3.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl3.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl3.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl3.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl3.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl3.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl3.Location = New System.Drawing.Point(238, 69)
        Me.LabelControl3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl3.TabIndex = 41
        Me.LabelControl3.Text = "Remaining:"
        Me.LabelControl3.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl2
        '
        Me.LabelControl2.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl2.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl2.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl2.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl2.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl2.Location = New System.Drawing.Point(19, 96)
        Me.LabelControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl2.TabIndex = 40
        Me.LabelControl2.Text = "Received:"
        Me.LabelControl2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl1
        '
        Me.LabelControl1.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl1.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl1.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl1.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl1.Location = New System.Drawing.Point(19, 69)
        Me.LabelControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 13)
        Me.LabelControl1.TabIndex = 39
        Me.LabelControl1.Text = "File Size:"
        Me.LabelControl1.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblDownloadingUpdate
        '
        Me.lblDownloadingUpdate.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblDownloadingUpdate.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblDownloadingUpdate.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDownloadingUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblDownloadingUpdate.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblDownloadingUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblDownloadingUpdate.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblDownloadingUpdate.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblDownloadingUpdate.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblDownloadingUpdate.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblDownloadingUpdate.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblDownloadingUpdate.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblDownloadingUpdate.Location = New System.Drawing.Point(19, 38)
        Me.lblDownloadingUpdate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblDownloadingUpdate.Name = "lblDownloadingUpdate"
        Me.lblDownloadingUpdate.Size = New System.Drawing.Size(39, 13)
        Me.lblDownloadingUpdate.TabIndex = 37
        Me.lblDownloadingUpdate.Text = "[Status]"
        Me.lblDownloadingUpdate.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gc01CheckAvailableUpdate
        '
        Me.gc01CheckAvailableUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc01CheckAvailableUpdate.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc01CheckAvailableUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc01CheckAvailableUpdate.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc01CheckAvailableUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc01CheckAvailableUpdate.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc01CheckAvailableUpdate.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc01CheckAvailableUpdate.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gc01CheckAvailableUpdate.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gc01CheckAvailableUpdate.AppearanceCaption.Options.UseFont = True
        Me.gc01CheckAvailableUpdate.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gc01CheckAvailableUpdate.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gc01CheckAvailableUpdate.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gc01CheckAvailableUpdate.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gc01CheckAvailableUpdate.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gc01CheckAvailableUpdate.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.BeforeText
        Me.gc01CheckAvailableUpdate.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gc01CheckAvailableUpdate.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gc01CheckAvailableUpdate.Controls.Add(Me.pnl01Check)
        Me.gc01CheckAvailableUpdate.Controls.Add(Me.lblCheckAvailableUpdate)
        Me.gc01CheckAvailableUpdate.Location = New System.Drawing.Point(24, 12)
        Me.gc01CheckAvailableUpdate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gc01CheckAvailableUpdate.Name = "gc01CheckAvailableUpdate"
        Me.gc01CheckAvailableUpdate.Size = New System.Drawing.Size(550, 85)
        Me.gc01CheckAvailableUpdate.TabIndex = 0
        Me.gc01CheckAvailableUpdate.Text = "1. Product Information"
        '
        'pnl01Check
        '
        Me.pnl01Check.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl01Check.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnl01Check.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnl01Check.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.pnl01Check.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnl01Check.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.pnl01Check.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.pnl01Check.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnl01Check.ContentImage = Global.FtpSamples.My.Resources.Resources.check2
        Me.pnl01Check.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnl01Check.Location = New System.Drawing.Point(495, 30)
        Me.pnl01Check.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnl01Check.Name = "pnl01Check"
        Me.pnl01Check.Size = New System.Drawing.Size(50, 50)
        Me.pnl01Check.TabIndex = 142
        '
        'lblCheckAvailableUpdate
        '
        Me.lblCheckAvailableUpdate.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblCheckAvailableUpdate.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblCheckAvailableUpdate.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCheckAvailableUpdate.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblCheckAvailableUpdate.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblCheckAvailableUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblCheckAvailableUpdate.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblCheckAvailableUpdate.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblCheckAvailableUpdate.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblCheckAvailableUpdate.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblCheckAvailableUpdate.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblCheckAvailableUpdate.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblCheckAvailableUpdate.Location = New System.Drawing.Point(19, 45)
        Me.lblCheckAvailableUpdate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblCheckAvailableUpdate.Name = "lblCheckAvailableUpdate"
        Me.lblCheckAvailableUpdate.Size = New System.Drawing.Size(119, 13)
        Me.lblCheckAvailableUpdate.TabIndex = 141
        Me.lblCheckAvailableUpdate.Text = "[Check for new updates]"
        Me.lblCheckAvailableUpdate.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'tcChangeLog
        '
        Me.tcChangeLog.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcChangeLog.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcChangeLog.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcChangeLog.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcChangeLog.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcChangeLog.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcChangeLog.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcChangeLog.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcChangeLog.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcChangeLog.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcChangeLog.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcChangeLog.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcChangeLog.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcChangeLog.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcChangeLog.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcChangeLog.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcChangeLog.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcChangeLog.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcChangeLog.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcChangeLog.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcChangeLog.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcChangeLog.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcChangeLog.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcChangeLog.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcChangeLog.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tcChangeLog.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tcChangeLog.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tcChangeLog.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tcChangeLog.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tcChangeLog.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tcChangeLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tcChangeLog.Controls.Add(Me.ucProductChangeLog)
        Me.tcChangeLog.Image = Global.FtpSamples.My.Resources.Resources.contract
        Me.tcChangeLog.Name = "tcChangeLog"
        Me.tcChangeLog.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tcChangeLog.Size = New System.Drawing.Size(590, 414)
        Me.tcChangeLog.Text = "Change Log"
        Me.tcChangeLog.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'ucProductChangeLog
        '
        Me.ucProductChangeLog.BackColor = System.Drawing.Color.Transparent
        Me.ucProductChangeLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucProductChangeLog.Location = New System.Drawing.Point(0, 0)
        Me.ucProductChangeLog.Name = "ucProductChangeLog"
        Me.ucProductChangeLog.Size = New System.Drawing.Size(590, 414)
        Me.ucProductChangeLog.TabIndex = 147
        '
        'tpProgramParameter
        '
        Me.tpProgramParameter.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpProgramParameter.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tpProgramParameter.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpProgramParameter.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tpProgramParameter.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpProgramParameter.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpProgramParameter.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpProgramParameter.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tpProgramParameter.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpProgramParameter.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tpProgramParameter.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpProgramParameter.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpProgramParameter.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpProgramParameter.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tpProgramParameter.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpProgramParameter.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tpProgramParameter.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpProgramParameter.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpProgramParameter.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpProgramParameter.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tpProgramParameter.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpProgramParameter.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tpProgramParameter.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpProgramParameter.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpProgramParameter.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpProgramParameter.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.tpProgramParameter.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpProgramParameter.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.tpProgramParameter.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpProgramParameter.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpProgramParameter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tpProgramParameter.Controls.Add(Me.gcShowParam)
        Me.tpProgramParameter.Name = "tpProgramParameter"
        Me.tpProgramParameter.PageVisible = False
        Me.tpProgramParameter.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tpProgramParameter.Size = New System.Drawing.Size(590, 414)
        Me.tpProgramParameter.Text = "Program Parameter"
        Me.tpProgramParameter.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gcShowParam
        '
        Me.gcShowParam.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcShowParam.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcShowParam.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcShowParam.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcShowParam.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcShowParam.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcShowParam.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcShowParam.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcShowParam.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcShowParam.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcShowParam.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcShowParam.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcShowParam.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gcShowParam.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gcShowParam.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.gcShowParam.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcShowParam.Name = "gcShowParam"
        Me.gcShowParam.Size = New System.Drawing.Size(590, 414)
        Me.gcShowParam.TabIndex = 139
        Me.gcShowParam.Text = "Params"
        '
        'dgUpdate
        '
        Me.dgUpdate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgUpdate.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUpdate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgUpdate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUpdate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullNameDataGridViewTextBoxColumn1, Me.NameDataGridViewTextBoxColumn1, Me.BuildNoDataGridViewTextBoxColumn1, Me.IsLatest})
        Me.dgUpdate.DataSource = Me.bsUpdate
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUpdate.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgUpdate.Location = New System.Drawing.Point(25, 186)
        Me.dgUpdate.Name = "dgUpdate"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUpdate.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgUpdate.Size = New System.Drawing.Size(271, 150)
        Me.dgUpdate.TabIndex = 155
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
        'dsFtpDirectory
        '
        Me.dsFtpDirectory.DataSetName = "NewDataSet"
        Me.dsFtpDirectory.Tables.AddRange(New System.Data.DataTable() {Me.dtUpdate, Me.dtUpgrade})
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
        'dgUpgrade
        '
        Me.dgUpgrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgUpgrade.AutoGenerateColumns = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUpgrade.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgUpgrade.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUpgrade.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgUpgrade.DataSource = Me.bsUpgrade
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUpgrade.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgUpgrade.Location = New System.Drawing.Point(302, 186)
        Me.dgUpgrade.Name = "dgUpgrade"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUpgrade.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgUpgrade.Size = New System.Drawing.Size(269, 150)
        Me.dgUpgrade.TabIndex = 154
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
        Me.txtLog.Location = New System.Drawing.Point(2, 351)
        Me.txtLog.MaxLength = 0
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(586, 61)
        Me.txtLog.TabIndex = 151
        Me.txtLog.Text = ""
        '
        'LabelControl10
        '
        Me.LabelControl10.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl10.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl10.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl10.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl10.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl10.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl10.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl10.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl10.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl10.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl10.Location = New System.Drawing.Point(25, 108)
        Me.LabelControl10.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl10.TabIndex = 149
        Me.LabelControl10.Text = "Directory"
        Me.LabelControl10.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl9
        '
        Me.LabelControl9.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl9.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl9.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl9.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl9.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl9.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl9.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl9.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl9.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl9.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl9.Location = New System.Drawing.Point(25, 36)
        Me.LabelControl9.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl9.TabIndex = 148
        Me.LabelControl9.Text = "Program Name"
        Me.LabelControl9.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl8
        '
        Me.LabelControl8.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl8.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl8.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl8.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl8.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl8.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl8.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl8.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl8.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl8.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl8.Location = New System.Drawing.Point(25, 84)
        Me.LabelControl8.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl8.TabIndex = 145
        Me.LabelControl8.Text = "Build"
        Me.LabelControl8.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl7
        '
        Me.LabelControl7.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl7.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl7.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl7.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl7.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl7.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl7.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl7.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl7.Location = New System.Drawing.Point(25, 60)
        Me.LabelControl7.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl7.TabIndex = 144
        Me.LabelControl7.Text = "Version"
        Me.LabelControl7.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtProgramToUpdatePath
        '
        Me.txtProgramToUpdatePath.Location = New System.Drawing.Point(101, 111)
        Me.txtProgramToUpdatePath.Name = "txtProgramToUpdatePath"
        Me.txtProgramToUpdatePath.Size = New System.Drawing.Size(420, 20)
        Me.txtProgramToUpdatePath.TabIndex = 143
        '
        'txtProgramVersion
        '
        Me.txtProgramVersion.Location = New System.Drawing.Point(101, 59)
        Me.txtProgramVersion.Name = "txtProgramVersion"
        Me.txtProgramVersion.Size = New System.Drawing.Size(115, 20)
        Me.txtProgramVersion.TabIndex = 142
        '
        'txtProgramBuild
        '
        Me.txtProgramBuild.Location = New System.Drawing.Point(101, 85)
        Me.txtProgramBuild.Name = "txtProgramBuild"
        Me.txtProgramBuild.Size = New System.Drawing.Size(115, 20)
        Me.txtProgramBuild.TabIndex = 141
        '
        'txtProgramName
        '
        Me.txtProgramName.Location = New System.Drawing.Point(101, 33)
        Me.txtProgramName.Name = "txtProgramName"
        Me.txtProgramName.Size = New System.Drawing.Size(115, 20)
        Me.txtProgramName.TabIndex = 140
        '
        'FtpUploadDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 482)
        Me.Controls.Add(Me.tcUpdate)
        Me.Controls.Add(Me.sbarMain)
        Me.Controls.Add(Me.toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(514, 423)
        Me.Name = "FtpUploadDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smart Updater 2012.3"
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
        CType(Me.dgUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFtpDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsUpgrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
