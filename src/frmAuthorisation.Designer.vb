<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuthorisation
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
        Me.btnAuthorise = New System.Windows.Forms.Button
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.pnlAuthorisation = New System.Windows.Forms.Panel
        Me.lblExpiryDate = New System.Windows.Forms.Label
        Me.lblExpiryText = New System.Windows.Forms.Label
        Me.lblCharacter6 = New System.Windows.Forms.Label
        Me.lblCharacter5 = New System.Windows.Forms.Label
        Me.lblCharacter4 = New System.Windows.Forms.Label
        Me.lblCharacter3 = New System.Windows.Forms.Label
        Me.lblCharacter2 = New System.Windows.Forms.Label
        Me.lblCharacter1 = New System.Windows.Forms.Label
        Me.txtNumber6 = New System.Windows.Forms.TextBox
        Me.txtNumber5 = New System.Windows.Forms.TextBox
        Me.txtNumber4 = New System.Windows.Forms.TextBox
        Me.txtNumber3 = New System.Windows.Forms.TextBox
        Me.txtNumber2 = New System.Windows.Forms.TextBox
        Me.txtNumber1 = New System.Windows.Forms.TextBox
        Me.btnExtendTrial = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlAuthorisation.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnAuthorise, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Exit, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(22, 321)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnAuthorise
        '
        Me.btnAuthorise.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAuthorise.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAuthorise.Location = New System.Drawing.Point(3, 3)
        Me.btnAuthorise.Name = "btnAuthorise"
        Me.btnAuthorise.Size = New System.Drawing.Size(67, 23)
        Me.btnAuthorise.TabIndex = 0
        Me.btnAuthorise.Text = "Authorise"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Exit.Location = New System.Drawing.Point(76, 3)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(67, 23)
        Me.btn_Exit.TabIndex = 1
        Me.btn_Exit.Text = "Exit"
        '
        'pnlAuthorisation
        '
        Me.pnlAuthorisation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAuthorisation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAuthorisation.Controls.Add(Me.btnExtendTrial)
        Me.pnlAuthorisation.Controls.Add(Me.lblExpiryDate)
        Me.pnlAuthorisation.Controls.Add(Me.lblExpiryText)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter6)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter5)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter4)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter3)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter2)
        Me.pnlAuthorisation.Controls.Add(Me.lblCharacter1)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber6)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber5)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber4)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber3)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber2)
        Me.pnlAuthorisation.Controls.Add(Me.txtNumber1)
        Me.pnlAuthorisation.Location = New System.Drawing.Point(3, 3)
        Me.pnlAuthorisation.Name = "pnlAuthorisation"
        Me.pnlAuthorisation.Size = New System.Drawing.Size(172, 312)
        Me.pnlAuthorisation.TabIndex = 1
        '
        'lblExpiryDate
        '
        Me.lblExpiryDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExpiryDate.AutoSize = True
        Me.lblExpiryDate.Location = New System.Drawing.Point(50, 253)
        Me.lblExpiryDate.Name = "lblExpiryDate"
        Me.lblExpiryDate.Size = New System.Drawing.Size(32, 13)
        Me.lblExpiryDate.TabIndex = 13
        Me.lblExpiryDate.Text = "{n/a}"
        Me.lblExpiryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExpiryText
        '
        Me.lblExpiryText.AutoSize = True
        Me.lblExpiryText.Location = New System.Drawing.Point(18, 231)
        Me.lblExpiryText.Name = "lblExpiryText"
        Me.lblExpiryText.Size = New System.Drawing.Size(64, 13)
        Me.lblExpiryText.TabIndex = 12
        Me.lblExpiryText.Text = "Expiry Date:"
        '
        'lblCharacter6
        '
        Me.lblCharacter6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter6.AutoSize = True
        Me.lblCharacter6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter6.Location = New System.Drawing.Point(137, 187)
        Me.lblCharacter6.Name = "lblCharacter6"
        Me.lblCharacter6.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter6.TabIndex = 11
        Me.lblCharacter6.Text = "A"
        '
        'lblCharacter5
        '
        Me.lblCharacter5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter5.AutoSize = True
        Me.lblCharacter5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter5.Location = New System.Drawing.Point(137, 152)
        Me.lblCharacter5.Name = "lblCharacter5"
        Me.lblCharacter5.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter5.TabIndex = 10
        Me.lblCharacter5.Text = "A"
        '
        'lblCharacter4
        '
        Me.lblCharacter4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter4.AutoSize = True
        Me.lblCharacter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter4.Location = New System.Drawing.Point(137, 117)
        Me.lblCharacter4.Name = "lblCharacter4"
        Me.lblCharacter4.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter4.TabIndex = 9
        Me.lblCharacter4.Text = "A"
        '
        'lblCharacter3
        '
        Me.lblCharacter3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter3.AutoSize = True
        Me.lblCharacter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter3.Location = New System.Drawing.Point(137, 82)
        Me.lblCharacter3.Name = "lblCharacter3"
        Me.lblCharacter3.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter3.TabIndex = 8
        Me.lblCharacter3.Text = "A"
        '
        'lblCharacter2
        '
        Me.lblCharacter2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter2.AutoSize = True
        Me.lblCharacter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter2.Location = New System.Drawing.Point(137, 47)
        Me.lblCharacter2.Name = "lblCharacter2"
        Me.lblCharacter2.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter2.TabIndex = 7
        Me.lblCharacter2.Text = "A"
        '
        'lblCharacter1
        '
        Me.lblCharacter1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacter1.AutoSize = True
        Me.lblCharacter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharacter1.Location = New System.Drawing.Point(137, 12)
        Me.lblCharacter1.Name = "lblCharacter1"
        Me.lblCharacter1.Size = New System.Drawing.Size(24, 24)
        Me.lblCharacter1.TabIndex = 6
        Me.lblCharacter1.Text = "A"
        '
        'txtNumber6
        '
        Me.txtNumber6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber6.Location = New System.Drawing.Point(8, 184)
        Me.txtNumber6.MaxLength = 10
        Me.txtNumber6.Name = "txtNumber6"
        Me.txtNumber6.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber6.TabIndex = 5
        Me.txtNumber6.Text = "1234567890"
        Me.txtNumber6.WordWrap = False
        '
        'txtNumber5
        '
        Me.txtNumber5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber5.Location = New System.Drawing.Point(8, 149)
        Me.txtNumber5.MaxLength = 10
        Me.txtNumber5.Name = "txtNumber5"
        Me.txtNumber5.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber5.TabIndex = 4
        Me.txtNumber5.Text = "1234567890"
        Me.txtNumber5.WordWrap = False
        '
        'txtNumber4
        '
        Me.txtNumber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber4.Location = New System.Drawing.Point(7, 114)
        Me.txtNumber4.MaxLength = 10
        Me.txtNumber4.Name = "txtNumber4"
        Me.txtNumber4.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber4.TabIndex = 3
        Me.txtNumber4.Text = "1234567890"
        Me.txtNumber4.WordWrap = False
        '
        'txtNumber3
        '
        Me.txtNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber3.Location = New System.Drawing.Point(8, 79)
        Me.txtNumber3.MaxLength = 10
        Me.txtNumber3.Name = "txtNumber3"
        Me.txtNumber3.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber3.TabIndex = 2
        Me.txtNumber3.Text = "1234567890"
        Me.txtNumber3.WordWrap = False
        '
        'txtNumber2
        '
        Me.txtNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber2.Location = New System.Drawing.Point(8, 44)
        Me.txtNumber2.MaxLength = 10
        Me.txtNumber2.Name = "txtNumber2"
        Me.txtNumber2.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber2.TabIndex = 1
        Me.txtNumber2.Text = "1234567890"
        Me.txtNumber2.WordWrap = False
        '
        'txtNumber1
        '
        Me.txtNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber1.Location = New System.Drawing.Point(8, 8)
        Me.txtNumber1.MaxLength = 10
        Me.txtNumber1.Name = "txtNumber1"
        Me.txtNumber1.ReadOnly = True
        Me.txtNumber1.Size = New System.Drawing.Size(122, 29)
        Me.txtNumber1.TabIndex = 0
        Me.txtNumber1.TabStop = False
        Me.txtNumber1.Text = "1234567890"
        Me.txtNumber1.WordWrap = False
        '
        'btnExtendTrial
        '
        Me.btnExtendTrial.Location = New System.Drawing.Point(21, 280)
        Me.btnExtendTrial.Name = "btnExtendTrial"
        Me.btnExtendTrial.Size = New System.Drawing.Size(127, 23)
        Me.btnExtendTrial.TabIndex = 14
        Me.btnExtendTrial.Text = "Extend Trial Period"
        Me.btnExtendTrial.UseVisualStyleBackColor = True
        '
        'frmAuthorisation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Exit
        Me.ClientSize = New System.Drawing.Size(180, 362)
        Me.Controls.Add(Me.pnlAuthorisation)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuthorisation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Authorisation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlAuthorisation.ResumeLayout(False)
        Me.pnlAuthorisation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAuthorise As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents pnlAuthorisation As System.Windows.Forms.Panel
    Friend WithEvents lblCharacter6 As System.Windows.Forms.Label
    Friend WithEvents lblCharacter5 As System.Windows.Forms.Label
    Friend WithEvents lblCharacter4 As System.Windows.Forms.Label
    Friend WithEvents lblCharacter3 As System.Windows.Forms.Label
    Friend WithEvents lblCharacter2 As System.Windows.Forms.Label
    Friend WithEvents lblCharacter1 As System.Windows.Forms.Label
    Friend WithEvents txtNumber6 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber5 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents lblExpiryDate As System.Windows.Forms.Label
    Friend WithEvents lblExpiryText As System.Windows.Forms.Label
    Friend WithEvents btnExtendTrial As System.Windows.Forms.Button

End Class
