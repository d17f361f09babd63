<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CuteSMSManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDemoVersion = New System.Windows.Forms.Label()
        Me.PicMinimize = New System.Windows.Forms.PictureBox()
        Me.PicMinimize1 = New System.Windows.Forms.PictureBox()
        Me.PicMinimize2 = New System.Windows.Forms.PictureBox()
        Me.PicClose = New System.Windows.Forms.PictureBox()
        Me.PicClose1 = New System.Windows.Forms.PictureBox()
        Me.PicClose2 = New System.Windows.Forms.PictureBox()
        Me.picStart = New System.Windows.Forms.PictureBox()
        Me.picStop = New System.Windows.Forms.PictureBox()
        Me.start1 = New System.Windows.Forms.PictureBox()
        Me.start2 = New System.Windows.Forms.PictureBox()
        Me.stop1 = New System.Windows.Forms.PictureBox()
        Me.stop2 = New System.Windows.Forms.PictureBox()
        Me.picConnect = New System.Windows.Forms.PictureBox()
        Me.picNotConnect = New System.Windows.Forms.PictureBox()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.pnlTower = New System.Windows.Forms.Panel()
        Me.picTowerHide = New System.Windows.Forms.PictureBox()
        Me.pnlBattery = New System.Windows.Forms.Panel()
        Me.picBatteryHide = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblServiceProvider = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSMSCenter = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBatteryLevel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSignalStrength = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabCompose = New System.Windows.Forms.TabPage()
        Me.TabOutbox = New System.Windows.Forms.TabPage()
        Me.TabContact = New System.Windows.Forms.TabPage()
        Me.TabInbox = New System.Windows.Forms.TabPage()
        Me.TabTemplate = New System.Windows.Forms.TabPage()
        Me.TabSentItems = New System.Windows.Forms.TabPage()
        Me.TabDeleteItems = New System.Windows.Forms.TabPage()
        Me.TabPreference = New System.Windows.Forms.TabPage()
        Me.TabStatistics = New System.Windows.Forms.TabPage()
        Me.TabAbout = New System.Windows.Forms.TabPage()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.pbar = New System.Windows.Forms.ProgressBar()
        Me.lblSendingprogress = New System.Windows.Forms.Label()
        Me.pbarSendingProgress = New System.Windows.Forms.ProgressBar()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.pnlTemplateView = New System.Windows.Forms.Panel()
        Me.grdTemplateSelect = New System.Windows.Forms.DataGridView()
        Me.ComposeTemplate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTemplateSelect = New System.Windows.Forms.Button()
        Me.btnTemplateClose = New System.Windows.Forms.Button()
        Me.pnlRandomNumbers = New System.Windows.Forms.Panel()
        Me.grdRandom = New System.Windows.Forms.DataGridView()
        Me.Sno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotalRandom = New System.Windows.Forms.Label()
        Me.btnRandomPanelClose = New System.Windows.Forms.Button()
        Me.rbtnSingle = New System.Windows.Forms.RadioButton()
        Me.rbtnSelected = New System.Windows.Forms.RadioButton()
        Me.rbtnGroup = New System.Windows.Forms.RadioButton()
        Me.rbtnRandom = New System.Windows.Forms.RadioButton()
        Me.lblToNumber = New System.Windows.Forms.Label()
        Me.cboToNumber = New System.Windows.Forms.ComboBox()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.cboGroup = New System.Windows.Forms.ComboBox()
        Me.lstAllNumber = New System.Windows.Forms.CheckedListBox()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.pnlRandom = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtStartingNumber = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtNoofDigit = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtIncrementBy = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtMaximumNumber = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cboCollection = New System.Windows.Forms.ComboBox()
        Me.lblSeries = New System.Windows.Forms.Label()
        Me.txtSeries = New System.Windows.Forms.TextBox()
        Me.btnAnalize = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblCharCount = New System.Windows.Forms.Label()
        Me.btnTemplateInsert = New System.Windows.Forms.Button()
        Me.btnAddMessage = New System.Windows.Forms.Button()
        Me.grdCompose = New System.Windows.Forms.DataGridView()
        Me.ComposeSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComposePhoneNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComposeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComposeSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComposeMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnImportFile = New System.Windows.Forms.Button()
        Me.btnDeleteCompose = New System.Windows.Forms.Button()
        Me.btnClearCompose = New System.Windows.Forms.Button()
        Me.btnSendToOutbox = New System.Windows.Forms.Button()
        Me.grdOutbox = New System.Windows.Forms.DataGridView()
        Me.OutboxAutoNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxSno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxComposeDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxContactName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxRetry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOutboxRefresh = New System.Windows.Forms.Button()
        Me.btnOutboxDelete = New System.Windows.Forms.Button()
        Me.btnOutboxPrint = New System.Windows.Forms.Button()
        Me.btnOutboxExport = New System.Windows.Forms.Button()
        Me.pnlGroup = New System.Windows.Forms.Panel()
        Me.txtGroup = New System.Windows.Forms.TextBox()
        Me.lstGroup = New System.Windows.Forms.ListBox()
        Me.btnGroupSave = New System.Windows.Forms.Button()
        Me.btnGroupDelete = New System.Windows.Forms.Button()
        Me.btnGroupClose = New System.Windows.Forms.Button()
        Me.grdContactView = New System.Windows.Forms.DataGridView()
        Me.Contact_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactSno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactPhoneNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtContactNumber = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cboGroupSelect = New System.Windows.Forms.ComboBox()
        Me.btnContactSave = New System.Windows.Forms.Button()
        Me.btnGroupShow = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboGroupFilter = New System.Windows.Forms.ComboBox()
        Me.btnContactRefresh = New System.Windows.Forms.Button()
        Me.btnContactSearch = New System.Windows.Forms.Button()
        Me.btnContactDelete = New System.Windows.Forms.Button()
        Me.btnContactPrint = New System.Windows.Forms.Button()
        Me.btnContactExport = New System.Windows.Forms.Button()
        Me.btnContactImportFile = New System.Windows.Forms.Button()
        Me.btnContactImportSim = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtInboxFrom = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtInboxTo = New System.Windows.Forms.TextBox()
        Me.btnInboxRefresh = New System.Windows.Forms.Button()
        Me.btnReadMessage = New System.Windows.Forms.Button()
        Me.grdInbox = New System.Windows.Forms.DataGridView()
        Me.AutoNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InboxSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InboxDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InboxPhoneNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InboxName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InboxMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnInboxDelete = New System.Windows.Forms.Button()
        Me.btnInboxPrint = New System.Windows.Forms.Button()
        Me.btnInboxExport = New System.Windows.Forms.Button()
        Me.grdTemplate = New System.Windows.Forms.DataGridView()
        Me.TemplateSno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateSno2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTemplate = New System.Windows.Forms.TextBox()
        Me.btnSaveTemplate = New System.Windows.Forms.Button()
        Me.btnDeleteTemplate = New System.Windows.Forms.Button()
        Me.btnTemplateRefresh = New System.Windows.Forms.Button()
        Me.btnPrintTemplate = New System.Windows.Forms.Button()
        Me.btnTemplateExport = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSentFrom = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSentTo = New System.Windows.Forms.TextBox()
        Me.btnSentItemRefresh = New System.Windows.Forms.Button()
        Me.grdSentItem = New System.Windows.Forms.DataGridView()
        Me.SentSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentSNo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentPhoneNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SentStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSentItemDelete = New System.Windows.Forms.Button()
        Me.btnSendItemPrint = New System.Windows.Forms.Button()
        Me.btnSentItemExport = New System.Windows.Forms.Button()
        Me.grdDelete = New System.Windows.Forms.DataGridView()
        Me.DeleteAutoNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteSNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeletePhoneNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteSubject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDeleteDelete = New System.Windows.Forms.Button()
        Me.btnDeleteDeleteAll = New System.Windows.Forms.Button()
        Me.btnDeleteRefresh = New System.Windows.Forms.Button()
        Me.btnDeletePrint = New System.Windows.Forms.Button()
        Me.btnDeleteExport = New System.Windows.Forms.Button()
        Me.lstPreference = New System.Windows.Forms.ListBox()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.pnlGeneral = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtBaud = New System.Windows.Forms.TextBox()
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.pnlOutbox = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtRetrySending = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtAutoRefresh = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.chkAutoSending = New System.Windows.Forms.CheckBox()
        Me.chkSaveSentMessage = New System.Windows.Forms.CheckBox()
        Me.pnlInbox = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkAutoReceive = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtAutoReceiveTime = New System.Windows.Forms.TextBox()
        Me.chkDeleteMessage = New System.Windows.Forms.CheckBox()
        Me.chkReceiveNewMassage = New System.Windows.Forms.CheckBox()
        Me.chkPlaySound = New System.Windows.Forms.CheckBox()
        Me.pnlDatabase = New System.Windows.Forms.Panel()
        Me.rbAccess = New System.Windows.Forms.RadioButton()
        Me.rbSQLServer = New System.Windows.Forms.RadioButton()
        Me.rbMySQL = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDataPath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblOutboxMessages = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblTotalContacts = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTotalGroup = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTotalInboxItems = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblTotalTemplates = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblTotalSentItems = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblTotalDeletedItems = New System.Windows.Forms.Label()
        Me.lblTotalSentItemsHis = New System.Windows.Forms.Label()
        Me.lblTotalUnsendItems = New System.Windows.Forms.Label()
        Me.lblTotalReceivedItems = New System.Windows.Forms.Label()
        Me.pnlRegister = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtRegisterCode = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRegisterKey = New System.Windows.Forms.TextBox()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.btnRegisterClose = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRegisterTo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtRegisterSerial = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtRegisteredCode = New System.Windows.Forms.TextBox()
        Me.btnCodeRegister = New System.Windows.Forms.Button()
        Me.mnuSentTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteSent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResendSent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteDeleteTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResendDeleteTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMinimize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMinimize2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClose1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClose2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.start2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stop2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConnect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNotConnect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTowerHide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBatteryHide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTemplateSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRandom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCompose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOutbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdContactView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdInbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSentItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTower.SuspendLayout()
        Me.pnlBattery.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabCompose.SuspendLayout()
        Me.TabOutbox.SuspendLayout()
        Me.TabContact.SuspendLayout()
        Me.TabInbox.SuspendLayout()
        Me.TabTemplate.SuspendLayout()
        Me.TabSentItems.SuspendLayout()
        Me.TabDeleteItems.SuspendLayout()
        Me.TabPreference.SuspendLayout()
        Me.TabStatistics.SuspendLayout()
        Me.TabAbout.SuspendLayout()
        Me.pnlTemplateView.SuspendLayout()
        Me.pnlRandomNumbers.SuspendLayout()
        Me.pnlRandom.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlOutbox.SuspendLayout()
        Me.pnlInbox.SuspendLayout()
        Me.pnlDatabase.SuspendLayout()
        Me.pnlRegister.SuspendLayout()
        Me.mnuSentTab.SuspendLayout()
        Me.mnuDeleteTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(10, 8)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(120, 15)
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TabIndex = 0
        '
        'lblDemoVersion
        '
        Me.lblDemoVersion.Location = New System.Drawing.Point(140, 8)
        Me.lblDemoVersion.Name = "lblDemoVersion"
        Me.lblDemoVersion.Size = New System.Drawing.Size(120, 15)
        Me.lblDemoVersion.ForeColor = System.Drawing.Color.Red
        Me.lblDemoVersion.Text = "Demo Version"
        Me.lblDemoVersion.TabIndex = 1
        '
        'PicMinimize
        '
        Me.PicMinimize.Location = New System.Drawing.Point(742, 4)
        Me.PicMinimize.Name = "PicMinimize"
        Me.PicMinimize.Size = New System.Drawing.Size(24, 24)
        Me.PicMinimize.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Minimize1
        Me.PicMinimize.TabIndex = 2
        Me.PicMinimize.TabStop = False
        '
        'PicMinimize1
        '
        Me.PicMinimize1.Location = New System.Drawing.Point(742, 4)
        Me.PicMinimize1.Name = "PicMinimize1"
        Me.PicMinimize1.Size = New System.Drawing.Size(24, 24)
        Me.PicMinimize1.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Minimize1
        Me.PicMinimize1.Visible = False
        Me.PicMinimize1.TabIndex = 3
        Me.PicMinimize1.TabStop = False
        '
        'PicMinimize2
        '
        Me.PicMinimize2.Location = New System.Drawing.Point(742, 4)
        Me.PicMinimize2.Name = "PicMinimize2"
        Me.PicMinimize2.Size = New System.Drawing.Size(24, 24)
        Me.PicMinimize2.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Minimize2
        Me.PicMinimize2.Visible = False
        Me.PicMinimize2.TabIndex = 4
        Me.PicMinimize2.TabStop = False
        '
        'PicClose
        '
        Me.PicClose.Location = New System.Drawing.Point(770, 4)
        Me.PicClose.Name = "PicClose"
        Me.PicClose.Size = New System.Drawing.Size(24, 24)
        Me.PicClose.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Close1
        Me.PicClose.TabIndex = 5
        Me.PicClose.TabStop = False
        '
        'PicClose1
        '
        Me.PicClose1.Location = New System.Drawing.Point(770, 4)
        Me.PicClose1.Name = "PicClose1"
        Me.PicClose1.Size = New System.Drawing.Size(24, 24)
        Me.PicClose1.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Close1
        Me.PicClose1.Visible = False
        Me.PicClose1.TabIndex = 6
        Me.PicClose1.TabStop = False
        '
        'PicClose2
        '
        Me.PicClose2.Location = New System.Drawing.Point(770, 4)
        Me.PicClose2.Name = "PicClose2"
        Me.PicClose2.Size = New System.Drawing.Size(24, 24)
        Me.PicClose2.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Close2
        Me.PicClose2.Visible = False
        Me.PicClose2.TabIndex = 7
        Me.PicClose2.TabStop = False
        '
        'picStart
        '
        Me.picStart.Location = New System.Drawing.Point(10, 32)
        Me.picStart.Name = "picStart"
        Me.picStart.Size = New System.Drawing.Size(48, 48)
        Me.picStart.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Start1
        Me.picStart.TabIndex = 8
        Me.picStart.TabStop = False
        '
        'picStop
        '
        Me.picStop.Location = New System.Drawing.Point(10, 32)
        Me.picStop.Name = "picStop"
        Me.picStop.Size = New System.Drawing.Size(48, 48)
        Me.picStop.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Stop1
        Me.picStop.Visible = False
        Me.picStop.TabIndex = 9
        Me.picStop.TabStop = False
        '
        'start1
        '
        Me.start1.Location = New System.Drawing.Point(10, 32)
        Me.start1.Name = "start1"
        Me.start1.Size = New System.Drawing.Size(48, 48)
        Me.start1.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Start1
        Me.start1.Visible = False
        Me.start1.TabIndex = 10
        Me.start1.TabStop = False
        '
        'start2
        '
        Me.start2.Location = New System.Drawing.Point(10, 32)
        Me.start2.Name = "start2"
        Me.start2.Size = New System.Drawing.Size(48, 48)
        Me.start2.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Start2
        Me.start2.Visible = False
        Me.start2.TabIndex = 11
        Me.start2.TabStop = False
        '
        'stop1
        '
        Me.stop1.Location = New System.Drawing.Point(10, 32)
        Me.stop1.Name = "stop1"
        Me.stop1.Size = New System.Drawing.Size(48, 48)
        Me.stop1.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Stop1
        Me.stop1.Visible = False
        Me.stop1.TabIndex = 12
        Me.stop1.TabStop = False
        '
        'stop2
        '
        Me.stop2.Location = New System.Drawing.Point(10, 32)
        Me.stop2.Name = "stop2"
        Me.stop2.Size = New System.Drawing.Size(48, 48)
        Me.stop2.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Stop2
        Me.stop2.Visible = False
        Me.stop2.TabIndex = 13
        Me.stop2.TabStop = False
        '
        'picConnect
        '
        Me.picConnect.Location = New System.Drawing.Point(66, 32)
        Me.picConnect.Name = "picConnect"
        Me.picConnect.Size = New System.Drawing.Size(48, 48)
        Me.picConnect.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Connected
        Me.picConnect.Visible = False
        Me.picConnect.TabIndex = 14
        Me.picConnect.TabStop = False
        '
        'picNotConnect
        '
        Me.picNotConnect.Location = New System.Drawing.Point(66, 32)
        Me.picNotConnect.Name = "picNotConnect"
        Me.picNotConnect.Size = New System.Drawing.Size(48, 48)
        Me.picNotConnect.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.NotConnected
        Me.picNotConnect.TabIndex = 15
        Me.picNotConnect.TabStop = False
        '
        'picHelp
        '
        Me.picHelp.Location = New System.Drawing.Point(122, 32)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(48, 48)
        Me.picHelp.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Help
        Me.picHelp.TabIndex = 16
        Me.picHelp.TabStop = False
        '
        'pnlTower
        '
        Me.pnlTower.Controls.Add(Me.picTowerHide)
        Me.pnlTower.Location = New System.Drawing.Point(180, 34)
        Me.pnlTower.Name = "pnlTower"
        Me.pnlTower.Size = New System.Drawing.Size(72, 20)
        Me.pnlTower.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.Tower
        Me.pnlTower.TabIndex = 17
        '
        'picTowerHide
        '
        Me.picTowerHide.Location = New System.Drawing.Point(16, 0)
        Me.picTowerHide.Name = "picTowerHide"
        Me.picTowerHide.Size = New System.Drawing.Size(56, 20)
        Me.picTowerHide.BackColor = System.Drawing.SystemColors.Control
        Me.picTowerHide.TabIndex = 0
        Me.picTowerHide.TabStop = False
        '
        'pnlBattery
        '
        Me.pnlBattery.Controls.Add(Me.picBatteryHide)
        Me.pnlBattery.Location = New System.Drawing.Point(180, 58)
        Me.pnlBattery.Name = "pnlBattery"
        Me.pnlBattery.Size = New System.Drawing.Size(72, 20)
        Me.pnlBattery.BackgroundImage = Global.CuteSMSManager.My.Resources.Resources.battery
        Me.pnlBattery.TabIndex = 18
        '
        'picBatteryHide
        '
        Me.picBatteryHide.Location = New System.Drawing.Point(16, 0)
        Me.picBatteryHide.Name = "picBatteryHide"
        Me.picBatteryHide.Size = New System.Drawing.Size(56, 20)
        Me.picBatteryHide.BackColor = System.Drawing.SystemColors.Control
        Me.picBatteryHide.TabIndex = 0
        Me.picBatteryHide.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(270, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Manufacturer"
        Me.Label3.TabIndex = 19
        '
        'lblManufacturer
        '
        Me.lblManufacturer.Location = New System.Drawing.Point(380, 32)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(150, 15)
        Me.lblManufacturer.Text = ""
        Me.lblManufacturer.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(270, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Service Provider"
        Me.Label4.TabIndex = 21
        '
        'lblServiceProvider
        '
        Me.lblServiceProvider.Location = New System.Drawing.Point(380, 50)
        Me.lblServiceProvider.Name = "lblServiceProvider"
        Me.lblServiceProvider.Size = New System.Drawing.Size(150, 15)
        Me.lblServiceProvider.Text = ""
        Me.lblServiceProvider.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "SMS Center"
        Me.Label5.TabIndex = 23
        '
        'lblSMSCenter
        '
        Me.lblSMSCenter.Location = New System.Drawing.Point(380, 68)
        Me.lblSMSCenter.Name = "lblSMSCenter"
        Me.lblSMSCenter.Size = New System.Drawing.Size(150, 15)
        Me.lblSMSCenter.Text = ""
        Me.lblSMSCenter.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(540, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Battery"
        Me.Label6.TabIndex = 25
        '
        'lblBatteryLevel
        '
        Me.lblBatteryLevel.Location = New System.Drawing.Point(620, 32)
        Me.lblBatteryLevel.Name = "lblBatteryLevel"
        Me.lblBatteryLevel.Size = New System.Drawing.Size(80, 15)
        Me.lblBatteryLevel.Text = ""
        Me.lblBatteryLevel.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(540, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Signal"
        Me.Label7.TabIndex = 27
        '
        'lblSignalStrength
        '
        Me.lblSignalStrength.Location = New System.Drawing.Point(620, 50)
        Me.lblSignalStrength.Name = "lblSignalStrength"
        Me.lblSignalStrength.Size = New System.Drawing.Size(80, 15)
        Me.lblSignalStrength.Text = ""
        Me.lblSignalStrength.TabIndex = 28
        '
        'lblDevice
        '
        Me.lblDevice.Location = New System.Drawing.Point(540, 68)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(160, 15)
        Me.lblDevice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDevice.Text = "COM1"
        Me.lblDevice.TabIndex = 29
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabCompose)
        Me.TabControl1.Controls.Add(Me.TabOutbox)
        Me.TabControl1.Controls.Add(Me.TabContact)
        Me.TabControl1.Controls.Add(Me.TabInbox)
        Me.TabControl1.Controls.Add(Me.TabTemplate)
        Me.TabControl1.Controls.Add(Me.TabSentItems)
        Me.TabControl1.Controls.Add(Me.TabDeleteItems)
        Me.TabControl1.Controls.Add(Me.TabPreference)
        Me.TabControl1.Controls.Add(Me.TabStatistics)
        Me.TabControl1.Controls.Add(Me.TabAbout)
        Me.TabControl1.Location = New System.Drawing.Point(5, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(790, 472)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 30
        '
        'TabCompose
        '
        Me.TabCompose.Controls.Add(Me.pnlTemplateView)
        Me.TabCompose.Controls.Add(Me.pnlRandomNumbers)
        Me.TabCompose.Controls.Add(Me.rbtnSingle)
        Me.TabCompose.Controls.Add(Me.rbtnSelected)
        Me.TabCompose.Controls.Add(Me.rbtnGroup)
        Me.TabCompose.Controls.Add(Me.rbtnRandom)
        Me.TabCompose.Controls.Add(Me.lblToNumber)
        Me.TabCompose.Controls.Add(Me.cboToNumber)
        Me.TabCompose.Controls.Add(Me.lblGroup)
        Me.TabCompose.Controls.Add(Me.cboGroup)
        Me.TabCompose.Controls.Add(Me.lstAllNumber)
        Me.TabCompose.Controls.Add(Me.btnSelectAll)
        Me.TabCompose.Controls.Add(Me.btnRemoveAll)
        Me.TabCompose.Controls.Add(Me.pnlRandom)
        Me.TabCompose.Controls.Add(Me.Label51)
        Me.TabCompose.Controls.Add(Me.txtSubject)
        Me.TabCompose.Controls.Add(Me.Label52)
        Me.TabCompose.Controls.Add(Me.txtMessage)
        Me.TabCompose.Controls.Add(Me.lblCharCount)
        Me.TabCompose.Controls.Add(Me.btnTemplateInsert)
        Me.TabCompose.Controls.Add(Me.btnAddMessage)
        Me.TabCompose.Controls.Add(Me.grdCompose)
        Me.TabCompose.Controls.Add(Me.btnImportFile)
        Me.TabCompose.Controls.Add(Me.btnDeleteCompose)
        Me.TabCompose.Controls.Add(Me.btnClearCompose)
        Me.TabCompose.Controls.Add(Me.btnSendToOutbox)
        Me.TabCompose.Location = New System.Drawing.Point(4, 22)
        Me.TabCompose.Name = "TabCompose"
        Me.TabCompose.UseVisualStyleBackColor = True
        Me.TabCompose.Text = "Compose"
        '
        'TabOutbox
        '
        Me.TabOutbox.Controls.Add(Me.grdOutbox)
        Me.TabOutbox.Controls.Add(Me.btnOutboxRefresh)
        Me.TabOutbox.Controls.Add(Me.btnOutboxDelete)
        Me.TabOutbox.Controls.Add(Me.btnOutboxPrint)
        Me.TabOutbox.Controls.Add(Me.btnOutboxExport)
        Me.TabOutbox.Location = New System.Drawing.Point(4, 22)
        Me.TabOutbox.Name = "TabOutbox"
        Me.TabOutbox.UseVisualStyleBackColor = True
        Me.TabOutbox.Text = "Outbox"
        '
        'TabContact
        '
        Me.TabContact.Controls.Add(Me.pnlGroup)
        Me.TabContact.Controls.Add(Me.grdContactView)
        Me.TabContact.Controls.Add(Me.Label42)
        Me.TabContact.Controls.Add(Me.txtContactNumber)
        Me.TabContact.Controls.Add(Me.Label43)
        Me.TabContact.Controls.Add(Me.txtContactName)
        Me.TabContact.Controls.Add(Me.Label44)
        Me.TabContact.Controls.Add(Me.cboGroupSelect)
        Me.TabContact.Controls.Add(Me.btnContactSave)
        Me.TabContact.Controls.Add(Me.btnGroupShow)
        Me.TabContact.Controls.Add(Me.Label1)
        Me.TabContact.Controls.Add(Me.cboGroupFilter)
        Me.TabContact.Controls.Add(Me.btnContactRefresh)
        Me.TabContact.Controls.Add(Me.btnContactSearch)
        Me.TabContact.Controls.Add(Me.btnContactDelete)
        Me.TabContact.Controls.Add(Me.btnContactPrint)
        Me.TabContact.Controls.Add(Me.btnContactExport)
        Me.TabContact.Controls.Add(Me.btnContactImportFile)
        Me.TabContact.Controls.Add(Me.btnContactImportSim)
        Me.TabContact.Location = New System.Drawing.Point(4, 22)
        Me.TabContact.Name = "TabContact"
        Me.TabContact.UseVisualStyleBackColor = True
        Me.TabContact.Text = "Contacts"
        '
        'TabInbox
        '
        Me.TabInbox.Controls.Add(Me.Label38)
        Me.TabInbox.Controls.Add(Me.txtInboxFrom)
        Me.TabInbox.Controls.Add(Me.Label37)
        Me.TabInbox.Controls.Add(Me.txtInboxTo)
        Me.TabInbox.Controls.Add(Me.btnInboxRefresh)
        Me.TabInbox.Controls.Add(Me.btnReadMessage)
        Me.TabInbox.Controls.Add(Me.grdInbox)
        Me.TabInbox.Controls.Add(Me.btnInboxDelete)
        Me.TabInbox.Controls.Add(Me.btnInboxPrint)
        Me.TabInbox.Controls.Add(Me.btnInboxExport)
        Me.TabInbox.Location = New System.Drawing.Point(4, 22)
        Me.TabInbox.Name = "TabInbox"
        Me.TabInbox.UseVisualStyleBackColor = True
        Me.TabInbox.Text = "Inbox"
        '
        'TabTemplate
        '
        Me.TabTemplate.Controls.Add(Me.grdTemplate)
        Me.TabTemplate.Controls.Add(Me.Label12)
        Me.TabTemplate.Controls.Add(Me.txtTemplate)
        Me.TabTemplate.Controls.Add(Me.btnSaveTemplate)
        Me.TabTemplate.Controls.Add(Me.btnDeleteTemplate)
        Me.TabTemplate.Controls.Add(Me.btnTemplateRefresh)
        Me.TabTemplate.Controls.Add(Me.btnPrintTemplate)
        Me.TabTemplate.Controls.Add(Me.btnTemplateExport)
        Me.TabTemplate.Location = New System.Drawing.Point(4, 22)
        Me.TabTemplate.Name = "TabTemplate"
        Me.TabTemplate.UseVisualStyleBackColor = True
        Me.TabTemplate.Text = "Templates"
        '
        'TabSentItems
        '
        Me.TabSentItems.Controls.Add(Me.Label2)
        Me.TabSentItems.Controls.Add(Me.txtSentFrom)
        Me.TabSentItems.Controls.Add(Me.Label8)
        Me.TabSentItems.Controls.Add(Me.txtSentTo)
        Me.TabSentItems.Controls.Add(Me.btnSentItemRefresh)
        Me.TabSentItems.Controls.Add(Me.grdSentItem)
        Me.TabSentItems.Controls.Add(Me.btnSentItemDelete)
        Me.TabSentItems.Controls.Add(Me.btnSendItemPrint)
        Me.TabSentItems.Controls.Add(Me.btnSentItemExport)
        Me.TabSentItems.Location = New System.Drawing.Point(4, 22)
        Me.TabSentItems.Name = "TabSentItems"
        Me.TabSentItems.UseVisualStyleBackColor = True
        Me.TabSentItems.Text = "Sent Items"
        '
        'TabDeleteItems
        '
        Me.TabDeleteItems.Controls.Add(Me.grdDelete)
        Me.TabDeleteItems.Controls.Add(Me.btnDeleteDelete)
        Me.TabDeleteItems.Controls.Add(Me.btnDeleteDeleteAll)
        Me.TabDeleteItems.Controls.Add(Me.btnDeleteRefresh)
        Me.TabDeleteItems.Controls.Add(Me.btnDeletePrint)
        Me.TabDeleteItems.Controls.Add(Me.btnDeleteExport)
        Me.TabDeleteItems.Location = New System.Drawing.Point(4, 22)
        Me.TabDeleteItems.Name = "TabDeleteItems"
        Me.TabDeleteItems.UseVisualStyleBackColor = True
        Me.TabDeleteItems.Text = "Deleted Items"
        '
        'TabPreference
        '
        Me.TabPreference.Controls.Add(Me.lstPreference)
        Me.TabPreference.Controls.Add(Me.btnSaveSettings)
        Me.TabPreference.Controls.Add(Me.pnlGeneral)
        Me.TabPreference.Controls.Add(Me.pnlOutbox)
        Me.TabPreference.Controls.Add(Me.pnlInbox)
        Me.TabPreference.Controls.Add(Me.pnlDatabase)
        Me.TabPreference.Location = New System.Drawing.Point(4, 22)
        Me.TabPreference.Name = "TabPreference"
        Me.TabPreference.UseVisualStyleBackColor = True
        Me.TabPreference.Text = "Preferences"
        '
        'TabStatistics
        '
        Me.TabStatistics.Controls.Add(Me.Label11)
        Me.TabStatistics.Controls.Add(Me.lblOutboxMessages)
        Me.TabStatistics.Controls.Add(Me.Label13)
        Me.TabStatistics.Controls.Add(Me.lblTotalContacts)
        Me.TabStatistics.Controls.Add(Me.Label15)
        Me.TabStatistics.Controls.Add(Me.lblTotalGroup)
        Me.TabStatistics.Controls.Add(Me.Label16)
        Me.TabStatistics.Controls.Add(Me.lblTotalInboxItems)
        Me.TabStatistics.Controls.Add(Me.Label17)
        Me.TabStatistics.Controls.Add(Me.lblTotalTemplates)
        Me.TabStatistics.Controls.Add(Me.Label18)
        Me.TabStatistics.Controls.Add(Me.lblTotalSentItems)
        Me.TabStatistics.Controls.Add(Me.Label19)
        Me.TabStatistics.Controls.Add(Me.lblTotalDeletedItems)
        Me.TabStatistics.Controls.Add(Me.lblTotalSentItemsHis)
        Me.TabStatistics.Controls.Add(Me.lblTotalUnsendItems)
        Me.TabStatistics.Controls.Add(Me.lblTotalReceivedItems)
        Me.TabStatistics.Location = New System.Drawing.Point(4, 22)
        Me.TabStatistics.Name = "TabStatistics"
        Me.TabStatistics.UseVisualStyleBackColor = True
        Me.TabStatistics.Text = "Statistics"
        '
        'TabAbout
        '
        Me.TabAbout.Controls.Add(Me.pnlRegister)
        Me.TabAbout.Controls.Add(Me.Label29)
        Me.TabAbout.Controls.Add(Me.txtRegisterTo)
        Me.TabAbout.Controls.Add(Me.Label30)
        Me.TabAbout.Controls.Add(Me.txtRegisterSerial)
        Me.TabAbout.Controls.Add(Me.Label53)
        Me.TabAbout.Controls.Add(Me.txtRegisteredCode)
        Me.TabAbout.Controls.Add(Me.btnCodeRegister)
        Me.TabAbout.Location = New System.Drawing.Point(4, 22)
        Me.TabAbout.Name = "TabAbout"
        Me.TabAbout.UseVisualStyleBackColor = True
        Me.TabAbout.Text = "About"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(8, 568)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(300, 15)
        Me.lblMessage.Text = ""
        Me.lblMessage.TabIndex = 31
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(312, 566)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(100, 16)
        Me.pbar.Visible = False
        Me.pbar.TabIndex = 32
        '
        'lblSendingprogress
        '
        Me.lblSendingprogress.Location = New System.Drawing.Point(418, 568)
        Me.lblSendingprogress.Name = "lblSendingprogress"
        Me.lblSendingprogress.Size = New System.Drawing.Size(170, 15)
        Me.lblSendingprogress.Text = ""
        Me.lblSendingprogress.TabIndex = 33
        '
        'pbarSendingProgress
        '
        Me.pbarSendingProgress.Location = New System.Drawing.Point(592, 566)
        Me.pbarSendingProgress.Name = "pbarSendingProgress"
        Me.pbarSendingProgress.Size = New System.Drawing.Size(90, 16)
        Me.pbarSendingProgress.TabIndex = 34
        '
        'lblDateTime
        '
        Me.lblDateTime.Location = New System.Drawing.Point(688, 568)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(105, 15)
        Me.lblDateTime.Text = ""
        Me.lblDateTime.TabIndex = 35
        '
        'pnlTemplateView
        '
        Me.pnlTemplateView.Controls.Add(Me.grdTemplateSelect)
        Me.pnlTemplateView.Controls.Add(Me.btnTemplateSelect)
        Me.pnlTemplateView.Controls.Add(Me.btnTemplateClose)
        Me.pnlTemplateView.Location = New System.Drawing.Point(190, 30)
        Me.pnlTemplateView.Name = "pnlTemplateView"
        Me.pnlTemplateView.Size = New System.Drawing.Size(400, 260)
        Me.pnlTemplateView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTemplateView.Visible = False
        Me.pnlTemplateView.TabIndex = 0
        '
        'grdTemplateSelect
        '
        Me.grdTemplateSelect.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComposeTemplate})
        Me.grdTemplateSelect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTemplateSelect.Location = New System.Drawing.Point(6, 6)
        Me.grdTemplateSelect.Name = "grdTemplateSelect"
        Me.grdTemplateSelect.Size = New System.Drawing.Size(386, 212)
        Me.grdTemplateSelect.TabIndex = 0
        '
        'ComposeTemplate
        '
        Me.ComposeTemplate.HeaderText = "Template"
        Me.ComposeTemplate.Name = "ComposeTemplate"
        Me.ComposeTemplate.Width = 340
        '
        'btnTemplateSelect
        '
        Me.btnTemplateSelect.Location = New System.Drawing.Point(206, 226)
        Me.btnTemplateSelect.Name = "btnTemplateSelect"
        Me.btnTemplateSelect.Size = New System.Drawing.Size(90, 25)
        Me.btnTemplateSelect.UseVisualStyleBackColor = True
        Me.btnTemplateSelect.Text = "Select"
        Me.btnTemplateSelect.TabIndex = 1
        '
        'btnTemplateClose
        '
        Me.btnTemplateClose.Location = New System.Drawing.Point(302, 226)
        Me.btnTemplateClose.Name = "btnTemplateClose"
        Me.btnTemplateClose.Size = New System.Drawing.Size(90, 25)
        Me.btnTemplateClose.UseVisualStyleBackColor = True
        Me.btnTemplateClose.Text = "Close"
        Me.btnTemplateClose.TabIndex = 2
        '
        'pnlRandomNumbers
        '
        Me.pnlRandomNumbers.Controls.Add(Me.grdRandom)
        Me.pnlRandomNumbers.Controls.Add(Me.lblTotalRandom)
        Me.pnlRandomNumbers.Controls.Add(Me.btnRandomPanelClose)
        Me.pnlRandomNumbers.Location = New System.Drawing.Point(190, 30)
        Me.pnlRandomNumbers.Name = "pnlRandomNumbers"
        Me.pnlRandomNumbers.Size = New System.Drawing.Size(300, 300)
        Me.pnlRandomNumbers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRandomNumbers.Visible = False
        Me.pnlRandomNumbers.TabIndex = 1
        '
        'grdRandom
        '
        Me.grdRandom.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sno, Me.DataGridViewTextBoxColumn1})
        Me.grdRandom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRandom.Location = New System.Drawing.Point(6, 6)
        Me.grdRandom.Name = "grdRandom"
        Me.grdRandom.Size = New System.Drawing.Size(286, 230)
        Me.grdRandom.TabIndex = 0
        '
        'Sno
        '
        Me.Sno.HeaderText = "S.No"
        Me.Sno.Name = "Sno"
        Me.Sno.Width = 60
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 180
        '
        'lblTotalRandom
        '
        Me.lblTotalRandom.Location = New System.Drawing.Point(6, 244)
        Me.lblTotalRandom.Name = "lblTotalRandom"
        Me.lblTotalRandom.Size = New System.Drawing.Size(280, 15)
        Me.lblTotalRandom.Text = ""
        Me.lblTotalRandom.TabIndex = 1
        '
        'btnRandomPanelClose
        '
        Me.btnRandomPanelClose.Location = New System.Drawing.Point(202, 266)
        Me.btnRandomPanelClose.Name = "btnRandomPanelClose"
        Me.btnRandomPanelClose.Size = New System.Drawing.Size(90, 25)
        Me.btnRandomPanelClose.UseVisualStyleBackColor = True
        Me.btnRandomPanelClose.Text = "Close"
        Me.btnRandomPanelClose.TabIndex = 2
        '
        'rbtnSingle
        '
        Me.rbtnSingle.Location = New System.Drawing.Point(8, 6)
        Me.rbtnSingle.Name = "rbtnSingle"
        Me.rbtnSingle.Size = New System.Drawing.Size(110, 20)
        Me.rbtnSingle.Checked = True
        Me.rbtnSingle.TabStop = True
        Me.rbtnSingle.Text = "Single Number"
        Me.rbtnSingle.TabIndex = 2
        '
        'rbtnSelected
        '
        Me.rbtnSelected.Location = New System.Drawing.Point(120, 6)
        Me.rbtnSelected.Name = "rbtnSelected"
        Me.rbtnSelected.Size = New System.Drawing.Size(130, 20)
        Me.rbtnSelected.Text = "Selected Contacts"
        Me.rbtnSelected.TabIndex = 3
        '
        'rbtnGroup
        '
        Me.rbtnGroup.Location = New System.Drawing.Point(255, 6)
        Me.rbtnGroup.Name = "rbtnGroup"
        Me.rbtnGroup.Size = New System.Drawing.Size(70, 20)
        Me.rbtnGroup.Text = "Group"
        Me.rbtnGroup.TabIndex = 4
        '
        'rbtnRandom
        '
        Me.rbtnRandom.Location = New System.Drawing.Point(330, 6)
        Me.rbtnRandom.Name = "rbtnRandom"
        Me.rbtnRandom.Size = New System.Drawing.Size(140, 20)
        Me.rbtnRandom.Text = "Random Numbers"
        Me.rbtnRandom.TabIndex = 5
        '
        'lblToNumber
        '
        Me.lblToNumber.Location = New System.Drawing.Point(8, 36)
        Me.lblToNumber.Name = "lblToNumber"
        Me.lblToNumber.AutoSize = True
        Me.lblToNumber.Text = "To Number"
        Me.lblToNumber.TabIndex = 6
        '
        'cboToNumber
        '
        Me.cboToNumber.Location = New System.Drawing.Point(90, 33)
        Me.cboToNumber.Name = "cboToNumber"
        Me.cboToNumber.Size = New System.Drawing.Size(200, 21)
        Me.cboToNumber.TabIndex = 7
        '
        'lblGroup
        '
        Me.lblGroup.Location = New System.Drawing.Point(8, 36)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Visible = False
        Me.lblGroup.Text = "Group"
        Me.lblGroup.TabIndex = 8
        '
        'cboGroup
        '
        Me.cboGroup.Location = New System.Drawing.Point(90, 33)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(200, 21)
        Me.cboGroup.Visible = False
        Me.cboGroup.TabIndex = 9
        '
        'lstAllNumber
        '
        Me.lstAllNumber.Location = New System.Drawing.Point(8, 32)
        Me.lstAllNumber.Name = "lstAllNumber"
        Me.lstAllNumber.Size = New System.Drawing.Size(330, 100)
        Me.lstAllNumber.CheckOnClick = True
        Me.lstAllNumber.Visible = False
        Me.lstAllNumber.TabIndex = 10
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(345, 32)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(90, 25)
        Me.btnSelectAll.UseVisualStyleBackColor = True
        Me.btnSelectAll.Visible = False
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.TabIndex = 11
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(345, 62)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(90, 25)
        Me.btnRemoveAll.UseVisualStyleBackColor = True
        Me.btnRemoveAll.Visible = False
        Me.btnRemoveAll.Text = "Remove All"
        Me.btnRemoveAll.TabIndex = 12
        '
        'pnlRandom
        '
        Me.pnlRandom.Controls.Add(Me.Label57)
        Me.pnlRandom.Controls.Add(Me.txtStartingNumber)
        Me.pnlRandom.Controls.Add(Me.Label58)
        Me.pnlRandom.Controls.Add(Me.txtNoofDigit)
        Me.pnlRandom.Controls.Add(Me.Label60)
        Me.pnlRandom.Controls.Add(Me.txtIncrementBy)
        Me.pnlRandom.Controls.Add(Me.Label64)
        Me.pnlRandom.Controls.Add(Me.txtMaximumNumber)
        Me.pnlRandom.Controls.Add(Me.Label62)
        Me.pnlRandom.Controls.Add(Me.cboCollection)
        Me.pnlRandom.Controls.Add(Me.lblSeries)
        Me.pnlRandom.Controls.Add(Me.txtSeries)
        Me.pnlRandom.Controls.Add(Me.btnAnalize)
        Me.pnlRandom.Location = New System.Drawing.Point(492, 8)
        Me.pnlRandom.Name = "pnlRandom"
        Me.pnlRandom.Size = New System.Drawing.Size(285, 169)
        Me.pnlRandom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRandom.Visible = False
        Me.pnlRandom.TabIndex = 13
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(6, 8)
        Me.Label57.Name = "Label57"
        Me.Label57.AutoSize = True
        Me.Label57.Text = "Starting Number"
        Me.Label57.TabIndex = 0
        '
        'txtStartingNumber
        '
        Me.txtStartingNumber.Location = New System.Drawing.Point(130, 5)
        Me.txtStartingNumber.Name = "txtStartingNumber"
        Me.txtStartingNumber.Size = New System.Drawing.Size(145, 20)
        Me.txtStartingNumber.TabIndex = 1
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(6, 30)
        Me.Label58.Name = "Label58"
        Me.Label58.AutoSize = True
        Me.Label58.Text = "No of Digit"
        Me.Label58.TabIndex = 2
        '
        'txtNoofDigit
        '
        Me.txtNoofDigit.Location = New System.Drawing.Point(130, 27)
        Me.txtNoofDigit.Name = "txtNoofDigit"
        Me.txtNoofDigit.Size = New System.Drawing.Size(145, 20)
        Me.txtNoofDigit.TabIndex = 3
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(6, 52)
        Me.Label60.Name = "Label60"
        Me.Label60.AutoSize = True
        Me.Label60.Text = "Increment By"
        Me.Label60.TabIndex = 4
        '
        'txtIncrementBy
        '
        Me.txtIncrementBy.Location = New System.Drawing.Point(130, 49)
        Me.txtIncrementBy.Name = "txtIncrementBy"
        Me.txtIncrementBy.Size = New System.Drawing.Size(145, 20)
        Me.txtIncrementBy.TabIndex = 5
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(6, 74)
        Me.Label64.Name = "Label64"
        Me.Label64.AutoSize = True
        Me.Label64.Text = "Maximum Numbers"
        Me.Label64.TabIndex = 6
        '
        'txtMaximumNumber
        '
        Me.txtMaximumNumber.Location = New System.Drawing.Point(130, 71)
        Me.txtMaximumNumber.Name = "txtMaximumNumber"
        Me.txtMaximumNumber.Size = New System.Drawing.Size(145, 20)
        Me.txtMaximumNumber.TabIndex = 7
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(6, 96)
        Me.Label62.Name = "Label62"
        Me.Label62.AutoSize = True
        Me.Label62.Text = "Collection"
        Me.Label62.TabIndex = 8
        '
        'cboCollection
        '
        Me.cboCollection.Items.AddRange(New Object() {"General", "Random", "Series"})
        Me.cboCollection.Location = New System.Drawing.Point(130, 93)
        Me.cboCollection.Name = "cboCollection"
        Me.cboCollection.Size = New System.Drawing.Size(145, 21)
        Me.cboCollection.TabIndex = 9
        '
        'lblSeries
        '
        Me.lblSeries.Location = New System.Drawing.Point(6, 118)
        Me.lblSeries.Name = "lblSeries"
        Me.lblSeries.AutoSize = True
        Me.lblSeries.Text = "Series"
        Me.lblSeries.TabIndex = 10
        '
        'txtSeries
        '
        Me.txtSeries.Location = New System.Drawing.Point(130, 115)
        Me.txtSeries.Name = "txtSeries"
        Me.txtSeries.Size = New System.Drawing.Size(145, 20)
        Me.txtSeries.TabIndex = 11
        '
        'btnAnalize
        '
        Me.btnAnalize.Location = New System.Drawing.Point(130, 139)
        Me.btnAnalize.Name = "btnAnalize"
        Me.btnAnalize.Size = New System.Drawing.Size(145, 23)
        Me.btnAnalize.UseVisualStyleBackColor = True
        Me.btnAnalize.Text = "Analyze"
        Me.btnAnalize.TabIndex = 12
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(8, 142)
        Me.Label51.Name = "Label51"
        Me.Label51.AutoSize = True
        Me.Label51.Text = "Subject"
        Me.Label51.TabIndex = 14
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(90, 139)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(390, 20)
        Me.txtSubject.TabIndex = 15
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(8, 166)
        Me.Label52.Name = "Label52"
        Me.Label52.AutoSize = True
        Me.Label52.Text = "Message"
        Me.Label52.TabIndex = 16
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(90, 163)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(390, 70)
        Me.txtMessage.Multiline = True
        Me.txtMessage.TabIndex = 17
        '
        'lblCharCount
        '
        Me.lblCharCount.Location = New System.Drawing.Point(90, 236)
        Me.lblCharCount.Name = "lblCharCount"
        Me.lblCharCount.Size = New System.Drawing.Size(150, 15)
        Me.lblCharCount.Text = ""
        Me.lblCharCount.TabIndex = 18
        '
        'btnTemplateInsert
        '
        Me.btnTemplateInsert.Location = New System.Drawing.Point(492, 185)
        Me.btnTemplateInsert.Name = "btnTemplateInsert"
        Me.btnTemplateInsert.Size = New System.Drawing.Size(140, 25)
        Me.btnTemplateInsert.UseVisualStyleBackColor = True
        Me.btnTemplateInsert.Text = "Insert Template"
        Me.btnTemplateInsert.TabIndex = 19
        '
        'btnAddMessage
        '
        Me.btnAddMessage.Location = New System.Drawing.Point(637, 185)
        Me.btnAddMessage.Name = "btnAddMessage"
        Me.btnAddMessage.Size = New System.Drawing.Size(140, 25)
        Me.btnAddMessage.UseVisualStyleBackColor = True
        Me.btnAddMessage.Text = "Add Message"
        Me.btnAddMessage.TabIndex = 20
        '
        'grdCompose
        '
        Me.grdCompose.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComposeSNo, Me.ComposePhoneNumber, Me.ComposeName, Me.ComposeSubject, Me.ComposeMessage})
        Me.grdCompose.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCompose.Location = New System.Drawing.Point(8, 258)
        Me.grdCompose.Name = "grdCompose"
        Me.grdCompose.Size = New System.Drawing.Size(770, 150)
        Me.grdCompose.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCompose.MultiSelect = True
        Me.grdCompose.TabIndex = 21
        '
        'ComposeSNo
        '
        Me.ComposeSNo.HeaderText = "S.No"
        Me.ComposeSNo.Name = "ComposeSNo"
        Me.ComposeSNo.Width = 50
        '
        'ComposePhoneNumber
        '
        Me.ComposePhoneNumber.HeaderText = "Phone Number"
        Me.ComposePhoneNumber.Name = "ComposePhoneNumber"
        Me.ComposePhoneNumber.Width = 120
        '
        'ComposeName
        '
        Me.ComposeName.HeaderText = "Name"
        Me.ComposeName.Name = "ComposeName"
        Me.ComposeName.Width = 140
        '
        'ComposeSubject
        '
        Me.ComposeSubject.HeaderText = "Subject"
        Me.ComposeSubject.Name = "ComposeSubject"
        Me.ComposeSubject.Width = 140
        '
        'ComposeMessage
        '
        Me.ComposeMessage.HeaderText = "Message"
        Me.ComposeMessage.Name = "ComposeMessage"
        Me.ComposeMessage.Width = 270
        '
        'btnImportFile
        '
        Me.btnImportFile.Location = New System.Drawing.Point(8, 414)
        Me.btnImportFile.Name = "btnImportFile"
        Me.btnImportFile.Size = New System.Drawing.Size(100, 25)
        Me.btnImportFile.UseVisualStyleBackColor = True
        Me.btnImportFile.Text = "Import File"
        Me.btnImportFile.TabIndex = 22
        '
        'btnDeleteCompose
        '
        Me.btnDeleteCompose.Location = New System.Drawing.Point(114, 414)
        Me.btnDeleteCompose.Name = "btnDeleteCompose"
        Me.btnDeleteCompose.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteCompose.UseVisualStyleBackColor = True
        Me.btnDeleteCompose.Text = "Delete"
        Me.btnDeleteCompose.TabIndex = 23
        '
        'btnClearCompose
        '
        Me.btnClearCompose.Location = New System.Drawing.Point(220, 414)
        Me.btnClearCompose.Name = "btnClearCompose"
        Me.btnClearCompose.Size = New System.Drawing.Size(100, 25)
        Me.btnClearCompose.UseVisualStyleBackColor = True
        Me.btnClearCompose.Text = "Clear"
        Me.btnClearCompose.TabIndex = 24
        '
        'btnSendToOutbox
        '
        Me.btnSendToOutbox.Location = New System.Drawing.Point(658, 414)
        Me.btnSendToOutbox.Name = "btnSendToOutbox"
        Me.btnSendToOutbox.Size = New System.Drawing.Size(120, 25)
        Me.btnSendToOutbox.UseVisualStyleBackColor = True
        Me.btnSendToOutbox.Text = "Send to Outbox"
        Me.btnSendToOutbox.TabIndex = 25
        '
        'grdOutbox
        '
        Me.grdOutbox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OutboxAutoNumber, Me.OutboxSno, Me.OutboxComposeDate, Me.OutboxNumber, Me.OutboxContactName, Me.OutboxSubject, Me.OutboxMessage, Me.OutboxStatus, Me.OutboxRetry})
        Me.grdOutbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOutbox.Location = New System.Drawing.Point(8, 8)
        Me.grdOutbox.Name = "grdOutbox"
        Me.grdOutbox.Size = New System.Drawing.Size(770, 398)
        Me.grdOutbox.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOutbox.MultiSelect = True
        Me.grdOutbox.TabIndex = 0
        '
        'OutboxAutoNumber
        '
        Me.OutboxAutoNumber.HeaderText = "Sno"
        Me.OutboxAutoNumber.Name = "OutboxAutoNumber"
        Me.OutboxAutoNumber.Visible = False
        '
        'OutboxSno
        '
        Me.OutboxSno.HeaderText = "S.No"
        Me.OutboxSno.Name = "OutboxSno"
        Me.OutboxSno.Width = 50
        '
        'OutboxComposeDate
        '
        Me.OutboxComposeDate.HeaderText = "Date"
        Me.OutboxComposeDate.Name = "OutboxComposeDate"
        Me.OutboxComposeDate.Width = 90
        '
        'OutboxNumber
        '
        Me.OutboxNumber.HeaderText = "Phone Number"
        Me.OutboxNumber.Name = "OutboxNumber"
        Me.OutboxNumber.Width = 110
        '
        'OutboxContactName
        '
        Me.OutboxContactName.HeaderText = "Name"
        Me.OutboxContactName.Name = "OutboxContactName"
        Me.OutboxContactName.Width = 110
        '
        'OutboxSubject
        '
        Me.OutboxSubject.HeaderText = "Subject"
        Me.OutboxSubject.Name = "OutboxSubject"
        Me.OutboxSubject.Width = 100
        '
        'OutboxMessage
        '
        Me.OutboxMessage.HeaderText = "Message"
        Me.OutboxMessage.Name = "OutboxMessage"
        Me.OutboxMessage.Width = 180
        '
        'OutboxStatus
        '
        Me.OutboxStatus.HeaderText = "Status"
        Me.OutboxStatus.Name = "OutboxStatus"
        Me.OutboxStatus.Width = 60
        '
        'OutboxRetry
        '
        Me.OutboxRetry.HeaderText = "Retry"
        Me.OutboxRetry.Name = "OutboxRetry"
        Me.OutboxRetry.Width = 50
        '
        'btnOutboxRefresh
        '
        Me.btnOutboxRefresh.Location = New System.Drawing.Point(8, 414)
        Me.btnOutboxRefresh.Name = "btnOutboxRefresh"
        Me.btnOutboxRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnOutboxRefresh.UseVisualStyleBackColor = True
        Me.btnOutboxRefresh.Text = "Refresh"
        Me.btnOutboxRefresh.TabIndex = 1
        '
        'btnOutboxDelete
        '
        Me.btnOutboxDelete.Location = New System.Drawing.Point(114, 414)
        Me.btnOutboxDelete.Name = "btnOutboxDelete"
        Me.btnOutboxDelete.Size = New System.Drawing.Size(100, 25)
        Me.btnOutboxDelete.UseVisualStyleBackColor = True
        Me.btnOutboxDelete.Text = "Delete"
        Me.btnOutboxDelete.TabIndex = 2
        '
        'btnOutboxPrint
        '
        Me.btnOutboxPrint.Location = New System.Drawing.Point(220, 414)
        Me.btnOutboxPrint.Name = "btnOutboxPrint"
        Me.btnOutboxPrint.Size = New System.Drawing.Size(100, 25)
        Me.btnOutboxPrint.UseVisualStyleBackColor = True
        Me.btnOutboxPrint.Text = "Print"
        Me.btnOutboxPrint.TabIndex = 3
        '
        'btnOutboxExport
        '
        Me.btnOutboxExport.Location = New System.Drawing.Point(326, 414)
        Me.btnOutboxExport.Name = "btnOutboxExport"
        Me.btnOutboxExport.Size = New System.Drawing.Size(100, 25)
        Me.btnOutboxExport.UseVisualStyleBackColor = True
        Me.btnOutboxExport.Text = "Export"
        Me.btnOutboxExport.TabIndex = 4
        '
        'pnlGroup
        '
        Me.pnlGroup.Controls.Add(Me.txtGroup)
        Me.pnlGroup.Controls.Add(Me.lstGroup)
        Me.pnlGroup.Controls.Add(Me.btnGroupSave)
        Me.pnlGroup.Controls.Add(Me.btnGroupDelete)
        Me.pnlGroup.Controls.Add(Me.btnGroupClose)
        Me.pnlGroup.Location = New System.Drawing.Point(516, 180)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(262, 226)
        Me.pnlGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGroup.Visible = False
        Me.pnlGroup.TabIndex = 0
        '
        'txtGroup
        '
        Me.txtGroup.Location = New System.Drawing.Point(6, 6)
        Me.txtGroup.Name = "txtGroup"
        Me.txtGroup.Size = New System.Drawing.Size(248, 20)
        Me.txtGroup.TabIndex = 0
        '
        'lstGroup
        '
        Me.lstGroup.Location = New System.Drawing.Point(6, 32)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.Size = New System.Drawing.Size(248, 150)
        Me.lstGroup.TabIndex = 1
        '
        'btnGroupSave
        '
        Me.btnGroupSave.Location = New System.Drawing.Point(6, 192)
        Me.btnGroupSave.Name = "btnGroupSave"
        Me.btnGroupSave.Size = New System.Drawing.Size(78, 25)
        Me.btnGroupSave.UseVisualStyleBackColor = True
        Me.btnGroupSave.Text = "Save"
        Me.btnGroupSave.TabIndex = 2
        '
        'btnGroupDelete
        '
        Me.btnGroupDelete.Location = New System.Drawing.Point(90, 192)
        Me.btnGroupDelete.Name = "btnGroupDelete"
        Me.btnGroupDelete.Size = New System.Drawing.Size(78, 25)
        Me.btnGroupDelete.UseVisualStyleBackColor = True
        Me.btnGroupDelete.Text = "Delete"
        Me.btnGroupDelete.TabIndex = 3
        '
        'btnGroupClose
        '
        Me.btnGroupClose.Location = New System.Drawing.Point(174, 192)
        Me.btnGroupClose.Name = "btnGroupClose"
        Me.btnGroupClose.Size = New System.Drawing.Size(78, 25)
        Me.btnGroupClose.UseVisualStyleBackColor = True
        Me.btnGroupClose.Text = "Close"
        Me.btnGroupClose.TabIndex = 4
        '
        'grdContactView
        '
        Me.grdContactView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Contact_id, Me.ContactSno, Me.ContactPhoneNo, Me.ContactName, Me.ContactGroup})
        Me.grdContactView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdContactView.Location = New System.Drawing.Point(8, 8)
        Me.grdContactView.Name = "grdContactView"
        Me.grdContactView.Size = New System.Drawing.Size(500, 398)
        Me.grdContactView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdContactView.MultiSelect = True
        Me.grdContactView.TabIndex = 1
        '
        'Contact_id
        '
        Me.Contact_id.HeaderText = "Contact Id"
        Me.Contact_id.Name = "Contact_id"
        Me.Contact_id.Visible = False
        '
        'ContactSno
        '
        Me.ContactSno.HeaderText = "S.No"
        Me.ContactSno.Name = "ContactSno"
        Me.ContactSno.Width = 50
        '
        'ContactPhoneNo
        '
        Me.ContactPhoneNo.HeaderText = "Phone Number"
        Me.ContactPhoneNo.Name = "ContactPhoneNo"
        Me.ContactPhoneNo.Width = 130
        '
        'ContactName
        '
        Me.ContactName.HeaderText = "Name"
        Me.ContactName.Name = "ContactName"
        Me.ContactName.Width = 160
        '
        'ContactGroup
        '
        Me.ContactGroup.HeaderText = "Group"
        Me.ContactGroup.Name = "ContactGroup"
        Me.ContactGroup.Width = 110
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(516, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.AutoSize = True
        Me.Label42.Text = "Number"
        Me.Label42.TabIndex = 2
        '
        'txtContactNumber
        '
        Me.txtContactNumber.Location = New System.Drawing.Point(600, 9)
        Me.txtContactNumber.Name = "txtContactNumber"
        Me.txtContactNumber.Size = New System.Drawing.Size(176, 20)
        Me.txtContactNumber.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(516, 38)
        Me.Label43.Name = "Label43"
        Me.Label43.AutoSize = True
        Me.Label43.Text = "Name"
        Me.Label43.TabIndex = 4
        '
        'txtContactName
        '
        Me.txtContactName.Location = New System.Drawing.Point(600, 35)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Size = New System.Drawing.Size(176, 20)
        Me.txtContactName.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(516, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.AutoSize = True
        Me.Label44.Text = "Group"
        Me.Label44.TabIndex = 6
        '
        'cboGroupSelect
        '
        Me.cboGroupSelect.Location = New System.Drawing.Point(600, 61)
        Me.cboGroupSelect.Name = "cboGroupSelect"
        Me.cboGroupSelect.Size = New System.Drawing.Size(176, 21)
        Me.cboGroupSelect.TabIndex = 7
        '
        'btnContactSave
        '
        Me.btnContactSave.Location = New System.Drawing.Point(600, 88)
        Me.btnContactSave.Name = "btnContactSave"
        Me.btnContactSave.Size = New System.Drawing.Size(85, 25)
        Me.btnContactSave.UseVisualStyleBackColor = True
        Me.btnContactSave.Text = "Save"
        Me.btnContactSave.TabIndex = 8
        '
        'btnGroupShow
        '
        Me.btnGroupShow.Location = New System.Drawing.Point(691, 88)
        Me.btnGroupShow.Name = "btnGroupShow"
        Me.btnGroupShow.Size = New System.Drawing.Size(85, 25)
        Me.btnGroupShow.UseVisualStyleBackColor = True
        Me.btnGroupShow.Text = "Groups"
        Me.btnGroupShow.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(516, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Filter Group"
        Me.Label1.TabIndex = 10
        '
        'cboGroupFilter
        '
        Me.cboGroupFilter.Location = New System.Drawing.Point(600, 121)
        Me.cboGroupFilter.Name = "cboGroupFilter"
        Me.cboGroupFilter.Size = New System.Drawing.Size(176, 21)
        Me.cboGroupFilter.TabIndex = 11
        '
        'btnContactRefresh
        '
        Me.btnContactRefresh.Location = New System.Drawing.Point(600, 148)
        Me.btnContactRefresh.Name = "btnContactRefresh"
        Me.btnContactRefresh.Size = New System.Drawing.Size(85, 25)
        Me.btnContactRefresh.UseVisualStyleBackColor = True
        Me.btnContactRefresh.Text = "Refresh"
        Me.btnContactRefresh.TabIndex = 12
        '
        'btnContactSearch
        '
        Me.btnContactSearch.Location = New System.Drawing.Point(691, 148)
        Me.btnContactSearch.Name = "btnContactSearch"
        Me.btnContactSearch.Size = New System.Drawing.Size(85, 25)
        Me.btnContactSearch.UseVisualStyleBackColor = True
        Me.btnContactSearch.Text = "Search"
        Me.btnContactSearch.TabIndex = 13
        '
        'btnContactDelete
        '
        Me.btnContactDelete.Location = New System.Drawing.Point(8, 414)
        Me.btnContactDelete.Name = "btnContactDelete"
        Me.btnContactDelete.Size = New System.Drawing.Size(100, 25)
        Me.btnContactDelete.UseVisualStyleBackColor = True
        Me.btnContactDelete.Text = "Delete"
        Me.btnContactDelete.TabIndex = 14
        '
        'btnContactPrint
        '
        Me.btnContactPrint.Location = New System.Drawing.Point(114, 414)
        Me.btnContactPrint.Name = "btnContactPrint"
        Me.btnContactPrint.Size = New System.Drawing.Size(100, 25)
        Me.btnContactPrint.UseVisualStyleBackColor = True
        Me.btnContactPrint.Text = "Print"
        Me.btnContactPrint.TabIndex = 15
        '
        'btnContactExport
        '
        Me.btnContactExport.Location = New System.Drawing.Point(220, 414)
        Me.btnContactExport.Name = "btnContactExport"
        Me.btnContactExport.Size = New System.Drawing.Size(100, 25)
        Me.btnContactExport.UseVisualStyleBackColor = True
        Me.btnContactExport.Text = "Export"
        Me.btnContactExport.TabIndex = 16
        '
        'btnContactImportFile
        '
        Me.btnContactImportFile.Location = New System.Drawing.Point(326, 414)
        Me.btnContactImportFile.Name = "btnContactImportFile"
        Me.btnContactImportFile.Size = New System.Drawing.Size(110, 25)
        Me.btnContactImportFile.UseVisualStyleBackColor = True
        Me.btnContactImportFile.Text = "Import File"
        Me.btnContactImportFile.TabIndex = 17
        '
        'btnContactImportSim
        '
        Me.btnContactImportSim.Location = New System.Drawing.Point(442, 414)
        Me.btnContactImportSim.Name = "btnContactImportSim"
        Me.btnContactImportSim.Size = New System.Drawing.Size(110, 25)
        Me.btnContactImportSim.UseVisualStyleBackColor = True
        Me.btnContactImportSim.Text = "Import SIM"
        Me.btnContactImportSim.TabIndex = 18
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.AutoSize = True
        Me.Label38.Text = "From"
        Me.Label38.TabIndex = 0
        '
        'txtInboxFrom
        '
        Me.txtInboxFrom.Location = New System.Drawing.Point(60, 9)
        Me.txtInboxFrom.Name = "txtInboxFrom"
        Me.txtInboxFrom.Size = New System.Drawing.Size(90, 20)
        Me.txtInboxFrom.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(160, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.AutoSize = True
        Me.Label37.Text = "To"
        Me.Label37.TabIndex = 2
        '
        'txtInboxTo
        '
        Me.txtInboxTo.Location = New System.Drawing.Point(190, 9)
        Me.txtInboxTo.Name = "txtInboxTo"
        Me.txtInboxTo.Size = New System.Drawing.Size(90, 20)
        Me.txtInboxTo.TabIndex = 3
        '
        'btnInboxRefresh
        '
        Me.btnInboxRefresh.Location = New System.Drawing.Point(290, 7)
        Me.btnInboxRefresh.Name = "btnInboxRefresh"
        Me.btnInboxRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnInboxRefresh.UseVisualStyleBackColor = True
        Me.btnInboxRefresh.Text = "Refresh"
        Me.btnInboxRefresh.TabIndex = 4
        '
        'btnReadMessage
        '
        Me.btnReadMessage.Location = New System.Drawing.Point(396, 7)
        Me.btnReadMessage.Name = "btnReadMessage"
        Me.btnReadMessage.Size = New System.Drawing.Size(120, 25)
        Me.btnReadMessage.UseVisualStyleBackColor = True
        Me.btnReadMessage.Text = "Read Messages"
        Me.btnReadMessage.TabIndex = 5
        '
        'grdInbox
        '
        Me.grdInbox.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AutoNumber, Me.InboxSNo, Me.InboxDate, Me.InboxPhoneNo, Me.InboxName, Me.InboxMessage})
        Me.grdInbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInbox.Location = New System.Drawing.Point(8, 38)
        Me.grdInbox.Name = "grdInbox"
        Me.grdInbox.Size = New System.Drawing.Size(770, 368)
        Me.grdInbox.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdInbox.MultiSelect = True
        Me.grdInbox.TabIndex = 6
        '
        'AutoNumber
        '
        Me.AutoNumber.HeaderText = "Sno"
        Me.AutoNumber.Name = "AutoNumber"
        Me.AutoNumber.Visible = False
        '
        'InboxSNo
        '
        Me.InboxSNo.HeaderText = "S.No"
        Me.InboxSNo.Name = "InboxSNo"
        Me.InboxSNo.Width = 50
        '
        'InboxDate
        '
        Me.InboxDate.HeaderText = "Date"
        Me.InboxDate.Name = "InboxDate"
        Me.InboxDate.Width = 130
        '
        'InboxPhoneNo
        '
        Me.InboxPhoneNo.HeaderText = "Phone Number"
        Me.InboxPhoneNo.Name = "InboxPhoneNo"
        Me.InboxPhoneNo.Width = 110
        '
        'InboxName
        '
        Me.InboxName.HeaderText = "Name"
        Me.InboxName.Name = "InboxName"
        Me.InboxName.Width = 120
        '
        'InboxMessage
        '
        Me.InboxMessage.HeaderText = "Message"
        Me.InboxMessage.Name = "InboxMessage"
        Me.InboxMessage.Width = 300
        '
        'btnInboxDelete
        '
        Me.btnInboxDelete.Location = New System.Drawing.Point(8, 414)
        Me.btnInboxDelete.Name = "btnInboxDelete"
        Me.btnInboxDelete.Size = New System.Drawing.Size(100, 25)
        Me.btnInboxDelete.UseVisualStyleBackColor = True
        Me.btnInboxDelete.Text = "Delete"
        Me.btnInboxDelete.TabIndex = 7
        '
        'btnInboxPrint
        '
        Me.btnInboxPrint.Location = New System.Drawing.Point(114, 414)
        Me.btnInboxPrint.Name = "btnInboxPrint"
        Me.btnInboxPrint.Size = New System.Drawing.Size(100, 25)
        Me.btnInboxPrint.UseVisualStyleBackColor = True
        Me.btnInboxPrint.Text = "Print"
        Me.btnInboxPrint.TabIndex = 8
        '
        'btnInboxExport
        '
        Me.btnInboxExport.Location = New System.Drawing.Point(220, 414)
        Me.btnInboxExport.Name = "btnInboxExport"
        Me.btnInboxExport.Size = New System.Drawing.Size(100, 25)
        Me.btnInboxExport.UseVisualStyleBackColor = True
        Me.btnInboxExport.Text = "Export"
        Me.btnInboxExport.TabIndex = 9
        '
        'grdTemplate
        '
        Me.grdTemplate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TemplateSno, Me.TemplateSno2, Me.TemplateName})
        Me.grdTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTemplate.Location = New System.Drawing.Point(8, 8)
        Me.grdTemplate.Name = "grdTemplate"
        Me.grdTemplate.Size = New System.Drawing.Size(770, 300)
        Me.grdTemplate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTemplate.MultiSelect = True
        Me.grdTemplate.TabIndex = 0
        '
        'TemplateSno
        '
        Me.TemplateSno.HeaderText = "Sno"
        Me.TemplateSno.Name = "TemplateSno"
        Me.TemplateSno.Visible = False
        '
        'TemplateSno2
        '
        Me.TemplateSno2.HeaderText = "S.No"
        Me.TemplateSno2.Name = "TemplateSno2"
        Me.TemplateSno2.Width = 50
        '
        'TemplateName
        '
        Me.TemplateName.HeaderText = "Template"
        Me.TemplateName.Name = "TemplateName"
        Me.TemplateName.Width = 650
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 318)
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Template"
        Me.Label12.TabIndex = 1
        '
        'txtTemplate
        '
        Me.txtTemplate.Location = New System.Drawing.Point(90, 315)
        Me.txtTemplate.Name = "txtTemplate"
        Me.txtTemplate.Size = New System.Drawing.Size(500, 90)
        Me.txtTemplate.Multiline = True
        Me.txtTemplate.TabIndex = 2
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.Location = New System.Drawing.Point(600, 315)
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Size = New System.Drawing.Size(100, 25)
        Me.btnSaveTemplate.UseVisualStyleBackColor = True
        Me.btnSaveTemplate.Text = "Save"
        Me.btnSaveTemplate.TabIndex = 3
        '
        'btnDeleteTemplate
        '
        Me.btnDeleteTemplate.Location = New System.Drawing.Point(8, 414)
        Me.btnDeleteTemplate.Name = "btnDeleteTemplate"
        Me.btnDeleteTemplate.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteTemplate.UseVisualStyleBackColor = True
        Me.btnDeleteTemplate.Text = "Delete"
        Me.btnDeleteTemplate.TabIndex = 4
        '
        'btnTemplateRefresh
        '
        Me.btnTemplateRefresh.Location = New System.Drawing.Point(114, 414)
        Me.btnTemplateRefresh.Name = "btnTemplateRefresh"
        Me.btnTemplateRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnTemplateRefresh.UseVisualStyleBackColor = True
        Me.btnTemplateRefresh.Text = "Refresh"
        Me.btnTemplateRefresh.TabIndex = 5
        '
        'btnPrintTemplate
        '
        Me.btnPrintTemplate.Location = New System.Drawing.Point(220, 414)
        Me.btnPrintTemplate.Name = "btnPrintTemplate"
        Me.btnPrintTemplate.Size = New System.Drawing.Size(100, 25)
        Me.btnPrintTemplate.UseVisualStyleBackColor = True
        Me.btnPrintTemplate.Text = "Print"
        Me.btnPrintTemplate.TabIndex = 6
        '
        'btnTemplateExport
        '
        Me.btnTemplateExport.Location = New System.Drawing.Point(326, 414)
        Me.btnTemplateExport.Name = "btnTemplateExport"
        Me.btnTemplateExport.Size = New System.Drawing.Size(100, 25)
        Me.btnTemplateExport.UseVisualStyleBackColor = True
        Me.btnTemplateExport.Text = "Export"
        Me.btnTemplateExport.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "From"
        Me.Label2.TabIndex = 0
        '
        'txtSentFrom
        '
        Me.txtSentFrom.Location = New System.Drawing.Point(60, 9)
        Me.txtSentFrom.Name = "txtSentFrom"
        Me.txtSentFrom.Size = New System.Drawing.Size(90, 20)
        Me.txtSentFrom.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(160, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "To"
        Me.Label8.TabIndex = 2
        '
        'txtSentTo
        '
        Me.txtSentTo.Location = New System.Drawing.Point(190, 9)
        Me.txtSentTo.Name = "txtSentTo"
        Me.txtSentTo.Size = New System.Drawing.Size(90, 20)
        Me.txtSentTo.TabIndex = 3
        '
        'btnSentItemRefresh
        '
        Me.btnSentItemRefresh.Location = New System.Drawing.Point(290, 7)
        Me.btnSentItemRefresh.Name = "btnSentItemRefresh"
        Me.btnSentItemRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnSentItemRefresh.UseVisualStyleBackColor = True
        Me.btnSentItemRefresh.Text = "Refresh"
        Me.btnSentItemRefresh.TabIndex = 4
        '
        'grdSentItem
        '
        Me.grdSentItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SentSNo, Me.SentSNo2, Me.SentDateTime, Me.SentPhoneNo, Me.SentName, Me.SentSubject, Me.SentMessage, Me.SentStatus})
        Me.grdSentItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSentItem.Location = New System.Drawing.Point(8, 38)
        Me.grdSentItem.Name = "grdSentItem"
        Me.grdSentItem.Size = New System.Drawing.Size(770, 368)
        Me.grdSentItem.ContextMenuStrip = Me.mnuSentTab
        Me.grdSentItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSentItem.MultiSelect = True
        Me.grdSentItem.TabIndex = 5
        '
        'SentSNo
        '
        Me.SentSNo.HeaderText = "Sno"
        Me.SentSNo.Name = "SentSNo"
        Me.SentSNo.Visible = False
        '
        'SentSNo2
        '
        Me.SentSNo2.HeaderText = "S.No"
        Me.SentSNo2.Name = "SentSNo2"
        Me.SentSNo2.Width = 50
        '
        'SentDateTime
        '
        Me.SentDateTime.HeaderText = "Date"
        Me.SentDateTime.Name = "SentDateTime"
        Me.SentDateTime.Width = 130
        '
        'SentPhoneNo
        '
        Me.SentPhoneNo.HeaderText = "Phone Number"
        Me.SentPhoneNo.Name = "SentPhoneNo"
        Me.SentPhoneNo.Width = 110
        '
        'SentName
        '
        Me.SentName.HeaderText = "Name"
        Me.SentName.Name = "SentName"
        Me.SentName.Width = 110
        '
        'SentSubject
        '
        Me.SentSubject.HeaderText = "Subject"
        Me.SentSubject.Name = "SentSubject"
        Me.SentSubject.Width = 100
        '
        'SentMessage
        '
        Me.SentMessage.HeaderText = "Message"
        Me.SentMessage.Name = "SentMessage"
        Me.SentMessage.Width = 200
        '
        'SentStatus
        '
        Me.SentStatus.HeaderText = "Status"
        Me.SentStatus.Name = "SentStatus"
        Me.SentStatus.Width = 60
        '
        'btnSentItemDelete
        '
        Me.btnSentItemDelete.Location = New System.Drawing.Point(8, 414)
        Me.btnSentItemDelete.Name = "btnSentItemDelete"
        Me.btnSentItemDelete.Size = New System.Drawing.Size(100, 25)
        Me.btnSentItemDelete.UseVisualStyleBackColor = True
        Me.btnSentItemDelete.Text = "Delete"
        Me.btnSentItemDelete.TabIndex = 6
        '
        'btnSendItemPrint
        '
        Me.btnSendItemPrint.Location = New System.Drawing.Point(114, 414)
        Me.btnSendItemPrint.Name = "btnSendItemPrint"
        Me.btnSendItemPrint.Size = New System.Drawing.Size(100, 25)
        Me.btnSendItemPrint.UseVisualStyleBackColor = True
        Me.btnSendItemPrint.Text = "Print"
        Me.btnSendItemPrint.TabIndex = 7
        '
        'btnSentItemExport
        '
        Me.btnSentItemExport.Location = New System.Drawing.Point(220, 414)
        Me.btnSentItemExport.Name = "btnSentItemExport"
        Me.btnSentItemExport.Size = New System.Drawing.Size(100, 25)
        Me.btnSentItemExport.UseVisualStyleBackColor = True
        Me.btnSentItemExport.Text = "Export"
        Me.btnSentItemExport.TabIndex = 8
        '
        'grdDelete
        '
        Me.grdDelete.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DeleteAutoNumber, Me.DeleteSNo, Me.DeleteDate, Me.DeletePhoneNo, Me.DeleteName, Me.DeleteSubject, Me.DeleteMessage})
        Me.grdDelete.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDelete.Location = New System.Drawing.Point(8, 8)
        Me.grdDelete.Name = "grdDelete"
        Me.grdDelete.Size = New System.Drawing.Size(770, 398)
        Me.grdDelete.ContextMenuStrip = Me.mnuDeleteTab
        Me.grdDelete.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDelete.MultiSelect = True
        Me.grdDelete.TabIndex = 0
        '
        'DeleteAutoNumber
        '
        Me.DeleteAutoNumber.HeaderText = "Sno"
        Me.DeleteAutoNumber.Name = "DeleteAutoNumber"
        Me.DeleteAutoNumber.Visible = False
        '
        'DeleteSNo
        '
        Me.DeleteSNo.HeaderText = "S.No"
        Me.DeleteSNo.Name = "DeleteSNo"
        Me.DeleteSNo.Width = 50
        '
        'DeleteDate
        '
        Me.DeleteDate.HeaderText = "Date"
        Me.DeleteDate.Name = "DeleteDate"
        Me.DeleteDate.Width = 90
        '
        'DeletePhoneNo
        '
        Me.DeletePhoneNo.HeaderText = "Phone Number"
        Me.DeletePhoneNo.Name = "DeletePhoneNo"
        Me.DeletePhoneNo.Width = 110
        '
        'DeleteName
        '
        Me.DeleteName.HeaderText = "Name"
        Me.DeleteName.Name = "DeleteName"
        Me.DeleteName.Width = 110
        '
        'DeleteSubject
        '
        Me.DeleteSubject.HeaderText = "Subject"
        Me.DeleteSubject.Name = "DeleteSubject"
        Me.DeleteSubject.Width = 100
        '
        'DeleteMessage
        '
        Me.DeleteMessage.HeaderText = "Message"
        Me.DeleteMessage.Name = "DeleteMessage"
        Me.DeleteMessage.Width = 250
        '
        'btnDeleteDelete
        '
        Me.btnDeleteDelete.Location = New System.Drawing.Point(8, 414)
        Me.btnDeleteDelete.Name = "btnDeleteDelete"
        Me.btnDeleteDelete.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteDelete.UseVisualStyleBackColor = True
        Me.btnDeleteDelete.Text = "Delete"
        Me.btnDeleteDelete.TabIndex = 1
        '
        'btnDeleteDeleteAll
        '
        Me.btnDeleteDeleteAll.Location = New System.Drawing.Point(114, 414)
        Me.btnDeleteDeleteAll.Name = "btnDeleteDeleteAll"
        Me.btnDeleteDeleteAll.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteDeleteAll.UseVisualStyleBackColor = True
        Me.btnDeleteDeleteAll.Text = "Delete All"
        Me.btnDeleteDeleteAll.TabIndex = 2
        '
        'btnDeleteRefresh
        '
        Me.btnDeleteRefresh.Location = New System.Drawing.Point(220, 414)
        Me.btnDeleteRefresh.Name = "btnDeleteRefresh"
        Me.btnDeleteRefresh.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteRefresh.UseVisualStyleBackColor = True
        Me.btnDeleteRefresh.Text = "Refresh"
        Me.btnDeleteRefresh.TabIndex = 3
        '
        'btnDeletePrint
        '
        Me.btnDeletePrint.Location = New System.Drawing.Point(326, 414)
        Me.btnDeletePrint.Name = "btnDeletePrint"
        Me.btnDeletePrint.Size = New System.Drawing.Size(100, 25)
        Me.btnDeletePrint.UseVisualStyleBackColor = True
        Me.btnDeletePrint.Text = "Print"
        Me.btnDeletePrint.TabIndex = 4
        '
        'btnDeleteExport
        '
        Me.btnDeleteExport.Location = New System.Drawing.Point(432, 414)
        Me.btnDeleteExport.Name = "btnDeleteExport"
        Me.btnDeleteExport.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteExport.UseVisualStyleBackColor = True
        Me.btnDeleteExport.Text = "Export"
        Me.btnDeleteExport.TabIndex = 5
        '
        'lstPreference
        '
        Me.lstPreference.Location = New System.Drawing.Point(8, 7)
        Me.lstPreference.Name = "lstPreference"
        Me.lstPreference.Size = New System.Drawing.Size(165, 390)
        Me.lstPreference.TabIndex = 0
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(8, 405)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(165, 28)
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        Me.btnSaveSettings.Text = "Save Settings"
        Me.btnSaveSettings.TabIndex = 1
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.Label56)
        Me.pnlGeneral.Controls.Add(Me.Label39)
        Me.pnlGeneral.Controls.Add(Me.cboPort)
        Me.pnlGeneral.Controls.Add(Me.Label40)
        Me.pnlGeneral.Controls.Add(Me.txtBaud)
        Me.pnlGeneral.Controls.Add(Me.chkAutoConnect)
        Me.pnlGeneral.Controls.Add(Me.Label70)
        Me.pnlGeneral.Controls.Add(Me.txtFooter)
        Me.pnlGeneral.Controls.Add(Me.btnConnect)
        Me.pnlGeneral.Location = New System.Drawing.Point(181, 7)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(594, 426)
        Me.pnlGeneral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGeneral.TabIndex = 2
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(10, 10)
        Me.Label56.Name = "Label56"
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label56.Text = "General"
        Me.Label56.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10, 40)
        Me.Label39.Name = "Label39"
        Me.Label39.AutoSize = True
        Me.Label39.Text = "Port"
        Me.Label39.TabIndex = 1
        '
        'cboPort
        '
        Me.cboPort.Location = New System.Drawing.Point(130, 37)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(200, 21)
        Me.cboPort.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(10, 68)
        Me.Label40.Name = "Label40"
        Me.Label40.AutoSize = True
        Me.Label40.Text = "Baud Rate"
        Me.Label40.TabIndex = 3
        '
        'txtBaud
        '
        Me.txtBaud.Location = New System.Drawing.Point(130, 65)
        Me.txtBaud.Name = "txtBaud"
        Me.txtBaud.Size = New System.Drawing.Size(100, 20)
        Me.txtBaud.TabIndex = 4
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.Location = New System.Drawing.Point(130, 92)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(250, 20)
        Me.chkAutoConnect.Text = "Auto connect at start"
        Me.chkAutoConnect.TabIndex = 5
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(10, 122)
        Me.Label70.Name = "Label70"
        Me.Label70.AutoSize = True
        Me.Label70.Text = "Footer"
        Me.Label70.TabIndex = 6
        '
        'txtFooter
        '
        Me.txtFooter.Location = New System.Drawing.Point(130, 119)
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(300, 20)
        Me.txtFooter.TabIndex = 7
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(130, 150)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(100, 25)
        Me.btnConnect.UseVisualStyleBackColor = True
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.TabIndex = 8
        '
        'pnlOutbox
        '
        Me.pnlOutbox.Controls.Add(Me.Label55)
        Me.pnlOutbox.Controls.Add(Me.Label32)
        Me.pnlOutbox.Controls.Add(Me.txtRetrySending)
        Me.pnlOutbox.Controls.Add(Me.Label45)
        Me.pnlOutbox.Controls.Add(Me.txtAutoRefresh)
        Me.pnlOutbox.Controls.Add(Me.Label41)
        Me.pnlOutbox.Controls.Add(Me.txtPrefix)
        Me.pnlOutbox.Controls.Add(Me.chkAutoSending)
        Me.pnlOutbox.Controls.Add(Me.chkSaveSentMessage)
        Me.pnlOutbox.Location = New System.Drawing.Point(181, 7)
        Me.pnlOutbox.Name = "pnlOutbox"
        Me.pnlOutbox.Size = New System.Drawing.Size(594, 426)
        Me.pnlOutbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOutbox.TabIndex = 3
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(10, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label55.Text = "Outbox"
        Me.Label55.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.AutoSize = True
        Me.Label32.Text = "Retry Sending"
        Me.Label32.TabIndex = 1
        '
        'txtRetrySending
        '
        Me.txtRetrySending.Location = New System.Drawing.Point(180, 37)
        Me.txtRetrySending.Name = "txtRetrySending"
        Me.txtRetrySending.Size = New System.Drawing.Size(80, 20)
        Me.txtRetrySending.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(10, 68)
        Me.Label45.Name = "Label45"
        Me.Label45.AutoSize = True
        Me.Label45.Text = "Auto Refresh (seconds)"
        Me.Label45.TabIndex = 3
        '
        'txtAutoRefresh
        '
        Me.txtAutoRefresh.Location = New System.Drawing.Point(180, 65)
        Me.txtAutoRefresh.Name = "txtAutoRefresh"
        Me.txtAutoRefresh.Size = New System.Drawing.Size(80, 20)
        Me.txtAutoRefresh.TabIndex = 4
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(10, 96)
        Me.Label41.Name = "Label41"
        Me.Label41.AutoSize = True
        Me.Label41.Text = "Prefix"
        Me.Label41.TabIndex = 5
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(180, 93)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(120, 20)
        Me.txtPrefix.TabIndex = 6
        '
        'chkAutoSending
        '
        Me.chkAutoSending.Location = New System.Drawing.Point(180, 120)
        Me.chkAutoSending.Name = "chkAutoSending"
        Me.chkAutoSending.Size = New System.Drawing.Size(250, 20)
        Me.chkAutoSending.Text = "Auto sending"
        Me.chkAutoSending.TabIndex = 7
        '
        'chkSaveSentMessage
        '
        Me.chkSaveSentMessage.Location = New System.Drawing.Point(180, 144)
        Me.chkSaveSentMessage.Name = "chkSaveSentMessage"
        Me.chkSaveSentMessage.Size = New System.Drawing.Size(250, 20)
        Me.chkSaveSentMessage.Text = "Save sent messages"
        Me.chkSaveSentMessage.TabIndex = 8
        '
        'pnlInbox
        '
        Me.pnlInbox.Controls.Add(Me.Label54)
        Me.pnlInbox.Controls.Add(Me.chkAutoReceive)
        Me.pnlInbox.Controls.Add(Me.Label48)
        Me.pnlInbox.Controls.Add(Me.txtAutoReceiveTime)
        Me.pnlInbox.Controls.Add(Me.chkDeleteMessage)
        Me.pnlInbox.Controls.Add(Me.chkReceiveNewMassage)
        Me.pnlInbox.Controls.Add(Me.chkPlaySound)
        Me.pnlInbox.Location = New System.Drawing.Point(181, 7)
        Me.pnlInbox.Name = "pnlInbox"
        Me.pnlInbox.Size = New System.Drawing.Size(594, 426)
        Me.pnlInbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInbox.TabIndex = 4
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(10, 10)
        Me.Label54.Name = "Label54"
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label54.Text = "Inbox"
        Me.Label54.TabIndex = 0
        '
        'chkAutoReceive
        '
        Me.chkAutoReceive.Location = New System.Drawing.Point(10, 40)
        Me.chkAutoReceive.Name = "chkAutoReceive"
        Me.chkAutoReceive.Size = New System.Drawing.Size(250, 20)
        Me.chkAutoReceive.Text = "Auto receive"
        Me.chkAutoReceive.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(10, 68)
        Me.Label48.Name = "Label48"
        Me.Label48.AutoSize = True
        Me.Label48.Text = "Every (minutes)"
        Me.Label48.TabIndex = 2
        '
        'txtAutoReceiveTime
        '
        Me.txtAutoReceiveTime.Location = New System.Drawing.Point(180, 65)
        Me.txtAutoReceiveTime.Name = "txtAutoReceiveTime"
        Me.txtAutoReceiveTime.Size = New System.Drawing.Size(80, 20)
        Me.txtAutoReceiveTime.TabIndex = 3
        '
        'chkDeleteMessage
        '
        Me.chkDeleteMessage.Location = New System.Drawing.Point(10, 92)
        Me.chkDeleteMessage.Name = "chkDeleteMessage"
        Me.chkDeleteMessage.Size = New System.Drawing.Size(300, 20)
        Me.chkDeleteMessage.Text = "Delete messages from the phone"
        Me.chkDeleteMessage.TabIndex = 4
        '
        'chkReceiveNewMassage
        '
        Me.chkReceiveNewMassage.Location = New System.Drawing.Point(10, 116)
        Me.chkReceiveNewMassage.Name = "chkReceiveNewMassage"
        Me.chkReceiveNewMassage.Size = New System.Drawing.Size(300, 20)
        Me.chkReceiveNewMassage.Text = "Receive new messages"
        Me.chkReceiveNewMassage.TabIndex = 5
        '
        'chkPlaySound
        '
        Me.chkPlaySound.Location = New System.Drawing.Point(10, 140)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(300, 20)
        Me.chkPlaySound.Text = "Play sound"
        Me.chkPlaySound.TabIndex = 6
        '
        'pnlDatabase
        '
        Me.pnlDatabase.Controls.Add(Me.rbAccess)
        Me.pnlDatabase.Controls.Add(Me.rbSQLServer)
        Me.pnlDatabase.Controls.Add(Me.rbMySQL)
        Me.pnlDatabase.Controls.Add(Me.Label33)
        Me.pnlDatabase.Controls.Add(Me.txtDataPath)
        Me.pnlDatabase.Controls.Add(Me.btnBrowse)
        Me.pnlDatabase.Controls.Add(Me.Label34)
        Me.pnlDatabase.Controls.Add(Me.txtServer)
        Me.pnlDatabase.Controls.Add(Me.Label35)
        Me.pnlDatabase.Controls.Add(Me.txtUser)
        Me.pnlDatabase.Controls.Add(Me.Label36)
        Me.pnlDatabase.Controls.Add(Me.txtPassword)
        Me.pnlDatabase.Controls.Add(Me.Label31)
        Me.pnlDatabase.Controls.Add(Me.txtPort)
        Me.pnlDatabase.Location = New System.Drawing.Point(181, 7)
        Me.pnlDatabase.Name = "pnlDatabase"
        Me.pnlDatabase.Size = New System.Drawing.Size(594, 426)
        Me.pnlDatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDatabase.TabIndex = 5
        '
        'rbAccess
        '
        Me.rbAccess.Location = New System.Drawing.Point(10, 10)
        Me.rbAccess.Name = "rbAccess"
        Me.rbAccess.Size = New System.Drawing.Size(100, 20)
        Me.rbAccess.TabStop = True
        Me.rbAccess.Text = "MS Access"
        Me.rbAccess.TabIndex = 0
        '
        'rbSQLServer
        '
        Me.rbSQLServer.Location = New System.Drawing.Point(120, 10)
        Me.rbSQLServer.Name = "rbSQLServer"
        Me.rbSQLServer.Size = New System.Drawing.Size(100, 20)
        Me.rbSQLServer.Text = "SQL Server"
        Me.rbSQLServer.TabIndex = 1
        '
        'rbMySQL
        '
        Me.rbMySQL.Location = New System.Drawing.Point(230, 10)
        Me.rbMySQL.Name = "rbMySQL"
        Me.rbMySQL.Size = New System.Drawing.Size(100, 20)
        Me.rbMySQL.Text = "MySQL"
        Me.rbMySQL.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.AutoSize = True
        Me.Label33.Text = "Data Path"
        Me.Label33.TabIndex = 3
        '
        'txtDataPath
        '
        Me.txtDataPath.Location = New System.Drawing.Point(110, 39)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.Size = New System.Drawing.Size(380, 20)
        Me.txtDataPath.TabIndex = 4
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(496, 37)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.UseVisualStyleBackColor = True
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.TabIndex = 5
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10, 70)
        Me.Label34.Name = "Label34"
        Me.Label34.AutoSize = True
        Me.Label34.Text = "Server"
        Me.Label34.TabIndex = 6
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(110, 67)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(200, 20)
        Me.txtServer.TabIndex = 7
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.AutoSize = True
        Me.Label35.Text = "User"
        Me.Label35.TabIndex = 8
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(110, 93)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(200, 20)
        Me.txtUser.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(10, 122)
        Me.Label36.Name = "Label36"
        Me.Label36.AutoSize = True
        Me.Label36.Text = "Password"
        Me.Label36.TabIndex = 10
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(110, 119)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.TabIndex = 11
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(10, 148)
        Me.Label31.Name = "Label31"
        Me.Label31.AutoSize = True
        Me.Label31.Text = "Port"
        Me.Label31.TabIndex = 12
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(110, 145)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(80, 20)
        Me.txtPort.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(20, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Outbox Messages"
        Me.Label11.TabIndex = 0
        '
        'lblOutboxMessages
        '
        Me.lblOutboxMessages.Location = New System.Drawing.Point(180, 20)
        Me.lblOutboxMessages.Name = "lblOutboxMessages"
        Me.lblOutboxMessages.Size = New System.Drawing.Size(80, 15)
        Me.lblOutboxMessages.Text = ""
        Me.lblOutboxMessages.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(20, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Total Contacts"
        Me.Label13.TabIndex = 2
        '
        'lblTotalContacts
        '
        Me.lblTotalContacts.Location = New System.Drawing.Point(180, 44)
        Me.lblTotalContacts.Name = "lblTotalContacts"
        Me.lblTotalContacts.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalContacts.Text = ""
        Me.lblTotalContacts.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(20, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Total Groups"
        Me.Label15.TabIndex = 4
        '
        'lblTotalGroup
        '
        Me.lblTotalGroup.Location = New System.Drawing.Point(180, 68)
        Me.lblTotalGroup.Name = "lblTotalGroup"
        Me.lblTotalGroup.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalGroup.Text = ""
        Me.lblTotalGroup.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(20, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Inbox Items"
        Me.Label16.TabIndex = 6
        '
        'lblTotalInboxItems
        '
        Me.lblTotalInboxItems.Location = New System.Drawing.Point(180, 92)
        Me.lblTotalInboxItems.Name = "lblTotalInboxItems"
        Me.lblTotalInboxItems.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalInboxItems.Text = ""
        Me.lblTotalInboxItems.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(20, 116)
        Me.Label17.Name = "Label17"
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Templates"
        Me.Label17.TabIndex = 8
        '
        'lblTotalTemplates
        '
        Me.lblTotalTemplates.Location = New System.Drawing.Point(180, 116)
        Me.lblTotalTemplates.Name = "lblTotalTemplates"
        Me.lblTotalTemplates.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalTemplates.Text = ""
        Me.lblTotalTemplates.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(20, 140)
        Me.Label18.Name = "Label18"
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Sent Items"
        Me.Label18.TabIndex = 10
        '
        'lblTotalSentItems
        '
        Me.lblTotalSentItems.Location = New System.Drawing.Point(180, 140)
        Me.lblTotalSentItems.Name = "lblTotalSentItems"
        Me.lblTotalSentItems.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalSentItems.Text = ""
        Me.lblTotalSentItems.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(20, 164)
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Deleted Items"
        Me.Label19.TabIndex = 12
        '
        'lblTotalDeletedItems
        '
        Me.lblTotalDeletedItems.Location = New System.Drawing.Point(180, 164)
        Me.lblTotalDeletedItems.Name = "lblTotalDeletedItems"
        Me.lblTotalDeletedItems.Size = New System.Drawing.Size(80, 15)
        Me.lblTotalDeletedItems.Text = ""
        Me.lblTotalDeletedItems.TabIndex = 13
        '
        'lblTotalSentItemsHis
        '
        Me.lblTotalSentItemsHis.Location = New System.Drawing.Point(20, 200)
        Me.lblTotalSentItemsHis.Name = "lblTotalSentItemsHis"
        Me.lblTotalSentItemsHis.Size = New System.Drawing.Size(300, 15)
        Me.lblTotalSentItemsHis.Text = ""
        Me.lblTotalSentItemsHis.TabIndex = 14
        '
        'lblTotalUnsendItems
        '
        Me.lblTotalUnsendItems.Location = New System.Drawing.Point(20, 224)
        Me.lblTotalUnsendItems.Name = "lblTotalUnsendItems"
        Me.lblTotalUnsendItems.Size = New System.Drawing.Size(300, 15)
        Me.lblTotalUnsendItems.Text = ""
        Me.lblTotalUnsendItems.TabIndex = 15
        '
        'lblTotalReceivedItems
        '
        Me.lblTotalReceivedItems.Location = New System.Drawing.Point(20, 248)
        Me.lblTotalReceivedItems.Name = "lblTotalReceivedItems"
        Me.lblTotalReceivedItems.Size = New System.Drawing.Size(300, 15)
        Me.lblTotalReceivedItems.Text = ""
        Me.lblTotalReceivedItems.TabIndex = 16
        '
        'pnlRegister
        '
        Me.pnlRegister.Controls.Add(Me.Label21)
        Me.pnlRegister.Controls.Add(Me.txtUserName)
        Me.pnlRegister.Controls.Add(Me.Label66)
        Me.pnlRegister.Controls.Add(Me.txtRegisterCode)
        Me.pnlRegister.Controls.Add(Me.Label22)
        Me.pnlRegister.Controls.Add(Me.txtRegisterKey)
        Me.pnlRegister.Controls.Add(Me.btnRegister)
        Me.pnlRegister.Controls.Add(Me.btnRegisterClose)
        Me.pnlRegister.Location = New System.Drawing.Point(498, 245)
        Me.pnlRegister.Name = "pnlRegister"
        Me.pnlRegister.Size = New System.Drawing.Size(270, 170)
        Me.pnlRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRegister.Visible = False
        Me.pnlRegister.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Name"
        Me.Label21.TabIndex = 0
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(70, 9)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(190, 20)
        Me.txtUserName.TabIndex = 1
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(8, 38)
        Me.Label66.Name = "Label66"
        Me.Label66.AutoSize = True
        Me.Label66.Text = "Code"
        Me.Label66.TabIndex = 2
        '
        'txtRegisterCode
        '
        Me.txtRegisterCode.Location = New System.Drawing.Point(70, 35)
        Me.txtRegisterCode.Name = "txtRegisterCode"
        Me.txtRegisterCode.Size = New System.Drawing.Size(190, 20)
        Me.txtRegisterCode.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        Me.Label22.Text = "Key"
        Me.Label22.TabIndex = 4
        '
        'txtRegisterKey
        '
        Me.txtRegisterKey.Location = New System.Drawing.Point(70, 61)
        Me.txtRegisterKey.Name = "txtRegisterKey"
        Me.txtRegisterKey.Size = New System.Drawing.Size(190, 20)
        Me.txtRegisterKey.TabIndex = 5
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(70, 95)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(90, 25)
        Me.btnRegister.UseVisualStyleBackColor = True
        Me.btnRegister.Text = "Register"
        Me.btnRegister.TabIndex = 6
        '
        'btnRegisterClose
        '
        Me.btnRegisterClose.Location = New System.Drawing.Point(170, 95)
        Me.btnRegisterClose.Name = "btnRegisterClose"
        Me.btnRegisterClose.Size = New System.Drawing.Size(90, 25)
        Me.btnRegisterClose.UseVisualStyleBackColor = True
        Me.btnRegisterClose.Text = "Close"
        Me.btnRegisterClose.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(20, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = True
        Me.Label29.Text = "Registered To"
        Me.Label29.TabIndex = 1
        '
        'txtRegisterTo
        '
        Me.txtRegisterTo.Location = New System.Drawing.Point(140, 21)
        Me.txtRegisterTo.Name = "txtRegisterTo"
        Me.txtRegisterTo.Size = New System.Drawing.Size(300, 20)
        Me.txtRegisterTo.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(20, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.AutoSize = True
        Me.Label30.Text = "Serial Key"
        Me.Label30.TabIndex = 3
        '
        'txtRegisterSerial
        '
        Me.txtRegisterSerial.Location = New System.Drawing.Point(140, 47)
        Me.txtRegisterSerial.Name = "txtRegisterSerial"
        Me.txtRegisterSerial.Size = New System.Drawing.Size(300, 20)
        Me.txtRegisterSerial.TabIndex = 4
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(20, 76)
        Me.Label53.Name = "Label53"
        Me.Label53.AutoSize = True
        Me.Label53.Text = "Machine Code"
        Me.Label53.TabIndex = 5
        '
        'txtRegisteredCode
        '
        Me.txtRegisteredCode.Location = New System.Drawing.Point(140, 73)
        Me.txtRegisteredCode.Name = "txtRegisteredCode"
        Me.txtRegisteredCode.Size = New System.Drawing.Size(300, 20)
        Me.txtRegisteredCode.TabIndex = 6
        '
        'btnCodeRegister
        '
        Me.btnCodeRegister.Location = New System.Drawing.Point(140, 104)
        Me.btnCodeRegister.Name = "btnCodeRegister"
        Me.btnCodeRegister.Size = New System.Drawing.Size(100, 25)
        Me.btnCodeRegister.UseVisualStyleBackColor = True
        Me.btnCodeRegister.Text = "Register"
        Me.btnCodeRegister.TabIndex = 7
        '
        'mnuSentTab
        '
        Me.mnuSentTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteSent, Me.mnuResendSent})
        Me.mnuSentTab.Name = "mnuSentTab"
        Me.mnuSentTab.Size = New System.Drawing.Size(120, 48)
        '
        'mnuDeleteSent
        '
        Me.mnuDeleteSent.Name = "mnuDeleteSent"
        Me.mnuDeleteSent.Size = New System.Drawing.Size(119, 22)
        Me.mnuDeleteSent.Text = "Delete"
        '
        'mnuResendSent
        '
        Me.mnuResendSent.Name = "mnuResendSent"
        Me.mnuResendSent.Size = New System.Drawing.Size(119, 22)
        Me.mnuResendSent.Text = "Re-send"
        '
        'mnuDeleteTab
        '
        Me.mnuDeleteTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteDeleteTab, Me.mnuResendDeleteTab})
        Me.mnuDeleteTab.Name = "mnuDeleteTab"
        Me.mnuDeleteTab.Size = New System.Drawing.Size(120, 48)
        '
        'mnuDeleteDeleteTab
        '
        Me.mnuDeleteDeleteTab.Name = "mnuDeleteDeleteTab"
        Me.mnuDeleteDeleteTab.Size = New System.Drawing.Size(119, 22)
        Me.mnuDeleteDeleteTab.Text = "Delete"
        '
        'mnuResendDeleteTab
        '
        Me.mnuResendDeleteTab.Name = "mnuResendDeleteTab"
        Me.mnuResendDeleteTab.Size = New System.Drawing.Size(119, 22)
        Me.mnuResendDeleteTab.Text = "Re-send"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        Me.ToolTip1.SetToolTip(Me.PicClose, "Close")
        Me.ToolTip1.SetToolTip(Me.PicMinimize, "Minimize")
        Me.ToolTip1.SetToolTip(Me.picStart, "Start sending")
        Me.ToolTip1.SetToolTip(Me.picStop, "Stop sending")
        Me.ToolTip1.SetToolTip(Me.picConnect, "Disconnect")
        Me.ToolTip1.SetToolTip(Me.picNotConnect, "Connect")
        Me.ToolTip1.SetToolTip(Me.picHelp, "Help")
        '
        'CuteSMSManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblDemoVersion)
        Me.Controls.Add(Me.PicMinimize)
        Me.Controls.Add(Me.PicMinimize1)
        Me.Controls.Add(Me.PicMinimize2)
        Me.Controls.Add(Me.PicClose)
        Me.Controls.Add(Me.PicClose1)
        Me.Controls.Add(Me.PicClose2)
        Me.Controls.Add(Me.picStart)
        Me.Controls.Add(Me.picStop)
        Me.Controls.Add(Me.start1)
        Me.Controls.Add(Me.start2)
        Me.Controls.Add(Me.stop1)
        Me.Controls.Add(Me.stop2)
        Me.Controls.Add(Me.picConnect)
        Me.Controls.Add(Me.picNotConnect)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.pnlTower)
        Me.Controls.Add(Me.pnlBattery)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblManufacturer)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblServiceProvider)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblSMSCenter)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblBatteryLevel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSignalStrength)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pbar)
        Me.Controls.Add(Me.lblSendingprogress)
        Me.Controls.Add(Me.pbarSendingProgress)
        Me.Controls.Add(Me.lblDateTime)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CuteSMSManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cute SMS Manager"
        Me.mnuSentTab.ResumeLayout(False)
        Me.mnuDeleteTab.ResumeLayout(False)
        CType(Me.PicMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMinimize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMinimize2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClose1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClose2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.start2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stop2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConnect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNotConnect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTowerHide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBatteryHide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTemplateSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRandom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCompose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOutbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdContactView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdInbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSentItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTower.ResumeLayout(False)
        Me.pnlTower.PerformLayout()
        Me.pnlBattery.ResumeLayout(False)
        Me.pnlBattery.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabCompose.ResumeLayout(False)
        Me.TabCompose.PerformLayout()
        Me.TabOutbox.ResumeLayout(False)
        Me.TabOutbox.PerformLayout()
        Me.TabContact.ResumeLayout(False)
        Me.TabContact.PerformLayout()
        Me.TabInbox.ResumeLayout(False)
        Me.TabInbox.PerformLayout()
        Me.TabTemplate.ResumeLayout(False)
        Me.TabTemplate.PerformLayout()
        Me.TabSentItems.ResumeLayout(False)
        Me.TabSentItems.PerformLayout()
        Me.TabDeleteItems.ResumeLayout(False)
        Me.TabDeleteItems.PerformLayout()
        Me.TabPreference.ResumeLayout(False)
        Me.TabPreference.PerformLayout()
        Me.TabStatistics.ResumeLayout(False)
        Me.TabStatistics.PerformLayout()
        Me.TabAbout.ResumeLayout(False)
        Me.TabAbout.PerformLayout()
        Me.pnlTemplateView.ResumeLayout(False)
        Me.pnlTemplateView.PerformLayout()
        Me.pnlRandomNumbers.ResumeLayout(False)
        Me.pnlRandomNumbers.PerformLayout()
        Me.pnlRandom.ResumeLayout(False)
        Me.pnlRandom.PerformLayout()
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlGroup.PerformLayout()
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlGeneral.PerformLayout()
        Me.pnlOutbox.ResumeLayout(False)
        Me.pnlOutbox.PerformLayout()
        Me.pnlInbox.ResumeLayout(False)
        Me.pnlInbox.PerformLayout()
        Me.pnlDatabase.ResumeLayout(False)
        Me.pnlDatabase.PerformLayout()
        Me.pnlRegister.ResumeLayout(False)
        Me.pnlRegister.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSignalStrength As System.Windows.Forms.Label
    Friend WithEvents lblBatteryLevel As System.Windows.Forms.Label
    Friend WithEvents lblSMSCenter As System.Windows.Forms.Label
    Friend WithEvents lblServiceProvider As System.Windows.Forms.Label
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents grdDelete As System.Windows.Forms.DataGridView
    Friend WithEvents grdCompose As System.Windows.Forms.DataGridView
    Friend WithEvents grdOutbox As System.Windows.Forms.DataGridView
    Friend WithEvents grdInbox As System.Windows.Forms.DataGridView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PicMinimize As System.Windows.Forms.PictureBox
    Friend WithEvents PicClose As System.Windows.Forms.PictureBox
    Friend WithEvents PicMinimize1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicMinimize2 As System.Windows.Forms.PictureBox
    Friend WithEvents picStart As System.Windows.Forms.PictureBox
    Friend WithEvents PicClose1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicClose2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSentItemDelete As System.Windows.Forms.Button
    Friend WithEvents btnSendItemPrint As System.Windows.Forms.Button
    Friend WithEvents btnSentItemRefresh As System.Windows.Forms.Button
    Friend WithEvents btnInboxRefresh As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtInboxTo As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtInboxFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnInboxPrint As System.Windows.Forms.Button
    Friend WithEvents btnInboxDelete As System.Windows.Forms.Button
    Friend WithEvents btnContactRefresh As System.Windows.Forms.Button
    Friend WithEvents btnContactPrint As System.Windows.Forms.Button
    Friend WithEvents btnContactDelete As System.Windows.Forms.Button
    Friend WithEvents btnContactSave As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtContactName As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtContactNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnContactImportFile As System.Windows.Forms.Button
    Friend WithEvents btnContactImportSim As System.Windows.Forms.Button
    Friend WithEvents txtBaud As System.Windows.Forms.TextBox
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents txtAutoRefresh As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents chkReceiveNewMassage As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteMessage As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtAutoReceiveTime As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoReceive As System.Windows.Forms.CheckBox
    Friend WithEvents btnDeleteDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnDeleteDelete As System.Windows.Forms.Button
    Friend WithEvents btnDeletePrint As System.Windows.Forms.Button
    Friend WithEvents btnImportFile As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents lblToNumber As System.Windows.Forms.Label
    Friend WithEvents btnSendToOutbox As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddMessage As System.Windows.Forms.Button
    Friend WithEvents btnOutboxDelete As System.Windows.Forms.Button
    Friend WithEvents btnOutboxPrint As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDataPath As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteCompose As System.Windows.Forms.Button
    Friend WithEvents btnGroupShow As System.Windows.Forms.Button
    Friend WithEvents pnlGroup As System.Windows.Forms.Panel
    Friend WithEvents btnGroupClose As System.Windows.Forms.Button
    Friend WithEvents btnGroupSave As System.Windows.Forms.Button
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents lstGroup As System.Windows.Forms.ListBox
    Friend WithEvents cboGroupSelect As System.Windows.Forms.ComboBox
    Friend WithEvents picConnect As System.Windows.Forms.PictureBox
    Friend WithEvents picNotConnect As System.Windows.Forms.PictureBox
    Friend WithEvents picStop As System.Windows.Forms.PictureBox
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents lstAllNumber As System.Windows.Forms.CheckedListBox
    Friend WithEvents cboToNumber As System.Windows.Forms.ComboBox
    Friend WithEvents btnOutboxRefresh As System.Windows.Forms.Button
    Friend WithEvents btnDeleteRefresh As System.Windows.Forms.Button
    Friend WithEvents btnReadMessage As System.Windows.Forms.Button
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents picTowerHide As System.Windows.Forms.PictureBox
    Friend WithEvents btnCodeRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtRegisterTo As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoSending As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtRetrySending As System.Windows.Forms.TextBox
    Friend WithEvents pnlDatabase As System.Windows.Forms.Panel
    Friend WithEvents rbMySQL As System.Windows.Forms.RadioButton
    Friend WithEvents rbSQLServer As System.Windows.Forms.RadioButton
    Friend WithEvents rbAccess As System.Windows.Forms.RadioButton
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents pnlInbox As System.Windows.Forms.Panel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents pnlOutbox As System.Windows.Forms.Panel
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents pnlGeneral As System.Windows.Forms.Panel
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTower As System.Windows.Forms.Panel
    Friend WithEvents pnlBattery As System.Windows.Forms.Panel
    Friend WithEvents picBatteryHide As System.Windows.Forms.PictureBox
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSaveTemplate As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTemplate As System.Windows.Forms.TextBox
    Friend WithEvents btnTemplateRefresh As System.Windows.Forms.Button
    Friend WithEvents btnPrintTemplate As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTemplate As System.Windows.Forms.Button
    Friend WithEvents grdTemplate As System.Windows.Forms.DataGridView
    Friend WithEvents btnTemplateInsert As System.Windows.Forms.Button
    Friend WithEvents pnlTemplateView As System.Windows.Forms.Panel
    Friend WithEvents btnTemplateClose As System.Windows.Forms.Button
    Friend WithEvents btnTemplateSelect As System.Windows.Forms.Button
    Friend WithEvents grdTemplateSelect As System.Windows.Forms.DataGridView
    Friend WithEvents start1 As System.Windows.Forms.PictureBox
    Friend WithEvents start2 As System.Windows.Forms.PictureBox
    Friend WithEvents stop1 As System.Windows.Forms.PictureBox
    Friend WithEvents stop2 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCharCount As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCompose As System.Windows.Forms.TabPage
    Friend WithEvents TabOutbox As System.Windows.Forms.TabPage
    Friend WithEvents TabContact As System.Windows.Forms.TabPage
    Friend WithEvents TabInbox As System.Windows.Forms.TabPage
    Friend WithEvents TabTemplate As System.Windows.Forms.TabPage
    Friend WithEvents TabSentItems As System.Windows.Forms.TabPage
    Friend WithEvents TabDeleteItems As System.Windows.Forms.TabPage
    Friend WithEvents TabStatistics As System.Windows.Forms.TabPage
    Friend WithEvents TabPreference As System.Windows.Forms.TabPage
    Friend WithEvents TabAbout As System.Windows.Forms.TabPage
    Friend WithEvents grdContactView As System.Windows.Forms.DataGridView
    Friend WithEvents grdSentItem As System.Windows.Forms.DataGridView
    Friend WithEvents ComposeTemplate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbtnSingle As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnGroup As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSelected As System.Windows.Forms.RadioButton
    Friend WithEvents cboGroupFilter As System.Windows.Forms.ComboBox
    Friend WithEvents btnGroupDelete As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSentTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSentFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ComposeSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComposePhoneNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComposeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComposeSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComposeMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TemplateSno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TemplateSno2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TemplateName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteAutoNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeletePhoneNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutoNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InboxSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InboxDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InboxPhoneNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InboxName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InboxMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblTotalDeletedItems As System.Windows.Forms.Label
    Friend WithEvents lblTotalSentItems As System.Windows.Forms.Label
    Friend WithEvents lblTotalTemplates As System.Windows.Forms.Label
    Friend WithEvents lblTotalInboxItems As System.Windows.Forms.Label
    Friend WithEvents lblTotalGroup As System.Windows.Forms.Label
    Friend WithEvents lblTotalContacts As System.Windows.Forms.Label
    Friend WithEvents lblOutboxMessages As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlRegister As System.Windows.Forms.Panel
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents txtRegisterKey As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents rbtnRandom As System.Windows.Forms.RadioButton
    Friend WithEvents pnlRandom As System.Windows.Forms.Panel
    Friend WithEvents lblDemoVersion As System.Windows.Forms.Label
    Friend WithEvents pbarSendingProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblSendingprogress As System.Windows.Forms.Label
    Friend WithEvents txtIncrementBy As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtNoofDigit As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtStartingNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents cboCollection As System.Windows.Forms.ComboBox
    Friend WithEvents btnAnalize As System.Windows.Forms.Button
    Friend WithEvents txtMaximumNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtSeries As System.Windows.Forms.TextBox
    Friend WithEvents lblSeries As System.Windows.Forms.Label
    Friend WithEvents pnlRandomNumbers As System.Windows.Forms.Panel
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents btnRandomPanelClose As System.Windows.Forms.Button
    Friend WithEvents lblTotalRandom As System.Windows.Forms.Label
    Friend WithEvents grdRandom As System.Windows.Forms.DataGridView
    Friend WithEvents Sno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnClearCompose As System.Windows.Forms.Button
    Friend WithEvents SentSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentSNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentPhoneNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SentStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Contact_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactSno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactPhoneNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegisteredCode As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtRegisterCode As System.Windows.Forms.TextBox
    Friend WithEvents btnRegisterClose As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents btnContactSearch As System.Windows.Forms.Button
    Friend WithEvents chkSaveSentMessage As System.Windows.Forms.CheckBox
    Friend WithEvents mnuSentTab As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteSent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResendSent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteTab As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteDeleteTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResendDeleteTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lstPreference As System.Windows.Forms.ListBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents lblTotalReceivedItems As System.Windows.Forms.Label
    Friend WithEvents lblTotalUnsendItems As System.Windows.Forms.Label
    Friend WithEvents lblTotalSentItemsHis As System.Windows.Forms.Label
    Friend WithEvents OutboxAutoNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxSno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxComposeDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxContactName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxSubject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutboxRetry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOutboxExport As System.Windows.Forms.Button
    Friend WithEvents btnContactExport As System.Windows.Forms.Button
    Friend WithEvents btnInboxExport As System.Windows.Forms.Button
    Friend WithEvents btnTemplateExport As System.Windows.Forms.Button
    Friend WithEvents btnSentItemExport As System.Windows.Forms.Button
    Friend WithEvents btnDeleteExport As System.Windows.Forms.Button
    Friend WithEvents grdDevices As System.Windows.Forms.DataGridView
    Friend WithEvents btnRefreshDevice As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblDevice As System.Windows.Forms.Label

End Class
