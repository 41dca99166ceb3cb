<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlThreeStateButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents btnButton As System.Windows.Forms.Button
    Friend WithEvents pnlStateOneColor As System.Windows.Forms.Panel
    Friend WithEvents pnlStateTwoColor As System.Windows.Forms.Panel
    Friend WithEvents pnlStateThreeColor As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnButton = New System.Windows.Forms.Button
        Me.pnlStateOneColor = New System.Windows.Forms.Panel
        Me.pnlStateTwoColor = New System.Windows.Forms.Panel
        Me.pnlStateThreeColor = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'btnButton
        '
        Me.btnButton.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnButton.Name = "btnButton"
        Me.btnButton.Size = New System.Drawing.Size(56, 34)
        Me.btnButton.TabIndex = 0
        Me.btnButton.Text = "Button One"
        '
        'pnlStateOneColor
        '
        Me.pnlStateOneColor.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.pnlStateOneColor.Location = New System.Drawing.Point(8, 72)
        Me.pnlStateOneColor.Name = "pnlStateOneColor"
        Me.pnlStateOneColor.Size = New System.Drawing.Size(24, 24)
        Me.pnlStateOneColor.TabIndex = 1
        '
        'pnlStateTwoColor
        '
        Me.pnlStateTwoColor.BackColor = System.Drawing.Color.Gold
        Me.pnlStateTwoColor.Location = New System.Drawing.Point(40, 72)
        Me.pnlStateTwoColor.Name = "pnlStateTwoColor"
        Me.pnlStateTwoColor.Size = New System.Drawing.Size(24, 24)
        Me.pnlStateTwoColor.TabIndex = 2
        '
        'pnlStateThreeColor
        '
        Me.pnlStateThreeColor.BackColor = System.Drawing.Color.DarkSalmon
        Me.pnlStateThreeColor.Location = New System.Drawing.Point(72, 72)
        Me.pnlStateThreeColor.Name = "pnlStateThreeColor"
        Me.pnlStateThreeColor.Size = New System.Drawing.Size(24, 24)
        Me.pnlStateThreeColor.TabIndex = 3
        '
        'ctlThreeStateButton
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlStateThreeColor, Me.pnlStateTwoColor, Me.pnlStateOneColor, Me.btnButton})
        Me.Name = "ctlThreeStateButton"
        Me.Size = New System.Drawing.Size(56, 34)
        Me.ResumeLayout(False)

    End Sub

End Class
