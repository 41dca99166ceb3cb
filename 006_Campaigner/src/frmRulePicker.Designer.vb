Partial Class frmRulePicker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lstRuleTypes As System.Windows.Forms.ListBox
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblBasicRange As System.Windows.Forms.Label
    Friend WithEvents cboCoreRule As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoreRule As System.Windows.Forms.Label
    Friend WithEvents lblApplies As System.Windows.Forms.Label
    Friend WithEvents txtRuleText As System.Windows.Forms.TextBox
    Friend WithEvents lblRuleText As System.Windows.Forms.Label
    Friend WithEvents cboAppliesDuring As System.Windows.Forms.ComboBox
    Friend WithEvents lblRuleTypeName As System.Windows.Forms.Label
    Friend WithEvents txtRuleTypeName As System.Windows.Forms.TextBox
    Friend WithEvents NumRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMiles As System.Windows.Forms.Label
    Friend WithEvents lstResources As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblResourceConsumption As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRulePicker))
        Me.lstRuleTypes = New System.Windows.Forms.ListBox
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.lblResourceConsumption = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstResources = New System.Windows.Forms.ListBox
        Me.lblMiles = New System.Windows.Forms.Label
        Me.NumRange = New System.Windows.Forms.NumericUpDown
        Me.txtRuleTypeName = New System.Windows.Forms.TextBox
        Me.lblRuleTypeName = New System.Windows.Forms.Label
        Me.txtRuleText = New System.Windows.Forms.TextBox
        Me.lblRuleText = New System.Windows.Forms.Label
        Me.lblApplies = New System.Windows.Forms.Label
        Me.cboAppliesDuring = New System.Windows.Forms.ComboBox
        Me.lblCoreRule = New System.Windows.Forms.Label
        Me.cboCoreRule = New System.Windows.Forms.ComboBox
        Me.lblBasicRange = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlProperties.SuspendLayout()
        CType(Me.NumRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstRuleTypes
        '
        Me.lstRuleTypes.Location = New System.Drawing.Point(8, 8)
        Me.lstRuleTypes.Name = "lstRuleTypes"
        Me.lstRuleTypes.Size = New System.Drawing.Size(144, 368)
        Me.lstRuleTypes.TabIndex = 0
        '
        'pnlProperties
        '
        Me.pnlProperties.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProperties.Controls.Add(Me.lblResourceConsumption)
        Me.pnlProperties.Controls.Add(Me.btnRemove)
        Me.pnlProperties.Controls.Add(Me.btnAdd)
        Me.pnlProperties.Controls.Add(Me.lstResources)
        Me.pnlProperties.Controls.Add(Me.lblMiles)
        Me.pnlProperties.Controls.Add(Me.NumRange)
        Me.pnlProperties.Controls.Add(Me.txtRuleTypeName)
        Me.pnlProperties.Controls.Add(Me.lblRuleTypeName)
        Me.pnlProperties.Controls.Add(Me.txtRuleText)
        Me.pnlProperties.Controls.Add(Me.lblRuleText)
        Me.pnlProperties.Controls.Add(Me.lblApplies)
        Me.pnlProperties.Controls.Add(Me.cboAppliesDuring)
        Me.pnlProperties.Controls.Add(Me.lblCoreRule)
        Me.pnlProperties.Controls.Add(Me.cboCoreRule)
        Me.pnlProperties.Controls.Add(Me.lblBasicRange)
        Me.pnlProperties.Location = New System.Drawing.Point(160, 8)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(264, 368)
        Me.pnlProperties.TabIndex = 1
        '
        'lblResourceConsumption
        '
        Me.lblResourceConsumption.Location = New System.Drawing.Point(8, 136)
        Me.lblResourceConsumption.Name = "lblResourceConsumption"
        Me.lblResourceConsumption.Size = New System.Drawing.Size(192, 16)
        Me.lblResourceConsumption.TabIndex = 8
        Me.lblResourceConsumption.Text = "Resources Used"
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Location = New System.Drawing.Point(192, 248)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(56, 23)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.Text = "Remove"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Location = New System.Drawing.Point(128, 248)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(56, 23)
        Me.btnAdd.TabIndex = 5
        Me.btnAdd.Text = "Add"
        '
        'lstResources
        '
        Me.lstResources.Location = New System.Drawing.Point(8, 160)
        Me.lstResources.Name = "lstResources"
        Me.lstResources.Size = New System.Drawing.Size(248, 82)
        Me.lstResources.TabIndex = 4
        '
        'lblMiles
        '
        Me.lblMiles.Location = New System.Drawing.Point(160, 40)
        Me.lblMiles.Name = "lblMiles"
        Me.lblMiles.Size = New System.Drawing.Size(40, 16)
        Me.lblMiles.TabIndex = 13
        Me.lblMiles.Text = "miles"
        '
        'NumRange
        '
        Me.NumRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumRange.DecimalPlaces = 1
        Me.NumRange.Location = New System.Drawing.Point(80, 38)
        Me.NumRange.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NumRange.Name = "NumRange"
        Me.NumRange.Size = New System.Drawing.Size(72, 20)
        Me.NumRange.TabIndex = 1
        Me.NumRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumRange.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'txtRuleTypeName
        '
        Me.txtRuleTypeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRuleTypeName.Location = New System.Drawing.Point(79, 8)
        Me.txtRuleTypeName.Name = "txtRuleTypeName"
        Me.txtRuleTypeName.Size = New System.Drawing.Size(177, 20)
        Me.txtRuleTypeName.TabIndex = 0
        Me.txtRuleTypeName.Text = "New Rule"
        '
        'lblRuleTypeName
        '
        Me.lblRuleTypeName.Location = New System.Drawing.Point(7, 11)
        Me.lblRuleTypeName.Name = "lblRuleTypeName"
        Me.lblRuleTypeName.Size = New System.Drawing.Size(72, 16)
        Me.lblRuleTypeName.TabIndex = 10
        Me.lblRuleTypeName.Text = "Type Name"
        Me.lblRuleTypeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRuleText
        '
        Me.txtRuleText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRuleText.Location = New System.Drawing.Point(8, 296)
        Me.txtRuleText.Multiline = True
        Me.txtRuleText.Name = "txtRuleText"
        Me.txtRuleText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRuleText.Size = New System.Drawing.Size(248, 64)
        Me.txtRuleText.TabIndex = 7
        Me.txtRuleText.Text = "Enter a description."
        '
        'lblRuleText
        '
        Me.lblRuleText.Location = New System.Drawing.Point(8, 280)
        Me.lblRuleText.Name = "lblRuleText"
        Me.lblRuleText.Size = New System.Drawing.Size(72, 16)
        Me.lblRuleText.TabIndex = 8
        Me.lblRuleText.Text = "Rule Text"
        '
        'lblApplies
        '
        Me.lblApplies.Location = New System.Drawing.Point(7, 104)
        Me.lblApplies.Name = "lblApplies"
        Me.lblApplies.Size = New System.Drawing.Size(72, 16)
        Me.lblApplies.TabIndex = 7
        Me.lblApplies.Text = "Applies"
        Me.lblApplies.Visible = False
        '
        'cboAppliesDuring
        '
        Me.cboAppliesDuring.Items.AddRange(New Object() {"Constant", "Combat", "Non Combat"})
        Me.cboAppliesDuring.Location = New System.Drawing.Point(79, 104)
        Me.cboAppliesDuring.Name = "cboAppliesDuring"
        Me.cboAppliesDuring.Size = New System.Drawing.Size(177, 21)
        Me.cboAppliesDuring.TabIndex = 3
        Me.cboAppliesDuring.Text = "Constant"
        Me.cboAppliesDuring.Visible = False
        '
        'lblCoreRule
        '
        Me.lblCoreRule.Location = New System.Drawing.Point(8, 72)
        Me.lblCoreRule.Name = "lblCoreRule"
        Me.lblCoreRule.Size = New System.Drawing.Size(72, 16)
        Me.lblCoreRule.TabIndex = 5
        Me.lblCoreRule.Text = "Core Rule"
        Me.lblCoreRule.Visible = False
        '
        'cboCoreRule
        '
        Me.cboCoreRule.Items.AddRange(New Object() {"None", "Bridging", "Engineering", "Protected", "Air Drop", "Transport", "Transportable", "Special Operations", "Deployment", "Fieldcraft"})
        Me.cboCoreRule.Location = New System.Drawing.Point(80, 72)
        Me.cboCoreRule.Name = "cboCoreRule"
        Me.cboCoreRule.Size = New System.Drawing.Size(176, 21)
        Me.cboCoreRule.TabIndex = 2
        Me.cboCoreRule.Text = "None"
        Me.cboCoreRule.Visible = False
        '
        'lblBasicRange
        '
        Me.lblBasicRange.Location = New System.Drawing.Point(8, 40)
        Me.lblBasicRange.Name = "lblBasicRange"
        Me.lblBasicRange.Size = New System.Drawing.Size(72, 16)
        Me.lblBasicRange.TabIndex = 0
        Me.lblBasicRange.Text = "Basic Range"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(304, 384)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(56, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(368, 384)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'frmRulePicker
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(434, 416)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlProperties)
        Me.Controls.Add(Me.lstRuleTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRulePicker"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pick Rule"
        Me.pnlProperties.ResumeLayout(False)
        Me.pnlProperties.PerformLayout()
        CType(Me.NumRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
