Partial Class ctlMessageCenter
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlTextPanel = New System.Windows.Forms.Panel
        Me.lblText = New System.Windows.Forms.Label
        Me.btnCompose = New System.Windows.Forms.Button
        Me.lstMessages = New System.Windows.Forms.ListBox
        Me.txtMessageText = New System.Windows.Forms.TextBox
        Me.btnDeleteSelected = New System.Windows.Forms.Button
        Me.pnlTextPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTextPanel
        '
        Me.pnlTextPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTextPanel.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlTextPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTextPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblText})
        Me.pnlTextPanel.Name = "pnlTextPanel"
        Me.pnlTextPanel.Size = New System.Drawing.Size(488, 32)
        Me.pnlTextPanel.TabIndex = 5
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Location = New System.Drawing.Point(8, 4)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(152, 24)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Message Center"
        '
        'btnCompose
        '
        Me.btnCompose.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnCompose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCompose.ForeColor = System.Drawing.Color.Black
        Me.btnCompose.Location = New System.Drawing.Point(8, 40)
        Me.btnCompose.Name = "btnCompose"
        Me.btnCompose.TabIndex = 6
        Me.btnCompose.Text = "Compose"
        '
        'lstMessages
        '
        Me.lstMessages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstMessages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMessages.Location = New System.Drawing.Point(96, 40)
        Me.lstMessages.Name = "lstMessages"
        Me.lstMessages.Size = New System.Drawing.Size(168, 80)
        Me.lstMessages.TabIndex = 7
        '
        'txtMessageText
        '
        Me.txtMessageText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessageText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessageText.Location = New System.Drawing.Point(272, 40)
        Me.txtMessageText.Multiline = True
        Me.txtMessageText.Name = "txtMessageText"
        Me.txtMessageText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessageText.Size = New System.Drawing.Size(208, 80)
        Me.txtMessageText.TabIndex = 8
        Me.txtMessageText.Text = ""
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnDeleteSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteSelected.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteSelected.Location = New System.Drawing.Point(8, 72)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.btnDeleteSelected.TabIndex = 9
        Me.btnDeleteSelected.Text = "Delete"
        '
        'ctlMessageCenter
        '
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnDeleteSelected, Me.txtMessageText, Me.lstMessages, Me.btnCompose, Me.pnlTextPanel})
        Me.Name = "ctlMessageCenter"
        Me.Size = New System.Drawing.Size(488, 128)
        Me.pnlTextPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTextPanel As System.Windows.Forms.Panel
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents btnCompose As System.Windows.Forms.Button
    Friend WithEvents lstMessages As System.Windows.Forms.ListBox
    Friend WithEvents txtMessageText As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button

End Class
