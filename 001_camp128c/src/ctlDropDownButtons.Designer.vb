Partial Class ctlDropDownButtons
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnMain = New System.Windows.Forms.Button
        Me.lstDropList = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'btnMain
        '
        Me.btnMain.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnMain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMain.Name = "btnMain"
        Me.btnMain.TabIndex = 0
        Me.btnMain.Text = "Orders"
        '
        'lstDropList
        '
        Me.lstDropList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstDropList.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lstDropList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDropList.Location = New System.Drawing.Point(0, 24)
        Me.lstDropList.Name = "lstDropList"
        Me.lstDropList.Size = New System.Drawing.Size(75, 2)
        Me.lstDropList.TabIndex = 1
        '
        'ctlDropDownButtons
        '
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstDropList, Me.btnMain})
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "ctlDropDownButtons"
        Me.Size = New System.Drawing.Size(75, 24)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnMain As System.Windows.Forms.Button
    Friend WithEvents lstDropList As System.Windows.Forms.ListBox

End Class
