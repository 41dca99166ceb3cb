<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResourceConsumption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResourceConsumption))
        Me.lvwResources = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colmaxgen = New System.Windows.Forms.ColumnHeader
        Me.colmaxstore = New System.Windows.Forms.ColumnHeader
        Me.colmaxuse = New System.Windows.Forms.ColumnHeader
        Me.btnOK = New System.Windows.Forms.Button
        Me.colconstuse = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lvwResources
        '
        Me.lvwResources.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwResources.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colmaxgen, Me.colmaxstore, Me.colmaxuse, Me.colconstuse})
        Me.lvwResources.GridLines = True
        Me.lvwResources.Location = New System.Drawing.Point(12, 12)
        Me.lvwResources.Name = "lvwResources"
        Me.lvwResources.Size = New System.Drawing.Size(413, 320)
        Me.lvwResources.TabIndex = 0
        Me.lvwResources.UseCompatibleStateImageBehavior = False
        Me.lvwResources.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Resource"
        Me.colName.Width = 95
        '
        'colmaxgen
        '
        Me.colmaxgen.Text = "Max Generate"
        Me.colmaxgen.Width = 84
        '
        'colmaxstore
        '
        Me.colmaxstore.Text = "Max Store"
        Me.colmaxstore.Width = 65
        '
        'colmaxuse
        '
        Me.colmaxuse.Text = "Max Use"
        Me.colmaxuse.Width = 66
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(350, 338)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'colconstuse
        '
        Me.colconstuse.Text = "Constant Use"
        Me.colconstuse.Width = 79
        '
        'frmResourceConsumption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 373)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lvwResources)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmResourceConsumption"
        Me.Text = "Resource Report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwResources As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colmaxgen As System.Windows.Forms.ColumnHeader
    Friend WithEvents colmaxstore As System.Windows.Forms.ColumnHeader
    Friend WithEvents colmaxuse As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents colconstuse As System.Windows.Forms.ColumnHeader
End Class
