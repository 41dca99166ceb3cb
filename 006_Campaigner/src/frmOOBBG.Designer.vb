<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOOBBG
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
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOOBBG))
    Me.txtBGName = New System.Windows.Forms.TextBox()
    Me.lblOOB = New System.Windows.Forms.Label()
    Me.picIcon = New System.Windows.Forms.PictureBox()
    Me.lstUnitTypes = New System.Windows.Forms.ListBox()
    Me.numOverridePV = New System.Windows.Forms.NumericUpDown()
    Me.btnAdd = New System.Windows.Forms.Button()
    Me.btnDelete = New System.Windows.Forms.Button()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.lblBGPointValue = New System.Windows.Forms.Label()
    Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.tvwBG = New System.Windows.Forms.TreeView()
    Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
    Me.Label1 = New System.Windows.Forms.Label()
    Me.chkUseOverride = New System.Windows.Forms.CheckBox()
    Me.Label2 = New System.Windows.Forms.Label()
    CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.numOverridePV, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout
    '
    'txtBGName
    '
    Me.txtBGName.Location = New System.Drawing.Point(12, 25)
    Me.txtBGName.Name = "txtBGName"
    Me.txtBGName.Size = New System.Drawing.Size(187, 20)
    Me.txtBGName.TabIndex = 0
    Me.txtBGName.Text = "New OOB BG"
    '
    'lblOOB
    '
    Me.lblOOB.AutoSize = true
    Me.lblOOB.Location = New System.Drawing.Point(12, 6)
    Me.lblOOB.Name = "lblOOB"
    Me.lblOOB.Size = New System.Drawing.Size(92, 13)
    Me.lblOOB.TabIndex = 1
    Me.lblOOB.Text = "Battlegroup Name"
    '
    'picIcon
    '
    Me.picIcon.BackColor = System.Drawing.SystemColors.ControlText
    Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picIcon.Location = New System.Drawing.Point(213, 25)
    Me.picIcon.Name = "picIcon"
    Me.picIcon.Size = New System.Drawing.Size(36, 36)
    Me.picIcon.TabIndex = 2
    Me.picIcon.TabStop = false
    '
    'lstUnitTypes
    '
    Me.lstUnitTypes.FormattingEnabled = true
    Me.lstUnitTypes.Location = New System.Drawing.Point(213, 128)
    Me.lstUnitTypes.Name = "lstUnitTypes"
    Me.lstUnitTypes.Size = New System.Drawing.Size(159, 264)
    Me.lstUnitTypes.TabIndex = 5
    '
    'numOverridePV
    '
    Me.numOverridePV.Enabled = false
    Me.numOverridePV.Location = New System.Drawing.Point(12, 74)
    Me.numOverridePV.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
    Me.numOverridePV.Name = "numOverridePV"
    Me.numOverridePV.Size = New System.Drawing.Size(123, 20)
    Me.numOverridePV.TabIndex = 6
    Me.numOverridePV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'btnAdd
    '
    Me.btnAdd.Location = New System.Drawing.Point(184, 220)
    Me.btnAdd.Name = "btnAdd"
    Me.btnAdd.Size = New System.Drawing.Size(24, 23)
    Me.btnAdd.TabIndex = 7
    Me.btnAdd.Text = "+"
    Me.btnAdd.UseVisualStyleBackColor = true
    '
    'btnDelete
    '
    Me.btnDelete.Location = New System.Drawing.Point(184, 249)
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(24, 23)
    Me.btnDelete.TabIndex = 8
    Me.btnDelete.Text = "X"
    Me.btnDelete.UseVisualStyleBackColor = true
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(213, 398)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 9
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = true
    '
    'btnCancel
    '
    Me.btnCancel.Location = New System.Drawing.Point(297, 398)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 10
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = true
    '
    'lblBGPointValue
    '
    Me.lblBGPointValue.Location = New System.Drawing.Point(12, 102)
    Me.lblBGPointValue.Name = "lblBGPointValue"
    Me.lblBGPointValue.Size = New System.Drawing.Size(169, 23)
    Me.lblBGPointValue.TabIndex = 11
    Me.lblBGPointValue.Text = "BG Point Value: 0"
    '
    'ctxMenu
    '
    Me.ctxMenu.Name = "ctxMenu"
    Me.ctxMenu.Size = New System.Drawing.Size(61, 4)
    '
    'tvwBG
    '
    Me.tvwBG.ImageIndex = 0
    Me.tvwBG.ImageList = Me.imlIcons
    Me.tvwBG.Location = New System.Drawing.Point(12, 128)
    Me.tvwBG.Name = "tvwBG"
    Me.tvwBG.SelectedImageIndex = 0
    Me.tvwBG.Size = New System.Drawing.Size(169, 264)
    Me.tvwBG.TabIndex = 12
    '
    'imlIcons
    '
    Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"),System.Windows.Forms.ImageListStreamer)
    Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
    Me.imlIcons.Images.SetKeyName(0, "element.PNG")
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Location = New System.Drawing.Point(210, 102)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(104, 13)
    Me.Label1.TabIndex = 13
    Me.Label1.Text = "Available Unit Types"
    '
    'chkUseOverride
    '
    Me.chkUseOverride.AutoSize = true
    Me.chkUseOverride.Location = New System.Drawing.Point(12, 51)
    Me.chkUseOverride.Name = "chkUseOverride"
    Me.chkUseOverride.Size = New System.Drawing.Size(123, 17)
    Me.chkUseOverride.TabIndex = 14
    Me.chkUseOverride.Text = "Override Point Value"
    Me.chkUseOverride.UseVisualStyleBackColor = true
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Location = New System.Drawing.Point(12, 395)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(134, 13)
    Me.Label2.TabIndex = 15
    Me.Label2.Text = "Right-click to edit elements"
    '
    'frmOOBBG
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(381, 431)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.chkUseOverride)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.tvwBG)
    Me.Controls.Add(Me.lblBGPointValue)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.btnDelete)
    Me.Controls.Add(Me.btnAdd)
    Me.Controls.Add(Me.lstUnitTypes)
    Me.Controls.Add(Me.numOverridePV)
    Me.Controls.Add(Me.picIcon)
    Me.Controls.Add(Me.lblOOB)
    Me.Controls.Add(Me.txtBGName)
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Name = "frmOOBBG"
    Me.Text = "Order of Battle Battlegroup"
    CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.numOverridePV, System.ComponentModel.ISupportInitialize).EndInit
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents txtBGName As System.Windows.Forms.TextBox
    Friend WithEvents lblOOB As System.Windows.Forms.Label
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lstUnitTypes As System.Windows.Forms.ListBox
    Friend WithEvents numOverridePV As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblBGPointValue As System.Windows.Forms.Label
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tvwBG As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imlIcons As System.Windows.Forms.ImageList
    Friend WithEvents chkUseOverride As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
