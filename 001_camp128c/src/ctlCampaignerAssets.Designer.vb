Partial Public Class ctlCampaignerAssets
    Inherits System.Windows.Forms.UserControl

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

    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents lstItems As System.Windows.Forms.ListBox
    Friend WithEvents pnlSubPanel As System.Windows.Forms.Panel
    Friend WithEvents pnlTextPanel As System.Windows.Forms.Panel
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnUnits As System.Windows.Forms.Button
    Friend WithEvents btnObjectives As System.Windows.Forms.Button
    Friend WithEvents btnResources As System.Windows.Forms.Button

    '-------------------------------------------------------------------------------[ Control Initialization ]-- 
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlClient = New System.Windows.Forms.Panel
        Me.lstItems = New System.Windows.Forms.ListBox
        Me.pnlSubPanel = New System.Windows.Forms.Panel
        Me.pnlTextPanel = New System.Windows.Forms.Panel
        Me.lblText = New System.Windows.Forms.Label
        Me.btnUnits = New System.Windows.Forms.Button
        Me.btnObjectives = New System.Windows.Forms.Button
        Me.btnResources = New System.Windows.Forms.Button
        Me.pnlClient.SuspendLayout()
        Me.pnlTextPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlClient
        '
        Me.pnlClient.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlClient.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlClient.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstItems, Me.pnlSubPanel, Me.pnlTextPanel, Me.btnUnits, Me.btnObjectives, Me.btnResources})
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(210, 500)
        Me.pnlClient.TabIndex = 1
        '
        'lstItems
        '
        Me.lstItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstItems.Location = New System.Drawing.Point(-1, 80)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(210, 418)
        Me.lstItems.TabIndex = 1
        '
        'pnlSubPanel
        '
        Me.pnlSubPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSubPanel.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pnlSubPanel.Location = New System.Drawing.Point(-1, 70)
        Me.pnlSubPanel.Name = "pnlSubPanel"
        Me.pnlSubPanel.Size = New System.Drawing.Size(210, 16)
        Me.pnlSubPanel.TabIndex = 5
        '
        'pnlTextPanel
        '
        Me.pnlTextPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTextPanel.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlTextPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTextPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblText})
        Me.pnlTextPanel.Location = New System.Drawing.Point(-1, -5)
        Me.pnlTextPanel.Name = "pnlTextPanel"
        Me.pnlTextPanel.Size = New System.Drawing.Size(224, 48)
        Me.pnlTextPanel.TabIndex = 0
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Location = New System.Drawing.Point(8, 16)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(152, 24)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Assets"
        '
        'btnUnits
        '
        Me.btnUnits.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnits.ForeColor = System.Drawing.Color.Black
        Me.btnUnits.Location = New System.Drawing.Point(-1, 48)
        Me.btnUnits.Name = "btnUnits"
        Me.btnUnits.Size = New System.Drawing.Size(68, 24)
        Me.btnUnits.TabIndex = 2
        Me.btnUnits.Text = "Units"
        '
        'btnObjectives
        '
        Me.btnObjectives.BackColor = System.Drawing.Color.SteelBlue
        Me.btnObjectives.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnObjectives.ForeColor = System.Drawing.Color.Black
        Me.btnObjectives.Location = New System.Drawing.Point(65, 48)
        Me.btnObjectives.Name = "btnObjectives"
        Me.btnObjectives.Size = New System.Drawing.Size(77, 24)
        Me.btnObjectives.TabIndex = 3
        Me.btnObjectives.Text = "Installations"
        '
        'btnResources
        '
        Me.btnResources.BackColor = System.Drawing.Color.SteelBlue
        Me.btnResources.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResources.ForeColor = System.Drawing.Color.Black
        Me.btnResources.Location = New System.Drawing.Point(141, 48)
        Me.btnResources.Name = "btnResources"
        Me.btnResources.Size = New System.Drawing.Size(68, 24)
        Me.btnResources.TabIndex = 4
        Me.btnResources.Text = "Resources"
        '
        'ctlCampaignerAssets
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlClient})
        Me.Name = c_Module
        Me.Size = New System.Drawing.Size(210, 500)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlTextPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
