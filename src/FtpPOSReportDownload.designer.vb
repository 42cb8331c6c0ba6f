Partial Class FtpPOSReportDownload
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.lblProductNameWithVersion = New DevExpress.XtraEditors.LabelControl()
        Me.lblProductVersion = New DevExpress.XtraEditors.LabelControl()
        Me.lblProductName = New DevExpress.XtraEditors.LabelControl()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpDBConnection = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlTopConnection = New DevExpress.XtraEditors.PanelControl()
        Me.cboDatabaseName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSQLServerInstanceName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.btnTestPOSConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.chkIntegratedSecurity = New DevExpress.XtraEditors.CheckEdit()
        Me.txtConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.xtpFTPReportFormat = New DevExpress.XtraTab.XtraTabPage()
        Me.pnlDeploy = New DevExpress.XtraEditors.PanelControl()
        Me.gcOnlineFTPReportFormat = New DevExpress.XtraEditors.GroupControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.rtfFileDescription = New DevExpress.XtraRichEdit.RichEditControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FilePathDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FullFilePathDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DownloadFileMRTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DownloadFileRTFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DownloadFileSQLDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocalDownloadedFullFileNameCONTROL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DownloadFileCONTROL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bsOnlineReportFormat = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsMaster = New System.Data.DataSet()
        Me.dtLocalReportFormat = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.dtOnlineReportFormat = New System.Data.DataTable()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.DataColumn11 = New System.Data.DataColumn()
        Me.DataColumn12 = New System.Data.DataColumn()
        Me.DataColumn13 = New System.Data.DataColumn()
        Me.DataColumn10 = New System.Data.DataColumn()
        Me.DataColumn14 = New System.Data.DataColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lstOnlineReportFormat = New System.Windows.Forms.ListBox()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.btnDeployFile = New DevExpress.XtraEditors.SimpleButton()
        Me.btnShowOnlineFormat = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefreshList = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lstLocalReportFormat = New DevExpress.XtraEditors.ListBoxControl()
        Me.bsLocalReportFormat = New System.Windows.Forms.BindingSource(Me.components)
        Me.gcReportDeployPath = New DevExpress.XtraEditors.GroupControl()
        Me.chkDownloadAutomatically = New DevExpress.XtraEditors.CheckEdit()
        Me.txtReportDeployPath = New DevExpress.XtraEditors.ButtonEdit()
        Me.client = New Atp.Net.Ftp(Me.components)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpDBConnection.SuspendLayout()
        CType(Me.pnlTopConnection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTopConnection.SuspendLayout()
        CType(Me.cboDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSQLServerInstanceName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIntegratedSecurity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtpFTPReportFormat.SuspendLayout()
        CType(Me.pnlDeploy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDeploy.SuspendLayout()
        CType(Me.gcOnlineFTPReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOnlineFTPReportFormat.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsOnlineReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtLocalReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOnlineReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lstLocalReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsLocalReportFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcReportDeployPath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcReportDeployPath.SuspendLayout()
        CType(Me.chkDownloadAutomatically.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportDeployPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlTop.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnlTop.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.pnlTop.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnlTop.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.pnlTop.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.pnlTop.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlTop.Controls.Add(Me.lblProductNameWithVersion)
        Me.pnlTop.Controls.Add(Me.lblProductVersion)
        Me.pnlTop.Controls.Add(Me.lblProductName)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(769, 39)
        Me.pnlTop.TabIndex = 0
        '
        'lblProductNameWithVersion
        '
        Me.lblProductNameWithVersion.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblProductNameWithVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductNameWithVersion.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblProductNameWithVersion.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProductNameWithVersion.Appearance.Options.UseFont = True
        Me.lblProductNameWithVersion.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblProductNameWithVersion.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblProductNameWithVersion.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblProductNameWithVersion.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblProductNameWithVersion.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblProductNameWithVersion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblProductNameWithVersion.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblProductNameWithVersion.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblProductNameWithVersion.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblProductNameWithVersion.Location = New System.Drawing.Point(12, 8)
        Me.lblProductNameWithVersion.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblProductNameWithVersion.Name = "lblProductNameWithVersion"
        Me.lblProductNameWithVersion.Size = New System.Drawing.Size(220, 23)
        Me.lblProductNameWithVersion.TabIndex = 2
        Me.lblProductNameWithVersion.Text = "TouchPOS/TouchFNB/TNP"
        Me.lblProductNameWithVersion.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'lblProductVersion
        '
        Me.lblProductVersion.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblProductVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductVersion.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblProductVersion.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProductVersion.Appearance.Options.UseFont = True
        Me.lblProductVersion.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblProductVersion.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblProductVersion.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblProductVersion.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblProductVersion.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblProductVersion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblProductVersion.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblProductVersion.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblProductVersion.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblProductVersion.Location = New System.Drawing.Point(654, 5)
        Me.lblProductVersion.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(7, 23)
        Me.lblProductVersion.TabIndex = 1
        Me.lblProductVersion.Text = "-"
        Me.lblProductVersion.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.lblProductVersion.Visible = False
        '
        'lblProductName
        '
        Me.lblProductName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblProductName.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblProductName.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProductName.Appearance.Options.UseFont = True
        Me.lblProductName.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lblProductName.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lblProductName.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lblProductName.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lblProductName.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lblProductName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.lblProductName.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblProductName.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.lblProductName.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.lblProductName.Location = New System.Drawing.Point(422, 5)
        Me.lblProductName.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(220, 23)
        Me.lblProductName.TabIndex = 0
        Me.lblProductName.Text = "TouchPOS/TouchFNB/TNP"
        Me.lblProductName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.lblProductName.Visible = False
        '
        'xtcMain
        '
        Me.xtcMain.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.AppearancePage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.AppearancePage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.AppearancePage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.AppearancePage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.AppearancePage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.AppearancePage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.AppearancePage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.AppearancePage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.AppearancePage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.AppearancePage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.AppearancePage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.AppearancePage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.AppearancePage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.AppearancePage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.AppearancePage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.AppearancePage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.AppearancePage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.AppearancePage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.AppearancePage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.AppearancePage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.AppearancePage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtcMain.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtcMain.AppearancePage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtcMain.AppearancePage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtcMain.AppearancePage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtcMain.AppearancePage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtcMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.xtcMain.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.xtcMain.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.[Default]
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtcMain.HeaderButtons = DevExpress.XtraTab.TabButtons.[Default]
        Me.xtcMain.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.Default
        Me.xtcMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.xtcMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Default
        Me.xtcMain.Location = New System.Drawing.Point(0, 39)
        Me.xtcMain.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.xtcMain.MultiLine = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near
        Me.xtcMain.SelectedTabPage = Me.xtpDBConnection
        Me.xtcMain.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtcMain.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtcMain.ShowToolTips = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtcMain.Size = New System.Drawing.Size(769, 588)
        Me.xtcMain.TabIndex = 2
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDBConnection, Me.xtpFTPReportFormat})
        '
        'xtpDBConnection
        '
        Me.xtpDBConnection.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpDBConnection.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpDBConnection.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpDBConnection.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpDBConnection.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpDBConnection.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpDBConnection.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpDBConnection.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpDBConnection.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpDBConnection.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpDBConnection.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpDBConnection.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpDBConnection.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpDBConnection.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpDBConnection.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpDBConnection.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpDBConnection.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpDBConnection.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpDBConnection.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpDBConnection.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpDBConnection.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpDBConnection.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpDBConnection.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpDBConnection.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpDBConnection.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpDBConnection.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xtpDBConnection.Controls.Add(Me.pnlTopConnection)
        Me.xtpDBConnection.Name = "xtpDBConnection"
        Me.xtpDBConnection.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtpDBConnection.Size = New System.Drawing.Size(762, 559)
        Me.xtpDBConnection.Text = "POS DB Connection"
        Me.xtpDBConnection.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'pnlTopConnection
        '
        Me.pnlTopConnection.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlTopConnection.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnlTopConnection.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.pnlTopConnection.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnlTopConnection.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.pnlTopConnection.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.pnlTopConnection.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlTopConnection.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlTopConnection.Controls.Add(Me.cboDatabaseName)
        Me.pnlTopConnection.Controls.Add(Me.cboSQLServerInstanceName)
        Me.pnlTopConnection.Controls.Add(Me.LabelControl12)
        Me.pnlTopConnection.Controls.Add(Me.btnTestPOSConnection)
        Me.pnlTopConnection.Controls.Add(Me.LabelControl16)
        Me.pnlTopConnection.Controls.Add(Me.LabelControl15)
        Me.pnlTopConnection.Controls.Add(Me.LabelControl14)
        Me.pnlTopConnection.Controls.Add(Me.chkIntegratedSecurity)
        Me.pnlTopConnection.Controls.Add(Me.txtConnectionString)
        Me.pnlTopConnection.Controls.Add(Me.txtPassword)
        Me.pnlTopConnection.Controls.Add(Me.txtUserName)
        Me.pnlTopConnection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopConnection.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopConnection.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnlTopConnection.Name = "pnlTopConnection"
        Me.pnlTopConnection.Size = New System.Drawing.Size(762, 559)
        Me.pnlTopConnection.TabIndex = 2
        '
        'cboDatabaseName
        '
        Me.cboDatabaseName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboDatabaseName.Location = New System.Drawing.Point(319, 62)
        Me.cboDatabaseName.Name = "cboDatabaseName"
        Me.cboDatabaseName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.cboDatabaseName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboDatabaseName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboDatabaseName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        SerializableAppearanceObject1.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        SerializableAppearanceObject1.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        SerializableAppearanceObject1.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        SerializableAppearanceObject1.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.cboDatabaseName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDatabaseName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.cboDatabaseName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.cboDatabaseName.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.[Default]
        Me.cboDatabaseName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.cboDatabaseName.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.[Default]
        Me.cboDatabaseName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.cboDatabaseName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboDatabaseName.Size = New System.Drawing.Size(189, 20)
        Me.cboDatabaseName.TabIndex = 52
        Me.cboDatabaseName.ToolTip = "POS database name for Touch series product. Eg: TouchPOS or TouchFNB"
        Me.cboDatabaseName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboDatabaseName.ToolTipTitle = "Database Name"
        '
        'cboSQLServerInstanceName
        '
        Me.cboSQLServerInstanceName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboSQLServerInstanceName.Location = New System.Drawing.Point(319, 28)
        Me.cboSQLServerInstanceName.Name = "cboSQLServerInstanceName"
        Me.cboSQLServerInstanceName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.cboSQLServerInstanceName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboSQLServerInstanceName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.cboSQLServerInstanceName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject2.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        SerializableAppearanceObject2.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        SerializableAppearanceObject2.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        SerializableAppearanceObject2.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        SerializableAppearanceObject2.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.cboSQLServerInstanceName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.cboSQLServerInstanceName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboSQLServerInstanceName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.cboSQLServerInstanceName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.cboSQLServerInstanceName.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.[Default]
        Me.cboSQLServerInstanceName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.cboSQLServerInstanceName.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.[Default]
        Me.cboSQLServerInstanceName.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.cboSQLServerInstanceName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboSQLServerInstanceName.Size = New System.Drawing.Size(188, 20)
        Me.cboSQLServerInstanceName.TabIndex = 51
        Me.cboSQLServerInstanceName.ToolTip = "The installed instance name. Usually will be .\Smart or localhost\sqlexpress."
        Me.cboSQLServerInstanceName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboSQLServerInstanceName.ToolTipTitle = "SQL Server Engine Instance Name"
        '
        'LabelControl12
        '
        Me.LabelControl12.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl12.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl12.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl12.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl12.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl12.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl12.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl12.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl12.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl12.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl12.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl12.Location = New System.Drawing.Point(136, 28)
        Me.LabelControl12.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(164, 13)
        Me.LabelControl12.TabIndex = 61
        Me.LabelControl12.Text = "SQL Server Engine Instance Name"
        Me.LabelControl12.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'btnTestPOSConnection
        '
        Me.btnTestPOSConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnTestPOSConnection.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnTestPOSConnection.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnTestPOSConnection.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnTestPOSConnection.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnTestPOSConnection.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnTestPOSConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnTestPOSConnection.Location = New System.Drawing.Point(319, 195)
        Me.btnTestPOSConnection.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnTestPOSConnection.Name = "btnTestPOSConnection"
        Me.btnTestPOSConnection.Size = New System.Drawing.Size(188, 46)
        Me.btnTestPOSConnection.TabIndex = 56
        Me.btnTestPOSConnection.Text = "Test Connection"
        Me.btnTestPOSConnection.ToolTip = "Press to test whether is able to connect to POS Database"
        Me.btnTestPOSConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnTestPOSConnection.ToolTipTitle = "Test Connection"
        '
        'LabelControl16
        '
        Me.LabelControl16.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl16.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl16.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl16.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl16.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl16.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl16.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl16.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl16.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl16.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl16.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl16.Location = New System.Drawing.Point(136, 133)
        Me.LabelControl16.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl16.TabIndex = 60
        Me.LabelControl16.Text = "Password"
        Me.LabelControl16.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl15
        '
        Me.LabelControl15.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl15.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl15.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl15.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl15.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl15.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl15.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl15.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl15.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl15.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl15.Location = New System.Drawing.Point(136, 97)
        Me.LabelControl15.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl15.TabIndex = 58
        Me.LabelControl15.Text = "User Name"
        Me.LabelControl15.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl14
        '
        Me.LabelControl14.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl14.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl14.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.LabelControl14.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.LabelControl14.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.LabelControl14.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.LabelControl14.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Default
        Me.LabelControl14.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl14.LineLocation = DevExpress.XtraEditors.LineLocation.Default
        Me.LabelControl14.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Default
        Me.LabelControl14.Location = New System.Drawing.Point(136, 63)
        Me.LabelControl14.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl14.TabIndex = 57
        Me.LabelControl14.Text = "Database Name"
        Me.LabelControl14.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.chkIntegratedSecurity.EditValue = "Y"
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(317, 165)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.chkIntegratedSecurity.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkIntegratedSecurity.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkIntegratedSecurity.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.chkIntegratedSecurity.Properties.Caption = "Integrated Security"
        Me.chkIntegratedSecurity.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.[Default]
        Me.chkIntegratedSecurity.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.chkIntegratedSecurity.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.chkIntegratedSecurity.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.chkIntegratedSecurity.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkIntegratedSecurity.Properties.ValueChecked = "Y"
        Me.chkIntegratedSecurity.Properties.ValueUnchecked = "N"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(276, 19)
        Me.chkIntegratedSecurity.TabIndex = 55
        Me.chkIntegratedSecurity.ToolTip = "Checked to login SQL Server instance with integrated security. If checked, no user" & _
            " name and password needed."
        Me.chkIntegratedSecurity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.chkIntegratedSecurity.ToolTipTitle = "Integrated Security"
        '
        'txtConnectionString
        '
        Me.txtConnectionString.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtConnectionString.Location = New System.Drawing.Point(217, 256)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.txtConnectionString.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtConnectionString.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtConnectionString.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtConnectionString.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtConnectionString.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtConnectionString.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtConnectionString.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtConnectionString.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtConnectionString.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtConnectionString.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtConnectionString.Properties.ReadOnly = True
        Me.txtConnectionString.Size = New System.Drawing.Size(423, 20)
        Me.txtConnectionString.TabIndex = 59
        Me.txtConnectionString.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        Me.txtConnectionString.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtPassword.Location = New System.Drawing.Point(320, 132)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.txtPassword.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtPassword.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPassword.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPassword.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPassword.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPassword.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPassword.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPassword.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPassword.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPassword.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPassword.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPassword.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPassword.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPassword.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPassword.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPassword.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPassword.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPassword.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPassword.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPassword.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtPassword.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtPassword.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtPassword.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtPassword.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtPassword.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtPassword.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPassword.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtPassword.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtPassword.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtPassword.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(188, 20)
        Me.txtPassword.TabIndex = 54
        Me.txtPassword.ToolTip = "Password to login the SQL Server engine instance when configured as Mixed Mode."
        Me.txtPassword.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtPassword.ToolTipTitle = "Password"
        '
        'txtUserName
        '
        Me.txtUserName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtUserName.Location = New System.Drawing.Point(319, 95)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.txtUserName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtUserName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtUserName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtUserName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtUserName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtUserName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtUserName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtUserName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtUserName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtUserName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtUserName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtUserName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtUserName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtUserName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtUserName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtUserName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtUserName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtUserName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtUserName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtUserName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtUserName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtUserName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtUserName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtUserName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtUserName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtUserName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtUserName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtUserName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtUserName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtUserName.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtUserName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtUserName.Size = New System.Drawing.Size(188, 20)
        Me.txtUserName.TabIndex = 53
        Me.txtUserName.ToolTip = "Database user name. Eg: sa"
        Me.txtUserName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtUserName.ToolTipTitle = "User Name"
        '
        'xtpFTPReportFormat
        '
        Me.xtpFTPReportFormat.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpFTPReportFormat.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpFTPReportFormat.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpFTPReportFormat.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpFTPReportFormat.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpFTPReportFormat.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpFTPReportFormat.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpFTPReportFormat.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpFTPReportFormat.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpFTPReportFormat.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpFTPReportFormat.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpFTPReportFormat.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.xtpFTPReportFormat.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.xtpFTPReportFormat.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.xtpFTPReportFormat.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.xtpFTPReportFormat.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.xtpFTPReportFormat.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.xtpFTPReportFormat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xtpFTPReportFormat.Controls.Add(Me.pnlDeploy)
        Me.xtpFTPReportFormat.Controls.Add(Me.gcReportDeployPath)
        Me.xtpFTPReportFormat.Name = "xtpFTPReportFormat"
        Me.xtpFTPReportFormat.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.xtpFTPReportFormat.Size = New System.Drawing.Size(762, 559)
        Me.xtpFTPReportFormat.Text = "Report Format"
        Me.xtpFTPReportFormat.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'pnlDeploy
        '
        Me.pnlDeploy.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlDeploy.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.pnlDeploy.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.pnlDeploy.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.pnlDeploy.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.pnlDeploy.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.pnlDeploy.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlDeploy.Controls.Add(Me.gcOnlineFTPReportFormat)
        Me.pnlDeploy.Controls.Add(Me.GroupControl3)
        Me.pnlDeploy.Controls.Add(Me.GroupControl1)
        Me.pnlDeploy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDeploy.Location = New System.Drawing.Point(0, 87)
        Me.pnlDeploy.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.pnlDeploy.Name = "pnlDeploy"
        Me.pnlDeploy.Size = New System.Drawing.Size(762, 472)
        Me.pnlDeploy.TabIndex = 1
        '
        'gcOnlineFTPReportFormat
        '
        Me.gcOnlineFTPReportFormat.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcOnlineFTPReportFormat.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcOnlineFTPReportFormat.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcOnlineFTPReportFormat.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcOnlineFTPReportFormat.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcOnlineFTPReportFormat.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcOnlineFTPReportFormat.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcOnlineFTPReportFormat.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcOnlineFTPReportFormat.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcOnlineFTPReportFormat.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcOnlineFTPReportFormat.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcOnlineFTPReportFormat.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcOnlineFTPReportFormat.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gcOnlineFTPReportFormat.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gcOnlineFTPReportFormat.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gcOnlineFTPReportFormat.Controls.Add(Me.XtraTabControl1)
        Me.gcOnlineFTPReportFormat.Controls.Add(Me.StatusStrip1)
        Me.gcOnlineFTPReportFormat.Controls.Add(Me.lstOnlineReportFormat)
        Me.gcOnlineFTPReportFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcOnlineFTPReportFormat.Location = New System.Drawing.Point(335, 2)
        Me.gcOnlineFTPReportFormat.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcOnlineFTPReportFormat.Name = "gcOnlineFTPReportFormat"
        Me.gcOnlineFTPReportFormat.Size = New System.Drawing.Size(425, 468)
        Me.gcOnlineFTPReportFormat.TabIndex = 1
        Me.gcOnlineFTPReportFormat.Text = "Online FTP Report Format"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.AppearancePage.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.AppearancePage.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.AppearancePage.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.AppearancePage.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.AppearancePage.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.AppearancePage.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabControl1.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabControl1.AppearancePage.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabControl1.AppearancePage.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabControl1.AppearancePage.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabControl1.AppearancePage.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.XtraTabControl1.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.XtraTabControl1.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.[Default]
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabControl1.HeaderButtons = DevExpress.XtraTab.TabButtons.[Default]
        Me.XtraTabControl1.HeaderButtonsShowMode = DevExpress.XtraTab.TabButtonShowMode.Default
        Me.XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.XtraTabControl1.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Default
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 182)
        Me.XtraTabControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.XtraTabControl1.MultiLine = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.PageImagePosition = DevExpress.XtraTab.TabPageImagePosition.Near
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.ShowHeaderFocus = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabControl1.ShowToolTips = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabControl1.Size = New System.Drawing.Size(421, 262)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage1.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage1.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage1.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage1.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage1.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage1.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage1.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage1.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage1.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage1.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage1.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage1.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage1.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage1.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage1.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage1.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage1.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage1.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage1.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage1.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage1.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage1.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage1.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage1.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XtraTabPage1.Controls.Add(Me.rtfFileDescription)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabPage1.Size = New System.Drawing.Size(414, 233)
        Me.XtraTabPage1.Text = "Description"
        Me.XtraTabPage1.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'rtfFileDescription
        '
        Me.rtfFileDescription.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.PrintLayout
        Me.rtfFileDescription.Appearance.Text.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.rtfFileDescription.Appearance.Text.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.rtfFileDescription.Appearance.Text.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.rtfFileDescription.Appearance.Text.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.rtfFileDescription.Appearance.Text.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.rtfFileDescription.Appearance.Text.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.rtfFileDescription.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.rtfFileDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfFileDescription.DragDropMode = DevExpress.XtraRichEdit.DragDropMode.Standard
        Me.rtfFileDescription.Location = New System.Drawing.Point(0, 0)
        Me.rtfFileDescription.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.rtfFileDescription.Name = "rtfFileDescription"
        Me.rtfFileDescription.Options.Behavior.Copy = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Behavior.Cut = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Behavior.Drag = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Behavior.FontSource = DevExpress.XtraRichEdit.RichEditBaseValueSource.Default
        Me.rtfFileDescription.Options.Behavior.ForeColorSource = DevExpress.XtraRichEdit.RichEditBaseValueSource.Default
        Me.rtfFileDescription.Options.Behavior.Paste = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Behavior.ShowPopupMenu = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Bookmarks.Visibility = DevExpress.XtraRichEdit.RichEditBookmarkVisibility.Auto
        Me.rtfFileDescription.Options.DocumentCapabilities.Bookmarks = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.CharacterStyle = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.HeadersFooters = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Hyperlinks = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.InlinePictures = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Numbering.Bulleted = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Numbering.MultiLevel = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Numbering.Simple = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Paragraphs = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.ParagraphTabs = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Sections = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Tables = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.TabSymbol = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.DocumentCapabilities.Undo = DevExpress.XtraRichEdit.DocumentCapability.[Default]
        Me.rtfFileDescription.Options.Fields.HighlightMode = DevExpress.XtraRichEdit.FieldsHighlightMode.Auto
        Me.rtfFileDescription.Options.FormattingMarkVisibility.HiddenText = DevExpress.XtraRichEdit.RichEditFormattingMarkVisibility.Auto
        Me.rtfFileDescription.Options.FormattingMarkVisibility.ParagraphMark = DevExpress.XtraRichEdit.RichEditFormattingMarkVisibility.Auto
        Me.rtfFileDescription.Options.FormattingMarkVisibility.Space = DevExpress.XtraRichEdit.RichEditFormattingMarkVisibility.Auto
        Me.rtfFileDescription.Options.FormattingMarkVisibility.TabCharacter = DevExpress.XtraRichEdit.RichEditFormattingMarkVisibility.Auto
        Me.rtfFileDescription.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Auto
        Me.rtfFileDescription.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Auto
        Me.rtfFileDescription.ReadOnly = True
        Me.rtfFileDescription.Size = New System.Drawing.Size(414, 233)
        Me.rtfFileDescription.TabIndex = 0
        Me.rtfFileDescription.Unit = DevExpress.Office.DocumentUnit.Document
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage2.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage2.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage2.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage2.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage2.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage2.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage2.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage2.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage2.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage2.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage2.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage2.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage2.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage2.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage2.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage2.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage2.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage2.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage2.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.XtraTabPage2.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.XtraTabPage2.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.XtraTabPage2.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.XtraTabPage2.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.XtraTabPage2.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.XtraTabPage2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XtraTabPage2.Controls.Add(Me.DataGridView1)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.XtraTabPage2.Size = New System.Drawing.Size(414, 233)
        Me.XtraTabPage2.Text = "File Information"
        Me.XtraTabPage2.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FilePathDataGridViewTextBoxColumn, Me.FullFilePathDataGridViewTextBoxColumn, Me.FileNameDataGridViewTextBoxColumn, Me.DownloadFileMRTDataGridViewTextBoxColumn, Me.DownloadFileRTFDataGridViewTextBoxColumn, Me.DownloadFileSQLDataGridViewTextBoxColumn, Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn, Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn, Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn, Me.LocalDownloadedFullFileNameCONTROL, Me.DownloadFileCONTROL})
        Me.DataGridView1.DataSource = Me.bsOnlineReportFormat
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(414, 233)
        Me.DataGridView1.TabIndex = 0
        '
        'FilePathDataGridViewTextBoxColumn
        '
        Me.FilePathDataGridViewTextBoxColumn.DataPropertyName = "FilePath"
        Me.FilePathDataGridViewTextBoxColumn.HeaderText = "FilePath"
        Me.FilePathDataGridViewTextBoxColumn.Name = "FilePathDataGridViewTextBoxColumn"
        Me.FilePathDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FullFilePathDataGridViewTextBoxColumn
        '
        Me.FullFilePathDataGridViewTextBoxColumn.DataPropertyName = "FullFilePath"
        Me.FullFilePathDataGridViewTextBoxColumn.HeaderText = "FullFilePath"
        Me.FullFilePathDataGridViewTextBoxColumn.Name = "FullFilePathDataGridViewTextBoxColumn"
        Me.FullFilePathDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FileNameDataGridViewTextBoxColumn
        '
        Me.FileNameDataGridViewTextBoxColumn.DataPropertyName = "FileName"
        Me.FileNameDataGridViewTextBoxColumn.HeaderText = "FileName"
        Me.FileNameDataGridViewTextBoxColumn.Name = "FileNameDataGridViewTextBoxColumn"
        Me.FileNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DownloadFileMRTDataGridViewTextBoxColumn
        '
        Me.DownloadFileMRTDataGridViewTextBoxColumn.DataPropertyName = "DownloadFileMRT"
        Me.DownloadFileMRTDataGridViewTextBoxColumn.HeaderText = "DownloadFileMRT"
        Me.DownloadFileMRTDataGridViewTextBoxColumn.Name = "DownloadFileMRTDataGridViewTextBoxColumn"
        Me.DownloadFileMRTDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DownloadFileRTFDataGridViewTextBoxColumn
        '
        Me.DownloadFileRTFDataGridViewTextBoxColumn.DataPropertyName = "DownloadFileRTF"
        Me.DownloadFileRTFDataGridViewTextBoxColumn.HeaderText = "DownloadFileRTF"
        Me.DownloadFileRTFDataGridViewTextBoxColumn.Name = "DownloadFileRTFDataGridViewTextBoxColumn"
        Me.DownloadFileRTFDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DownloadFileSQLDataGridViewTextBoxColumn
        '
        Me.DownloadFileSQLDataGridViewTextBoxColumn.DataPropertyName = "DownloadFileSQL"
        Me.DownloadFileSQLDataGridViewTextBoxColumn.HeaderText = "DownloadFileSQL"
        Me.DownloadFileSQLDataGridViewTextBoxColumn.Name = "DownloadFileSQLDataGridViewTextBoxColumn"
        Me.DownloadFileSQLDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn
        '
        Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn.DataPropertyName = "LocalDownloadedFullFileNameMRT"
        Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn.HeaderText = "LocalDownloadedFullFileNameMRT"
        Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn.Name = "LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn"
        Me.LocalDownloadedFullFileNameMRTDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn
        '
        Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn.DataPropertyName = "LocalDownloadedFullFileNameRTF"
        Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn.HeaderText = "LocalDownloadedFullFileNameRTF"
        Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn.Name = "LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn"
        Me.LocalDownloadedFullFileNameRTFDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn
        '
        Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn.DataPropertyName = "LocalDownloadedFullFileNameSQL"
        Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn.HeaderText = "LocalDownloadedFullFileNameSQL"
        Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn.Name = "LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn"
        Me.LocalDownloadedFullFileNameSQLDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LocalDownloadedFullFileNameCONTROL
        '
        Me.LocalDownloadedFullFileNameCONTROL.DataPropertyName = "LocalDownloadedFullFileNameCONTROL"
        Me.LocalDownloadedFullFileNameCONTROL.HeaderText = "LocalDownloadedFullFileNameCONTROL"
        Me.LocalDownloadedFullFileNameCONTROL.Name = "LocalDownloadedFullFileNameCONTROL"
        Me.LocalDownloadedFullFileNameCONTROL.ReadOnly = True
        '
        'DownloadFileCONTROL
        '
        Me.DownloadFileCONTROL.DataPropertyName = "DownloadFileCONTROL"
        Me.DownloadFileCONTROL.HeaderText = "DownloadFileCONTROL"
        Me.DownloadFileCONTROL.Name = "DownloadFileCONTROL"
        Me.DownloadFileCONTROL.ReadOnly = True
        '
        'bsOnlineReportFormat
        '
        Me.bsOnlineReportFormat.DataSource = Me.dsMaster
        Me.bsOnlineReportFormat.DataMember = FTableOnlineReportFormat
        '
        'dsMaster
        '
        Me.dsMaster.DataSetName = "NewDataSet"
        Me.dsMaster.Tables.AddRange(New System.Data.DataTable() {Me.dtLocalReportFormat, Me.dtOnlineReportFormat})
        '
        'dtLocalReportFormat
        '
        Me.dtLocalReportFormat.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.dtLocalReportFormat.TableName = FTableLocalReportFormat
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "File Name"
        Me.DataColumn1.ColumnName = "FileName"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Full File Name"
        Me.DataColumn2.ColumnName = "FullFileName"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "FileNameWithoutExtension"
        '
        'dtOnlineReportFormat
        '
        Me.dtOnlineReportFormat.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn10, Me.DataColumn14})
        Me.dtOnlineReportFormat.TableName = FTableOnlineReportFormat
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "File Path"
        Me.DataColumn4.ColumnName = "FilePath"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "FullFilePath"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "FileName"
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "LocalFileDescFullPathName"
        Me.DataColumn7.ColumnName = "DownloadFileMRT"
        Me.DataColumn7.DefaultValue = ""
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "DownloadFileRTF"
        Me.DataColumn8.DefaultValue = ""
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "DownloadFileSQL"
        Me.DataColumn9.DefaultValue = ""
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "LocalDownloadedFullFileNameMRT"
        Me.DataColumn11.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "LocalDownloadedFullFileNameRTF"
        Me.DataColumn12.DefaultValue = ""
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "LocalDownloadedFullFileNameSQL"
        Me.DataColumn13.DefaultValue = ""
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "LocalDownloadedFullFileNameCONTROL"
        Me.DataColumn10.DefaultValue = ""
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "DownloadFileCONTROL"
        Me.DataColumn14.DefaultValue = ""
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(2, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(421, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(22, 17)
        Me.lblStatus.Text = "---"
        '
        'lstOnlineReportFormat
        '
        Me.lstOnlineReportFormat.DataSource = Me.bsOnlineReportFormat
        Me.lstOnlineReportFormat.DisplayMember = "FileName"
        Me.lstOnlineReportFormat.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstOnlineReportFormat.FormattingEnabled = True
        Me.lstOnlineReportFormat.Location = New System.Drawing.Point(2, 22)
        Me.lstOnlineReportFormat.Name = "lstOnlineReportFormat"
        Me.lstOnlineReportFormat.Size = New System.Drawing.Size(421, 160)
        Me.lstOnlineReportFormat.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GroupControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.GroupControl3.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.GroupControl3.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.GroupControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.GroupControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.GroupControl3.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GroupControl3.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.GroupControl3.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.GroupControl3.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.GroupControl3.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.GroupControl3.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.GroupControl3.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.GroupControl3.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.GroupControl3.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GroupControl3.Controls.Add(Me.btnDeployFile)
        Me.GroupControl3.Controls.Add(Me.btnShowOnlineFormat)
        Me.GroupControl3.Controls.Add(Me.btnRefreshList)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl3.Location = New System.Drawing.Point(202, 2)
        Me.GroupControl3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(133, 468)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Action Panel"
        '
        'btnDeployFile
        '
        Me.btnDeployFile.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnDeployFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeployFile.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnDeployFile.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnDeployFile.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnDeployFile.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnDeployFile.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnDeployFile.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnDeployFile.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnDeployFile.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnDeployFile.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnDeployFile.Location = New System.Drawing.Point(12, 422)
        Me.btnDeployFile.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnDeployFile.Name = "btnDeployFile"
        Me.btnDeployFile.Size = New System.Drawing.Size(109, 39)
        Me.btnDeployFile.TabIndex = 2
        Me.btnDeployFile.Text = "Deploy"
        Me.btnDeployFile.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'btnShowOnlineFormat
        '
        Me.btnShowOnlineFormat.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnShowOnlineFormat.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnShowOnlineFormat.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnShowOnlineFormat.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnShowOnlineFormat.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnShowOnlineFormat.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnShowOnlineFormat.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnShowOnlineFormat.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnShowOnlineFormat.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnShowOnlineFormat.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnShowOnlineFormat.Location = New System.Drawing.Point(12, 93)
        Me.btnShowOnlineFormat.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnShowOnlineFormat.Name = "btnShowOnlineFormat"
        Me.btnShowOnlineFormat.Size = New System.Drawing.Size(109, 39)
        Me.btnShowOnlineFormat.TabIndex = 1
        Me.btnShowOnlineFormat.Text = "Show Online Format"
        Me.btnShowOnlineFormat.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'btnRefreshList
        '
        Me.btnRefreshList.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnRefreshList.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnRefreshList.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.btnRefreshList.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.btnRefreshList.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.btnRefreshList.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.btnRefreshList.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.btnRefreshList.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnRefreshList.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnRefreshList.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnRefreshList.Location = New System.Drawing.Point(12, 31)
        Me.btnRefreshList.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnRefreshList.Name = "btnRefreshList"
        Me.btnRefreshList.Size = New System.Drawing.Size(109, 39)
        Me.btnRefreshList.TabIndex = 0
        Me.btnRefreshList.Text = "Refresh Online List"
        Me.btnRefreshList.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GroupControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.GroupControl1.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.GroupControl1.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.GroupControl1.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.GroupControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.GroupControl1.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.GroupControl1.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.GroupControl1.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.GroupControl1.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.GroupControl1.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.GroupControl1.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.GroupControl1.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.GroupControl1.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.GroupControl1.Controls.Add(Me.lstLocalReportFormat)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl1.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(200, 468)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Online Report List"
        '
        'lstLocalReportFormat
        '
        Me.lstLocalReportFormat.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lstLocalReportFormat.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lstLocalReportFormat.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.lstLocalReportFormat.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.lstLocalReportFormat.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.lstLocalReportFormat.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.lstLocalReportFormat.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.lstLocalReportFormat.DataSource = Me.bsLocalReportFormat
        Me.lstLocalReportFormat.DisplayMember = "FileNameWithoutExtension"
        Me.lstLocalReportFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLocalReportFormat.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.[Default]
        Me.lstLocalReportFormat.HotTrackSelectMode = DevExpress.XtraEditors.HotTrackSelectMode.SelectItemOnHotTrack
        Me.lstLocalReportFormat.Location = New System.Drawing.Point(2, 22)
        Me.lstLocalReportFormat.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lstLocalReportFormat.Name = "lstLocalReportFormat"
        Me.lstLocalReportFormat.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.lstLocalReportFormat.Size = New System.Drawing.Size(196, 444)
        Me.lstLocalReportFormat.SortOrder = System.Windows.Forms.SortOrder.None
        Me.lstLocalReportFormat.TabIndex = 0
        Me.lstLocalReportFormat.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'bsLocalReportFormat
        '
        Me.bsLocalReportFormat.DataSource = Me.dsMaster
        Me.bsLocalReportFormat.DataMember = FTableLocalReportFormat
        '
        'gcReportDeployPath
        '
        Me.gcReportDeployPath.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcReportDeployPath.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcReportDeployPath.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcReportDeployPath.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcReportDeployPath.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcReportDeployPath.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcReportDeployPath.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcReportDeployPath.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.gcReportDeployPath.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.gcReportDeployPath.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.gcReportDeployPath.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.gcReportDeployPath.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.gcReportDeployPath.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gcReportDeployPath.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gcReportDeployPath.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gcReportDeployPath.Controls.Add(Me.chkDownloadAutomatically)
        Me.gcReportDeployPath.Controls.Add(Me.txtReportDeployPath)
        Me.gcReportDeployPath.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcReportDeployPath.Location = New System.Drawing.Point(0, 0)
        Me.gcReportDeployPath.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcReportDeployPath.Name = "gcReportDeployPath"
        Me.gcReportDeployPath.Size = New System.Drawing.Size(762, 87)
        Me.gcReportDeployPath.TabIndex = 0
        Me.gcReportDeployPath.Text = "Report Path"
        '
        'chkDownloadAutomatically
        '
        Me.chkDownloadAutomatically.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.chkDownloadAutomatically.EditValue = True
        Me.chkDownloadAutomatically.Location = New System.Drawing.Point(10, 60)
        Me.chkDownloadAutomatically.Name = "chkDownloadAutomatically"
        Me.chkDownloadAutomatically.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.chkDownloadAutomatically.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkDownloadAutomatically.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkDownloadAutomatically.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkDownloadAutomatically.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkDownloadAutomatically.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkDownloadAutomatically.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.chkDownloadAutomatically.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.chkDownloadAutomatically.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.chkDownloadAutomatically.Properties.Caption = "Show Online Format Automatically (Download related files)"
        Me.chkDownloadAutomatically.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.[Default]
        Me.chkDownloadAutomatically.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.chkDownloadAutomatically.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.chkDownloadAutomatically.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.chkDownloadAutomatically.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkDownloadAutomatically.Size = New System.Drawing.Size(389, 19)
        Me.chkDownloadAutomatically.TabIndex = 1
        Me.chkDownloadAutomatically.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtReportDeployPath
        '
        Me.txtReportDeployPath.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtReportDeployPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReportDeployPath.Location = New System.Drawing.Point(10, 34)
        Me.txtReportDeployPath.Name = "txtReportDeployPath"
        Me.txtReportDeployPath.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.[Default]
        Me.txtReportDeployPath.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtReportDeployPath.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtReportDeployPath.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtReportDeployPath.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtReportDeployPath.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtReportDeployPath.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtReportDeployPath.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtReportDeployPath.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtReportDeployPath.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtReportDeployPath.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtReportDeployPath.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtReportDeployPath.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtReportDeployPath.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtReportDeployPath.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtReportDeployPath.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        Me.txtReportDeployPath.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtReportDeployPath.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject3.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject3.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
        SerializableAppearanceObject3.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Default
        SerializableAppearanceObject3.TextOptions.Trimming = DevExpress.Utils.Trimming.Default
        SerializableAppearanceObject3.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Default
        SerializableAppearanceObject3.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Default
        Me.txtReportDeployPath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Redo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.txtReportDeployPath.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtReportDeployPath.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtReportDeployPath.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtReportDeployPath.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtReportDeployPath.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtReportDeployPath.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtReportDeployPath.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.txtReportDeployPath.Size = New System.Drawing.Size(745, 20)
        Me.txtReportDeployPath.TabIndex = 0
        Me.txtReportDeployPath.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'client
        '
        Me.client.SynchronizingObject = Me
        '
        'FtpPOSReportDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 627)
        Me.Controls.Add(Me.xtcMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "FtpPOSReportDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "POS Report Format"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpDBConnection.ResumeLayout(False)
        CType(Me.pnlTopConnection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTopConnection.ResumeLayout(False)
        Me.pnlTopConnection.PerformLayout()
        CType(Me.cboDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSQLServerInstanceName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIntegratedSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtpFTPReportFormat.ResumeLayout(False)
        CType(Me.pnlDeploy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDeploy.ResumeLayout(False)
        CType(Me.gcOnlineFTPReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOnlineFTPReportFormat.ResumeLayout(False)
        Me.gcOnlineFTPReportFormat.PerformLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsOnlineReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtLocalReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOnlineReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.lstLocalReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsLocalReportFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcReportDeployPath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcReportDeployPath.ResumeLayout(False)
        CType(Me.chkDownloadAutomatically.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportDeployPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
