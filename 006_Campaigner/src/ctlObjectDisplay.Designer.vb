<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlObjectDisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlObjectDisplay))
        Me.imlFilterIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.chkFilterObjectives = New System.Windows.Forms.CheckBox
        Me.chkFilterUnits = New System.Windows.Forms.CheckBox
        Me.chkFilterTokens = New System.Windows.Forms.CheckBox
        Me.chkFilterRules = New System.Windows.Forms.CheckBox
        Me.chkFilterResources = New System.Windows.Forms.CheckBox
        Me.chkFilterOrders = New System.Windows.Forms.CheckBox
        Me.lblFilters = New System.Windows.Forms.Label
        Me.pnlDefObjClient = New System.Windows.Forms.Panel
        Me.lstObjects = New System.Windows.Forms.ListView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pgdItem = New System.Windows.Forms.PropertyGrid
        Me.pnlDefObjClient.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlFilterIcons
        '
        Me.imlFilterIcons.ImageStream = CType(resources.GetObject("imlFilterIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlFilterIcons.TransparentColor = System.Drawing.Color.White
        Me.imlFilterIcons.Images.SetKeyName(0, "")
        Me.imlFilterIcons.Images.SetKeyName(1, "")
        Me.imlFilterIcons.Images.SetKeyName(2, "")
        Me.imlFilterIcons.Images.SetKeyName(3, "")
        Me.imlFilterIcons.Images.SetKeyName(4, "")
        Me.imlFilterIcons.Images.SetKeyName(5, "")
        '
        'chkFilterObjectives
        '
        Me.chkFilterObjectives.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterObjectives.Checked = True
        Me.chkFilterObjectives.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterObjectives.Image = CType(resources.GetObject("chkFilterObjectives.Image"), System.Drawing.Image)
        Me.chkFilterObjectives.Location = New System.Drawing.Point(0, 16)
        Me.chkFilterObjectives.Name = "chkFilterObjectives"
        Me.chkFilterObjectives.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterObjectives.TabIndex = 3
        '
        'chkFilterUnits
        '
        Me.chkFilterUnits.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterUnits.Checked = True
        Me.chkFilterUnits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterUnits.Image = CType(resources.GetObject("chkFilterUnits.Image"), System.Drawing.Image)
        Me.chkFilterUnits.Location = New System.Drawing.Point(40, 16)
        Me.chkFilterUnits.Name = "chkFilterUnits"
        Me.chkFilterUnits.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterUnits.TabIndex = 4
        '
        'chkFilterTokens
        '
        Me.chkFilterTokens.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterTokens.Checked = True
        Me.chkFilterTokens.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterTokens.Image = CType(resources.GetObject("chkFilterTokens.Image"), System.Drawing.Image)
        Me.chkFilterTokens.Location = New System.Drawing.Point(200, 16)
        Me.chkFilterTokens.Name = "chkFilterTokens"
        Me.chkFilterTokens.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterTokens.TabIndex = 5
        Me.chkFilterTokens.Visible = False
        '
        'chkFilterRules
        '
        Me.chkFilterRules.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterRules.Checked = True
        Me.chkFilterRules.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterRules.Image = CType(resources.GetObject("chkFilterRules.Image"), System.Drawing.Image)
        Me.chkFilterRules.Location = New System.Drawing.Point(80, 16)
        Me.chkFilterRules.Name = "chkFilterRules"
        Me.chkFilterRules.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterRules.TabIndex = 6
        '
        'chkFilterResources
        '
        Me.chkFilterResources.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterResources.Checked = True
        Me.chkFilterResources.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterResources.Image = CType(resources.GetObject("chkFilterResources.Image"), System.Drawing.Image)
        Me.chkFilterResources.Location = New System.Drawing.Point(120, 16)
        Me.chkFilterResources.Name = "chkFilterResources"
        Me.chkFilterResources.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterResources.TabIndex = 7
        '
        'chkFilterOrders
        '
        Me.chkFilterOrders.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFilterOrders.Checked = True
        Me.chkFilterOrders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFilterOrders.Image = CType(resources.GetObject("chkFilterOrders.Image"), System.Drawing.Image)
        Me.chkFilterOrders.Location = New System.Drawing.Point(160, 16)
        Me.chkFilterOrders.Name = "chkFilterOrders"
        Me.chkFilterOrders.Size = New System.Drawing.Size(40, 24)
        Me.chkFilterOrders.TabIndex = 8
        Me.chkFilterOrders.Visible = False
        '
        'lblFilters
        '
        Me.lblFilters.AutoSize = True
        Me.lblFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilters.ForeColor = System.Drawing.Color.Navy
        Me.lblFilters.Location = New System.Drawing.Point(0, -2)
        Me.lblFilters.Name = "lblFilters"
        Me.lblFilters.Size = New System.Drawing.Size(72, 13)
        Me.lblFilters.TabIndex = 9
        Me.lblFilters.Text = "Defined Items"
        '
        'pnlDefObjClient
        '
        Me.pnlDefObjClient.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDefObjClient.Controls.Add(Me.lstObjects)
        Me.pnlDefObjClient.Controls.Add(Me.Splitter1)
        Me.pnlDefObjClient.Controls.Add(Me.pgdItem)
        Me.pnlDefObjClient.Location = New System.Drawing.Point(3, 46)
        Me.pnlDefObjClient.Name = "pnlDefObjClient"
        Me.pnlDefObjClient.Size = New System.Drawing.Size(236, 254)
        Me.pnlDefObjClient.TabIndex = 10
        '
        'lstObjects
        '
        Me.lstObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstObjects.Location = New System.Drawing.Point(0, 0)
        Me.lstObjects.MultiSelect = False
        Me.lstObjects.Name = "lstObjects"
        Me.lstObjects.Size = New System.Drawing.Size(236, 86)
        Me.lstObjects.SmallImageList = Me.imlFilterIcons
        Me.lstObjects.TabIndex = 7
        Me.lstObjects.UseCompatibleStateImageBehavior = False
        Me.lstObjects.View = System.Windows.Forms.View.List
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 86)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(236, 3)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'pgdItem
        '
        Me.pgdItem.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgdItem.Location = New System.Drawing.Point(0, 89)
        Me.pgdItem.Name = "pgdItem"
        Me.pgdItem.Size = New System.Drawing.Size(236, 165)
        Me.pgdItem.TabIndex = 2
        '
        'ctlObjectDisplay
        '
        Me.Controls.Add(Me.pnlDefObjClient)
        Me.Controls.Add(Me.lblFilters)
        Me.Controls.Add(Me.chkFilterOrders)
        Me.Controls.Add(Me.chkFilterResources)
        Me.Controls.Add(Me.chkFilterRules)
        Me.Controls.Add(Me.chkFilterTokens)
        Me.Controls.Add(Me.chkFilterUnits)
        Me.Controls.Add(Me.chkFilterObjectives)
        Me.Name = "ctlObjectDisplay"
        Me.Size = New System.Drawing.Size(247, 303)
        Me.pnlDefObjClient.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlDefObjClient As System.Windows.Forms.Panel
    Friend WithEvents lstObjects As System.Windows.Forms.ListView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pgdItem As System.Windows.Forms.PropertyGrid
    Friend WithEvents imlFilterIcons As System.Windows.Forms.ImageList
    Friend WithEvents lblFilters As System.Windows.Forms.Label
    Friend WithEvents chkFilterOrders As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterResources As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterRules As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterTokens As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterUnits As System.Windows.Forms.CheckBox
    Friend WithEvents chkFilterObjectives As System.Windows.Forms.CheckBox
End Class
