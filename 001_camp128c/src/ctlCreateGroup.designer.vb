<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlCreateGroup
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node20")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Support Platoon", New System.Windows.Forms.TreeNode() {TreeNode20})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ungrouped")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("8x Infantry")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("1x Infantry (lascannon)")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("1x Infantry (flamer)")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Chimera")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("204", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16, TreeNode17, TreeNode18})
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("204 Armored Fist", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode13})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node18")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("2nd Platoon", New System.Windows.Forms.TreeNode() {TreeNode6})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lieutenant")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rifleman")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rifleman")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rifleman")
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Medic")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Platoon HQ", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode10, TreeNode3, TreeNode2, TreeNode1})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node17")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("1st Squad", New System.Windows.Forms.TreeNode() {TreeNode5})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node16")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("2nd Squad", New System.Windows.Forms.TreeNode() {TreeNode4})
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node15")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("3rd Squad", New System.Windows.Forms.TreeNode() {TreeNode27})
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("1st Platoon", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode7, TreeNode28, TreeNode29})
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("New Battlegroup", New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode12, TreeNode8, TreeNode26})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlCreateGroup))
        Me.lblBGPointValue = New System.Windows.Forms.Label
        Me.txtBattlegroupName = New System.Windows.Forms.TextBox
        Me.pnlIcons = New System.Windows.Forms.Panel
        Me.lblClickitbaby = New System.Windows.Forms.Label
        Me.lblFriendly = New System.Windows.Forms.Label
        Me.lblEnemy = New System.Windows.Forms.Label
        Me.lblOwner = New System.Windows.Forms.Label
        Me.picFriendly = New System.Windows.Forms.PictureBox
        Me.picEnemy = New System.Windows.Forms.PictureBox
        Me.picOwner = New System.Windows.Forms.PictureBox
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.lblSizelabel = New System.Windows.Forms.Label
        Me.lblSizeValue = New System.Windows.Forms.Label
        Me.lblIHateNames = New System.Windows.Forms.Label
        Me.lblFactionRemaining = New System.Windows.Forms.Label
        Me.lblDep = New System.Windows.Forms.Label
        Me.lblDepZoneRemaining = New System.Windows.Forms.Label
        Me.lblDepZoneProperties = New System.Windows.Forms.Label
        Me.lblSelTrans = New System.Windows.Forms.Label
        Me.lblSelTransport = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBaseBGMoveType = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblBaseBGSpeed = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblBaseBGPV = New System.Windows.Forms.Label
        Me.lblEffective = New System.Windows.Forms.Label
        Me.lblMType = New System.Windows.Forms.Label
        Me.lblMovementType = New System.Windows.Forms.Label
        Me.lblMoveSpeed = New System.Windows.Forms.Label
        Me.lblMovementSpeed = New System.Windows.Forms.Label
        Me.lblBPV = New System.Windows.Forms.Label
        Me.lblBattlegroupname = New System.Windows.Forms.Label
        Me.lblBattleGroupIcons = New System.Windows.Forms.Label
        Me.lblSelectedGroupProperties = New System.Windows.Forms.Label
        Me.pnlGroups = New System.Windows.Forms.Panel
        Me.tvwBattlegroupView = New System.Windows.Forms.TreeView
        Me.imlTreeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblBattlegroupHeader = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnAddBattleGroup = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveBattlegroup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddUnit = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveUnit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddOOBUnit = New System.Windows.Forms.ToolStripButton
        Me.lblBGPC = New System.Windows.Forms.Label
        Me.lblBGPCLabel = New System.Windows.Forms.Label
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlIcons.SuspendLayout()
        CType(Me.picFriendly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnemy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProperties.SuspendLayout()
        Me.pnlGroups.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblBGPointValue
        '
        Me.lblBGPointValue.BackColor = System.Drawing.Color.White
        Me.lblBGPointValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBGPointValue.Location = New System.Drawing.Point(135, 80)
        Me.lblBGPointValue.Name = "lblBGPointValue"
        Me.lblBGPointValue.Size = New System.Drawing.Size(75, 21)
        Me.lblBGPointValue.TabIndex = 54
        Me.lblBGPointValue.Text = "0"
        Me.lblBGPointValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBattlegroupName
        '
        Me.txtBattlegroupName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBattlegroupName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtBattlegroupName.Location = New System.Drawing.Point(4, 37)
        Me.txtBattlegroupName.Name = "txtBattlegroupName"
        Me.txtBattlegroupName.Size = New System.Drawing.Size(312, 22)
        Me.txtBattlegroupName.TabIndex = 45
        Me.txtBattlegroupName.Text = "New Battlegroup"
        '
        'pnlIcons
        '
        Me.pnlIcons.BackColor = System.Drawing.Color.PowderBlue
        Me.pnlIcons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIcons.Controls.Add(Me.lblClickitbaby)
        Me.pnlIcons.Controls.Add(Me.lblFriendly)
        Me.pnlIcons.Controls.Add(Me.lblEnemy)
        Me.pnlIcons.Controls.Add(Me.lblOwner)
        Me.pnlIcons.Controls.Add(Me.picFriendly)
        Me.pnlIcons.Controls.Add(Me.picEnemy)
        Me.pnlIcons.Controls.Add(Me.picOwner)
        Me.pnlIcons.Location = New System.Drawing.Point(4, 80)
        Me.pnlIcons.Name = "pnlIcons"
        Me.pnlIcons.Size = New System.Drawing.Size(124, 97)
        Me.pnlIcons.TabIndex = 49
        '
        'lblClickitbaby
        '
        Me.lblClickitbaby.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickitbaby.Location = New System.Drawing.Point(1, 58)
        Me.lblClickitbaby.Name = "lblClickitbaby"
        Me.lblClickitbaby.Size = New System.Drawing.Size(117, 23)
        Me.lblClickitbaby.TabIndex = 15
        Me.lblClickitbaby.Text = "Click to change icon"
        '
        'lblFriendly
        '
        Me.lblFriendly.Location = New System.Drawing.Point(211, 3)
        Me.lblFriendly.Name = "lblFriendly"
        Me.lblFriendly.Size = New System.Drawing.Size(56, 16)
        Me.lblFriendly.TabIndex = 14
        Me.lblFriendly.Text = "Friendly"
        Me.lblFriendly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFriendly.Visible = False
        '
        'lblEnemy
        '
        Me.lblEnemy.Location = New System.Drawing.Point(127, 2)
        Me.lblEnemy.Name = "lblEnemy"
        Me.lblEnemy.Size = New System.Drawing.Size(48, 17)
        Me.lblEnemy.TabIndex = 13
        Me.lblEnemy.Text = "Enemy"
        Me.lblEnemy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEnemy.Visible = False
        '
        'lblOwner
        '
        Me.lblOwner.Location = New System.Drawing.Point(38, 2)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(48, 16)
        Me.lblOwner.TabIndex = 12
        Me.lblOwner.Text = "Owner"
        Me.lblOwner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picFriendly
        '
        Me.picFriendly.BackColor = System.Drawing.Color.Black
        Me.picFriendly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFriendly.Location = New System.Drawing.Point(222, 21)
        Me.picFriendly.Name = "picFriendly"
        Me.picFriendly.Size = New System.Drawing.Size(33, 33)
        Me.picFriendly.TabIndex = 11
        Me.picFriendly.TabStop = False
        Me.picFriendly.Visible = False
        '
        'picEnemy
        '
        Me.picEnemy.BackColor = System.Drawing.Color.Black
        Me.picEnemy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEnemy.Location = New System.Drawing.Point(134, 21)
        Me.picEnemy.Name = "picEnemy"
        Me.picEnemy.Size = New System.Drawing.Size(33, 33)
        Me.picEnemy.TabIndex = 10
        Me.picEnemy.TabStop = False
        Me.picEnemy.Visible = False
        '
        'picOwner
        '
        Me.picOwner.BackColor = System.Drawing.Color.Black
        Me.picOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwner.Location = New System.Drawing.Point(46, 21)
        Me.picOwner.Name = "picOwner"
        Me.picOwner.Size = New System.Drawing.Size(33, 33)
        Me.picOwner.TabIndex = 9
        Me.picOwner.TabStop = False
        '
        'pnlProperties
        '
        Me.pnlProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProperties.Controls.Add(Me.lblSizelabel)
        Me.pnlProperties.Controls.Add(Me.lblSizeValue)
        Me.pnlProperties.Controls.Add(Me.lblIHateNames)
        Me.pnlProperties.Controls.Add(Me.lblFactionRemaining)
        Me.pnlProperties.Controls.Add(Me.lblDep)
        Me.pnlProperties.Controls.Add(Me.lblDepZoneRemaining)
        Me.pnlProperties.Controls.Add(Me.lblDepZoneProperties)
        Me.pnlProperties.Controls.Add(Me.lblSelTrans)
        Me.pnlProperties.Controls.Add(Me.lblSelTransport)
        Me.pnlProperties.Controls.Add(Me.Label1)
        Me.pnlProperties.Controls.Add(Me.lblBaseBGMoveType)
        Me.pnlProperties.Controls.Add(Me.Label3)
        Me.pnlProperties.Controls.Add(Me.lblBaseBGSpeed)
        Me.pnlProperties.Controls.Add(Me.Label5)
        Me.pnlProperties.Controls.Add(Me.lblBaseBGPV)
        Me.pnlProperties.Controls.Add(Me.lblEffective)
        Me.pnlProperties.Controls.Add(Me.lblMType)
        Me.pnlProperties.Controls.Add(Me.lblMovementType)
        Me.pnlProperties.Controls.Add(Me.lblMoveSpeed)
        Me.pnlProperties.Controls.Add(Me.lblMovementSpeed)
        Me.pnlProperties.Controls.Add(Me.lblBPV)
        Me.pnlProperties.Controls.Add(Me.lblBattlegroupname)
        Me.pnlProperties.Controls.Add(Me.lblBGPointValue)
        Me.pnlProperties.Controls.Add(Me.lblBattleGroupIcons)
        Me.pnlProperties.Controls.Add(Me.lblSelectedGroupProperties)
        Me.pnlProperties.Controls.Add(Me.pnlIcons)
        Me.pnlProperties.Controls.Add(Me.txtBattlegroupName)
        Me.pnlProperties.Location = New System.Drawing.Point(195, 29)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(321, 333)
        Me.pnlProperties.TabIndex = 58
        '
        'lblSizelabel
        '
        Me.lblSizelabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSizelabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSizelabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSizelabel.Location = New System.Drawing.Point(240, 102)
        Me.lblSizelabel.Name = "lblSizelabel"
        Me.lblSizelabel.Size = New System.Drawing.Size(76, 17)
        Me.lblSizelabel.TabIndex = 84
        Me.lblSizelabel.Text = "Size"
        Me.lblSizelabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSizeValue
        '
        Me.lblSizeValue.BackColor = System.Drawing.Color.White
        Me.lblSizeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSizeValue.Location = New System.Drawing.Point(240, 118)
        Me.lblSizeValue.Name = "lblSizeValue"
        Me.lblSizeValue.Size = New System.Drawing.Size(76, 21)
        Me.lblSizeValue.TabIndex = 83
        Me.lblSizeValue.Text = "0"
        Me.lblSizeValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIHateNames
        '
        Me.lblIHateNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIHateNames.BackColor = System.Drawing.Color.SlateGray
        Me.lblIHateNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIHateNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblIHateNames.Location = New System.Drawing.Point(161, 282)
        Me.lblIHateNames.Name = "lblIHateNames"
        Me.lblIHateNames.Size = New System.Drawing.Size(155, 17)
        Me.lblIHateNames.TabIndex = 82
        Me.lblIHateNames.Text = "Faction Points Remaining"
        Me.lblIHateNames.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFactionRemaining
        '
        Me.lblFactionRemaining.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFactionRemaining.BackColor = System.Drawing.Color.White
        Me.lblFactionRemaining.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFactionRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFactionRemaining.ForeColor = System.Drawing.Color.Blue
        Me.lblFactionRemaining.Location = New System.Drawing.Point(161, 298)
        Me.lblFactionRemaining.Name = "lblFactionRemaining"
        Me.lblFactionRemaining.Size = New System.Drawing.Size(155, 21)
        Me.lblFactionRemaining.TabIndex = 81
        Me.lblFactionRemaining.Text = "0"
        Me.lblFactionRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDep
        '
        Me.lblDep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDep.BackColor = System.Drawing.Color.SlateGray
        Me.lblDep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDep.Location = New System.Drawing.Point(4, 282)
        Me.lblDep.Name = "lblDep"
        Me.lblDep.Size = New System.Drawing.Size(154, 17)
        Me.lblDep.TabIndex = 80
        Me.lblDep.Text = "Zone Points Remaining"
        Me.lblDep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepZoneRemaining
        '
        Me.lblDepZoneRemaining.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDepZoneRemaining.BackColor = System.Drawing.Color.White
        Me.lblDepZoneRemaining.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDepZoneRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepZoneRemaining.ForeColor = System.Drawing.Color.Blue
        Me.lblDepZoneRemaining.Location = New System.Drawing.Point(4, 298)
        Me.lblDepZoneRemaining.Name = "lblDepZoneRemaining"
        Me.lblDepZoneRemaining.Size = New System.Drawing.Size(154, 21)
        Me.lblDepZoneRemaining.TabIndex = 79
        Me.lblDepZoneRemaining.Text = "0"
        Me.lblDepZoneRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepZoneProperties
        '
        Me.lblDepZoneProperties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDepZoneProperties.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblDepZoneProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDepZoneProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDepZoneProperties.Location = New System.Drawing.Point(-1, 260)
        Me.lblDepZoneProperties.Name = "lblDepZoneProperties"
        Me.lblDepZoneProperties.Size = New System.Drawing.Size(321, 17)
        Me.lblDepZoneProperties.TabIndex = 78
        Me.lblDepZoneProperties.Text = "Deployment Values"
        '
        'lblSelTrans
        '
        Me.lblSelTrans.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSelTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSelTrans.Location = New System.Drawing.Point(240, 64)
        Me.lblSelTrans.Name = "lblSelTrans"
        Me.lblSelTrans.Size = New System.Drawing.Size(76, 17)
        Me.lblSelTrans.TabIndex = 77
        Me.lblSelTrans.Text = "Transport"
        Me.lblSelTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSelTransport
        '
        Me.lblSelTransport.BackColor = System.Drawing.Color.White
        Me.lblSelTransport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelTransport.Location = New System.Drawing.Point(240, 80)
        Me.lblSelTransport.Name = "lblSelTransport"
        Me.lblSelTransport.Size = New System.Drawing.Size(76, 21)
        Me.lblSelTransport.TabIndex = 76
        Me.lblSelTransport.Text = "0"
        Me.lblSelTransport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.SlateGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(161, 217)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 17)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Move Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBaseBGMoveType
        '
        Me.lblBaseBGMoveType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBaseBGMoveType.BackColor = System.Drawing.Color.White
        Me.lblBaseBGMoveType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseBGMoveType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseBGMoveType.ForeColor = System.Drawing.Color.Blue
        Me.lblBaseBGMoveType.Location = New System.Drawing.Point(161, 233)
        Me.lblBaseBGMoveType.Name = "lblBaseBGMoveType"
        Me.lblBaseBGMoveType.Size = New System.Drawing.Size(76, 21)
        Me.lblBaseBGMoveType.TabIndex = 74
        Me.lblBaseBGMoveType.Text = "Infantry"
        Me.lblBaseBGMoveType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.SlateGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(82, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Speed"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBaseBGSpeed
        '
        Me.lblBaseBGSpeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBaseBGSpeed.BackColor = System.Drawing.Color.White
        Me.lblBaseBGSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseBGSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseBGSpeed.ForeColor = System.Drawing.Color.Blue
        Me.lblBaseBGSpeed.Location = New System.Drawing.Point(82, 233)
        Me.lblBaseBGSpeed.Name = "lblBaseBGSpeed"
        Me.lblBaseBGSpeed.Size = New System.Drawing.Size(76, 21)
        Me.lblBaseBGSpeed.TabIndex = 72
        Me.lblBaseBGSpeed.Text = "3"
        Me.lblBaseBGSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.SlateGray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 17)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Point Value"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBaseBGPV
        '
        Me.lblBaseBGPV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBaseBGPV.BackColor = System.Drawing.Color.White
        Me.lblBaseBGPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBaseBGPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseBGPV.ForeColor = System.Drawing.Color.Blue
        Me.lblBaseBGPV.Location = New System.Drawing.Point(4, 233)
        Me.lblBaseBGPV.Name = "lblBaseBGPV"
        Me.lblBaseBGPV.Size = New System.Drawing.Size(75, 21)
        Me.lblBaseBGPV.TabIndex = 70
        Me.lblBaseBGPV.Text = "0"
        Me.lblBaseBGPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEffective
        '
        Me.lblEffective.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEffective.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblEffective.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEffective.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblEffective.Location = New System.Drawing.Point(-1, 196)
        Me.lblEffective.Name = "lblEffective"
        Me.lblEffective.Size = New System.Drawing.Size(321, 17)
        Me.lblEffective.TabIndex = 69
        Me.lblEffective.Text = "'New Battlegroup' Values"
        '
        'lblMType
        '
        Me.lblMType.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblMType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblMType.Location = New System.Drawing.Point(134, 140)
        Me.lblMType.Name = "lblMType"
        Me.lblMType.Size = New System.Drawing.Size(76, 17)
        Me.lblMType.TabIndex = 68
        Me.lblMType.Text = "Move Type"
        Me.lblMType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMovementType
        '
        Me.lblMovementType.BackColor = System.Drawing.Color.White
        Me.lblMovementType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMovementType.Location = New System.Drawing.Point(134, 156)
        Me.lblMovementType.Name = "lblMovementType"
        Me.lblMovementType.Size = New System.Drawing.Size(76, 21)
        Me.lblMovementType.TabIndex = 67
        Me.lblMovementType.Text = "Infantry"
        Me.lblMovementType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoveSpeed
        '
        Me.lblMoveSpeed.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblMoveSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblMoveSpeed.Location = New System.Drawing.Point(134, 102)
        Me.lblMoveSpeed.Name = "lblMoveSpeed"
        Me.lblMoveSpeed.Size = New System.Drawing.Size(76, 17)
        Me.lblMoveSpeed.TabIndex = 66
        Me.lblMoveSpeed.Text = "Speed"
        Me.lblMoveSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMovementSpeed
        '
        Me.lblMovementSpeed.BackColor = System.Drawing.Color.White
        Me.lblMovementSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMovementSpeed.Location = New System.Drawing.Point(134, 118)
        Me.lblMovementSpeed.Name = "lblMovementSpeed"
        Me.lblMovementSpeed.Size = New System.Drawing.Size(76, 21)
        Me.lblMovementSpeed.TabIndex = 65
        Me.lblMovementSpeed.Text = "3"
        Me.lblMovementSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBPV
        '
        Me.lblBPV.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBPV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblBPV.Location = New System.Drawing.Point(135, 64)
        Me.lblBPV.Name = "lblBPV"
        Me.lblBPV.Size = New System.Drawing.Size(75, 17)
        Me.lblBPV.TabIndex = 62
        Me.lblBPV.Text = "Point Value"
        Me.lblBPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBattlegroupname
        '
        Me.lblBattlegroupname.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBattlegroupname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBattlegroupname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblBattlegroupname.Location = New System.Drawing.Point(4, 21)
        Me.lblBattlegroupname.Name = "lblBattlegroupname"
        Me.lblBattlegroupname.Size = New System.Drawing.Size(312, 17)
        Me.lblBattlegroupname.TabIndex = 61
        Me.lblBattlegroupname.Text = "Battlegroup Name"
        '
        'lblBattleGroupIcons
        '
        Me.lblBattleGroupIcons.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBattleGroupIcons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBattleGroupIcons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblBattleGroupIcons.Location = New System.Drawing.Point(4, 64)
        Me.lblBattleGroupIcons.Name = "lblBattleGroupIcons"
        Me.lblBattleGroupIcons.Size = New System.Drawing.Size(124, 17)
        Me.lblBattleGroupIcons.TabIndex = 60
        Me.lblBattleGroupIcons.Text = "Battlegroup Icon"
        '
        'lblSelectedGroupProperties
        '
        Me.lblSelectedGroupProperties.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblSelectedGroupProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelectedGroupProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSelectedGroupProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSelectedGroupProperties.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectedGroupProperties.Name = "lblSelectedGroupProperties"
        Me.lblSelectedGroupProperties.Size = New System.Drawing.Size(319, 17)
        Me.lblSelectedGroupProperties.TabIndex = 55
        Me.lblSelectedGroupProperties.Text = "Selected Group Properties"
        '
        'pnlGroups
        '
        Me.pnlGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGroups.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGroups.Controls.Add(Me.tvwBattlegroupView)
        Me.pnlGroups.Controls.Add(Me.lblBattlegroupHeader)
        Me.pnlGroups.Controls.Add(Me.ToolStrip1)
        Me.pnlGroups.Location = New System.Drawing.Point(3, 3)
        Me.pnlGroups.Name = "pnlGroups"
        Me.pnlGroups.Size = New System.Drawing.Size(190, 359)
        Me.pnlGroups.TabIndex = 59
        '
        'tvwBattlegroupView
        '
        Me.tvwBattlegroupView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvwBattlegroupView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwBattlegroupView.ImageIndex = 0
        Me.tvwBattlegroupView.ImageList = Me.imlTreeIcons
        Me.tvwBattlegroupView.Location = New System.Drawing.Point(0, 42)
        Me.tvwBattlegroupView.Name = "tvwBattlegroupView"
        TreeNode20.Name = ""
        TreeNode20.Text = "Node20"
        TreeNode19.ImageIndex = 1
        TreeNode19.Name = ""
        TreeNode19.Text = "Support Platoon"
        TreeNode14.Name = ""
        TreeNode14.Text = "Ungrouped"
        TreeNode15.Name = ""
        TreeNode15.Text = "8x Infantry"
        TreeNode16.Name = ""
        TreeNode16.Text = "1x Infantry (lascannon)"
        TreeNode17.Name = ""
        TreeNode17.Text = "1x Infantry (flamer)"
        TreeNode18.Name = ""
        TreeNode18.Text = "Chimera"
        TreeNode13.Name = ""
        TreeNode13.Text = "204"
        TreeNode12.ImageIndex = 1
        TreeNode12.Name = ""
        TreeNode12.Text = "204 Armored Fist"
        TreeNode6.Name = ""
        TreeNode6.Text = "Node18"
        TreeNode8.ImageIndex = 1
        TreeNode8.Name = ""
        TreeNode8.Text = "2nd Platoon"
        TreeNode11.ImageIndex = 2
        TreeNode11.Name = ""
        TreeNode11.Text = "Lieutenant"
        TreeNode10.ImageIndex = 2
        TreeNode10.Name = ""
        TreeNode10.Text = "Rifleman"
        TreeNode3.ImageIndex = 2
        TreeNode3.Name = ""
        TreeNode3.Text = "Rifleman"
        TreeNode2.ImageIndex = 2
        TreeNode2.Name = "Node1"
        TreeNode2.Text = "Rifleman"
        TreeNode1.ImageIndex = 2
        TreeNode1.Name = "Node2"
        TreeNode1.Text = "Medic"
        TreeNode9.ImageIndex = 1
        TreeNode9.Name = ""
        TreeNode9.Text = "Platoon HQ"
        TreeNode5.Name = ""
        TreeNode5.Text = "Node17"
        TreeNode7.ImageIndex = 1
        TreeNode7.Name = ""
        TreeNode7.Text = "1st Squad"
        TreeNode4.Name = ""
        TreeNode4.Text = "Node16"
        TreeNode28.ImageIndex = 1
        TreeNode28.Name = ""
        TreeNode28.Text = "2nd Squad"
        TreeNode27.Name = ""
        TreeNode27.Text = "Node15"
        TreeNode29.ImageIndex = 1
        TreeNode29.Name = ""
        TreeNode29.Text = "3rd Squad"
        TreeNode26.ImageIndex = 1
        TreeNode26.Name = ""
        TreeNode26.Text = "1st Platoon"
        TreeNode22.Name = "Node0"
        TreeNode22.Text = "New Battlegroup"
        Me.tvwBattlegroupView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode22})
        Me.tvwBattlegroupView.SelectedImageIndex = 0
        Me.tvwBattlegroupView.Size = New System.Drawing.Size(188, 315)
        Me.tvwBattlegroupView.TabIndex = 55
        '
        'imlTreeIcons
        '
        Me.imlTreeIcons.ImageStream = CType(resources.GetObject("imlTreeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTreeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTreeIcons.Images.SetKeyName(0, "selectedTreeItem.PNG")
        Me.imlTreeIcons.Images.SetKeyName(1, "battlegroup.PNG")
        Me.imlTreeIcons.Images.SetKeyName(2, "unit.PNG")
        Me.imlTreeIcons.Images.SetKeyName(3, "elementgroup.PNG")
        Me.imlTreeIcons.Images.SetKeyName(4, "element.PNG")
        Me.imlTreeIcons.Images.SetKeyName(5, "elementoption.PNG")
        '
        'lblBattlegroupHeader
        '
        Me.lblBattlegroupHeader.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblBattlegroupHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBattlegroupHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBattlegroupHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblBattlegroupHeader.Location = New System.Drawing.Point(0, 25)
        Me.lblBattlegroupHeader.Name = "lblBattlegroupHeader"
        Me.lblBattlegroupHeader.Size = New System.Drawing.Size(188, 17)
        Me.lblBattlegroupHeader.TabIndex = 54
        Me.lblBattlegroupHeader.Text = "Battlegroups"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddBattleGroup, Me.btnRemoveBattlegroup, Me.ToolStripSeparator1, Me.btnAddUnit, Me.btnRemoveUnit, Me.ToolStripSeparator2, Me.btnAddOOBUnit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(188, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnAddBattleGroup
        '
        Me.btnAddBattleGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddBattleGroup.Image = CType(resources.GetObject("btnAddBattleGroup.Image"), System.Drawing.Image)
        Me.btnAddBattleGroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddBattleGroup.Name = "btnAddBattleGroup"
        Me.btnAddBattleGroup.Size = New System.Drawing.Size(23, 22)
        Me.btnAddBattleGroup.Text = "ToolStripButton4"
        Me.btnAddBattleGroup.ToolTipText = "Add New Battlegroup"
        '
        'btnRemoveBattlegroup
        '
        Me.btnRemoveBattlegroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemoveBattlegroup.Image = CType(resources.GetObject("btnRemoveBattlegroup.Image"), System.Drawing.Image)
        Me.btnRemoveBattlegroup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveBattlegroup.Name = "btnRemoveBattlegroup"
        Me.btnRemoveBattlegroup.Size = New System.Drawing.Size(23, 22)
        Me.btnRemoveBattlegroup.Text = "ToolStripButton5"
        Me.btnRemoveBattlegroup.ToolTipText = "Remove Selected Battlegroup"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddUnit
        '
        Me.btnAddUnit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddUnit.Image = CType(resources.GetObject("btnAddUnit.Image"), System.Drawing.Image)
        Me.btnAddUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddUnit.Name = "btnAddUnit"
        Me.btnAddUnit.Size = New System.Drawing.Size(23, 22)
        Me.btnAddUnit.Text = "ToolStripButton1"
        Me.btnAddUnit.ToolTipText = "Add Unit"
        '
        'btnRemoveUnit
        '
        Me.btnRemoveUnit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemoveUnit.Image = CType(resources.GetObject("btnRemoveUnit.Image"), System.Drawing.Image)
        Me.btnRemoveUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveUnit.Name = "btnRemoveUnit"
        Me.btnRemoveUnit.Size = New System.Drawing.Size(23, 22)
        Me.btnRemoveUnit.Text = "ToolStripButton3"
        Me.btnRemoveUnit.ToolTipText = "Remove Unit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddOOBUnit
        '
        Me.btnAddOOBUnit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddOOBUnit.Image = CType(resources.GetObject("btnAddOOBUnit.Image"), System.Drawing.Image)
        Me.btnAddOOBUnit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddOOBUnit.Name = "btnAddOOBUnit"
        Me.btnAddOOBUnit.Size = New System.Drawing.Size(23, 22)
        Me.btnAddOOBUnit.Text = "Order of Battle"
        '
        'lblBGPC
        '
        Me.lblBGPC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBGPC.BackColor = System.Drawing.Color.OliveDrab
        Me.lblBGPC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBGPC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBGPC.Location = New System.Drawing.Point(455, 8)
        Me.lblBGPC.Name = "lblBGPC"
        Me.lblBGPC.Size = New System.Drawing.Size(58, 18)
        Me.lblBGPC.TabIndex = 61
        Me.lblBGPC.Text = "none"
        Me.lblBGPC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBGPCLabel
        '
        Me.lblBGPCLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBGPCLabel.AutoSize = True
        Me.lblBGPCLabel.Location = New System.Drawing.Point(336, 9)
        Me.lblBGPCLabel.Name = "lblBGPCLabel"
        Me.lblBGPCLabel.Size = New System.Drawing.Size(113, 13)
        Me.lblBGPCLabel.TabIndex = 62
        Me.lblBGPCLabel.Text = "Battlegroup Point Cap:"
        '
        'ctxMenu
        '
        Me.ctxMenu.Name = "ctxMenu"
        Me.ctxMenu.Size = New System.Drawing.Size(61, 4)
        '
        'ctlCreateGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Controls.Add(Me.lblBGPCLabel)
        Me.Controls.Add(Me.lblBGPC)
        Me.Controls.Add(Me.pnlGroups)
        Me.Controls.Add(Me.pnlProperties)
        Me.Name = "ctlCreateGroup"
        Me.Size = New System.Drawing.Size(520, 365)
        Me.pnlIcons.ResumeLayout(False)
        CType(Me.picFriendly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnemy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProperties.ResumeLayout(False)
        Me.pnlProperties.PerformLayout()
        Me.pnlGroups.ResumeLayout(False)
        Me.pnlGroups.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBGPointValue As System.Windows.Forms.Label
    Friend WithEvents txtBattlegroupName As System.Windows.Forms.TextBox
    Friend WithEvents pnlIcons As System.Windows.Forms.Panel
    Friend WithEvents lblClickitbaby As System.Windows.Forms.Label
    Friend WithEvents lblFriendly As System.Windows.Forms.Label
    Friend WithEvents lblEnemy As System.Windows.Forms.Label
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents picFriendly As System.Windows.Forms.PictureBox
    Friend WithEvents picEnemy As System.Windows.Forms.PictureBox
    Friend WithEvents picOwner As System.Windows.Forms.PictureBox
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents pnlGroups As System.Windows.Forms.Panel
    Friend WithEvents tvwBattlegroupView As System.Windows.Forms.TreeView
    Friend WithEvents lblBattlegroupHeader As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemoveUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddBattleGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemoveBattlegroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBattleGroupIcons As System.Windows.Forms.Label
    Friend WithEvents lblSelectedGroupProperties As System.Windows.Forms.Label
    Friend WithEvents imlTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents lblBPV As System.Windows.Forms.Label
    Friend WithEvents lblBattlegroupname As System.Windows.Forms.Label
    Friend WithEvents lblMType As System.Windows.Forms.Label
    Friend WithEvents lblMovementType As System.Windows.Forms.Label
    Friend WithEvents lblMoveSpeed As System.Windows.Forms.Label
    Friend WithEvents lblMovementSpeed As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBaseBGMoveType As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblBaseBGSpeed As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBaseBGPV As System.Windows.Forms.Label
    Friend WithEvents lblEffective As System.Windows.Forms.Label
    Friend WithEvents lblBGPC As System.Windows.Forms.Label
    Friend WithEvents lblBGPCLabel As System.Windows.Forms.Label
    Friend WithEvents lblSelTrans As System.Windows.Forms.Label
    Friend WithEvents lblSelTransport As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddOOBUnit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblIHateNames As System.Windows.Forms.Label
    Friend WithEvents lblFactionRemaining As System.Windows.Forms.Label
    Friend WithEvents lblDep As System.Windows.Forms.Label
    Friend WithEvents lblDepZoneRemaining As System.Windows.Forms.Label
    Friend WithEvents lblDepZoneProperties As System.Windows.Forms.Label
    Friend WithEvents lblSizelabel As System.Windows.Forms.Label
    Friend WithEvents lblSizeValue As System.Windows.Forms.Label
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip

End Class
