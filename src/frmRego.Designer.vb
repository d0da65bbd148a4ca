<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRego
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
        Me.txtRego = New System.Windows.Forms.TextBox
        Me.lblModelLabel = New System.Windows.Forms.Label
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.txtModel = New System.Windows.Forms.TextBox
        Me.lblMakeLabel = New System.Windows.Forms.Label
        Me.txtMake = New System.Windows.Forms.TextBox
        Me.lblRegoLabel = New System.Windows.Forms.Label
        Me.txtCustomer = New System.Windows.Forms.TextBox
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(67, 146)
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
        Me.OK_Button.TabIndex = 50
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 60
        Me.Cancel_Button.Text = "Cancel"
        '
        'pnlRego
        '
        Me.pnlRego.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRego.Controls.Add(Me.txtRego)
        Me.pnlRego.Controls.Add(Me.lblModelLabel)
        Me.pnlRego.Controls.Add(Me.lblCustomer)
        Me.pnlRego.Controls.Add(Me.txtModel)
        Me.pnlRego.Controls.Add(Me.lblMakeLabel)
        Me.pnlRego.Controls.Add(Me.txtMake)
        Me.pnlRego.Controls.Add(Me.lblRegoLabel)
        Me.pnlRego.Controls.Add(Me.txtCustomer)
        Me.pnlRego.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRego.Location = New System.Drawing.Point(0, 0)
        Me.pnlRego.Name = "pnlRego"
        Me.pnlRego.Size = New System.Drawing.Size(225, 129)
        Me.pnlRego.TabIndex = 1
        '
        'txtRego
        '
        Me.txtRego.Location = New System.Drawing.Point(75, 10)
        Me.txtRego.Name = "txtRego"
        Me.txtRego.Size = New System.Drawing.Size(134, 20)
        Me.txtRego.TabIndex = 0
        '
        'lblModelLabel
        '
        Me.lblModelLabel.AutoSize = True
        Me.lblModelLabel.Location = New System.Drawing.Point(27, 65)
        Me.lblModelLabel.Name = "lblModelLabel"
        Me.lblModelLabel.Size = New System.Drawing.Size(42, 13)
        Me.lblModelLabel.TabIndex = 16
        Me.lblModelLabel.Text = "Model :"
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(12, 91)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(57, 13)
        Me.lblCustomer.TabIndex = 17
        Me.lblCustomer.Text = "Customer :"
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(75, 62)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(134, 20)
        Me.txtModel.TabIndex = 30
        '
        'lblMakeLabel
        '
        Me.lblMakeLabel.AutoSize = True
        Me.lblMakeLabel.Location = New System.Drawing.Point(29, 38)
        Me.lblMakeLabel.Name = "lblMakeLabel"
        Me.lblMakeLabel.Size = New System.Drawing.Size(40, 13)
        Me.lblMakeLabel.TabIndex = 15
        Me.lblMakeLabel.Text = "Make :"
        '
        'txtMake
        '
        Me.txtMake.Location = New System.Drawing.Point(75, 36)
        Me.txtMake.Name = "txtMake"
        Me.txtMake.Size = New System.Drawing.Size(134, 20)
        Me.txtMake.TabIndex = 20
        '
        'lblRegoLabel
        '
        Me.lblRegoLabel.AutoSize = True
        Me.lblRegoLabel.Location = New System.Drawing.Point(31, 13)
        Me.lblRegoLabel.Name = "lblRegoLabel"
        Me.lblRegoLabel.Size = New System.Drawing.Size(39, 13)
        Me.lblRegoLabel.TabIndex = 10
        Me.lblRegoLabel.Text = "Rego :"
        '
        'txtCustomer
        '
        Me.txtCustomer.Location = New System.Drawing.Point(75, 88)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(134, 20)
        Me.txtCustomer.TabIndex = 40
        '
        'frmRego
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(225, 187)
        Me.Controls.Add(Me.pnlRego)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRego"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update Registration Details"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlRego.ResumeLayout(False)
        Me.pnlRego.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents pnlRego As System.Windows.Forms.Panel
    Friend WithEvents lblModelLabel As System.Windows.Forms.Label
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents lblMakeLabel As System.Windows.Forms.Label
    Friend WithEvents txtMake As System.Windows.Forms.TextBox
    Friend WithEvents lblRegoLabel As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents txtRego As System.Windows.Forms.TextBox

End Class
