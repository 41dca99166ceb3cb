<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEndGame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEndGame))
        Me.lblCampaignEnded = New System.Windows.Forms.Label()
        Me.lblVictoryResult = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkIgnore = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblCampaignEnded
        '
        Me.lblCampaignEnded.AutoSize = True
        Me.lblCampaignEnded.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCampaignEnded.ForeColor = System.Drawing.Color.AliceBlue
        Me.lblCampaignEnded.Location = New System.Drawing.Point(12, 9)
        Me.lblCampaignEnded.Name = "lblCampaignEnded"
        Me.lblCampaignEnded.Size = New System.Drawing.Size(255, 24)
        Me.lblCampaignEnded.TabIndex = 0
        Me.lblCampaignEnded.Text = "The campaign has ended."
        '
        'lblVictoryResult
        '
        Me.lblVictoryResult.BackColor = System.Drawing.Color.Gainsboro
        Me.lblVictoryResult.Location = New System.Drawing.Point(12, 41)
        Me.lblVictoryResult.Name = "lblVictoryResult"
        Me.lblVictoryResult.Size = New System.Drawing.Size(475, 95)
        Me.lblVictoryResult.TabIndex = 1
        Me.lblVictoryResult.Text = "Victory Result"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(412, 156)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'chkIgnore
        '
        Me.chkIgnore.AutoSize = True
        Me.chkIgnore.ForeColor = System.Drawing.Color.AliceBlue
        Me.chkIgnore.Location = New System.Drawing.Point(12, 139)
        Me.chkIgnore.Name = "chkIgnore"
        Me.chkIgnore.Size = New System.Drawing.Size(125, 17)
        Me.chkIgnore.TabIndex = 4
        Me.chkIgnore.Text = "Ignore This Message"
        Me.chkIgnore.UseVisualStyleBackColor = True
        '
        'frmEndGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(499, 191)
        Me.Controls.Add(Me.chkIgnore)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblVictoryResult)
        Me.Controls.Add(Me.lblCampaignEnded)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEndGame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Game Ended"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCampaignEnded As System.Windows.Forms.Label
    Friend WithEvents lblVictoryResult As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkIgnore As System.Windows.Forms.CheckBox
End Class
