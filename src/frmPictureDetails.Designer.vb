<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictureDetails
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblPictureID = New System.Windows.Forms.Label()
        Me.txtPictureID = New System.Windows.Forms.TextBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblRego = New System.Windows.Forms.Label()
        Me.txtRego = New System.Windows.Forms.TextBox()
        Me.lblRWC = New System.Windows.Forms.Label()
        Me.txtRWC = New System.Windows.Forms.TextBox()
        Me.lblFileTimeStamp = New System.Windows.Forms.Label()
        Me.txtFileTimeStamp = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(12, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 0
        '
        'lblPictureID
        '
        Me.lblPictureID.AutoSize = True
        Me.lblPictureID.Location = New System.Drawing.Point(12, 43)
        Me.lblPictureID.Name = "lblPictureID"
        Me.lblPictureID.Size = New System.Drawing.Size(80, 13)
        Me.lblPictureID.TabIndex = 1
        Me.lblPictureID.Text = "Picture ID"
        '
        'txtPictureID
        '
        Me.txtPictureID.Location = New System.Drawing.Point(110, 40)
        Me.txtPictureID.Name = "txtPictureID"
        Me.txtPictureID.ReadOnly = True
        Me.txtPictureID.Size = New System.Drawing.Size(360, 20)
        Me.txtPictureID.TabIndex = 2
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Location = New System.Drawing.Point(12, 69)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(80, 13)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "File name"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(110, 66)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(360, 20)
        Me.txtFileName.TabIndex = 4
        '
        'lblRego
        '
        Me.lblRego.AutoSize = True
        Me.lblRego.Location = New System.Drawing.Point(12, 95)
        Me.lblRego.Name = "lblRego"
        Me.lblRego.Size = New System.Drawing.Size(80, 13)
        Me.lblRego.TabIndex = 5
        Me.lblRego.Text = "Registration"
        '
        'txtRego
        '
        Me.txtRego.Location = New System.Drawing.Point(110, 92)
        Me.txtRego.Name = "txtRego"
        Me.txtRego.ReadOnly = True
        Me.txtRego.Size = New System.Drawing.Size(360, 20)
        Me.txtRego.TabIndex = 6
        '
        'lblRWC
        '
        Me.lblRWC.AutoSize = True
        Me.lblRWC.Location = New System.Drawing.Point(12, 121)
        Me.lblRWC.Name = "lblRWC"
        Me.lblRWC.Size = New System.Drawing.Size(80, 13)
        Me.lblRWC.TabIndex = 7
        Me.lblRWC.Text = "RWC"
        '
        'txtRWC
        '
        Me.txtRWC.Location = New System.Drawing.Point(110, 118)
        Me.txtRWC.Name = "txtRWC"
        Me.txtRWC.ReadOnly = True
        Me.txtRWC.Size = New System.Drawing.Size(360, 20)
        Me.txtRWC.TabIndex = 8
        '
        'lblFileTimeStamp
        '
        Me.lblFileTimeStamp.AutoSize = True
        Me.lblFileTimeStamp.Location = New System.Drawing.Point(12, 147)
        Me.lblFileTimeStamp.Name = "lblFileTimeStamp"
        Me.lblFileTimeStamp.Size = New System.Drawing.Size(80, 13)
        Me.lblFileTimeStamp.TabIndex = 9
        Me.lblFileTimeStamp.Text = "File time stamp"
        '
        'txtFileTimeStamp
        '
        Me.txtFileTimeStamp.Location = New System.Drawing.Point(110, 144)
        Me.txtFileTimeStamp.Name = "txtFileTimeStamp"
        Me.txtFileTimeStamp.ReadOnly = True
        Me.txtFileTimeStamp.Size = New System.Drawing.Size(360, 20)
        Me.txtFileTimeStamp.TabIndex = 10
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OK_Button.Location = New System.Drawing.Point(395, 176)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 11
        Me.OK_Button.Text = "OK"
        '
        'frmPictureDetails
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(482, 211)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.lblPictureID)
        Me.Controls.Add(Me.txtPictureID)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.lblRego)
        Me.Controls.Add(Me.txtRego)
        Me.Controls.Add(Me.lblRWC)
        Me.Controls.Add(Me.txtRWC)
        Me.Controls.Add(Me.lblFileTimeStamp)
        Me.Controls.Add(Me.txtFileTimeStamp)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPictureDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Picture Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblPictureID As System.Windows.Forms.Label
    Friend WithEvents txtPictureID As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblRego As System.Windows.Forms.Label
    Friend WithEvents txtRego As System.Windows.Forms.TextBox
    Friend WithEvents lblRWC As System.Windows.Forms.Label
    Friend WithEvents txtRWC As System.Windows.Forms.TextBox
    Friend WithEvents lblFileTimeStamp As System.Windows.Forms.Label
    Friend WithEvents txtFileTimeStamp As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button

End Class
