<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCampaignBuilderSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents picMapDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents tmrGoAway As System.Windows.Forms.Timer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCampaignBuilderSplash))
        Me.picMapDisplay = New System.Windows.Forms.PictureBox
        Me.tmrGoAway = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'picMapDisplay
        '
        Me.picMapDisplay.BackgroundImage = CType(resources.GetObject("picMapDisplay.BackgroundImage"), System.Drawing.Image)
        Me.picMapDisplay.Name = "picMapDisplay"
        Me.picMapDisplay.Size = New System.Drawing.Size(648, 488)
        Me.picMapDisplay.TabIndex = 0
        Me.picMapDisplay.TabStop = False
        '
        'tmrGoAway
        '
        Me.tmrGoAway.Enabled = True
        Me.tmrGoAway.Interval = 5000
        '
        'frmCampaignBuilderSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(649, 486)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picMapDisplay})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCampaignBuilderSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCampaignBuilderSplash"
        Me.ResumeLayout(False)

    End Sub

End Class
