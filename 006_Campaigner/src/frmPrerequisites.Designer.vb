<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrerequisites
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
        Me.pnlReqClient = New System.Windows.Forms.Panel
        Me.picClient = New System.Windows.Forms.PictureBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.obdObjects = New Campaigner.ctlObjectDisplay
        Me.pnlReqClient.SuspendLayout()
        CType(Me.picClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlReqClient
        '
        Me.pnlReqClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlReqClient.BackColor = System.Drawing.Color.OliveDrab
        Me.pnlReqClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReqClient.Controls.Add(Me.picClient)
        Me.pnlReqClient.Location = New System.Drawing.Point(256, 12)
        Me.pnlReqClient.Name = "pnlReqClient"
        Me.pnlReqClient.Size = New System.Drawing.Size(299, 320)
        Me.pnlReqClient.TabIndex = 0
        '
        'picClient
        '
        Me.picClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picClient.BackColor = System.Drawing.Color.Khaki
        Me.picClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picClient.Location = New System.Drawing.Point(2, 2)
        Me.picClient.Name = "picClient"
        Me.picClient.Size = New System.Drawing.Size(293, 314)
        Me.picClient.TabIndex = 0
        Me.picClient.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(480, 343)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'obdObjects
        '
        Me.obdObjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.obdObjects.Location = New System.Drawing.Point(3, 12)
        Me.obdObjects.Name = "obdObjects"
        Me.obdObjects.ShowLowerGrid = False
        Me.obdObjects.Size = New System.Drawing.Size(247, 320)
        Me.obdObjects.TabIndex = 2
        '
        'frmPrerequisites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 378)
        Me.Controls.Add(Me.obdObjects)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlReqClient)
        Me.Name = "frmPrerequisites"
        Me.Text = "Prerequisite Sheet"
        Me.pnlReqClient.ResumeLayout(False)
        CType(Me.picClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlReqClient As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents picClient As System.Windows.Forms.PictureBox
    Friend WithEvents obdObjects As Campaigner.ctlObjectDisplay
End Class
