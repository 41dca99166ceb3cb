Partial Class frmElementManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlElementClasses As System.Windows.Forms.Panel
    Friend WithEvents lstExistingElementClasses As System.Windows.Forms.ListBox
    Friend WithEvents btnRemoveClass As System.Windows.Forms.Button
    Friend WithEvents btnAddClass As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lblElementClasses As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnEditElement As System.Windows.Forms.Button
    Friend WithEvents btnAddElement As System.Windows.Forms.Button
    Friend WithEvents btnRemoveElement As System.Windows.Forms.Button
    Friend WithEvents cboElementClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblElementClass As System.Windows.Forms.Label
    Friend WithEvents lstElementTypes As System.Windows.Forms.ListBox
    Friend WithEvents pnlElementTypesOptions As System.Windows.Forms.Panel
    Friend WithEvents btnTypes As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents lstOptionTypes As System.Windows.Forms.ListBox
    Friend WithEvents lblListName As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlElementClasses = New System.Windows.Forms.Panel
        Me.lblElementClasses = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAddClass = New System.Windows.Forms.Button
        Me.btnRemoveClass = New System.Windows.Forms.Button
        Me.lstExistingElementClasses = New System.Windows.Forms.ListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstOptionTypes = New System.Windows.Forms.ListBox
        Me.lblElementClass = New System.Windows.Forms.Label
        Me.cboElementClass = New System.Windows.Forms.ComboBox
        Me.lblListName = New System.Windows.Forms.Label
        Me.btnEditElement = New System.Windows.Forms.Button
        Me.btnAddElement = New System.Windows.Forms.Button
        Me.btnRemoveElement = New System.Windows.Forms.Button
        Me.lstElementTypes = New System.Windows.Forms.ListBox
        Me.pnlElementTypesOptions = New System.Windows.Forms.Panel
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnTypes = New System.Windows.Forms.Button
        Me.pnlElementClasses.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlElementTypesOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(240, 464)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'pnlElementClasses
        '
        Me.pnlElementClasses.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlElementClasses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlElementClasses.Controls.Add(Me.lblElementClasses)
        Me.pnlElementClasses.Controls.Add(Me.btnEdit)
        Me.pnlElementClasses.Controls.Add(Me.btnAddClass)
        Me.pnlElementClasses.Controls.Add(Me.btnRemoveClass)
        Me.pnlElementClasses.Controls.Add(Me.lstExistingElementClasses)
        Me.pnlElementClasses.Location = New System.Drawing.Point(8, 8)
        Me.pnlElementClasses.Name = "pnlElementClasses"
        Me.pnlElementClasses.Size = New System.Drawing.Size(312, 176)
        Me.pnlElementClasses.TabIndex = 7
        '
        'lblElementClasses
        '
        Me.lblElementClasses.Location = New System.Drawing.Point(8, 8)
        Me.lblElementClasses.Name = "lblElementClasses"
        Me.lblElementClasses.Size = New System.Drawing.Size(184, 16)
        Me.lblElementClasses.TabIndex = 4
        Me.lblElementClasses.Text = "Element Classes"
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Location = New System.Drawing.Point(224, 144)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        '
        'btnAddClass
        '
        Me.btnAddClass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddClass.Location = New System.Drawing.Point(64, 144)
        Me.btnAddClass.Name = "btnAddClass"
        Me.btnAddClass.Size = New System.Drawing.Size(75, 23)
        Me.btnAddClass.TabIndex = 1
        Me.btnAddClass.Text = "Add"
        '
        'btnRemoveClass
        '
        Me.btnRemoveClass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveClass.Location = New System.Drawing.Point(144, 144)
        Me.btnRemoveClass.Name = "btnRemoveClass"
        Me.btnRemoveClass.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveClass.TabIndex = 2
        Me.btnRemoveClass.Text = "Remove"
        '
        'lstExistingElementClasses
        '
        Me.lstExistingElementClasses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstExistingElementClasses.Location = New System.Drawing.Point(8, 32)
        Me.lstExistingElementClasses.Name = "lstExistingElementClasses"
        Me.lstExistingElementClasses.Size = New System.Drawing.Size(296, 106)
        Me.lstExistingElementClasses.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lstOptionTypes)
        Me.Panel1.Controls.Add(Me.lblElementClass)
        Me.Panel1.Controls.Add(Me.cboElementClass)
        Me.Panel1.Controls.Add(Me.lblListName)
        Me.Panel1.Controls.Add(Me.btnEditElement)
        Me.Panel1.Controls.Add(Me.btnAddElement)
        Me.Panel1.Controls.Add(Me.btnRemoveElement)
        Me.Panel1.Controls.Add(Me.lstElementTypes)
        Me.Panel1.Location = New System.Drawing.Point(64, 192)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 264)
        Me.Panel1.TabIndex = 10
        '
        'lstOptionTypes
        '
        Me.lstOptionTypes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstOptionTypes.Location = New System.Drawing.Point(8, 88)
        Me.lstOptionTypes.Name = "lstOptionTypes"
        Me.lstOptionTypes.Size = New System.Drawing.Size(240, 132)
        Me.lstOptionTypes.TabIndex = 1
        Me.lstOptionTypes.Visible = False
        '
        'lblElementClass
        '
        Me.lblElementClass.Location = New System.Drawing.Point(8, 8)
        Me.lblElementClass.Name = "lblElementClass"
        Me.lblElementClass.Size = New System.Drawing.Size(232, 16)
        Me.lblElementClass.TabIndex = 6
        Me.lblElementClass.Text = "Select A Class"
        '
        'cboElementClass
        '
        Me.cboElementClass.Items.AddRange(New Object() {"(All Classes)"})
        Me.cboElementClass.Location = New System.Drawing.Point(8, 32)
        Me.cboElementClass.Name = "cboElementClass"
        Me.cboElementClass.Size = New System.Drawing.Size(240, 21)
        Me.cboElementClass.TabIndex = 0
        Me.cboElementClass.Text = "(All Classes)"
        '
        'lblListName
        '
        Me.lblListName.Location = New System.Drawing.Point(8, 64)
        Me.lblListName.Name = "lblListName"
        Me.lblListName.Size = New System.Drawing.Size(184, 16)
        Me.lblListName.TabIndex = 4
        Me.lblListName.Text = "Element Types"
        '
        'btnEditElement
        '
        Me.btnEditElement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditElement.Location = New System.Drawing.Point(168, 232)
        Me.btnEditElement.Name = "btnEditElement"
        Me.btnEditElement.Size = New System.Drawing.Size(75, 23)
        Me.btnEditElement.TabIndex = 4
        Me.btnEditElement.Text = "Edit"
        '
        'btnAddElement
        '
        Me.btnAddElement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddElement.Location = New System.Drawing.Point(8, 232)
        Me.btnAddElement.Name = "btnAddElement"
        Me.btnAddElement.Size = New System.Drawing.Size(75, 23)
        Me.btnAddElement.TabIndex = 2
        Me.btnAddElement.Text = "Add"
        '
        'btnRemoveElement
        '
        Me.btnRemoveElement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveElement.Location = New System.Drawing.Point(88, 232)
        Me.btnRemoveElement.Name = "btnRemoveElement"
        Me.btnRemoveElement.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveElement.TabIndex = 3
        Me.btnRemoveElement.Text = "Remove"
        '
        'lstElementTypes
        '
        Me.lstElementTypes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstElementTypes.Location = New System.Drawing.Point(8, 88)
        Me.lstElementTypes.Name = "lstElementTypes"
        Me.lstElementTypes.Size = New System.Drawing.Size(240, 132)
        Me.lstElementTypes.TabIndex = 0
        '
        'pnlElementTypesOptions
        '
        Me.pnlElementTypesOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlElementTypesOptions.Controls.Add(Me.btnOptions)
        Me.pnlElementTypesOptions.Controls.Add(Me.btnTypes)
        Me.pnlElementTypesOptions.Location = New System.Drawing.Point(8, 192)
        Me.pnlElementTypesOptions.Name = "pnlElementTypesOptions"
        Me.pnlElementTypesOptions.Size = New System.Drawing.Size(57, 264)
        Me.pnlElementTypesOptions.TabIndex = 11
        '
        'btnOptions
        '
        Me.btnOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOptions.Location = New System.Drawing.Point(1, 40)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(53, 23)
        Me.btnOptions.TabIndex = 1
        Me.btnOptions.Text = "Options"
        Me.btnOptions.Visible = False
        '
        'btnTypes
        '
        Me.btnTypes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTypes.Location = New System.Drawing.Point(1, 7)
        Me.btnTypes.Name = "btnTypes"
        Me.btnTypes.Size = New System.Drawing.Size(53, 23)
        Me.btnTypes.TabIndex = 0
        Me.btnTypes.Text = "Types"
        Me.btnTypes.Visible = False
        '
        'frmElementManager
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 494)
        Me.Controls.Add(Me.pnlElementTypesOptions)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlElementClasses)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmElementManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Element Manager"
        Me.pnlElementClasses.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlElementTypesOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
