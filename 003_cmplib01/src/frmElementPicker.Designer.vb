<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmElementPicker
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"30", "Infantry Troop"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"60", "Heavy Weapon"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"4"}, -1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Frag Grenades")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Krak Grenades")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Boltgun")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dreadnought Assault Cannon")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmElementPicker))
        Me.pnlExistingElements = New System.Windows.Forms.Panel()
        Me.lblOptionsInSelectedElement = New System.Windows.Forms.Label()
        Me.lblElements = New System.Windows.Forms.Label()
        Me.btnRemoveElementOption = New System.Windows.Forms.Button()
        Me.lstOptionsForSelectedElement = New System.Windows.Forms.ListBox()
        Me.btnRemoveElement = New System.Windows.Forms.Button()
        Me.numRemoveCount = New System.Windows.Forms.NumericUpDown()
        Me.lvwExistingElements = New System.Windows.Forms.ListView()
        Me.colCount = New System.Windows.Forms.ColumnHeader()
        Me.colElementName = New System.Windows.Forms.ColumnHeader()
        Me.pnlAddElements = New System.Windows.Forms.Panel()
        Me.tvwElementOptionTypes = New System.Windows.Forms.TreeView()
        Me.lblAddElement = New System.Windows.Forms.Label()
        Me.chkAddOptions = New System.Windows.Forms.CheckBox()
        Me.btnAddElement = New System.Windows.Forms.Button()
        Me.numAddCount = New System.Windows.Forms.NumericUpDown()
        Me.cboElementClass = New System.Windows.Forms.ComboBox()
        Me.lstElements = New System.Windows.Forms.ListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlExistingElements.SuspendLayout()
        CType(Me.numRemoveCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddElements.SuspendLayout()
        CType(Me.numAddCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlExistingElements
        '
        Me.pnlExistingElements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlExistingElements.BackColor = System.Drawing.SystemColors.Control
        Me.pnlExistingElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExistingElements.Controls.Add(Me.lblOptionsInSelectedElement)
        Me.pnlExistingElements.Controls.Add(Me.lblElements)
        Me.pnlExistingElements.Controls.Add(Me.btnRemoveElementOption)
        Me.pnlExistingElements.Controls.Add(Me.lstOptionsForSelectedElement)
        Me.pnlExistingElements.Controls.Add(Me.btnRemoveElement)
        Me.pnlExistingElements.Controls.Add(Me.numRemoveCount)
        Me.pnlExistingElements.Controls.Add(Me.lvwExistingElements)
        Me.pnlExistingElements.Location = New System.Drawing.Point(211, 8)
        Me.pnlExistingElements.Name = "pnlExistingElements"
        Me.pnlExistingElements.Size = New System.Drawing.Size(200, 208)
        Me.pnlExistingElements.TabIndex = 20
        '
        'lblOptionsInSelectedElement
        '
        Me.lblOptionsInSelectedElement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptionsInSelectedElement.Location = New System.Drawing.Point(8, 208)
        Me.lblOptionsInSelectedElement.Name = "lblOptionsInSelectedElement"
        Me.lblOptionsInSelectedElement.Size = New System.Drawing.Size(160, 16)
        Me.lblOptionsInSelectedElement.TabIndex = 27
        Me.lblOptionsInSelectedElement.Text = "Options for selected element"
        Me.lblOptionsInSelectedElement.Visible = False
        '
        'lblElements
        '
        Me.lblElements.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElements.Location = New System.Drawing.Point(8, 3)
        Me.lblElements.Name = "lblElements"
        Me.lblElements.Size = New System.Drawing.Size(136, 16)
        Me.lblElements.TabIndex = 26
        Me.lblElements.Text = "Elements in this unit"
        '
        'btnRemoveElementOption
        '
        Me.btnRemoveElementOption.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveElementOption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveElementOption.Location = New System.Drawing.Point(116, 304)
        Me.btnRemoveElementOption.Name = "btnRemoveElementOption"
        Me.btnRemoveElementOption.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveElementOption.TabIndex = 25
        Me.btnRemoveElementOption.Text = "Remove"
        Me.btnRemoveElementOption.UseVisualStyleBackColor = False
        Me.btnRemoveElementOption.Visible = False
        '
        'lstOptionsForSelectedElement
        '
        Me.lstOptionsForSelectedElement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstOptionsForSelectedElement.Location = New System.Drawing.Point(8, 232)
        Me.lstOptionsForSelectedElement.Name = "lstOptionsForSelectedElement"
        Me.lstOptionsForSelectedElement.Size = New System.Drawing.Size(184, 67)
        Me.lstOptionsForSelectedElement.TabIndex = 24
        Me.lstOptionsForSelectedElement.Visible = False
        '
        'btnRemoveElement
        '
        Me.btnRemoveElement.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemoveElement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveElement.Location = New System.Drawing.Point(116, 176)
        Me.btnRemoveElement.Name = "btnRemoveElement"
        Me.btnRemoveElement.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveElement.TabIndex = 23
        Me.btnRemoveElement.Text = "Remove"
        Me.btnRemoveElement.UseVisualStyleBackColor = False
        '
        'numRemoveCount
        '
        Me.numRemoveCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numRemoveCount.Location = New System.Drawing.Point(7, 176)
        Me.numRemoveCount.Maximum = New Decimal(New Integer() {5250, 0, 0, 0})
        Me.numRemoveCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRemoveCount.Name = "numRemoveCount"
        Me.numRemoveCount.Size = New System.Drawing.Size(80, 20)
        Me.numRemoveCount.TabIndex = 22
        Me.numRemoveCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lvwExistingElements
        '
        Me.lvwExistingElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwExistingElements.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCount, Me.colElementName})
        Me.lvwExistingElements.FullRowSelect = True
        Me.lvwExistingElements.GridLines = True
        Me.lvwExistingElements.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.lvwExistingElements.Location = New System.Drawing.Point(8, 24)
        Me.lvwExistingElements.MultiSelect = False
        Me.lvwExistingElements.Name = "lvwExistingElements"
        Me.lvwExistingElements.Size = New System.Drawing.Size(184, 144)
        Me.lvwExistingElements.TabIndex = 0
        Me.lvwExistingElements.UseCompatibleStateImageBehavior = False
        Me.lvwExistingElements.View = System.Windows.Forms.View.Details
        '
        'colCount
        '
        Me.colCount.Text = "Count"
        Me.colCount.Width = 40
        '
        'colElementName
        '
        Me.colElementName.Text = "Element Name"
        Me.colElementName.Width = 120
        '
        'pnlAddElements
        '
        Me.pnlAddElements.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAddElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddElements.Controls.Add(Me.tvwElementOptionTypes)
        Me.pnlAddElements.Controls.Add(Me.lblAddElement)
        Me.pnlAddElements.Controls.Add(Me.chkAddOptions)
        Me.pnlAddElements.Controls.Add(Me.btnAddElement)
        Me.pnlAddElements.Controls.Add(Me.numAddCount)
        Me.pnlAddElements.Controls.Add(Me.cboElementClass)
        Me.pnlAddElements.Controls.Add(Me.lstElements)
        Me.pnlAddElements.Location = New System.Drawing.Point(5, 8)
        Me.pnlAddElements.Name = "pnlAddElements"
        Me.pnlAddElements.Size = New System.Drawing.Size(200, 208)
        Me.pnlAddElements.TabIndex = 19
        '
        'tvwElementOptionTypes
        '
        Me.tvwElementOptionTypes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvwElementOptionTypes.CheckBoxes = True
        Me.tvwElementOptionTypes.Location = New System.Drawing.Point(8, 232)
        Me.tvwElementOptionTypes.Name = "tvwElementOptionTypes"
        TreeNode5.Name = ""
        TreeNode5.Text = "Frag Grenades"
        TreeNode6.Name = ""
        TreeNode6.Text = "Krak Grenades"
        TreeNode7.Name = ""
        TreeNode7.Text = "Boltgun"
        TreeNode8.Name = ""
        TreeNode8.Text = "Dreadnought Assault Cannon"
        Me.tvwElementOptionTypes.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Me.tvwElementOptionTypes.ShowLines = False
        Me.tvwElementOptionTypes.ShowPlusMinus = False
        Me.tvwElementOptionTypes.ShowRootLines = False
        Me.tvwElementOptionTypes.Size = New System.Drawing.Size(184, 96)
        Me.tvwElementOptionTypes.TabIndex = 28
        Me.tvwElementOptionTypes.Visible = False
        '
        'lblAddElement
        '
        Me.lblAddElement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddElement.Location = New System.Drawing.Point(8, 4)
        Me.lblAddElement.Name = "lblAddElement"
        Me.lblAddElement.Size = New System.Drawing.Size(144, 16)
        Me.lblAddElement.TabIndex = 27
        Me.lblAddElement.Text = "Select Element Type to add"
        '
        'chkAddOptions
        '
        Me.chkAddOptions.Location = New System.Drawing.Point(8, 208)
        Me.chkAddOptions.Name = "chkAddOptions"
        Me.chkAddOptions.Size = New System.Drawing.Size(184, 16)
        Me.chkAddOptions.TabIndex = 26
        Me.chkAddOptions.Text = "Add Selected Options"
        Me.chkAddOptions.Visible = False
        '
        'btnAddElement
        '
        Me.btnAddElement.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddElement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddElement.Location = New System.Drawing.Point(117, 176)
        Me.btnAddElement.Name = "btnAddElement"
        Me.btnAddElement.Size = New System.Drawing.Size(75, 23)
        Me.btnAddElement.TabIndex = 21
        Me.btnAddElement.Text = "Add >>"
        Me.btnAddElement.UseVisualStyleBackColor = False
        '
        'numAddCount
        '
        Me.numAddCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numAddCount.Location = New System.Drawing.Point(8, 176)
        Me.numAddCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAddCount.Name = "numAddCount"
        Me.numAddCount.Size = New System.Drawing.Size(80, 20)
        Me.numAddCount.TabIndex = 2
        Me.numAddCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboElementClass
        '
        Me.cboElementClass.Location = New System.Drawing.Point(8, 24)
        Me.cboElementClass.Name = "cboElementClass"
        Me.cboElementClass.Size = New System.Drawing.Size(184, 21)
        Me.cboElementClass.TabIndex = 1
        Me.cboElementClass.Text = "(All Classes)"
        '
        'lstElements
        '
        Me.lstElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstElements.Items.AddRange(New Object() {"Infantry Troop", "Heavy Weapon", "Assault Weapon", "Armored Transport"})
        Me.lstElements.Location = New System.Drawing.Point(8, 48)
        Me.lstElements.Name = "lstElements"
        Me.lstElements.Size = New System.Drawing.Size(184, 119)
        Me.lstElements.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(328, 222)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmElementPicker
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(416, 254)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlExistingElements)
        Me.Controls.Add(Me.pnlAddElements)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmElementPicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Elements To Unit"
        Me.pnlExistingElements.ResumeLayout(False)
        CType(Me.numRemoveCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddElements.ResumeLayout(False)
        CType(Me.numAddCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlExistingElements As System.Windows.Forms.Panel
    Friend WithEvents lvwExistingElements As System.Windows.Forms.ListView
    Friend WithEvents colCount As System.Windows.Forms.ColumnHeader
    Friend WithEvents colElementName As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlAddElements As System.Windows.Forms.Panel
    Friend WithEvents btnRemoveElement As System.Windows.Forms.Button
    Friend WithEvents btnAddElement As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents numRemoveCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents numAddCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboElementClass As System.Windows.Forms.ComboBox
    Friend WithEvents lstElements As System.Windows.Forms.ListBox
    Friend WithEvents lstOptionsForSelectedElement As System.Windows.Forms.ListBox
    Friend WithEvents lblElements As System.Windows.Forms.Label
    Friend WithEvents lblOptionsInSelectedElement As System.Windows.Forms.Label
    Friend WithEvents lblAddElement As System.Windows.Forms.Label
    Friend WithEvents tvwElementOptionTypes As System.Windows.Forms.TreeView
    Friend WithEvents chkAddOptions As System.Windows.Forms.CheckBox
    Friend WithEvents btnRemoveElementOption As System.Windows.Forms.Button
End Class
