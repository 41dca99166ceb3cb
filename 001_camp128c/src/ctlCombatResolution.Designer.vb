<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCombatResolution
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlCombatResolution))
        Me.pnlBattles = New System.Windows.Forms.Panel()
        Me.btnApplyResults = New System.Windows.Forms.Button()
        Me.imlButtonIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lstBattles = New System.Windows.Forms.ListView()
        Me.imlBattleResults = New System.Windows.Forms.ImageList(Me.components)
        Me.txtTerrainDetails = New System.Windows.Forms.TextBox()
        Me.lblTerrainDetails = New System.Windows.Forms.Label()
        Me.lblChitsInvolved = New System.Windows.Forms.Label()
        Me.pnlSecondary = New System.Windows.Forms.Panel()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.tvwChits = New System.Windows.Forms.TreeView()
        Me.imlTreeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuKill = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuKillMember = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.splSplit = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOwner = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBattles.SuspendLayout()
        Me.pnlSecondary.SuspendLayout()
        Me.mnuKill.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBattles
        '
        Me.pnlBattles.BackColor = System.Drawing.Color.Black
        Me.pnlBattles.Controls.Add(Me.btnApplyResults)
        Me.pnlBattles.Controls.Add(Me.lstBattles)
        Me.pnlBattles.Controls.Add(Me.txtTerrainDetails)
        Me.pnlBattles.Controls.Add(Me.lblTerrainDetails)
        Me.pnlBattles.Controls.Add(Me.lblChitsInvolved)
        Me.pnlBattles.Controls.Add(Me.pnlSecondary)
        Me.pnlBattles.Controls.Add(Me.tvwChits)
        Me.pnlBattles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBattles.Location = New System.Drawing.Point(0, 0)
        Me.pnlBattles.Name = "pnlBattles"
        Me.pnlBattles.Size = New System.Drawing.Size(198, 430)
        Me.pnlBattles.TabIndex = 1
        '
        'btnApplyResults
        '
        Me.btnApplyResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplyResults.BackColor = System.Drawing.Color.Gold
        Me.btnApplyResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyResults.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApplyResults.ImageIndex = 0
        Me.btnApplyResults.ImageList = Me.imlButtonIcons
        Me.btnApplyResults.Location = New System.Drawing.Point(8, 404)
        Me.btnApplyResults.Name = "btnApplyResults"
        Me.btnApplyResults.Size = New System.Drawing.Size(185, 23)
        Me.btnApplyResults.TabIndex = 29
        Me.btnApplyResults.Text = "Apply Combat Results"
        Me.btnApplyResults.UseVisualStyleBackColor = False
        '
        'imlButtonIcons
        '
        Me.imlButtonIcons.ImageStream = CType(resources.GetObject("imlButtonIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlButtonIcons.TransparentColor = System.Drawing.Color.Magenta
        Me.imlButtonIcons.Images.SetKeyName(0, "smallBattles.PNG")
        '
        'lstBattles
        '
        Me.lstBattles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstBattles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstBattles.Location = New System.Drawing.Point(8, 29)
        Me.lstBattles.Name = "lstBattles"
        Me.lstBattles.Size = New System.Drawing.Size(185, 94)
        Me.lstBattles.SmallImageList = Me.imlBattleResults
        Me.lstBattles.TabIndex = 28
        Me.lstBattles.UseCompatibleStateImageBehavior = False
        Me.lstBattles.View = System.Windows.Forms.View.List
        '
        'imlBattleResults
        '
        Me.imlBattleResults.ImageStream = CType(resources.GetObject("imlBattleResults.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlBattleResults.TransparentColor = System.Drawing.Color.Transparent
        Me.imlBattleResults.Images.SetKeyName(0, "smallbluequestion.bmp")
        Me.imlBattleResults.Images.SetKeyName(1, "faction1.bmp")
        Me.imlBattleResults.Images.SetKeyName(2, "faction1MinorVictory.bmp")
        Me.imlBattleResults.Images.SetKeyName(3, "BattleDraw.bmp")
        Me.imlBattleResults.Images.SetKeyName(4, "faction2.bmp")
        Me.imlBattleResults.Images.SetKeyName(5, "faction2MinorVictory.bmp")
        '
        'txtTerrainDetails
        '
        Me.txtTerrainDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTerrainDetails.Location = New System.Drawing.Point(8, 143)
        Me.txtTerrainDetails.Multiline = True
        Me.txtTerrainDetails.Name = "txtTerrainDetails"
        Me.txtTerrainDetails.Size = New System.Drawing.Size(185, 91)
        Me.txtTerrainDetails.TabIndex = 27
        '
        'lblTerrainDetails
        '
        Me.lblTerrainDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTerrainDetails.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblTerrainDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTerrainDetails.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerrainDetails.ForeColor = System.Drawing.Color.Black
        Me.lblTerrainDetails.Location = New System.Drawing.Point(4, 125)
        Me.lblTerrainDetails.Name = "lblTerrainDetails"
        Me.lblTerrainDetails.Size = New System.Drawing.Size(191, 18)
        Me.lblTerrainDetails.TabIndex = 26
        Me.lblTerrainDetails.Text = "Terrain Details"
        Me.lblTerrainDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChitsInvolved
        '
        Me.lblChitsInvolved.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChitsInvolved.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblChitsInvolved.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChitsInvolved.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChitsInvolved.ForeColor = System.Drawing.Color.Black
        Me.lblChitsInvolved.Location = New System.Drawing.Point(3, 236)
        Me.lblChitsInvolved.Name = "lblChitsInvolved"
        Me.lblChitsInvolved.Size = New System.Drawing.Size(191, 18)
        Me.lblChitsInvolved.TabIndex = 25
        Me.lblChitsInvolved.Text = "Combatants"
        Me.lblChitsInvolved.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlSecondary
        '
        Me.pnlSecondary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSecondary.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlSecondary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSecondary.Controls.Add(Me.lblHeader)
        Me.pnlSecondary.Location = New System.Drawing.Point(2, 0)
        Me.pnlSecondary.Name = "pnlSecondary"
        Me.pnlSecondary.Size = New System.Drawing.Size(192, 29)
        Me.pnlSecondary.TabIndex = 11
        '
        'lblHeader
        '
        Me.lblHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeader.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(3, 3)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(184, 22)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Combat Resolution"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tvwChits
        '
        Me.tvwChits.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwChits.CheckBoxes = True
        Me.tvwChits.ImageIndex = 0
        Me.tvwChits.ImageList = Me.imlTreeIcons
        Me.tvwChits.Location = New System.Drawing.Point(8, 253)
        Me.tvwChits.Name = "tvwChits"
        Me.tvwChits.SelectedImageIndex = 0
        Me.tvwChits.Size = New System.Drawing.Size(185, 145)
        Me.tvwChits.TabIndex = 1
        '
        'imlTreeIcons
        '
        Me.imlTreeIcons.ImageStream = CType(resources.GetObject("imlTreeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTreeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTreeIcons.Images.SetKeyName(0, "faction1.bmp")
        Me.imlTreeIcons.Images.SetKeyName(1, "faction2.bmp")
        Me.imlTreeIcons.Images.SetKeyName(2, "lilSkull.bmp")
        Me.imlTreeIcons.Images.SetKeyName(3, "uniticon.bmp")
        Me.imlTreeIcons.Images.SetKeyName(4, "installation.bmp")
        Me.imlTreeIcons.Images.SetKeyName(5, "razable.bmp")
        '
        'mnuPopup
        '
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(61, 4)
        '
        'mnuKill
        '
        Me.mnuKill.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKillMember, Me.mnuRestore, Me.splSplit, Me.mnuOwner})
        Me.mnuKill.Name = "mnuKill"
        Me.mnuKill.Size = New System.Drawing.Size(158, 76)
        '
        'mnuKillMember
        '
        Me.mnuKillMember.Image = CType(resources.GetObject("mnuKillMember.Image"), System.Drawing.Image)
        Me.mnuKillMember.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuKillMember.Name = "mnuKillMember"
        Me.mnuKillMember.Size = New System.Drawing.Size(157, 22)
        Me.mnuKillMember.Text = "Kill Selected"
        Me.mnuKillMember.ToolTipText = "Kill Selected Items"
        '
        'mnuRestore
        '
        Me.mnuRestore.Image = CType(resources.GetObject("mnuRestore.Image"), System.Drawing.Image)
        Me.mnuRestore.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuRestore.Name = "mnuRestore"
        Me.mnuRestore.Size = New System.Drawing.Size(157, 22)
        Me.mnuRestore.Text = "Restore Status"
        '
        'splSplit
        '
        Me.splSplit.Name = "splSplit"
        Me.splSplit.Size = New System.Drawing.Size(154, 6)
        '
        'mnuOwner
        '
        Me.mnuOwner.Image = CType(resources.GetObject("mnuOwner.Image"), System.Drawing.Image)
        Me.mnuOwner.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuOwner.Name = "mnuOwner"
        Me.mnuOwner.Size = New System.Drawing.Size(157, 22)
        Me.mnuOwner.Text = "Change Owner"
        '
        'ctlCombatResolution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBattles)
        Me.Name = "ctlCombatResolution"
        Me.Size = New System.Drawing.Size(198, 430)
        Me.pnlBattles.ResumeLayout(False)
        Me.pnlBattles.PerformLayout()
        Me.pnlSecondary.ResumeLayout(False)
        Me.mnuKill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBattles As System.Windows.Forms.Panel
    Friend WithEvents tvwChits As System.Windows.Forms.TreeView
    Friend WithEvents pnlSecondary As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblChitsInvolved As Label
    Friend WithEvents txtTerrainDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblTerrainDetails As System.Windows.Forms.Label
    Friend WithEvents imlTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents imlBattleResults As System.Windows.Forms.ImageList
    Friend WithEvents lstBattles As System.Windows.Forms.ListView
    Friend WithEvents btnApplyResults As System.Windows.Forms.Button
    Friend WithEvents imlButtonIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuKill As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuKillMember As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splSplit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOwner As System.Windows.Forms.ToolStripMenuItem
End Class
