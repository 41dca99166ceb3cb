<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnitSelection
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Infantry Platoon")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Armored Fist Squad")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stormtrooper Squad")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnitSelection))
        Me.pnlStatistics = New System.Windows.Forms.Panel
        Me.picZOC = New System.Windows.Forms.PictureBox
        Me.picSize = New System.Windows.Forms.PictureBox
        Me.picSpeed = New System.Windows.Forms.PictureBox
        Me.tvwUnitTypes = New System.Windows.Forms.TreeView
        Me.txtUnitTypeDescription = New System.Windows.Forms.TextBox
        Me.lstUnits = New System.Windows.Forms.ListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.imlUnitIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.numPV = New System.Windows.Forms.NumericUpDown
        Me.lblPV = New System.Windows.Forms.Label
        Me.lblTot = New System.Windows.Forms.Label
        Me.lblTotalPV = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlStatistics.SuspendLayout()
        CType(Me.picZOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlStatistics
        '
        Me.pnlStatistics.BackColor = System.Drawing.Color.PowderBlue
        Me.pnlStatistics.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatistics.Controls.Add(Me.picZOC)
        Me.pnlStatistics.Controls.Add(Me.picSize)
        Me.pnlStatistics.Controls.Add(Me.picSpeed)
        Me.pnlStatistics.Location = New System.Drawing.Point(7, 299)
        Me.pnlStatistics.Name = "pnlStatistics"
        Me.pnlStatistics.Size = New System.Drawing.Size(195, 72)
        Me.pnlStatistics.TabIndex = 48
        '
        'picZOC
        '
        Me.picZOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picZOC.BackColor = System.Drawing.Color.Gray
        Me.picZOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picZOC.Location = New System.Drawing.Point(8, 49)
        Me.picZOC.Name = "picZOC"
        Me.picZOC.Size = New System.Drawing.Size(179, 18)
        Me.picZOC.TabIndex = 2
        Me.picZOC.TabStop = False
        '
        'picSize
        '
        Me.picSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSize.BackColor = System.Drawing.Color.Gray
        Me.picSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSize.Location = New System.Drawing.Point(8, 28)
        Me.picSize.Name = "picSize"
        Me.picSize.Size = New System.Drawing.Size(179, 18)
        Me.picSize.TabIndex = 1
        Me.picSize.TabStop = False
        '
        'picSpeed
        '
        Me.picSpeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSpeed.BackColor = System.Drawing.Color.Gray
        Me.picSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSpeed.Location = New System.Drawing.Point(8, 8)
        Me.picSpeed.Name = "picSpeed"
        Me.picSpeed.Size = New System.Drawing.Size(179, 18)
        Me.picSpeed.TabIndex = 0
        Me.picSpeed.TabStop = False
        '
        'tvwUnitTypes
        '
        Me.tvwUnitTypes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvwUnitTypes.Location = New System.Drawing.Point(7, 12)
        Me.tvwUnitTypes.Name = "tvwUnitTypes"
        TreeNode1.Name = ""
        TreeNode1.Text = "Infantry Platoon"
        TreeNode2.Name = ""
        TreeNode2.Text = "Armored Fist Squad"
        TreeNode3.Name = ""
        TreeNode3.Text = "Stormtrooper Squad"
        Me.tvwUnitTypes.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.tvwUnitTypes.ShowLines = False
        Me.tvwUnitTypes.ShowPlusMinus = False
        Me.tvwUnitTypes.ShowRootLines = False
        Me.tvwUnitTypes.Size = New System.Drawing.Size(195, 210)
        Me.tvwUnitTypes.TabIndex = 47
        '
        'txtUnitTypeDescription
        '
        Me.txtUnitTypeDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnitTypeDescription.Location = New System.Drawing.Point(7, 221)
        Me.txtUnitTypeDescription.Multiline = True
        Me.txtUnitTypeDescription.Name = "txtUnitTypeDescription"
        Me.txtUnitTypeDescription.Size = New System.Drawing.Size(195, 72)
        Me.txtUnitTypeDescription.TabIndex = 43
        Me.txtUnitTypeDescription.Text = "Unit Description goes in this window. Changes when a new unit is selected... duh." & _
            ""
        '
        'lstUnits
        '
        Me.lstUnits.FormattingEnabled = True
        Me.lstUnits.Location = New System.Drawing.Point(310, 12)
        Me.lstUnits.Name = "lstUnits"
        Me.lstUnits.Size = New System.Drawing.Size(170, 277)
        Me.lstUnits.TabIndex = 3
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(219, 62)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 49
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(219, 91)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 50
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'imlUnitIcons
        '
        Me.imlUnitIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlUnitIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlUnitIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'numPV
        '
        Me.numPV.DecimalPlaces = 2
        Me.numPV.Location = New System.Drawing.Point(208, 144)
        Me.numPV.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.numPV.Name = "numPV"
        Me.numPV.Size = New System.Drawing.Size(96, 20)
        Me.numPV.TabIndex = 51
        Me.numPV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPV
        '
        Me.lblPV.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPV.Location = New System.Drawing.Point(208, 128)
        Me.lblPV.Name = "lblPV"
        Me.lblPV.Size = New System.Drawing.Size(96, 15)
        Me.lblPV.TabIndex = 52
        Me.lblPV.Text = "Point Value"
        Me.lblPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTot
        '
        Me.lblTot.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTot.Location = New System.Drawing.Point(208, 187)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(96, 15)
        Me.lblTot.TabIndex = 53
        Me.lblTot.Text = "Total Point Value"
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalPV
        '
        Me.lblTotalPV.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTotalPV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPV.ForeColor = System.Drawing.Color.Black
        Me.lblTotalPV.Location = New System.Drawing.Point(208, 203)
        Me.lblTotalPV.Name = "lblTotalPV"
        Me.lblTotalPV.Size = New System.Drawing.Size(96, 20)
        Me.lblTotalPV.TabIndex = 54
        Me.lblTotalPV.Text = "0"
        Me.lblTotalPV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(324, 353)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 55
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(405, 353)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 56
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmUnitSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 388)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTotalPV)
        Me.Controls.Add(Me.lblTot)
        Me.Controls.Add(Me.lblPV)
        Me.Controls.Add(Me.numPV)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lstUnits)
        Me.Controls.Add(Me.pnlStatistics)
        Me.Controls.Add(Me.tvwUnitTypes)
        Me.Controls.Add(Me.txtUnitTypeDescription)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUnitSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit Selection"
        Me.pnlStatistics.ResumeLayout(False)
        CType(Me.picZOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlStatistics As System.Windows.Forms.Panel
    Friend WithEvents picZOC As System.Windows.Forms.PictureBox
    Friend WithEvents picSize As System.Windows.Forms.PictureBox
    Friend WithEvents picSpeed As System.Windows.Forms.PictureBox
    Friend WithEvents tvwUnitTypes As System.Windows.Forms.TreeView
    Friend WithEvents txtUnitTypeDescription As System.Windows.Forms.TextBox
    Friend WithEvents lstUnits As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents imlUnitIcons As System.Windows.Forms.ImageList
    Friend WithEvents numPV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPV As System.Windows.Forms.Label
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents lblTotalPV As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
