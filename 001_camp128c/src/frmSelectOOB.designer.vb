<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectOOB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectOOB))
        Me.pnlStuff = New System.Windows.Forms.Panel()
        Me.lblMovementType = New System.Windows.Forms.Label()
        Me.lblMType = New System.Windows.Forms.Label()
        Me.lblMoveSpeedLabel = New System.Windows.Forms.Label()
        Me.lblMoveSpeed = New System.Windows.Forms.Label()
        Me.lblBGPV = New System.Windows.Forms.Label()
        Me.lblPointValue = New System.Windows.Forms.Label()
        Me.lblBGICO = New System.Windows.Forms.Label()
        Me.lblUnitsInBG = New System.Windows.Forms.Label()
        Me.lblAvailableBGs = New System.Windows.Forms.Label()
        Me.picBG = New System.Windows.Forms.PictureBox()
        Me.lstUnits = New System.Windows.Forms.ListView()
        Me.tvwOOB = New System.Windows.Forms.TreeView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDepZonePVlabel = New System.Windows.Forms.Label()
        Me.lblDepZonePV = New System.Windows.Forms.Label()
        Me.lblFactPVlabel = New System.Windows.Forms.Label()
        Me.lblFactionPV = New System.Windows.Forms.Label()
        Me.btnDeploy = New System.Windows.Forms.Button()
        Me.pnlStuff.SuspendLayout()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStuff
        '
        Me.pnlStuff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStuff.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.pnlStuff.Controls.Add(Me.lblMovementType)
        Me.pnlStuff.Controls.Add(Me.lblMType)
        Me.pnlStuff.Controls.Add(Me.lblMoveSpeedLabel)
        Me.pnlStuff.Controls.Add(Me.lblMoveSpeed)
        Me.pnlStuff.Controls.Add(Me.lblBGPV)
        Me.pnlStuff.Controls.Add(Me.lblPointValue)
        Me.pnlStuff.Controls.Add(Me.lblBGICO)
        Me.pnlStuff.Controls.Add(Me.lblUnitsInBG)
        Me.pnlStuff.Controls.Add(Me.lblAvailableBGs)
        Me.pnlStuff.Controls.Add(Me.picBG)
        Me.pnlStuff.Controls.Add(Me.lstUnits)
        Me.pnlStuff.Controls.Add(Me.tvwOOB)
        Me.pnlStuff.Location = New System.Drawing.Point(12, 12)
        Me.pnlStuff.Name = "pnlStuff"
        Me.pnlStuff.Size = New System.Drawing.Size(380, 393)
        Me.pnlStuff.TabIndex = 0
        '
        'lblMovementType
        '
        Me.lblMovementType.AutoSize = True
        Me.lblMovementType.Location = New System.Drawing.Point(66, 366)
        Me.lblMovementType.Name = "lblMovementType"
        Me.lblMovementType.Size = New System.Drawing.Size(84, 13)
        Me.lblMovementType.TabIndex = 11
        Me.lblMovementType.Text = "Movement Type"
        '
        'lblMType
        '
        Me.lblMType.BackColor = System.Drawing.Color.Olive
        Me.lblMType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMType.ForeColor = System.Drawing.Color.Yellow
        Me.lblMType.Location = New System.Drawing.Point(3, 361)
        Me.lblMType.Name = "lblMType"
        Me.lblMType.Size = New System.Drawing.Size(57, 23)
        Me.lblMType.TabIndex = 10
        Me.lblMType.Text = "0"
        Me.lblMType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoveSpeedLabel
        '
        Me.lblMoveSpeedLabel.AutoSize = True
        Me.lblMoveSpeedLabel.Location = New System.Drawing.Point(66, 344)
        Me.lblMoveSpeedLabel.Name = "lblMoveSpeedLabel"
        Me.lblMoveSpeedLabel.Size = New System.Drawing.Size(91, 13)
        Me.lblMoveSpeedLabel.TabIndex = 9
        Me.lblMoveSpeedLabel.Text = "Movement Speed"
        '
        'lblMoveSpeed
        '
        Me.lblMoveSpeed.BackColor = System.Drawing.Color.Olive
        Me.lblMoveSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveSpeed.ForeColor = System.Drawing.Color.Yellow
        Me.lblMoveSpeed.Location = New System.Drawing.Point(3, 339)
        Me.lblMoveSpeed.Name = "lblMoveSpeed"
        Me.lblMoveSpeed.Size = New System.Drawing.Size(57, 23)
        Me.lblMoveSpeed.TabIndex = 8
        Me.lblMoveSpeed.Text = "0"
        Me.lblMoveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBGPV
        '
        Me.lblBGPV.AutoSize = True
        Me.lblBGPV.Location = New System.Drawing.Point(66, 322)
        Me.lblBGPV.Name = "lblBGPV"
        Me.lblBGPV.Size = New System.Drawing.Size(79, 13)
        Me.lblBGPV.TabIndex = 7
        Me.lblBGPV.Text = "BG Point Value"
        '
        'lblPointValue
        '
        Me.lblPointValue.BackColor = System.Drawing.Color.Olive
        Me.lblPointValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPointValue.ForeColor = System.Drawing.Color.Yellow
        Me.lblPointValue.Location = New System.Drawing.Point(3, 317)
        Me.lblPointValue.Name = "lblPointValue"
        Me.lblPointValue.Size = New System.Drawing.Size(57, 23)
        Me.lblPointValue.TabIndex = 6
        Me.lblPointValue.Text = "0"
        Me.lblPointValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBGICO
        '
        Me.lblBGICO.AutoSize = True
        Me.lblBGICO.Location = New System.Drawing.Point(66, 286)
        Me.lblBGICO.Name = "lblBGICO"
        Me.lblBGICO.Size = New System.Drawing.Size(85, 13)
        Me.lblBGICO.TabIndex = 5
        Me.lblBGICO.Text = "Battlegroup Icon"
        '
        'lblUnitsInBG
        '
        Me.lblUnitsInBG.BackColor = System.Drawing.Color.OliveDrab
        Me.lblUnitsInBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnitsInBG.Location = New System.Drawing.Point(193, 21)
        Me.lblUnitsInBG.Name = "lblUnitsInBG"
        Me.lblUnitsInBG.Size = New System.Drawing.Size(183, 23)
        Me.lblUnitsInBG.TabIndex = 4
        Me.lblUnitsInBG.Text = "Units In Battlegroup"
        Me.lblUnitsInBG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAvailableBGs
        '
        Me.lblAvailableBGs.BackColor = System.Drawing.Color.OliveDrab
        Me.lblAvailableBGs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAvailableBGs.Location = New System.Drawing.Point(3, 21)
        Me.lblAvailableBGs.Name = "lblAvailableBGs"
        Me.lblAvailableBGs.Size = New System.Drawing.Size(184, 23)
        Me.lblAvailableBGs.TabIndex = 3
        Me.lblAvailableBGs.Text = "Battlegroups"
        Me.lblAvailableBGs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picBG
        '
        Me.picBG.BackColor = System.Drawing.Color.Black
        Me.picBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG.Location = New System.Drawing.Point(15, 276)
        Me.picBG.Name = "picBG"
        Me.picBG.Size = New System.Drawing.Size(32, 32)
        Me.picBG.TabIndex = 2
        Me.picBG.TabStop = False
        '
        'lstUnits
        '
        Me.lstUnits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUnits.Location = New System.Drawing.Point(193, 43)
        Me.lstUnits.Name = "lstUnits"
        Me.lstUnits.Size = New System.Drawing.Size(183, 347)
        Me.lstUnits.TabIndex = 1
        Me.lstUnits.UseCompatibleStateImageBehavior = False
        Me.lstUnits.View = System.Windows.Forms.View.List
        '
        'tvwOOB
        '
        Me.tvwOOB.Location = New System.Drawing.Point(3, 43)
        Me.tvwOOB.Name = "tvwOOB"
        Me.tvwOOB.Size = New System.Drawing.Size(184, 227)
        Me.tvwOOB.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(236, 520)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Add"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(317, 520)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Panel1.Controls.Add(Me.lblDepZonePVlabel)
        Me.Panel1.Controls.Add(Me.lblDepZonePV)
        Me.Panel1.Controls.Add(Me.lblFactPVlabel)
        Me.Panel1.Controls.Add(Me.lblFactionPV)
        Me.Panel1.Location = New System.Drawing.Point(12, 411)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 100)
        Me.Panel1.TabIndex = 2
        '
        'lblDepZonePVlabel
        '
        Me.lblDepZonePVlabel.AutoSize = True
        Me.lblDepZonePVlabel.Location = New System.Drawing.Point(82, 35)
        Me.lblDepZonePVlabel.Name = "lblDepZonePVlabel"
        Me.lblDepZonePVlabel.Size = New System.Drawing.Size(176, 13)
        Me.lblDepZonePVlabel.TabIndex = 13
        Me.lblDepZonePVlabel.Text = "Deployment Zone Points Remaining"
        '
        'lblDepZonePV
        '
        Me.lblDepZonePV.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblDepZonePV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDepZonePV.ForeColor = System.Drawing.Color.Yellow
        Me.lblDepZonePV.Location = New System.Drawing.Point(3, 30)
        Me.lblDepZonePV.Name = "lblDepZonePV"
        Me.lblDepZonePV.Size = New System.Drawing.Size(75, 23)
        Me.lblDepZonePV.TabIndex = 12
        Me.lblDepZonePV.Text = "0"
        Me.lblDepZonePV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFactPVlabel
        '
        Me.lblFactPVlabel.AutoSize = True
        Me.lblFactPVlabel.Location = New System.Drawing.Point(82, 13)
        Me.lblFactPVlabel.Name = "lblFactPVlabel"
        Me.lblFactPVlabel.Size = New System.Drawing.Size(127, 13)
        Me.lblFactPVlabel.TabIndex = 11
        Me.lblFactPVlabel.Text = "Faction Points Remaining"
        '
        'lblFactionPV
        '
        Me.lblFactionPV.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblFactionPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFactionPV.ForeColor = System.Drawing.Color.Yellow
        Me.lblFactionPV.Location = New System.Drawing.Point(3, 8)
        Me.lblFactionPV.Name = "lblFactionPV"
        Me.lblFactionPV.Size = New System.Drawing.Size(75, 23)
        Me.lblFactionPV.TabIndex = 10
        Me.lblFactionPV.Text = "0"
        Me.lblFactionPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDeploy
        '
        Me.btnDeploy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeploy.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnDeploy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeploy.Location = New System.Drawing.Point(155, 520)
        Me.btnDeploy.Name = "btnDeploy"
        Me.btnDeploy.Size = New System.Drawing.Size(75, 23)
        Me.btnDeploy.TabIndex = 3
        Me.btnDeploy.Text = "Deploy"
        Me.btnDeploy.UseVisualStyleBackColor = False
        '
        'frmSelectOOB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(404, 555)
        Me.Controls.Add(Me.btnDeploy)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlStuff)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelectOOB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Order Of Battle Battlegroup"
        Me.pnlStuff.ResumeLayout(False)
        Me.pnlStuff.PerformLayout()
        CType(Me.picBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlStuff As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picBG As System.Windows.Forms.PictureBox
    Friend WithEvents lstUnits As System.Windows.Forms.ListView
    Friend WithEvents tvwOOB As System.Windows.Forms.TreeView
    Friend WithEvents lblUnitsInBG As System.Windows.Forms.Label
    Friend WithEvents lblAvailableBGs As System.Windows.Forms.Label
    Friend WithEvents lblBGPV As System.Windows.Forms.Label
    Friend WithEvents lblPointValue As System.Windows.Forms.Label
    Friend WithEvents lblBGICO As System.Windows.Forms.Label
    Friend WithEvents lblMovementType As System.Windows.Forms.Label
    Friend WithEvents lblMType As System.Windows.Forms.Label
    Friend WithEvents lblMoveSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents lblMoveSpeed As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDepZonePVlabel As System.Windows.Forms.Label
    Friend WithEvents lblDepZonePV As System.Windows.Forms.Label
    Friend WithEvents lblFactPVlabel As System.Windows.Forms.Label
    Friend WithEvents lblFactionPV As System.Windows.Forms.Label
    Friend WithEvents btnDeploy As System.Windows.Forms.Button
End Class
