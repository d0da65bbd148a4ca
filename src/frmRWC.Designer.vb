<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRWC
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.pnlRego = New System.Windows.Forms.Panel
        Me.txtRWC = New System.Windows.Forms.TextBox
        Me.lblModelLabel = New System.Windows.Forms.Label
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.lblMakeLabel = New System.Windows.Forms.Label
        Me.lblRWC = New System.Windows.Forms.Label
        Me.dtpFirstVisit = New System.Windows.Forms.DateTimePicker
        Me.dtpSecondVisit = New System.Windows.Forms.DateTimePicker
        Me.chkPassed = New System.Windows.Forms.CheckBox
        Me.txtFirstVisit = New System.Windows.Forms.TextBox
        Me.txtSecondVisit = New System.Windows.Forms.TextBox
        Me.chkCancelled = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCancelledReason = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlRego.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(161, 212)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'pnlRego
        '
        Me.pnlRego.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRego.Controls.Add(Me.txtCancelledReason)
        Me.pnlRego.Controls.Add(Me.Label2)
        Me.pnlRego.Controls.Add(Me.chkCancelled)
        Me.pnlRego.Controls.Add(Me.Label1)
        Me.pnlRego.Controls.Add(Me.txtSecondVisit)
        Me.pnlRego.Controls.Add(Me.txtFirstVisit)
        Me.pnlRego.Controls.Add(Me.chkPassed)
        Me.pnlRego.Controls.Add(Me.dtpSecondVisit)
        Me.pnlRego.Controls.Add(Me.dtpFirstVisit)
        Me.pnlRego.Controls.Add(Me.txtRWC)
        Me.pnlRego.Controls.Add(Me.lblModelLabel)
        Me.pnlRego.Controls.Add(Me.lblCustomer)
        Me.pnlRego.Controls.Add(Me.lblMakeLabel)
        Me.pnlRego.Controls.Add(Me.lblRWC)
        Me.pnlRego.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRego.Location = New System.Drawing.Point(0, 0)
        Me.pnlRego.Name = "pnlRego"
        Me.pnlRego.Size = New System.Drawing.Size(319, 197)
        Me.pnlRego.TabIndex = 2
        '
        'txtRWC
        '
        Me.txtRWC.Location = New System.Drawing.Point(82, 10)
        Me.txtRWC.Name = "txtRWC"
        Me.txtRWC.ReadOnly = True
        Me.txtRWC.Size = New System.Drawing.Size(106, 20)
        Me.txtRWC.TabIndex = 0
        '
        'lblModelLabel
        '
        Me.lblModelLabel.AutoSize = True
        Me.lblModelLabel.Location = New System.Drawing.Point(3, 71)
        Me.lblModelLabel.Name = "lblModelLabel"
        Me.lblModelLabel.Size = New System.Drawing.Size(72, 13)
        Me.lblModelLabel.TabIndex = 16
        Me.lblModelLabel.Text = "Second Visit :"
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(27, 100)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(48, 13)
        Me.lblCustomer.TabIndex = 17
        Me.lblCustomer.Text = "Passed :"
        '
        'lblMakeLabel
        '
        Me.lblMakeLabel.AutoSize = True
        Me.lblMakeLabel.Location = New System.Drawing.Point(21, 42)
        Me.lblMakeLabel.Name = "lblMakeLabel"
        Me.lblMakeLabel.Size = New System.Drawing.Size(54, 13)
        Me.lblMakeLabel.TabIndex = 15
        Me.lblMakeLabel.Text = "First Visit :"
        '
        'lblRWC
        '
        Me.lblRWC.AutoSize = True
        Me.lblRWC.Location = New System.Drawing.Point(36, 13)
        Me.lblRWC.Name = "lblRWC"
        Me.lblRWC.Size = New System.Drawing.Size(39, 13)
        Me.lblRWC.TabIndex = 10
        Me.lblRWC.Text = "RWC :"
        '
        'dtpFirstVisit
        '
        Me.dtpFirstVisit.Location = New System.Drawing.Point(81, 39)
        Me.dtpFirstVisit.Name = "dtpFirstVisit"
        Me.dtpFirstVisit.Size = New System.Drawing.Size(107, 20)
        Me.dtpFirstVisit.TabIndex = 3
        '
        'dtpSecondVisit
        '
        Me.dtpSecondVisit.Location = New System.Drawing.Point(81, 65)
        Me.dtpSecondVisit.Name = "dtpSecondVisit"
        Me.dtpSecondVisit.Size = New System.Drawing.Size(107, 20)
        Me.dtpSecondVisit.TabIndex = 18
        '
        'chkPassed
        '
        Me.chkPassed.AutoSize = True
        Me.chkPassed.Location = New System.Drawing.Point(82, 100)
        Me.chkPassed.Name = "chkPassed"
        Me.chkPassed.Size = New System.Drawing.Size(15, 14)
        Me.chkPassed.TabIndex = 19
        Me.chkPassed.UseVisualStyleBackColor = True
        '
        'txtFirstVisit
        '
        Me.txtFirstVisit.Location = New System.Drawing.Point(82, 39)
        Me.txtFirstVisit.Name = "txtFirstVisit"
        Me.txtFirstVisit.Size = New System.Drawing.Size(90, 20)
        Me.txtFirstVisit.TabIndex = 20
        '
        'txtSecondVisit
        '
        Me.txtSecondVisit.Location = New System.Drawing.Point(82, 65)
        Me.txtSecondVisit.Name = "txtSecondVisit"
        Me.txtSecondVisit.Size = New System.Drawing.Size(90, 20)
        Me.txtSecondVisit.TabIndex = 21
        '
        'chkCancelled
        '
        Me.chkCancelled.AutoSize = True
        Me.chkCancelled.Location = New System.Drawing.Point(82, 125)
        Me.chkCancelled.Name = "chkCancelled"
        Me.chkCancelled.Size = New System.Drawing.Size(15, 14)
        Me.chkCancelled.TabIndex = 23
        Me.chkCancelled.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Cancelled :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Reason for cancellation :"
        '
        'txtCancelledReason
        '
        Me.txtCancelledReason.Location = New System.Drawing.Point(18, 166)
        Me.txtCancelledReason.Name = "txtCancelledReason"
        Me.txtCancelledReason.Size = New System.Drawing.Size(288, 20)
        Me.txtCancelledReason.TabIndex = 25
        '
        'frmRWC
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(319, 253)
        Me.Controls.Add(Me.pnlRego)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRWC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit RWC"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlRego.ResumeLayout(False)
        Me.pnlRego.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pnlRego As System.Windows.Forms.Panel
    Friend WithEvents txtRWC As System.Windows.Forms.TextBox
    Friend WithEvents lblModelLabel As System.Windows.Forms.Label
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblMakeLabel As System.Windows.Forms.Label
    Friend WithEvents lblRWC As System.Windows.Forms.Label
    Friend WithEvents dtpFirstVisit As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPassed As System.Windows.Forms.CheckBox
    Friend WithEvents dtpSecondVisit As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFirstVisit As System.Windows.Forms.TextBox
    Friend WithEvents txtSecondVisit As System.Windows.Forms.TextBox
    Friend WithEvents chkCancelled As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCancelledReason As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
