<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmVictoryConditions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstVictoryConditions As System.Windows.Forms.ListBox
    Friend WithEvents pnlVictoryConditions As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblExistingConditions As System.Windows.Forms.Label
    Friend WithEvents lblCreateNewVC As System.Windows.Forms.Label
    Friend WithEvents btnAreaObjective As System.Windows.Forms.Button
    Friend WithEvents btnAttrition As System.Windows.Forms.Button
    Friend WithEvents btnChitDestruction As System.Windows.Forms.Button
    Friend WithEvents btnResource As System.Windows.Forms.Button
    Friend WithEvents pnlHorizontalBar As System.Windows.Forms.Panel
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblVPsToWin As System.Windows.Forms.Label
    Friend WithEvents numVPsToWin As System.Windows.Forms.NumericUpDown

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVictoryConditions))
        Me.lstVictoryConditions = New System.Windows.Forms.ListBox
        Me.pnlVictoryConditions = New System.Windows.Forms.Panel
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.pnlHorizontalBar = New System.Windows.Forms.Panel
        Me.lblCreateNewVC = New System.Windows.Forms.Label
        Me.lblExistingConditions = New System.Windows.Forms.Label
        Me.btnAreaObjective = New System.Windows.Forms.Button
        Me.btnChitDestruction = New System.Windows.Forms.Button
        Me.btnAttrition = New System.Windows.Forms.Button
        Me.btnResource = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.numVPsToWin = New System.Windows.Forms.NumericUpDown
        Me.lblVPsToWin = New System.Windows.Forms.Label
        Me.pnlVictoryConditions.SuspendLayout()
        CType(Me.numVPsToWin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstVictoryConditions
        '
        Me.lstVictoryConditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstVictoryConditions.Location = New System.Drawing.Point(8, 32)
        Me.lstVictoryConditions.Name = "lstVictoryConditions"
        Me.lstVictoryConditions.Size = New System.Drawing.Size(221, 301)
        Me.lstVictoryConditions.TabIndex = 1
        '
        'pnlVictoryConditions
        '
        Me.pnlVictoryConditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVictoryConditions.Controls.Add(Me.btnDelete)
        Me.pnlVictoryConditions.Controls.Add(Me.btnEdit)
        Me.pnlVictoryConditions.Controls.Add(Me.pnlHorizontalBar)
        Me.pnlVictoryConditions.Controls.Add(Me.lblCreateNewVC)
        Me.pnlVictoryConditions.Controls.Add(Me.lblExistingConditions)
        Me.pnlVictoryConditions.Controls.Add(Me.lstVictoryConditions)
        Me.pnlVictoryConditions.Controls.Add(Me.btnAreaObjective)
        Me.pnlVictoryConditions.Controls.Add(Me.btnChitDestruction)
        Me.pnlVictoryConditions.Controls.Add(Me.btnAttrition)
        Me.pnlVictoryConditions.Controls.Add(Me.btnResource)
        Me.pnlVictoryConditions.Location = New System.Drawing.Point(8, 32)
        Me.pnlVictoryConditions.Name = "pnlVictoryConditions"
        Me.pnlVictoryConditions.Size = New System.Drawing.Size(363, 344)
        Me.pnlVictoryConditions.TabIndex = 2
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(240, 208)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "Delete"
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Location = New System.Drawing.Point(240, 176)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "Edit"
        '
        'pnlHorizontalBar
        '
        Me.pnlHorizontalBar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlHorizontalBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHorizontalBar.Location = New System.Drawing.Point(240, 160)
        Me.pnlHorizontalBar.Name = "pnlHorizontalBar"
        Me.pnlHorizontalBar.Size = New System.Drawing.Size(112, 8)
        Me.pnlHorizontalBar.TabIndex = 6
        '
        'lblCreateNewVC
        '
        Me.lblCreateNewVC.Location = New System.Drawing.Point(240, 8)
        Me.lblCreateNewVC.Name = "lblCreateNewVC"
        Me.lblCreateNewVC.Size = New System.Drawing.Size(120, 16)
        Me.lblCreateNewVC.TabIndex = 5
        Me.lblCreateNewVC.Text = "New Victory Condition"
        '
        'lblExistingConditions
        '
        Me.lblExistingConditions.Location = New System.Drawing.Point(16, 8)
        Me.lblExistingConditions.Name = "lblExistingConditions"
        Me.lblExistingConditions.Size = New System.Drawing.Size(160, 16)
        Me.lblExistingConditions.TabIndex = 4
        Me.lblExistingConditions.Text = "Existing Conditions"
        '
        'btnAreaObjective
        '
        Me.btnAreaObjective.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAreaObjective.Location = New System.Drawing.Point(240, 32)
        Me.btnAreaObjective.Name = "btnAreaObjective"
        Me.btnAreaObjective.Size = New System.Drawing.Size(112, 23)
        Me.btnAreaObjective.TabIndex = 0
        Me.btnAreaObjective.Text = "Area Objective"
        '
        'btnChitDestruction
        '
        Me.btnChitDestruction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChitDestruction.Location = New System.Drawing.Point(240, 96)
        Me.btnChitDestruction.Name = "btnChitDestruction"
        Me.btnChitDestruction.Size = New System.Drawing.Size(112, 23)
        Me.btnChitDestruction.TabIndex = 2
        Me.btnChitDestruction.Text = "Chit Destruction"
        '
        'btnAttrition
        '
        Me.btnAttrition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAttrition.Location = New System.Drawing.Point(240, 64)
        Me.btnAttrition.Name = "btnAttrition"
        Me.btnAttrition.Size = New System.Drawing.Size(112, 23)
        Me.btnAttrition.TabIndex = 1
        Me.btnAttrition.Text = "Attrition"
        '
        'btnResource
        '
        Me.btnResource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResource.Location = New System.Drawing.Point(240, 128)
        Me.btnResource.Name = "btnResource"
        Me.btnResource.Size = New System.Drawing.Size(112, 23)
        Me.btnResource.TabIndex = 3
        Me.btnResource.Text = "Resource"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(286, 382)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'numVPsToWin
        '
        Me.numVPsToWin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numVPsToWin.Location = New System.Drawing.Point(80, 8)
        Me.numVPsToWin.Name = "numVPsToWin"
        Me.numVPsToWin.Size = New System.Drawing.Size(168, 20)
        Me.numVPsToWin.TabIndex = 5
        Me.numVPsToWin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVPsToWin
        '
        Me.lblVPsToWin.Location = New System.Drawing.Point(8, 11)
        Me.lblVPsToWin.Name = "lblVPsToWin"
        Me.lblVPsToWin.Size = New System.Drawing.Size(72, 16)
        Me.lblVPsToWin.TabIndex = 6
        Me.lblVPsToWin.Text = "VPs To Win"
        '
        'frmVictoryConditions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(378, 416)
        Me.Controls.Add(Me.lblVPsToWin)
        Me.Controls.Add(Me.numVPsToWin)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlVictoryConditions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVictoryConditions"
        Me.Text = "Victory Conditions"
        Me.pnlVictoryConditions.ResumeLayout(False)
        CType(Me.numVPsToWin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
