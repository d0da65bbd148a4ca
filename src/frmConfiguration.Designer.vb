<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.grpDisplay = New System.Windows.Forms.GroupBox()
        Me.chkThumbnailsOnly = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboEnlargePct = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRemoveFromCamera = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlSelectionColour = New System.Windows.Forms.Panel()
        Me.nudImageSize = New System.Windows.Forms.NumericUpDown()
        Me.lblImageSizeLabel = New System.Windows.Forms.Label()
        Me.grpDirectories = New System.Windows.Forms.GroupBox()
        Me.btnMechanicAppPath = New System.Windows.Forms.Button()
        Me.txtMechanicAppDirectory = New System.Windows.Forms.TextBox()
        Me.lblMechanicAppDirectory = New System.Windows.Forms.Label()
        Me.btnImageDirectory = New System.Windows.Forms.Button()
        Me.txtImageDirectory = New System.Windows.Forms.TextBox()
        Me.lblImageDirectory = New System.Windows.Forms.Label()
        Me.btnMechanicCompanyPath = New System.Windows.Forms.Button()
        Me.txtMechanicCompanyDirectory = New System.Windows.Forms.TextBox()
        Me.lblMechanicCompanyDirectory = New System.Windows.Forms.Label()
        Me.chkUseMechanic = New System.Windows.Forms.CheckBox()
        Me.btnDatabasePath = New System.Windows.Forms.Button()
        Me.txtDatabasePath = New System.Windows.Forms.TextBox()
        Me.lblDatabasePathLabel = New System.Windows.Forms.Label()
        Me.btnImagePoolDirectory = New System.Windows.Forms.Button()
        Me.txtImagePoolDirectory = New System.Windows.Forms.TextBox()
        Me.lblImagePoolDirectoryLabel = New System.Windows.Forms.Label()
        Me.fbdMechRW = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofdMechRW = New System.Windows.Forms.OpenFileDialog()
        Me.dlgColourPicker = New System.Windows.Forms.ColorDialog()
        Me.grpPhotoEditing = New System.Windows.Forms.GroupBox()
        Me.txtPhotoEditTopText = New System.Windows.Forms.TextBox()
        Me.chkPhotoEditTop = New System.Windows.Forms.CheckBox()
        Me.chkPhotoEditRight = New System.Windows.Forms.CheckBox()
        Me.chkPhotoEditLeft = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpDisplay.SuspendLayout()
        CType(Me.nudImageSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDirectories.SuspendLayout()
        Me.grpPhotoEditing.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(353, 477)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 300
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 305
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 310
        Me.Cancel_Button.Text = "Cancel"
        '
        'grpDisplay
        '
        Me.grpDisplay.Controls.Add(Me.chkThumbnailsOnly)
        Me.grpDisplay.Controls.Add(Me.Label3)
        Me.grpDisplay.Controls.Add(Me.cboEnlargePct)
        Me.grpDisplay.Controls.Add(Me.Label1)
        Me.grpDisplay.Controls.Add(Me.chkRemoveFromCamera)
        Me.grpDisplay.Controls.Add(Me.Label2)
        Me.grpDisplay.Controls.Add(Me.pnlSelectionColour)
        Me.grpDisplay.Controls.Add(Me.nudImageSize)
        Me.grpDisplay.Controls.Add(Me.lblImageSizeLabel)
        Me.grpDisplay.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpDisplay.Location = New System.Drawing.Point(0, 0)
        Me.grpDisplay.Name = "grpDisplay"
        Me.grpDisplay.Size = New System.Drawing.Size(511, 151)
        Me.grpDisplay.TabIndex = 0
        Me.grpDisplay.TabStop = False
        Me.grpDisplay.Text = "Display"
        '
        'chkThumbnailsOnly
        '
        Me.chkThumbnailsOnly.AutoSize = True
        Me.chkThumbnailsOnly.Location = New System.Drawing.Point(16, 121)
        Me.chkThumbnailsOnly.Name = "chkThumbnailsOnly"
        Me.chkThumbnailsOnly.Size = New System.Drawing.Size(499, 17)
        Me.chkThumbnailsOnly.TabIndex = 50
        Me.chkThumbnailsOnly.Text = "Only display thumbnails of pictures when available (unchecked may cause performan" & _
    "ce degradation)"
        Me.chkThumbnailsOnly.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "%"
        '
        'cboEnlargePct
        '
        Me.cboEnlargePct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnlargePct.FormattingEnabled = True
        Me.cboEnlargePct.Items.AddRange(New Object() {"100", "90", "80", "70"})
        Me.cboEnlargePct.Location = New System.Drawing.Point(168, 44)
        Me.cboEnlargePct.MaxDropDownItems = 4
        Me.cboEnlargePct.Name = "cboEnlargePct"
        Me.cboEnlargePct.Size = New System.Drawing.Size(37, 21)
        Me.cboEnlargePct.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Enlarge to % of screen :"
        '
        'chkRemoveFromCamera
        '
        Me.chkRemoveFromCamera.AutoSize = True
        Me.chkRemoveFromCamera.Location = New System.Drawing.Point(16, 98)
        Me.chkRemoveFromCamera.Name = "chkRemoveFromCamera"
        Me.chkRemoveFromCamera.Size = New System.Drawing.Size(249, 17)
        Me.chkRemoveFromCamera.TabIndex = 40
        Me.chkRemoveFromCamera.Text = "Remove photos from camera after downloading"
        Me.chkRemoveFromCamera.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Selection Border Colour :"
        '
        'pnlSelectionColour
        '
        Me.pnlSelectionColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelectionColour.Location = New System.Drawing.Point(168, 70)
        Me.pnlSelectionColour.Name = "pnlSelectionColour"
        Me.pnlSelectionColour.Size = New System.Drawing.Size(23, 22)
        Me.pnlSelectionColour.TabIndex = 30
        '
        'nudImageSize
        '
        Me.nudImageSize.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudImageSize.Location = New System.Drawing.Point(168, 19)
        Me.nudImageSize.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nudImageSize.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudImageSize.Name = "nudImageSize"
        Me.nudImageSize.Size = New System.Drawing.Size(50, 20)
        Me.nudImageSize.TabIndex = 10
        Me.nudImageSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblImageSizeLabel
        '
        Me.lblImageSizeLabel.AutoSize = True
        Me.lblImageSizeLabel.Location = New System.Drawing.Point(13, 21)
        Me.lblImageSizeLabel.Name = "lblImageSizeLabel"
        Me.lblImageSizeLabel.Size = New System.Drawing.Size(65, 13)
        Me.lblImageSizeLabel.TabIndex = 39
        Me.lblImageSizeLabel.Text = "Image Size :"
        '
        'grpDirectories
        '
        Me.grpDirectories.Controls.Add(Me.btnMechanicAppPath)
        Me.grpDirectories.Controls.Add(Me.txtMechanicAppDirectory)
        Me.grpDirectories.Controls.Add(Me.lblMechanicAppDirectory)
        Me.grpDirectories.Controls.Add(Me.btnImageDirectory)
        Me.grpDirectories.Controls.Add(Me.txtImageDirectory)
        Me.grpDirectories.Controls.Add(Me.lblImageDirectory)
        Me.grpDirectories.Controls.Add(Me.btnMechanicCompanyPath)
        Me.grpDirectories.Controls.Add(Me.txtMechanicCompanyDirectory)
        Me.grpDirectories.Controls.Add(Me.lblMechanicCompanyDirectory)
        Me.grpDirectories.Controls.Add(Me.chkUseMechanic)
        Me.grpDirectories.Controls.Add(Me.btnDatabasePath)
        Me.grpDirectories.Controls.Add(Me.txtDatabasePath)
        Me.grpDirectories.Controls.Add(Me.lblDatabasePathLabel)
        Me.grpDirectories.Controls.Add(Me.btnImagePoolDirectory)
        Me.grpDirectories.Controls.Add(Me.txtImagePoolDirectory)
        Me.grpDirectories.Controls.Add(Me.lblImagePoolDirectoryLabel)
        Me.grpDirectories.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpDirectories.Location = New System.Drawing.Point(0, 151)
        Me.grpDirectories.Name = "grpDirectories"
        Me.grpDirectories.Size = New System.Drawing.Size(511, 188)
        Me.grpDirectories.TabIndex = 55
        Me.grpDirectories.TabStop = False
        Me.grpDirectories.Text = "Directories"
        '
        'btnMechanicAppPath
        '
        Me.btnMechanicAppPath.Enabled = False
        Me.btnMechanicAppPath.Location = New System.Drawing.Point(472, 44)
        Me.btnMechanicAppPath.Name = "btnMechanicAppPath"
        Me.btnMechanicAppPath.Size = New System.Drawing.Size(24, 20)
        Me.btnMechanicAppPath.TabIndex = 70
        Me.btnMechanicAppPath.Text = "..."
        Me.btnMechanicAppPath.UseVisualStyleBackColor = True
        '
        'txtMechanicAppDirectory
        '
        Me.txtMechanicAppDirectory.Enabled = False
        Me.txtMechanicAppDirectory.Location = New System.Drawing.Point(198, 45)
        Me.txtMechanicAppDirectory.Name = "txtMechanicAppDirectory"
        Me.txtMechanicAppDirectory.Size = New System.Drawing.Size(276, 20)
        Me.txtMechanicAppDirectory.TabIndex = 65
        '
        'lblMechanicAppDirectory
        '
        Me.lblMechanicAppDirectory.AutoSize = True
        Me.lblMechanicAppDirectory.Location = New System.Drawing.Point(32, 48)
        Me.lblMechanicAppDirectory.Name = "lblMechanicAppDirectory"
        Me.lblMechanicAppDirectory.Size = New System.Drawing.Size(160, 13)
        Me.lblMechanicAppDirectory.TabIndex = 111
        Me.lblMechanicAppDirectory.Text = "Mechanic Application Directory :"
        '
        'btnImageDirectory
        '
        Me.btnImageDirectory.Location = New System.Drawing.Point(471, 102)
        Me.btnImageDirectory.Name = "btnImageDirectory"
        Me.btnImageDirectory.Size = New System.Drawing.Size(24, 20)
        Me.btnImageDirectory.TabIndex = 95
        Me.btnImageDirectory.Text = "..."
        Me.btnImageDirectory.UseVisualStyleBackColor = True
        '
        'txtImageDirectory
        '
        Me.txtImageDirectory.Location = New System.Drawing.Point(176, 103)
        Me.txtImageDirectory.Name = "txtImageDirectory"
        Me.txtImageDirectory.Size = New System.Drawing.Size(297, 20)
        Me.txtImageDirectory.TabIndex = 90
        '
        'lblImageDirectory
        '
        Me.lblImageDirectory.AutoSize = True
        Me.lblImageDirectory.Location = New System.Drawing.Point(12, 106)
        Me.lblImageDirectory.Name = "lblImageDirectory"
        Me.lblImageDirectory.Size = New System.Drawing.Size(147, 13)
        Me.lblImageDirectory.TabIndex = 61
        Me.lblImageDirectory.Text = "Roadworthy Image Directory :"
        '
        'btnMechanicCompanyPath
        '
        Me.btnMechanicCompanyPath.Location = New System.Drawing.Point(472, 69)
        Me.btnMechanicCompanyPath.Name = "btnMechanicCompanyPath"
        Me.btnMechanicCompanyPath.Size = New System.Drawing.Size(24, 20)
        Me.btnMechanicCompanyPath.TabIndex = 80
        Me.btnMechanicCompanyPath.Text = "..."
        Me.btnMechanicCompanyPath.UseVisualStyleBackColor = True
        '
        'txtMechanicCompanyDirectory
        '
        Me.txtMechanicCompanyDirectory.Location = New System.Drawing.Point(198, 70)
        Me.txtMechanicCompanyDirectory.Name = "txtMechanicCompanyDirectory"
        Me.txtMechanicCompanyDirectory.Size = New System.Drawing.Size(276, 20)
        Me.txtMechanicCompanyDirectory.TabIndex = 75
        '
        'lblMechanicCompanyDirectory
        '
        Me.lblMechanicCompanyDirectory.AutoSize = True
        Me.lblMechanicCompanyDirectory.Location = New System.Drawing.Point(32, 73)
        Me.lblMechanicCompanyDirectory.Name = "lblMechanicCompanyDirectory"
        Me.lblMechanicCompanyDirectory.Size = New System.Drawing.Size(152, 13)
        Me.lblMechanicCompanyDirectory.TabIndex = 58
        Me.lblMechanicCompanyDirectory.Text = "Mechanic Company Directory :"
        '
        'chkUseMechanic
        '
        Me.chkUseMechanic.AutoSize = True
        Me.chkUseMechanic.Location = New System.Drawing.Point(16, 19)
        Me.chkUseMechanic.Name = "chkUseMechanic"
        Me.chkUseMechanic.Size = New System.Drawing.Size(95, 17)
        Me.chkUseMechanic.TabIndex = 60
        Me.chkUseMechanic.Text = "Use Mechanic"
        Me.chkUseMechanic.UseVisualStyleBackColor = True
        '
        'btnDatabasePath
        '
        Me.btnDatabasePath.Location = New System.Drawing.Point(471, 152)
        Me.btnDatabasePath.Name = "btnDatabasePath"
        Me.btnDatabasePath.Size = New System.Drawing.Size(24, 20)
        Me.btnDatabasePath.TabIndex = 115
        Me.btnDatabasePath.Text = "..."
        Me.btnDatabasePath.UseVisualStyleBackColor = True
        '
        'txtDatabasePath
        '
        Me.txtDatabasePath.Location = New System.Drawing.Point(176, 153)
        Me.txtDatabasePath.Name = "txtDatabasePath"
        Me.txtDatabasePath.Size = New System.Drawing.Size(297, 20)
        Me.txtDatabasePath.TabIndex = 110
        '
        'lblDatabasePathLabel
        '
        Me.lblDatabasePathLabel.AutoSize = True
        Me.lblDatabasePathLabel.Location = New System.Drawing.Point(12, 156)
        Me.lblDatabasePathLabel.Name = "lblDatabasePathLabel"
        Me.lblDatabasePathLabel.Size = New System.Drawing.Size(103, 13)
        Me.lblDatabasePathLabel.TabIndex = 54
        Me.lblDatabasePathLabel.Text = "Database Location :"
        '
        'btnImagePoolDirectory
        '
        Me.btnImagePoolDirectory.Location = New System.Drawing.Point(471, 127)
        Me.btnImagePoolDirectory.Name = "btnImagePoolDirectory"
        Me.btnImagePoolDirectory.Size = New System.Drawing.Size(24, 20)
        Me.btnImagePoolDirectory.TabIndex = 105
        Me.btnImagePoolDirectory.Text = "..."
        Me.btnImagePoolDirectory.UseVisualStyleBackColor = True
        '
        'txtImagePoolDirectory
        '
        Me.txtImagePoolDirectory.Location = New System.Drawing.Point(176, 128)
        Me.txtImagePoolDirectory.Name = "txtImagePoolDirectory"
        Me.txtImagePoolDirectory.Size = New System.Drawing.Size(297, 20)
        Me.txtImagePoolDirectory.TabIndex = 100
        '
        'lblImagePoolDirectoryLabel
        '
        Me.lblImagePoolDirectoryLabel.AutoSize = True
        Me.lblImagePoolDirectoryLabel.Location = New System.Drawing.Point(12, 131)
        Me.lblImagePoolDirectoryLabel.Name = "lblImagePoolDirectoryLabel"
        Me.lblImagePoolDirectoryLabel.Size = New System.Drawing.Size(111, 13)
        Me.lblImagePoolDirectoryLabel.TabIndex = 51
        Me.lblImagePoolDirectoryLabel.Text = "Image Pool Directory :"
        '
        'grpPhotoEditing
        '
        Me.grpPhotoEditing.Controls.Add(Me.txtPhotoEditTopText)
        Me.grpPhotoEditing.Controls.Add(Me.chkPhotoEditTop)
        Me.grpPhotoEditing.Controls.Add(Me.chkPhotoEditRight)
        Me.grpPhotoEditing.Controls.Add(Me.chkPhotoEditLeft)
        Me.grpPhotoEditing.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpPhotoEditing.Location = New System.Drawing.Point(0, 339)
        Me.grpPhotoEditing.Name = "grpPhotoEditing"
        Me.grpPhotoEditing.Size = New System.Drawing.Size(511, 129)
        Me.grpPhotoEditing.TabIndex = 120
        Me.grpPhotoEditing.TabStop = False
        Me.grpPhotoEditing.Text = "Photo Editing"
        '
        'txtPhotoEditTopText
        '
        Me.txtPhotoEditTopText.Location = New System.Drawing.Point(35, 94)
        Me.txtPhotoEditTopText.Name = "txtPhotoEditTopText"
        Me.txtPhotoEditTopText.Size = New System.Drawing.Size(439, 20)
        Me.txtPhotoEditTopText.TabIndex = 155
        '
        'chkPhotoEditTop
        '
        Me.chkPhotoEditTop.AutoSize = True
        Me.chkPhotoEditTop.Location = New System.Drawing.Point(16, 71)
        Me.chkPhotoEditTop.Name = "chkPhotoEditTop"
        Me.chkPhotoEditTop.Size = New System.Drawing.Size(344, 17)
        Me.chkPhotoEditTop.TabIndex = 150
        Me.chkPhotoEditTop.Text = "Add the following text to the top photo banner  (Eg, company name)"
        Me.chkPhotoEditTop.UseVisualStyleBackColor = True
        '
        'chkPhotoEditRight
        '
        Me.chkPhotoEditRight.AutoSize = True
        Me.chkPhotoEditRight.Location = New System.Drawing.Point(16, 48)
        Me.chkPhotoEditRight.Name = "chkPhotoEditRight"
        Me.chkPhotoEditRight.Size = New System.Drawing.Size(254, 17)
        Me.chkPhotoEditRight.TabIndex = 140
        Me.chkPhotoEditRight.Text = "Add Date and Time to bottom right photo banner"
        Me.chkPhotoEditRight.UseVisualStyleBackColor = True
        '
        'chkPhotoEditLeft
        '
        Me.chkPhotoEditLeft.AutoSize = True
        Me.chkPhotoEditLeft.Location = New System.Drawing.Point(16, 25)
        Me.chkPhotoEditLeft.Name = "chkPhotoEditLeft"
        Me.chkPhotoEditLeft.Size = New System.Drawing.Size(254, 17)
        Me.chkPhotoEditLeft.TabIndex = 130
        Me.chkPhotoEditLeft.Text = "Add Rego and RWC to bottom left photo banner"
        Me.chkPhotoEditLeft.UseVisualStyleBackColor = True
        '
        'frmConfiguration
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(511, 518)
        Me.Controls.Add(Me.grpPhotoEditing)
        Me.Controls.Add(Me.grpDirectories)
        Me.Controls.Add(Me.grpDisplay)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpDisplay.ResumeLayout(False)
        Me.grpDisplay.PerformLayout()
        CType(Me.nudImageSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDirectories.ResumeLayout(False)
        Me.grpDirectories.PerformLayout()
        Me.grpPhotoEditing.ResumeLayout(False)
        Me.grpPhotoEditing.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlSelectionColour As System.Windows.Forms.Panel
    Friend WithEvents nudImageSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblImageSizeLabel As System.Windows.Forms.Label
    Friend WithEvents grpDirectories As System.Windows.Forms.GroupBox
    Friend WithEvents btnImageDirectory As System.Windows.Forms.Button
    Friend WithEvents txtImageDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblImageDirectory As System.Windows.Forms.Label
    Friend WithEvents btnMechanicCompanyPath As System.Windows.Forms.Button
    Friend WithEvents txtMechanicCompanyDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblMechanicCompanyDirectory As System.Windows.Forms.Label
    Friend WithEvents chkUseMechanic As System.Windows.Forms.CheckBox
    Friend WithEvents btnDatabasePath As System.Windows.Forms.Button
    Friend WithEvents txtDatabasePath As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabasePathLabel As System.Windows.Forms.Label
    Friend WithEvents btnImagePoolDirectory As System.Windows.Forms.Button
    Friend WithEvents txtImagePoolDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblImagePoolDirectoryLabel As System.Windows.Forms.Label
    Friend WithEvents fbdMechRW As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofdMechRW As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgColourPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents chkRemoveFromCamera As System.Windows.Forms.CheckBox
    Friend WithEvents grpPhotoEditing As System.Windows.Forms.GroupBox
    Friend WithEvents chkPhotoEditTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhotoEditRight As System.Windows.Forms.CheckBox
    Friend WithEvents chkPhotoEditLeft As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhotoEditTopText As System.Windows.Forms.TextBox
    Friend WithEvents cboEnlargePct As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkThumbnailsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnMechanicAppPath As System.Windows.Forms.Button
    Friend WithEvents txtMechanicAppDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblMechanicAppDirectory As System.Windows.Forms.Label
End Class
