<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvantage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.cboExpiry = New System.Windows.Forms.ComboBox()
        Me.lblAdvName = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblExpiry = New System.Windows.Forms.Label()
        Me.pnlTurnExpiration = New System.Windows.Forms.Panel()
        Me.lblNumTurns = New System.Windows.Forms.Label()
        Me.numTurns = New System.Windows.Forms.NumericUpDown()
        Me.pnlStatusExpiration = New System.Windows.Forms.Panel()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblStatusExpire = New System.Windows.Forms.Label()
        Me.pnlBattleExpiry = New System.Windows.Forms.Panel()
        Me.optLose = New System.Windows.Forms.RadioButton()
        Me.optWin = New System.Windows.Forms.RadioButton()
        Me.lblexpiresbattle = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlTurnExpiration.SuspendLayout()
        CType(Me.numTurns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStatusExpiration.SuspendLayout()
        Me.pnlBattleExpiry.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(136, 258)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(12, 28)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(277, 20)
        Me.txtName.TabIndex = 1
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(12, 82)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(277, 69)
        Me.txtDescription.TabIndex = 2
        '
        'cboExpiry
        '
        Me.cboExpiry.FormattingEnabled = True
        Me.cboExpiry.Location = New System.Drawing.Point(12, 183)
        Me.cboExpiry.Name = "cboExpiry"
        Me.cboExpiry.Size = New System.Drawing.Size(277, 21)
        Me.cboExpiry.TabIndex = 3
        '
        'lblAdvName
        '
        Me.lblAdvName.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblAdvName.Location = New System.Drawing.Point(9, 9)
        Me.lblAdvName.Name = "lblAdvName"
        Me.lblAdvName.Size = New System.Drawing.Size(296, 16)
        Me.lblAdvName.TabIndex = 5
        Me.lblAdvName.Text = "Advantage Name"
        Me.lblAdvName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblDesc.Location = New System.Drawing.Point(9, 63)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(296, 16)
        Me.lblDesc.TabIndex = 6
        Me.lblDesc.Text = "Description"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExpiry
        '
        Me.lblExpiry.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblExpiry.Location = New System.Drawing.Point(9, 164)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.Size = New System.Drawing.Size(296, 16)
        Me.lblExpiry.TabIndex = 7
        Me.lblExpiry.Text = "Advantage Expiry"
        Me.lblExpiry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTurnExpiration
        '
        Me.pnlTurnExpiration.Controls.Add(Me.lblNumTurns)
        Me.pnlTurnExpiration.Controls.Add(Me.numTurns)
        Me.pnlTurnExpiration.Location = New System.Drawing.Point(12, 210)
        Me.pnlTurnExpiration.Name = "pnlTurnExpiration"
        Me.pnlTurnExpiration.Size = New System.Drawing.Size(293, 43)
        Me.pnlTurnExpiration.TabIndex = 0
        Me.pnlTurnExpiration.Visible = False
        '
        'lblNumTurns
        '
        Me.lblNumTurns.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblNumTurns.Location = New System.Drawing.Point(10, 0)
        Me.lblNumTurns.Name = "lblNumTurns"
        Me.lblNumTurns.Size = New System.Drawing.Size(283, 16)
        Me.lblNumTurns.TabIndex = 8
        Me.lblNumTurns.Text = "Expires in 'x' turns"
        Me.lblNumTurns.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numTurns
        '
        Me.numTurns.Location = New System.Drawing.Point(13, 19)
        Me.numTurns.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numTurns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTurns.Name = "numTurns"
        Me.numTurns.Size = New System.Drawing.Size(143, 20)
        Me.numTurns.TabIndex = 0
        Me.numTurns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTurns.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pnlStatusExpiration
        '
        Me.pnlStatusExpiration.Controls.Add(Me.cboStatus)
        Me.pnlStatusExpiration.Controls.Add(Me.lblStatusExpire)
        Me.pnlStatusExpiration.Location = New System.Drawing.Point(12, 211)
        Me.pnlStatusExpiration.Name = "pnlStatusExpiration"
        Me.pnlStatusExpiration.Size = New System.Drawing.Size(293, 45)
        Me.pnlStatusExpiration.TabIndex = 8
        Me.pnlStatusExpiration.Visible = False
        '
        'cboStatus
        '
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(13, 18)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(143, 21)
        Me.cboStatus.TabIndex = 11
        '
        'lblStatusExpire
        '
        Me.lblStatusExpire.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblStatusExpire.Location = New System.Drawing.Point(10, -1)
        Me.lblStatusExpire.Name = "lblStatusExpire"
        Me.lblStatusExpire.Size = New System.Drawing.Size(283, 16)
        Me.lblStatusExpire.TabIndex = 10
        Me.lblStatusExpire.Text = "Expires if status is not 'status'"
        Me.lblStatusExpire.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBattleExpiry
        '
        Me.pnlBattleExpiry.Controls.Add(Me.optLose)
        Me.pnlBattleExpiry.Controls.Add(Me.optWin)
        Me.pnlBattleExpiry.Controls.Add(Me.lblexpiresbattle)
        Me.pnlBattleExpiry.Location = New System.Drawing.Point(12, 208)
        Me.pnlBattleExpiry.Name = "pnlBattleExpiry"
        Me.pnlBattleExpiry.Size = New System.Drawing.Size(293, 45)
        Me.pnlBattleExpiry.TabIndex = 9
        Me.pnlBattleExpiry.Visible = False
        '
        'optLose
        '
        Me.optLose.AutoSize = True
        Me.optLose.BackColor = System.Drawing.Color.Black
        Me.optLose.ForeColor = System.Drawing.Color.White
        Me.optLose.Location = New System.Drawing.Point(108, 18)
        Me.optLose.Name = "optLose"
        Me.optLose.Size = New System.Drawing.Size(53, 17)
        Me.optLose.TabIndex = 12
        Me.optLose.Text = "Loses"
        Me.optLose.UseVisualStyleBackColor = False
        '
        'optWin
        '
        Me.optWin.AutoSize = True
        Me.optWin.Checked = True
        Me.optWin.ForeColor = System.Drawing.Color.White
        Me.optWin.Location = New System.Drawing.Point(13, 18)
        Me.optWin.Name = "optWin"
        Me.optWin.Size = New System.Drawing.Size(49, 17)
        Me.optWin.TabIndex = 11
        Me.optWin.TabStop = True
        Me.optWin.Text = "Wins"
        Me.optWin.UseVisualStyleBackColor = True
        '
        'lblexpiresbattle
        '
        Me.lblexpiresbattle.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblexpiresbattle.Location = New System.Drawing.Point(10, -1)
        Me.lblexpiresbattle.Name = "lblexpiresbattle"
        Me.lblexpiresbattle.Size = New System.Drawing.Size(283, 16)
        Me.lblexpiresbattle.TabIndex = 10
        Me.lblexpiresbattle.Text = "Expires if battlegroup wins a battle"
        Me.lblexpiresbattle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(217, 258)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmAdvantage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(301, 285)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlBattleExpiry)
        Me.Controls.Add(Me.pnlStatusExpiration)
        Me.Controls.Add(Me.pnlTurnExpiration)
        Me.Controls.Add(Me.lblExpiry)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblAdvName)
        Me.Controls.Add(Me.cboExpiry)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAdvantage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Advantage"
        Me.pnlTurnExpiration.ResumeLayout(False)
        CType(Me.numTurns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStatusExpiration.ResumeLayout(False)
        Me.pnlBattleExpiry.ResumeLayout(False)
        Me.pnlBattleExpiry.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cboExpiry As System.Windows.Forms.ComboBox
    Friend WithEvents lblAdvName As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblExpiry As System.Windows.Forms.Label
    Friend WithEvents pnlTurnExpiration As System.Windows.Forms.Panel
    Friend WithEvents lblNumTurns As System.Windows.Forms.Label
    Friend WithEvents numTurns As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlStatusExpiration As System.Windows.Forms.Panel
    Friend WithEvents lblStatusExpire As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents pnlBattleExpiry As System.Windows.Forms.Panel
    Friend WithEvents lblexpiresbattle As System.Windows.Forms.Label
    Friend WithEvents optLose As System.Windows.Forms.RadioButton
    Friend WithEvents optWin As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
