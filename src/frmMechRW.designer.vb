Partial Class frmMechRW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMechRW))
        Me.cboRoadWCNo = New System.Windows.Forms.ComboBox
        Me.lblRoadWCLabel = New System.Windows.Forms.Label
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.lblModelLabel = New System.Windows.Forms.Label
        Me.lblMakeLabel = New System.Windows.Forms.Label
        Me.txtCustomer = New System.Windows.Forms.TextBox
        Me.txtModel = New System.Windows.Forms.TextBox
        Me.txtMake = New System.Windows.Forms.TextBox
        Me.cboCode = New System.Windows.Forms.ComboBox
        Me.lblRegoLabel = New System.Windows.Forms.Label
        Me.ttpImage = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNewRego = New System.Windows.Forms.Button
        Me.btnAddRWC = New System.Windows.Forms.Button
        Me.btnIntegrityCheck = New System.Windows.Forms.Button
        Me.btnEditRego = New System.Windows.Forms.Button
        Me.btnEditRWC = New System.Windows.Forms.Button
        Me.pnlRoadWorthy = New System.Windows.Forms.Panel
        Me.mnuMainMenu = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FindByRWCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshImagePoolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshMechanicDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AuthorisationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindByRWCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshPhotoPoolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RefreshMechanicDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MthComplianceReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuthoriseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MechRWHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tpgRoadWorthy = New System.Windows.Forms.TabPage
        Me.pnlRWImages = New System.Windows.Forms.Panel
        Me.pnlRWButtons = New System.Windows.Forms.Panel
        Me.btnRoadWorthyDelete = New System.Windows.Forms.Button
        Me.chkRWSelectAll = New System.Windows.Forms.CheckBox
        Me.lblRWSelectedPicCount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblRWPicCount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRWToImagePool = New System.Windows.Forms.Button
        Me.tpgImagePool = New System.Windows.Forms.TabPage
        Me.pnlImagePool = New System.Windows.Forms.Panel
        Me.pnlPoolButtons = New System.Windows.Forms.Panel
        Me.btnImagePoolDelete = New System.Windows.Forms.Button
        Me.chkPoolSelectedAll = New System.Windows.Forms.CheckBox
        Me.lblPoolSelectedPicCount = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPoolTotalPicCount = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnPoolToRoadWorthy = New System.Windows.Forms.Button
        Me.tpgCamera = New System.Windows.Forms.TabPage
        Me.lblLoading = New System.Windows.Forms.Label
        Me.pnlCameraImages = New System.Windows.Forms.Panel
        Me.pnlCameraSelect = New System.Windows.Forms.Panel
        Me.btnCameraRefresh = New System.Windows.Forms.Button
        Me.btnCamera = New System.Windows.Forms.Button
        Me.txtCamera = New System.Windows.Forms.TextBox
        Me.lblCameraLabel = New System.Windows.Forms.Label
        Me.pnlCameraButtons = New System.Windows.Forms.Panel
        Me.btnCameraDelete = New System.Windows.Forms.Button
        Me.chkCameraSelectAll = New System.Windows.Forms.CheckBox
        Me.lblCameraSelectedPicCount = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnCameraToRoadWorthy = New System.Windows.Forms.Button
        Me.lblCameraPicCount = New System.Windows.Forms.Label
        Me.btnMoveCameraToPool = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.tabMechRW = New System.Windows.Forms.TabControl
        Me.fbdMechRW = New System.Windows.Forms.FolderBrowserDialog
        Me.mnuPicturePopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EnlargeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdvancedPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.FindByCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.pnlRoadWorthy.SuspendLayout()
        Me.mnuMainMenu.SuspendLayout()
        Me.tpgRoadWorthy.SuspendLayout()
        Me.pnlRWButtons.SuspendLayout()
        Me.tpgImagePool.SuspendLayout()
        Me.pnlPoolButtons.SuspendLayout()
        Me.tpgCamera.SuspendLayout()
        Me.pnlCameraSelect.SuspendLayout()
        Me.pnlCameraButtons.SuspendLayout()
        Me.tabMechRW.SuspendLayout()
        Me.mnuPicturePopup.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboRoadWCNo
        '
        Me.cboRoadWCNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboRoadWCNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRoadWCNo.FormattingEnabled = True
        Me.cboRoadWCNo.Location = New System.Drawing.Point(272, 7)
        Me.cboRoadWCNo.Name = "cboRoadWCNo"
        Me.cboRoadWCNo.Size = New System.Drawing.Size(103, 21)
        Me.cboRoadWCNo.Sorted = True
        Me.cboRoadWCNo.TabIndex = 9
        '
        'lblRoadWCLabel
        '
        Me.lblRoadWCLabel.AutoSize = True
        Me.lblRoadWCLabel.Location = New System.Drawing.Point(227, 10)
        Me.lblRoadWCLabel.Name = "lblRoadWCLabel"
        Me.lblRoadWCLabel.Size = New System.Drawing.Size(39, 13)
        Me.lblRoadWCLabel.TabIndex = 8
        Me.lblRoadWCLabel.Text = "RWC :"
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(13, 39)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(57, 13)
        Me.lblCustomer.TabIndex = 7
        Me.lblCustomer.Text = "Customer :"
        '
        'lblModelLabel
        '
        Me.lblModelLabel.AutoSize = True
        Me.lblModelLabel.Location = New System.Drawing.Point(415, 39)
        Me.lblModelLabel.Name = "lblModelLabel"
        Me.lblModelLabel.Size = New System.Drawing.Size(42, 13)
        Me.lblModelLabel.TabIndex = 6
        Me.lblModelLabel.Text = "Model :"
        '
        'lblMakeLabel
        '
        Me.lblMakeLabel.AutoSize = True
        Me.lblMakeLabel.Location = New System.Drawing.Point(227, 39)
        Me.lblMakeLabel.Name = "lblMakeLabel"
        Me.lblMakeLabel.Size = New System.Drawing.Size(40, 13)
        Me.lblMakeLabel.TabIndex = 5
        Me.lblMakeLabel.Text = "Make :"
        '
        'txtCustomer
        '
        Me.txtCustomer.Location = New System.Drawing.Point(76, 36)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(100, 20)
        Me.txtCustomer.TabIndex = 4
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(463, 36)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.ReadOnly = True
        Me.txtModel.Size = New System.Drawing.Size(100, 20)
        Me.txtModel.TabIndex = 3
        '
        'txtMake
        '
        Me.txtMake.Location = New System.Drawing.Point(273, 36)
        Me.txtMake.Name = "txtMake"
        Me.txtMake.ReadOnly = True
        Me.txtMake.Size = New System.Drawing.Size(100, 20)
        Me.txtMake.TabIndex = 2
        '
        'cboCode
        '
        Me.cboCode.FormattingEnabled = True
        Me.cboCode.Location = New System.Drawing.Point(73, 7)
        Me.cboCode.Name = "cboCode"
        Me.cboCode.Size = New System.Drawing.Size(103, 21)
        Me.cboCode.Sorted = True
        Me.cboCode.TabIndex = 1
        '
        'lblRegoLabel
        '
        Me.lblRegoLabel.AutoSize = True
        Me.lblRegoLabel.Location = New System.Drawing.Point(11, 10)
        Me.lblRegoLabel.Name = "lblRegoLabel"
        Me.lblRegoLabel.Size = New System.Drawing.Size(39, 13)
        Me.lblRegoLabel.TabIndex = 0
        Me.lblRegoLabel.Text = "Rego :"
        '
        'btnNewRego
        '
        Me.btnNewRego.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewRego.Location = New System.Drawing.Point(178, 5)
        Me.btnNewRego.Name = "btnNewRego"
        Me.btnNewRego.Size = New System.Drawing.Size(18, 23)
        Me.btnNewRego.TabIndex = 14
        Me.btnNewRego.Text = "+"
        Me.ttpImage.SetToolTip(Me.btnNewRego, "Add New Vehicle Registration Details")
        Me.btnNewRego.UseVisualStyleBackColor = True
        '
        'btnAddRWC
        '
        Me.btnAddRWC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddRWC.Location = New System.Drawing.Point(374, 6)
        Me.btnAddRWC.Name = "btnAddRWC"
        Me.btnAddRWC.Size = New System.Drawing.Size(18, 23)
        Me.btnAddRWC.TabIndex = 12
        Me.btnAddRWC.Text = "+"
        Me.ttpImage.SetToolTip(Me.btnAddRWC, "Add New RWC")
        Me.btnAddRWC.UseVisualStyleBackColor = True
        '
        'btnIntegrityCheck
        '
        Me.btnIntegrityCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIntegrityCheck.Location = New System.Drawing.Point(410, 6)
        Me.btnIntegrityCheck.Name = "btnIntegrityCheck"
        Me.btnIntegrityCheck.Size = New System.Drawing.Size(18, 23)
        Me.btnIntegrityCheck.TabIndex = 16
        Me.btnIntegrityCheck.Text = "?"
        Me.ttpImage.SetToolTip(Me.btnIntegrityCheck, "RWC Integrity Check")
        Me.btnIntegrityCheck.UseVisualStyleBackColor = True
        '
        'btnEditRego
        '
        Me.btnEditRego.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRego.Image = My.Resources.Resources.edit
        Me.btnEditRego.Location = New System.Drawing.Point(196, 5)
        Me.btnEditRego.Name = "btnEditRego"
        Me.btnEditRego.Size = New System.Drawing.Size(18, 23)
        Me.btnEditRego.TabIndex = 15
        Me.ttpImage.SetToolTip(Me.btnEditRego, "Edit Vehicle Registration Details")
        Me.btnEditRego.UseVisualStyleBackColor = True
        '
        'btnEditRWC
        '
        Me.btnEditRWC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditRWC.Image = My.Resources.Resources.edit
        Me.btnEditRWC.Location = New System.Drawing.Point(392, 6)
        Me.btnEditRWC.Name = "btnEditRWC"
        Me.btnEditRWC.Size = New System.Drawing.Size(18, 23)
        Me.btnEditRWC.TabIndex = 13
        Me.ttpImage.SetToolTip(Me.btnEditRWC, "Edit RWC")
        Me.btnEditRWC.UseVisualStyleBackColor = True
        '
        'pnlRoadWorthy
        '
        Me.pnlRoadWorthy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRoadWorthy.Controls.Add(Me.btnIntegrityCheck)
        Me.pnlRoadWorthy.Controls.Add(Me.btnEditRego)
        Me.pnlRoadWorthy.Controls.Add(Me.btnNewRego)
        Me.pnlRoadWorthy.Controls.Add(Me.btnEditRWC)
        Me.pnlRoadWorthy.Controls.Add(Me.btnAddRWC)
        Me.pnlRoadWorthy.Controls.Add(Me.cboRoadWCNo)
        Me.pnlRoadWorthy.Controls.Add(Me.lblModelLabel)
        Me.pnlRoadWorthy.Controls.Add(Me.lblCustomer)
        Me.pnlRoadWorthy.Controls.Add(Me.txtModel)
        Me.pnlRoadWorthy.Controls.Add(Me.lblMakeLabel)
        Me.pnlRoadWorthy.Controls.Add(Me.lblRoadWCLabel)
        Me.pnlRoadWorthy.Controls.Add(Me.cboCode)
        Me.pnlRoadWorthy.Controls.Add(Me.txtMake)
        Me.pnlRoadWorthy.Controls.Add(Me.lblRegoLabel)
        Me.pnlRoadWorthy.Controls.Add(Me.txtCustomer)
        Me.pnlRoadWorthy.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRoadWorthy.Location = New System.Drawing.Point(0, 24)
        Me.pnlRoadWorthy.Name = "pnlRoadWorthy"
        Me.pnlRoadWorthy.Size = New System.Drawing.Size(764, 65)
        Me.pnlRoadWorthy.TabIndex = 1
        '
        'mnuMainMenu
        '
        Me.mnuMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.HelpToolStripMenuItem1})
        Me.mnuMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMainMenu.Name = "mnuMainMenu"
        Me.mnuMainMenu.Size = New System.Drawing.Size(764, 24)
        Me.mnuMainMenu.TabIndex = 2
        Me.mnuMainMenu.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindByRWCToolStripMenuItem1, Me.FindByCustomerToolStripMenuItem, Me.ToolStripMenuItem6, Me.RefreshImagePoolToolStripMenuItem, Me.RefreshMechanicDataToolStripMenuItem1, Me.ToolStripMenuItem3, Me.OptionsToolStripMenuItem1, Me.ToolStripMenuItem4, Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'FindByRWCToolStripMenuItem1
        '
        Me.FindByRWCToolStripMenuItem1.Name = "FindByRWCToolStripMenuItem1"
        Me.FindByRWCToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindByRWCToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.FindByRWCToolStripMenuItem1.Text = "Find By RWC"
        '
        'RefreshImagePoolToolStripMenuItem
        '
        Me.RefreshImagePoolToolStripMenuItem.Name = "RefreshImagePoolToolStripMenuItem"
        Me.RefreshImagePoolToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshImagePoolToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.RefreshImagePoolToolStripMenuItem.Text = "Refresh Image Pool"
        '
        'RefreshMechanicDataToolStripMenuItem1
        '
        Me.RefreshMechanicDataToolStripMenuItem1.Name = "RefreshMechanicDataToolStripMenuItem1"
        Me.RefreshMechanicDataToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.RefreshMechanicDataToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.RefreshMechanicDataToolStripMenuItem1.Text = "Refresh Mechanic Data"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(243, 6)
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.OptionsToolStripMenuItem1.Text = "&Options"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(243, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(246, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuthorisationToolStripMenuItem, Me.HelpToolStripMenuItem2, Me.ToolStripMenuItem5, Me.AboutToolStripMenuItem1})
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem1.Text = "&Help"
        '
        'AuthorisationToolStripMenuItem
        '
        Me.AuthorisationToolStripMenuItem.Name = "AuthorisationToolStripMenuItem"
        Me.AuthorisationToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AuthorisationToolStripMenuItem.Text = "Authorisation"
        '
        'HelpToolStripMenuItem2
        '
        Me.HelpToolStripMenuItem2.Name = "HelpToolStripMenuItem2"
        Me.HelpToolStripMenuItem2.Size = New System.Drawing.Size(146, 22)
        Me.HelpToolStripMenuItem2.Text = "Help"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(143, 6)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindByRWCToolStripMenuItem, Me.RefreshPhotoPoolsToolStripMenuItem, Me.RefreshMechanicDataToolStripMenuItem, Me.ToolStripMenuItem1, Me.OptionsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'FindByRWCToolStripMenuItem
        '
        Me.FindByRWCToolStripMenuItem.Name = "FindByRWCToolStripMenuItem"
        Me.FindByRWCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindByRWCToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.FindByRWCToolStripMenuItem.Text = "&Find By RWC..."
        '
        'RefreshPhotoPoolsToolStripMenuItem
        '
        Me.RefreshPhotoPoolsToolStripMenuItem.Name = "RefreshPhotoPoolsToolStripMenuItem"
        Me.RefreshPhotoPoolsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshPhotoPoolsToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.RefreshPhotoPoolsToolStripMenuItem.Text = "Refresh Photo Pools"
        '
        'RefreshMechanicDataToolStripMenuItem
        '
        Me.RefreshMechanicDataToolStripMenuItem.Name = "RefreshMechanicDataToolStripMenuItem"
        Me.RefreshMechanicDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.RefreshMechanicDataToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.RefreshMechanicDataToolStripMenuItem.Text = "Refresh Mechanic data"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(242, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(242, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MthComplianceReportToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        Me.ReportsToolStripMenuItem.Visible = False
        '
        'MthComplianceReportToolStripMenuItem
        '
        Me.MthComplianceReportToolStripMenuItem.Name = "MthComplianceReportToolStripMenuItem"
        Me.MthComplianceReportToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.MthComplianceReportToolStripMenuItem.Text = "3-mth Compliance Report"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuthoriseToolStripMenuItem1, Me.MechRWHelpToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AuthoriseToolStripMenuItem1
        '
        Me.AuthoriseToolStripMenuItem1.Name = "AuthoriseToolStripMenuItem1"
        Me.AuthoriseToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.AuthoriseToolStripMenuItem1.Text = "A&uthorise..."
        '
        'MechRWHelpToolStripMenuItem
        '
        Me.MechRWHelpToolStripMenuItem.Name = "MechRWHelpToolStripMenuItem"
        Me.MechRWHelpToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.MechRWHelpToolStripMenuItem.Text = "Mech RW Help..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'tpgRoadWorthy
        '
        Me.tpgRoadWorthy.AutoScroll = True
        Me.tpgRoadWorthy.Controls.Add(Me.pnlRWImages)
        Me.tpgRoadWorthy.Controls.Add(Me.pnlRWButtons)
        Me.tpgRoadWorthy.Location = New System.Drawing.Point(4, 22)
        Me.tpgRoadWorthy.Name = "tpgRoadWorthy"
        Me.tpgRoadWorthy.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgRoadWorthy.Size = New System.Drawing.Size(756, 330)
        Me.tpgRoadWorthy.TabIndex = 2
        Me.tpgRoadWorthy.Text = "Road Worthy"
        Me.tpgRoadWorthy.UseVisualStyleBackColor = True
        '
        'pnlRWImages
        '
        Me.pnlRWImages.AutoScroll = True
        Me.pnlRWImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRWImages.Location = New System.Drawing.Point(3, 3)
        Me.pnlRWImages.Name = "pnlRWImages"
        Me.pnlRWImages.Size = New System.Drawing.Size(750, 289)
        Me.pnlRWImages.TabIndex = 13
        '
        'pnlRWButtons
        '
        Me.pnlRWButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRWButtons.Controls.Add(Me.btnRoadWorthyDelete)
        Me.pnlRWButtons.Controls.Add(Me.chkRWSelectAll)
        Me.pnlRWButtons.Controls.Add(Me.lblRWSelectedPicCount)
        Me.pnlRWButtons.Controls.Add(Me.Label3)
        Me.pnlRWButtons.Controls.Add(Me.lblRWPicCount)
        Me.pnlRWButtons.Controls.Add(Me.Label1)
        Me.pnlRWButtons.Controls.Add(Me.btnRWToImagePool)
        Me.pnlRWButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRWButtons.Location = New System.Drawing.Point(3, 292)
        Me.pnlRWButtons.Name = "pnlRWButtons"
        Me.pnlRWButtons.Size = New System.Drawing.Size(750, 35)
        Me.pnlRWButtons.TabIndex = 12
        '
        'btnRoadWorthyDelete
        '
        Me.btnRoadWorthyDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRoadWorthyDelete.Location = New System.Drawing.Point(522, 5)
        Me.btnRoadWorthyDelete.Name = "btnRoadWorthyDelete"
        Me.btnRoadWorthyDelete.Size = New System.Drawing.Size(98, 23)
        Me.btnRoadWorthyDelete.TabIndex = 23
        Me.btnRoadWorthyDelete.Text = "Delete Selections"
        Me.btnRoadWorthyDelete.UseVisualStyleBackColor = True
        '
        'chkRWSelectAll
        '
        Me.chkRWSelectAll.AutoSize = True
        Me.chkRWSelectAll.Location = New System.Drawing.Point(311, 9)
        Me.chkRWSelectAll.Name = "chkRWSelectAll"
        Me.chkRWSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkRWSelectAll.TabIndex = 15
        Me.chkRWSelectAll.Text = "Select All"
        Me.chkRWSelectAll.UseVisualStyleBackColor = True
        '
        'lblRWSelectedPicCount
        '
        Me.lblRWSelectedPicCount.AutoSize = True
        Me.lblRWSelectedPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRWSelectedPicCount.Location = New System.Drawing.Point(237, 10)
        Me.lblRWSelectedPicCount.Name = "lblRWSelectedPicCount"
        Me.lblRWSelectedPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblRWSelectedPicCount.TabIndex = 14
        Me.lblRWSelectedPicCount.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Selected Pictures :"
        '
        'lblRWPicCount
        '
        Me.lblRWPicCount.AutoSize = True
        Me.lblRWPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRWPicCount.Location = New System.Drawing.Point(88, 10)
        Me.lblRWPicCount.Name = "lblRWPicCount"
        Me.lblRWPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblRWPicCount.TabIndex = 12
        Me.lblRWPicCount.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Total Pictures :"
        '
        'btnRWToImagePool
        '
        Me.btnRWToImagePool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRWToImagePool.Location = New System.Drawing.Point(626, 5)
        Me.btnRWToImagePool.Name = "btnRWToImagePool"
        Me.btnRWToImagePool.Size = New System.Drawing.Size(117, 23)
        Me.btnRWToImagePool.TabIndex = 10
        Me.btnRWToImagePool.Text = "Move To Image Pool"
        Me.btnRWToImagePool.UseVisualStyleBackColor = True
        '
        'tpgImagePool
        '
        Me.tpgImagePool.AutoScroll = True
        Me.tpgImagePool.Controls.Add(Me.pnlImagePool)
        Me.tpgImagePool.Controls.Add(Me.pnlPoolButtons)
        Me.tpgImagePool.Location = New System.Drawing.Point(4, 22)
        Me.tpgImagePool.Name = "tpgImagePool"
        Me.tpgImagePool.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgImagePool.Size = New System.Drawing.Size(756, 330)
        Me.tpgImagePool.TabIndex = 1
        Me.tpgImagePool.Text = "Image Pool"
        Me.tpgImagePool.UseVisualStyleBackColor = True
        '
        'pnlImagePool
        '
        Me.pnlImagePool.AutoScroll = True
        Me.pnlImagePool.BackColor = System.Drawing.Color.Transparent
        Me.pnlImagePool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImagePool.Location = New System.Drawing.Point(3, 3)
        Me.pnlImagePool.Name = "pnlImagePool"
        Me.pnlImagePool.Size = New System.Drawing.Size(750, 290)
        Me.pnlImagePool.TabIndex = 12
        '
        'pnlPoolButtons
        '
        Me.pnlPoolButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPoolButtons.Controls.Add(Me.btnImagePoolDelete)
        Me.pnlPoolButtons.Controls.Add(Me.chkPoolSelectedAll)
        Me.pnlPoolButtons.Controls.Add(Me.lblPoolSelectedPicCount)
        Me.pnlPoolButtons.Controls.Add(Me.Label4)
        Me.pnlPoolButtons.Controls.Add(Me.lblPoolTotalPicCount)
        Me.pnlPoolButtons.Controls.Add(Me.Label6)
        Me.pnlPoolButtons.Controls.Add(Me.btnPoolToRoadWorthy)
        Me.pnlPoolButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPoolButtons.Location = New System.Drawing.Point(3, 293)
        Me.pnlPoolButtons.Name = "pnlPoolButtons"
        Me.pnlPoolButtons.Size = New System.Drawing.Size(750, 34)
        Me.pnlPoolButtons.TabIndex = 11
        '
        'btnImagePoolDelete
        '
        Me.btnImagePoolDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImagePoolDelete.Location = New System.Drawing.Point(509, 4)
        Me.btnImagePoolDelete.Name = "btnImagePoolDelete"
        Me.btnImagePoolDelete.Size = New System.Drawing.Size(98, 23)
        Me.btnImagePoolDelete.TabIndex = 22
        Me.btnImagePoolDelete.Text = "Delete Selections"
        Me.btnImagePoolDelete.UseVisualStyleBackColor = True
        '
        'chkPoolSelectedAll
        '
        Me.chkPoolSelectedAll.AutoSize = True
        Me.chkPoolSelectedAll.Location = New System.Drawing.Point(311, 8)
        Me.chkPoolSelectedAll.Name = "chkPoolSelectedAll"
        Me.chkPoolSelectedAll.Size = New System.Drawing.Size(70, 17)
        Me.chkPoolSelectedAll.TabIndex = 20
        Me.chkPoolSelectedAll.Text = "Select All"
        Me.chkPoolSelectedAll.UseVisualStyleBackColor = True
        '
        'lblPoolSelectedPicCount
        '
        Me.lblPoolSelectedPicCount.AutoSize = True
        Me.lblPoolSelectedPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolSelectedPicCount.Location = New System.Drawing.Point(237, 9)
        Me.lblPoolSelectedPicCount.Name = "lblPoolSelectedPicCount"
        Me.lblPoolSelectedPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblPoolSelectedPicCount.TabIndex = 19
        Me.lblPoolSelectedPicCount.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(141, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Selected Pictures :"
        '
        'lblPoolTotalPicCount
        '
        Me.lblPoolTotalPicCount.AutoSize = True
        Me.lblPoolTotalPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolTotalPicCount.Location = New System.Drawing.Point(88, 9)
        Me.lblPoolTotalPicCount.Name = "lblPoolTotalPicCount"
        Me.lblPoolTotalPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblPoolTotalPicCount.TabIndex = 17
        Me.lblPoolTotalPicCount.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Total Pictures :"
        '
        'btnPoolToRoadWorthy
        '
        Me.btnPoolToRoadWorthy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPoolToRoadWorthy.Location = New System.Drawing.Point(613, 4)
        Me.btnPoolToRoadWorthy.Name = "btnPoolToRoadWorthy"
        Me.btnPoolToRoadWorthy.Size = New System.Drawing.Size(130, 23)
        Me.btnPoolToRoadWorthy.TabIndex = 10
        Me.btnPoolToRoadWorthy.Text = "Move To Roadworthy"
        Me.btnPoolToRoadWorthy.UseVisualStyleBackColor = True
        '
        'tpgCamera
        '
        Me.tpgCamera.AutoScroll = True
        Me.tpgCamera.Controls.Add(Me.lblLoading)
        Me.tpgCamera.Controls.Add(Me.pnlCameraImages)
        Me.tpgCamera.Controls.Add(Me.pnlCameraSelect)
        Me.tpgCamera.Controls.Add(Me.pnlCameraButtons)
        Me.tpgCamera.Location = New System.Drawing.Point(4, 22)
        Me.tpgCamera.Name = "tpgCamera"
        Me.tpgCamera.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgCamera.Size = New System.Drawing.Size(756, 330)
        Me.tpgCamera.TabIndex = 0
        Me.tpgCamera.Text = "Camera"
        Me.tpgCamera.UseVisualStyleBackColor = True
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.Location = New System.Drawing.Point(264, 108)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(203, 18)
        Me.lblLoading.TabIndex = 0
        Me.lblLoading.Text = "Loading info from Mechanic..."
        Me.lblLoading.Visible = False
        '
        'pnlCameraImages
        '
        Me.pnlCameraImages.AutoScroll = True
        Me.pnlCameraImages.BackColor = System.Drawing.Color.Transparent
        Me.pnlCameraImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCameraImages.Location = New System.Drawing.Point(3, 49)
        Me.pnlCameraImages.Name = "pnlCameraImages"
        Me.pnlCameraImages.Size = New System.Drawing.Size(750, 244)
        Me.pnlCameraImages.TabIndex = 14
        '
        'pnlCameraSelect
        '
        Me.pnlCameraSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCameraSelect.Controls.Add(Me.btnCameraRefresh)
        Me.pnlCameraSelect.Controls.Add(Me.btnCamera)
        Me.pnlCameraSelect.Controls.Add(Me.txtCamera)
        Me.pnlCameraSelect.Controls.Add(Me.lblCameraLabel)
        Me.pnlCameraSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCameraSelect.Location = New System.Drawing.Point(3, 3)
        Me.pnlCameraSelect.Name = "pnlCameraSelect"
        Me.pnlCameraSelect.Size = New System.Drawing.Size(750, 46)
        Me.pnlCameraSelect.TabIndex = 13
        '
        'btnCameraRefresh
        '
        Me.btnCameraRefresh.Location = New System.Drawing.Point(302, 11)
        Me.btnCameraRefresh.Name = "btnCameraRefresh"
        Me.btnCameraRefresh.Size = New System.Drawing.Size(56, 23)
        Me.btnCameraRefresh.TabIndex = 12
        Me.btnCameraRefresh.Text = "Refresh"
        Me.btnCameraRefresh.UseVisualStyleBackColor = True
        '
        'btnCamera
        '
        Me.btnCamera.Location = New System.Drawing.Point(272, 11)
        Me.btnCamera.Name = "btnCamera"
        Me.btnCamera.Size = New System.Drawing.Size(24, 20)
        Me.btnCamera.TabIndex = 11
        Me.btnCamera.Text = "..."
        Me.btnCamera.UseVisualStyleBackColor = True
        '
        'txtCamera
        '
        Me.txtCamera.Location = New System.Drawing.Point(69, 11)
        Me.txtCamera.Name = "txtCamera"
        Me.txtCamera.Size = New System.Drawing.Size(203, 20)
        Me.txtCamera.TabIndex = 10
        '
        'lblCameraLabel
        '
        Me.lblCameraLabel.AutoSize = True
        Me.lblCameraLabel.Location = New System.Drawing.Point(14, 14)
        Me.lblCameraLabel.Name = "lblCameraLabel"
        Me.lblCameraLabel.Size = New System.Drawing.Size(49, 13)
        Me.lblCameraLabel.TabIndex = 8
        Me.lblCameraLabel.Text = "Camera :"
        '
        'pnlCameraButtons
        '
        Me.pnlCameraButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCameraButtons.Controls.Add(Me.btnCameraDelete)
        Me.pnlCameraButtons.Controls.Add(Me.chkCameraSelectAll)
        Me.pnlCameraButtons.Controls.Add(Me.lblCameraSelectedPicCount)
        Me.pnlCameraButtons.Controls.Add(Me.Label5)
        Me.pnlCameraButtons.Controls.Add(Me.btnCameraToRoadWorthy)
        Me.pnlCameraButtons.Controls.Add(Me.lblCameraPicCount)
        Me.pnlCameraButtons.Controls.Add(Me.btnMoveCameraToPool)
        Me.pnlCameraButtons.Controls.Add(Me.Label8)
        Me.pnlCameraButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCameraButtons.Location = New System.Drawing.Point(3, 293)
        Me.pnlCameraButtons.Name = "pnlCameraButtons"
        Me.pnlCameraButtons.Size = New System.Drawing.Size(750, 34)
        Me.pnlCameraButtons.TabIndex = 12
        '
        'btnCameraDelete
        '
        Me.btnCameraDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCameraDelete.Location = New System.Drawing.Point(416, 4)
        Me.btnCameraDelete.Name = "btnCameraDelete"
        Me.btnCameraDelete.Size = New System.Drawing.Size(98, 23)
        Me.btnCameraDelete.TabIndex = 21
        Me.btnCameraDelete.Text = "Delete Selections"
        Me.btnCameraDelete.UseVisualStyleBackColor = True
        '
        'chkCameraSelectAll
        '
        Me.chkCameraSelectAll.AutoSize = True
        Me.chkCameraSelectAll.Location = New System.Drawing.Point(255, 8)
        Me.chkCameraSelectAll.Name = "chkCameraSelectAll"
        Me.chkCameraSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkCameraSelectAll.TabIndex = 20
        Me.chkCameraSelectAll.Text = "Select All"
        Me.chkCameraSelectAll.UseVisualStyleBackColor = True
        '
        'lblCameraSelectedPicCount
        '
        Me.lblCameraSelectedPicCount.AutoSize = True
        Me.lblCameraSelectedPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCameraSelectedPicCount.Location = New System.Drawing.Point(220, 9)
        Me.lblCameraSelectedPicCount.Name = "lblCameraSelectedPicCount"
        Me.lblCameraSelectedPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblCameraSelectedPicCount.TabIndex = 19
        Me.lblCameraSelectedPicCount.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(124, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Selected Pictures :"
        '
        'btnCameraToRoadWorthy
        '
        Me.btnCameraToRoadWorthy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCameraToRoadWorthy.Location = New System.Drawing.Point(616, 4)
        Me.btnCameraToRoadWorthy.Name = "btnCameraToRoadWorthy"
        Me.btnCameraToRoadWorthy.Size = New System.Drawing.Size(128, 23)
        Me.btnCameraToRoadWorthy.TabIndex = 9
        Me.btnCameraToRoadWorthy.Text = "Move To Roadwothry"
        Me.btnCameraToRoadWorthy.UseVisualStyleBackColor = True
        '
        'lblCameraPicCount
        '
        Me.lblCameraPicCount.AutoSize = True
        Me.lblCameraPicCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCameraPicCount.Location = New System.Drawing.Point(88, 9)
        Me.lblCameraPicCount.Name = "lblCameraPicCount"
        Me.lblCameraPicCount.Size = New System.Drawing.Size(14, 13)
        Me.lblCameraPicCount.TabIndex = 17
        Me.lblCameraPicCount.Text = "0"
        '
        'btnMoveCameraToPool
        '
        Me.btnMoveCameraToPool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveCameraToPool.Location = New System.Drawing.Point(520, 4)
        Me.btnMoveCameraToPool.Name = "btnMoveCameraToPool"
        Me.btnMoveCameraToPool.Size = New System.Drawing.Size(90, 23)
        Me.btnMoveCameraToPool.TabIndex = 1
        Me.btnMoveCameraToPool.Text = "Move To Pool"
        Me.btnMoveCameraToPool.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Total Pictures :"
        '
        'tabMechRW
        '
        Me.tabMechRW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMechRW.Controls.Add(Me.tpgCamera)
        Me.tabMechRW.Controls.Add(Me.tpgImagePool)
        Me.tabMechRW.Controls.Add(Me.tpgRoadWorthy)
        Me.tabMechRW.Location = New System.Drawing.Point(0, 86)
        Me.tabMechRW.Name = "tabMechRW"
        Me.tabMechRW.SelectedIndex = 0
        Me.tabMechRW.Size = New System.Drawing.Size(764, 356)
        Me.tabMechRW.TabIndex = 0
        '
        'mnuPicturePopup
        '
        Me.mnuPicturePopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem1, Me.EnlargeToolStripMenuItem, Me.DetailsToolStripMenuItem, Me.AdvancedPropertiesToolStripMenuItem})
        Me.mnuPicturePopup.Name = "ContextMenuStrip1"
        Me.mnuPicturePopup.Size = New System.Drawing.Size(201, 92)
        '
        'PrintToolStripMenuItem1
        '
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.PrintToolStripMenuItem1.Text = "Print..."
        '
        'EnlargeToolStripMenuItem
        '
        Me.EnlargeToolStripMenuItem.Name = "EnlargeToolStripMenuItem"
        Me.EnlargeToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EnlargeToolStripMenuItem.Text = "Enlarge..."
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsToolStripMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DetailsToolStripMenuItem.Text = "Details"
        '
        'AdvancedPropertiesToolStripMenuItem
        '
        Me.AdvancedPropertiesToolStripMenuItem.Name = "AdvancedPropertiesToolStripMenuItem"
        Me.AdvancedPropertiesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AdvancedPropertiesToolStripMenuItem.Text = "Advanced - Properties..."
        '
        'PrintDialog1
        '
        Me.PrintDialog1.PrintToFile = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'FindByCustomerToolStripMenuItem
        '
        Me.FindByCustomerToolStripMenuItem.Name = "FindByCustomerToolStripMenuItem"
        Me.FindByCustomerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.FindByCustomerToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.FindByCustomerToolStripMenuItem.Text = "Find By Customer"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(243, 6)
        '
        'frmMechRW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 442)
        Me.Controls.Add(Me.pnlRoadWorthy)
        Me.Controls.Add(Me.tabMechRW)
        Me.Controls.Add(Me.mnuMainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMainMenu
        Me.MinimumSize = New System.Drawing.Size(740, 480)
        Me.Name = "frmMechRW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mechanic - Road Worthy"
        Me.pnlRoadWorthy.ResumeLayout(False)
        Me.pnlRoadWorthy.PerformLayout()
        Me.mnuMainMenu.ResumeLayout(False)
        Me.mnuMainMenu.PerformLayout()
        Me.tpgRoadWorthy.ResumeLayout(False)
        Me.pnlRWButtons.ResumeLayout(False)
        Me.pnlRWButtons.PerformLayout()
        Me.tpgImagePool.ResumeLayout(False)
        Me.pnlPoolButtons.ResumeLayout(False)
        Me.pnlPoolButtons.PerformLayout()
        Me.tpgCamera.ResumeLayout(False)
        Me.tpgCamera.PerformLayout()
        Me.pnlCameraSelect.ResumeLayout(False)
        Me.pnlCameraSelect.PerformLayout()
        Me.pnlCameraButtons.ResumeLayout(False)
        Me.pnlCameraButtons.PerformLayout()
        Me.tabMechRW.ResumeLayout(False)
        Me.mnuPicturePopup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
