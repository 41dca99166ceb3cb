<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewAreaObjective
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
    Friend WithEvents pnlObjectiveProperties As System.Windows.Forms.Panel
    Friend WithEvents lblAreaObjectiveOwner As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblAreaObjectiveName As System.Windows.Forms.Label
    Friend WithEvents txtAreaObjectiveName As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents cboFactions As System.Windows.Forms.ComboBox
    Friend WithEvents chkContested As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlObjectiveProperties = New System.Windows.Forms.Panel
        Me.cboFactions = New System.Windows.Forms.ComboBox
        Me.lblAreaObjectiveOwner = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblAreaObjectiveName = New System.Windows.Forms.Label
        Me.txtAreaObjectiveName = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.chkContested = New System.Windows.Forms.CheckBox
        Me.pnlObjectiveProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlObjectiveProperties
        '
        Me.pnlObjectiveProperties.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlObjectiveProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlObjectiveProperties.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboFactions, Me.lblAreaObjectiveOwner, Me.Label1, Me.txtDescription, Me.lblAreaObjectiveName, Me.txtAreaObjectiveName})
        Me.pnlObjectiveProperties.Location = New System.Drawing.Point(8, 8)
        Me.pnlObjectiveProperties.Name = "pnlObjectiveProperties"
        Me.pnlObjectiveProperties.Size = New System.Drawing.Size(248, 247)
        Me.pnlObjectiveProperties.TabIndex = 26
        '
        'cboFactions
        '
        Me.cboFactions.Location = New System.Drawing.Point(8, 88)
        Me.cboFactions.Name = "cboFactions"
        Me.cboFactions.Size = New System.Drawing.Size(224, 21)
        Me.cboFactions.TabIndex = 30
        Me.cboFactions.Text = "<none>"
        '
        'lblAreaObjectiveOwner
        '
        Me.lblAreaObjectiveOwner.Location = New System.Drawing.Point(8, 64)
        Me.lblAreaObjectiveOwner.Name = "lblAreaObjectiveOwner"
        Me.lblAreaObjectiveOwner.Size = New System.Drawing.Size(96, 16)
        Me.lblAreaObjectiveOwner.TabIndex = 29
        Me.lblAreaObjectiveOwner.Text = "Owning Faction"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Objective Description"
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(8, 144)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(224, 88)
        Me.txtDescription.TabIndex = 27
        Me.txtDescription.Text = "Unnamed"
        '
        'lblAreaObjectiveName
        '
        Me.lblAreaObjectiveName.Location = New System.Drawing.Point(8, 8)
        Me.lblAreaObjectiveName.Name = "lblAreaObjectiveName"
        Me.lblAreaObjectiveName.Size = New System.Drawing.Size(96, 16)
        Me.lblAreaObjectiveName.TabIndex = 10
        Me.lblAreaObjectiveName.Text = "Objective Name"
        '
        'txtAreaObjectiveName
        '
        Me.txtAreaObjectiveName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAreaObjectiveName.Location = New System.Drawing.Point(8, 32)
        Me.txtAreaObjectiveName.Name = "txtAreaObjectiveName"
        Me.txtAreaObjectiveName.Size = New System.Drawing.Size(224, 20)
        Me.txtAreaObjectiveName.TabIndex = 9
        Me.txtAreaObjectiveName.Text = "Unnamed"
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Location = New System.Drawing.Point(168, 264)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 27
        Me.btnOk.Text = "OK"
        '
        'chkContested
        '
        Me.chkContested.Location = New System.Drawing.Point(16, 264)
        Me.chkContested.Name = "chkContested"
        Me.chkContested.Size = New System.Drawing.Size(144, 16)
        Me.chkContested.TabIndex = 28
        Me.chkContested.Text = "zrfxm100"
        Me.chkContested.Visible = False
        '
        'frmNewAreaObjective
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(266, 296)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkContested, Me.pnlObjectiveProperties, Me.btnOk})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmNewAreaObjective"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Area Objective"
        Me.pnlObjectiveProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
