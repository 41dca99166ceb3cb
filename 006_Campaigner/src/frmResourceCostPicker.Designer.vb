Partial Class frmResourceCostPicker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lstResourceTypes As System.Windows.Forms.ListBox
    Friend WithEvents numCost As System.Windows.Forms.NumericUpDown

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lstResourceTypes = New System.Windows.Forms.ListBox
        Me.numCost = New System.Windows.Forms.NumericUpDown
        CType(Me.numCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(94, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(30, 296)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(56, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        '
        'lstResourceTypes
        '
        Me.lstResourceTypes.Location = New System.Drawing.Point(8, 8)
        Me.lstResourceTypes.Name = "lstResourceTypes"
        Me.lstResourceTypes.Size = New System.Drawing.Size(144, 251)
        Me.lstResourceTypes.TabIndex = 7
        '
        'numCost
        '
        Me.numCost.Location = New System.Drawing.Point(8, 264)
        Me.numCost.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.numCost.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCost.Name = "numCost"
        Me.numCost.Size = New System.Drawing.Size(144, 20)
        Me.numCost.TabIndex = 11
        Me.numCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numCost.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmResourceCostPicker
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(160, 326)
        Me.Controls.Add(Me.numCost)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstResourceTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmResourceCostPicker"
        Me.Text = "Resource Cost"
        CType(Me.numCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
