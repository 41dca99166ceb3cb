<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlSelectedChitProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlSelectedChitProperties))
        Me.pnlProperties = New System.Windows.Forms.Panel()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblStatsHeader = New System.Windows.Forms.Label()
        Me.pnlStatistics = New System.Windows.Forms.Panel()
        Me.picCurrentPVPercent = New System.Windows.Forms.PictureBox()
        Me.picMaxPointValue = New System.Windows.Forms.PictureBox()
        Me.picSpeed = New System.Windows.Forms.PictureBox()
        Me.picZOC = New System.Windows.Forms.PictureBox()
        Me.picSize = New System.Windows.Forms.PictureBox()
        Me.lblChitDetails = New System.Windows.Forms.Label()
        Me.tvwProperties = New System.Windows.Forms.TreeView()
        Me.imlPropertyIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.cboOrders = New System.Windows.Forms.ComboBox()
        Me.lblOrders = New System.Windows.Forms.Label()
        Me.txtSelectedChitName = New System.Windows.Forms.TextBox()
        Me.pnlSecondary = New System.Windows.Forms.Panel()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.imlSecondaryTreeIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuWaypointPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEngage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHold = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWithdraw = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDigin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu100speed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu75speed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu50speed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu25speed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnterspeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRemoveWaypoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveAllWaypoints = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlProperties.SuspendLayout()
        Me.pnlStatistics.SuspendLayout()
        CType(Me.picCurrentPVPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMaxPointValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSecondary.SuspendLayout()
        Me.mnuWaypointPopup.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlProperties
        '
        Me.pnlProperties.BackColor = System.Drawing.Color.Black
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProperties.Controls.Add(Me.lblDescription)
        Me.pnlProperties.Controls.Add(Me.lblStatsHeader)
        Me.pnlProperties.Controls.Add(Me.pnlStatistics)
        Me.pnlProperties.Controls.Add(Me.lblChitDetails)
        Me.pnlProperties.Controls.Add(Me.tvwProperties)
        Me.pnlProperties.Controls.Add(Me.cboOrders)
        Me.pnlProperties.Controls.Add(Me.lblOrders)
        Me.pnlProperties.Controls.Add(Me.txtSelectedChitName)
        Me.pnlProperties.Controls.Add(Me.pnlSecondary)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 0)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(210, 450)
        Me.pnlProperties.TabIndex = 14
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDescription.Location = New System.Drawing.Point(7, 397)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(200, 50)
        Me.lblDescription.TabIndex = 44
        Me.lblDescription.Text = "No description"
        '
        'lblStatsHeader
        '
        Me.lblStatsHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatsHeader.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblStatsHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatsHeader.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatsHeader.ForeColor = System.Drawing.Color.Black
        Me.lblStatsHeader.Location = New System.Drawing.Point(3, 49)
        Me.lblStatsHeader.Name = "lblStatsHeader"
        Me.lblStatsHeader.Size = New System.Drawing.Size(208, 18)
        Me.lblStatsHeader.TabIndex = 24
        Me.lblStatsHeader.Text = "Statistics"
        Me.lblStatsHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlStatistics
        '
        Me.pnlStatistics.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlStatistics.BackColor = System.Drawing.Color.PowderBlue
        Me.pnlStatistics.Controls.Add(Me.picCurrentPVPercent)
        Me.pnlStatistics.Controls.Add(Me.picMaxPointValue)
        Me.pnlStatistics.Controls.Add(Me.picSpeed)
        Me.pnlStatistics.Controls.Add(Me.picZOC)
        Me.pnlStatistics.Controls.Add(Me.picSize)
        Me.pnlStatistics.Location = New System.Drawing.Point(7, 66)
        Me.pnlStatistics.Name = "pnlStatistics"
        Me.pnlStatistics.Size = New System.Drawing.Size(204, 97)
        Me.pnlStatistics.TabIndex = 43
        '
        'picCurrentPVPercent
        '
        Me.picCurrentPVPercent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCurrentPVPercent.BackColor = System.Drawing.Color.Gray
        Me.picCurrentPVPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCurrentPVPercent.Location = New System.Drawing.Point(6, 74)
        Me.picCurrentPVPercent.Name = "picCurrentPVPercent"
        Me.picCurrentPVPercent.Size = New System.Drawing.Size(187, 18)
        Me.picCurrentPVPercent.TabIndex = 4
        Me.picCurrentPVPercent.TabStop = False
        '
        'picMaxPointValue
        '
        Me.picMaxPointValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMaxPointValue.BackColor = System.Drawing.Color.Gray
        Me.picMaxPointValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaxPointValue.Location = New System.Drawing.Point(6, 57)
        Me.picMaxPointValue.Name = "picMaxPointValue"
        Me.picMaxPointValue.Size = New System.Drawing.Size(187, 18)
        Me.picMaxPointValue.TabIndex = 3
        Me.picMaxPointValue.TabStop = False
        '
        'picSpeed
        '
        Me.picSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSpeed.BackColor = System.Drawing.Color.Gray
        Me.picSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSpeed.Location = New System.Drawing.Point(6, 40)
        Me.picSpeed.Name = "picSpeed"
        Me.picSpeed.Size = New System.Drawing.Size(187, 18)
        Me.picSpeed.TabIndex = 2
        Me.picSpeed.TabStop = False
        '
        'picZOC
        '
        Me.picZOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picZOC.BackColor = System.Drawing.Color.Gray
        Me.picZOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picZOC.Location = New System.Drawing.Point(6, 23)
        Me.picZOC.Name = "picZOC"
        Me.picZOC.Size = New System.Drawing.Size(187, 18)
        Me.picZOC.TabIndex = 1
        Me.picZOC.TabStop = False
        '
        'picSize
        '
        Me.picSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSize.BackColor = System.Drawing.Color.Gray
        Me.picSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSize.Location = New System.Drawing.Point(6, 6)
        Me.picSize.Name = "picSize"
        Me.picSize.Size = New System.Drawing.Size(187, 18)
        Me.picSize.TabIndex = 0
        Me.picSize.TabStop = False
        '
        'lblChitDetails
        '
        Me.lblChitDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChitDetails.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblChitDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChitDetails.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChitDetails.ForeColor = System.Drawing.Color.Black
        Me.lblChitDetails.Location = New System.Drawing.Point(3, 206)
        Me.lblChitDetails.Name = "lblChitDetails"
        Me.lblChitDetails.Size = New System.Drawing.Size(208, 17)
        Me.lblChitDetails.TabIndex = 23
        Me.lblChitDetails.Text = "Details"
        Me.lblChitDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tvwProperties
        '
        Me.tvwProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwProperties.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwProperties.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwProperties.ImageIndex = 0
        Me.tvwProperties.ImageList = Me.imlPropertyIcons
        Me.tvwProperties.Location = New System.Drawing.Point(7, 223)
        Me.tvwProperties.Name = "tvwProperties"
        Me.tvwProperties.SelectedImageIndex = 0
        Me.tvwProperties.Size = New System.Drawing.Size(200, 171)
        Me.tvwProperties.TabIndex = 27
        '
        'imlPropertyIcons
        '
        Me.imlPropertyIcons.ImageStream = CType(resources.GetObject("imlPropertyIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlPropertyIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlPropertyIcons.Images.SetKeyName(0, "")
        Me.imlPropertyIcons.Images.SetKeyName(1, "")
        Me.imlPropertyIcons.Images.SetKeyName(2, "")
        Me.imlPropertyIcons.Images.SetKeyName(3, "")
        Me.imlPropertyIcons.Images.SetKeyName(4, "")
        Me.imlPropertyIcons.Images.SetKeyName(5, "")
        Me.imlPropertyIcons.Images.SetKeyName(6, "")
        Me.imlPropertyIcons.Images.SetKeyName(7, "")
        Me.imlPropertyIcons.Images.SetKeyName(8, "")
        Me.imlPropertyIcons.Images.SetKeyName(9, "")
        Me.imlPropertyIcons.Images.SetKeyName(10, "")
        Me.imlPropertyIcons.Images.SetKeyName(11, "")
        Me.imlPropertyIcons.Images.SetKeyName(12, "")
        Me.imlPropertyIcons.Images.SetKeyName(13, "")
        Me.imlPropertyIcons.Images.SetKeyName(14, "")
        Me.imlPropertyIcons.Images.SetKeyName(15, "")
        Me.imlPropertyIcons.Images.SetKeyName(16, "")
        Me.imlPropertyIcons.Images.SetKeyName(17, "")
        Me.imlPropertyIcons.Images.SetKeyName(18, "")
        Me.imlPropertyIcons.Images.SetKeyName(19, "resource.bmp")
        Me.imlPropertyIcons.Images.SetKeyName(20, "icon-3.bmp")
        Me.imlPropertyIcons.Images.SetKeyName(21, "range.bmp")
        Me.imlPropertyIcons.Images.SetKeyName(22, "usesresource.bmp")
        Me.imlPropertyIcons.Images.SetKeyName(23, "SwitchDevice.ico")
        '
        'cboOrders
        '
        Me.cboOrders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboOrders.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrders.Items.AddRange(New Object() {"Hold", "Withdraw", "Engage"})
        Me.cboOrders.Location = New System.Drawing.Point(7, 183)
        Me.cboOrders.Name = "cboOrders"
        Me.cboOrders.Size = New System.Drawing.Size(201, 20)
        Me.cboOrders.TabIndex = 21
        Me.cboOrders.Text = "<None>"
        '
        'lblOrders
        '
        Me.lblOrders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrders.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblOrders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOrders.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrders.ForeColor = System.Drawing.Color.Black
        Me.lblOrders.Location = New System.Drawing.Point(3, 166)
        Me.lblOrders.Name = "lblOrders"
        Me.lblOrders.Size = New System.Drawing.Size(208, 17)
        Me.lblOrders.TabIndex = 20
        Me.lblOrders.Text = "Current Orders"
        Me.lblOrders.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSelectedChitName
        '
        Me.txtSelectedChitName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedChitName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSelectedChitName.Font = New System.Drawing.Font("Cambria", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtSelectedChitName.Location = New System.Drawing.Point(8, 28)
        Me.txtSelectedChitName.Name = "txtSelectedChitName"
        Me.txtSelectedChitName.Size = New System.Drawing.Size(203, 18)
        Me.txtSelectedChitName.TabIndex = 19
        Me.txtSelectedChitName.Text = "<Selected Chit Name>"
        '
        'pnlSecondary
        '
        Me.pnlSecondary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSecondary.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlSecondary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSecondary.Controls.Add(Me.lblHeader)
        Me.pnlSecondary.Location = New System.Drawing.Point(2, -1)
        Me.pnlSecondary.Name = "pnlSecondary"
        Me.pnlSecondary.Size = New System.Drawing.Size(208, 29)
        Me.pnlSecondary.TabIndex = 10
        '
        'lblHeader
        '
        Me.lblHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(34, 3)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(122, 22)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Selected Chit"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imlSecondaryTreeIcons
        '
        Me.imlSecondaryTreeIcons.ImageStream = CType(resources.GetObject("imlSecondaryTreeIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSecondaryTreeIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSecondaryTreeIcons.Images.SetKeyName(0, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(1, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(2, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(3, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(4, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(5, "")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(6, "battlegroupicon.bmp")
        Me.imlSecondaryTreeIcons.Images.SetKeyName(7, "uniticon.bmp")
        '
        'mnuWaypointPopup
        '
        Me.mnuWaypointPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOrders, Me.mnuSpeed, Me.ToolStripMenuItem1, Me.mnuRemoveWaypoint, Me.mnuRemoveAllWaypoints})
        Me.mnuWaypointPopup.Name = "mnuWaypointPopup"
        Me.mnuWaypointPopup.Size = New System.Drawing.Size(194, 120)
        '
        'mnuOrders
        '
        Me.mnuOrders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuOrders.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEngage, Me.mnuHold, Me.mnuWithdraw, Me.mnuDigin})
        Me.mnuOrders.Name = "mnuOrders"
        Me.mnuOrders.Size = New System.Drawing.Size(193, 22)
        Me.mnuOrders.Text = "Orders"
        '
        'mnuEngage
        '
        Me.mnuEngage.Name = "mnuEngage"
        Me.mnuEngage.Size = New System.Drawing.Size(152, 22)
        Me.mnuEngage.Text = "Engage"
        '
        'mnuHold
        '
        Me.mnuHold.Name = "mnuHold"
        Me.mnuHold.Size = New System.Drawing.Size(152, 22)
        Me.mnuHold.Text = "Hold"
        '
        'mnuWithdraw
        '
        Me.mnuWithdraw.Name = "mnuWithdraw"
        Me.mnuWithdraw.Size = New System.Drawing.Size(152, 22)
        Me.mnuWithdraw.Text = "Withdraw"
        '
        'mnuDigin
        '
        Me.mnuDigin.Name = "mnuDigin"
        Me.mnuDigin.Size = New System.Drawing.Size(152, 22)
        Me.mnuDigin.Text = "Dig-in"
        Me.mnuDigin.Visible = False
        '
        'mnuSpeed
        '
        Me.mnuSpeed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuSpeed.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu100speed, Me.mnu75speed, Me.mnu50speed, Me.mnu25speed, Me.mnuEnterspeed})
        Me.mnuSpeed.Name = "mnuSpeed"
        Me.mnuSpeed.Size = New System.Drawing.Size(193, 22)
        Me.mnuSpeed.Text = "Speed"
        '
        'mnu100speed
        '
        Me.mnu100speed.Name = "mnu100speed"
        Me.mnu100speed.Size = New System.Drawing.Size(136, 22)
        Me.mnu100speed.Text = "100%"
        '
        'mnu75speed
        '
        Me.mnu75speed.Name = "mnu75speed"
        Me.mnu75speed.Size = New System.Drawing.Size(136, 22)
        Me.mnu75speed.Text = "75%"
        '
        'mnu50speed
        '
        Me.mnu50speed.Name = "mnu50speed"
        Me.mnu50speed.Size = New System.Drawing.Size(136, 22)
        Me.mnu50speed.Text = "50%"
        '
        'mnu25speed
        '
        Me.mnu25speed.Name = "mnu25speed"
        Me.mnu25speed.Size = New System.Drawing.Size(136, 22)
        Me.mnu25speed.Text = "25%"
        '
        'mnuEnterspeed
        '
        Me.mnuEnterspeed.Name = "mnuEnterspeed"
        Me.mnuEnterspeed.Size = New System.Drawing.Size(136, 22)
        Me.mnuEnterspeed.Text = "Enter Speed"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(190, 6)
        '
        'mnuRemoveWaypoint
        '
        Me.mnuRemoveWaypoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuRemoveWaypoint.Name = "mnuRemoveWaypoint"
        Me.mnuRemoveWaypoint.Size = New System.Drawing.Size(193, 22)
        Me.mnuRemoveWaypoint.Text = "Remove Waypoint"
        '
        'mnuRemoveAllWaypoints
        '
        Me.mnuRemoveAllWaypoints.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuRemoveAllWaypoints.Name = "mnuRemoveAllWaypoints"
        Me.mnuRemoveAllWaypoints.Size = New System.Drawing.Size(193, 22)
        Me.mnuRemoveAllWaypoints.Text = "Remove All Waypoints"
        '
        'ctlSelectedChitProperties
        '
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Controls.Add(Me.pnlProperties)
        Me.Name = "ctlSelectedChitProperties"
        Me.Size = New System.Drawing.Size(210, 450)
        Me.pnlProperties.ResumeLayout(False)
        Me.pnlProperties.PerformLayout()
        Me.pnlStatistics.ResumeLayout(False)
        CType(Me.picCurrentPVPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaxPointValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSecondary.ResumeLayout(False)
        Me.pnlSecondary.PerformLayout()
        Me.mnuWaypointPopup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents imlSecondaryTreeIcons As System.Windows.Forms.ImageList
    Friend WithEvents txtSelectedChitName As System.Windows.Forms.TextBox
    Friend WithEvents lblOrders As System.Windows.Forms.Label
    Friend WithEvents cboOrders As System.Windows.Forms.ComboBox
    Friend WithEvents lblChitDetails As System.Windows.Forms.Label
    Friend WithEvents tvwProperties As System.Windows.Forms.TreeView
    Friend WithEvents imlPropertyIcons As System.Windows.Forms.ImageList
    Friend WithEvents pnlStatistics As System.Windows.Forms.Panel
    Friend WithEvents lblStatsHeader As System.Windows.Forms.Label
    Friend WithEvents picMaxPointValue As System.Windows.Forms.PictureBox
    Friend WithEvents picCurrentPVPercent As System.Windows.Forms.PictureBox
    Friend WithEvents picSpeed As System.Windows.Forms.PictureBox
    Friend WithEvents picZOC As System.Windows.Forms.PictureBox
    Friend WithEvents mnuWaypointPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSpeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveWaypoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEngage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWithdraw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDigin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu100speed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu75speed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu50speed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu25speed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnterspeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRemoveAllWaypoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSecondary As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picSize As System.Windows.Forms.PictureBox
End Class
