Option Strict On
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeployment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeployment))
        Me.btnDeploy = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cgGroups = New camp128c.ctlCreateGroup
        Me.SuspendLayout()
        '
        'btnDeploy
        '
        Me.btnDeploy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeploy.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnDeploy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeploy.Location = New System.Drawing.Point(500, 389)
        Me.btnDeploy.Name = "btnDeploy"
        Me.btnDeploy.Size = New System.Drawing.Size(75, 23)
        Me.btnDeploy.TabIndex = 1
        Me.btnDeploy.Text = "Deploy"
        Me.btnDeploy.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(581, 389)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cgGroups
        '
        Me.cgGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cgGroups.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cgGroups.BaseBattleGroup = Nothing
        Me.cgGroups.defaultBGIcon = Nothing
        Me.cgGroups.DeploymentZone = Nothing
        Me.cgGroups.forceOOB = False
        Me.cgGroups.Game = Nothing
        Me.cgGroups.Location = New System.Drawing.Point(12, 12)
        Me.cgGroups.moveTypeNames = Nothing
        Me.cgGroups.Name = "cgGroups"
        Me.cgGroups.Size = New System.Drawing.Size(641, 371)
        Me.cgGroups.TabIndex = 0
        '
        'frmDeployment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(668, 417)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDeploy)
        Me.Controls.Add(Me.cgGroups)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDeployment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deploy New Battlegroup"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cgGroups As camp128c.ctlCreateGroup
    Friend WithEvents btnDeploy As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
