<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlAdvantageEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnedit5 = New System.Windows.Forms.Button
        Me.btnedit4 = New System.Windows.Forms.Button
        Me.btnedit3 = New System.Windows.Forms.Button
        Me.btnedit2 = New System.Windows.Forms.Button
        Me.btnedit1 = New System.Windows.Forms.Button
        Me.btnedit0 = New System.Windows.Forms.Button
        Me.a5 = New System.Windows.Forms.Label
        Me.a4 = New System.Windows.Forms.Label
        Me.a3 = New System.Windows.Forms.Label
        Me.a2 = New System.Windows.Forms.Label
        Me.a1 = New System.Windows.Forms.Label
        Me.a0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnedit5
        '
        Me.btnedit5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit5.Location = New System.Drawing.Point(201, 148)
        Me.btnedit5.Name = "btnedit5"
        Me.btnedit5.Size = New System.Drawing.Size(41, 22)
        Me.btnedit5.TabIndex = 71
        Me.btnedit5.Text = "edit"
        Me.btnedit5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit5.UseVisualStyleBackColor = False
        '
        'btnedit4
        '
        Me.btnedit4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit4.Location = New System.Drawing.Point(201, 122)
        Me.btnedit4.Name = "btnedit4"
        Me.btnedit4.Size = New System.Drawing.Size(41, 22)
        Me.btnedit4.TabIndex = 70
        Me.btnedit4.Text = "edit"
        Me.btnedit4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit4.UseVisualStyleBackColor = False
        '
        'btnedit3
        '
        Me.btnedit3.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit3.Location = New System.Drawing.Point(201, 96)
        Me.btnedit3.Name = "btnedit3"
        Me.btnedit3.Size = New System.Drawing.Size(41, 22)
        Me.btnedit3.TabIndex = 69
        Me.btnedit3.Text = "edit"
        Me.btnedit3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit3.UseVisualStyleBackColor = False
        '
        'btnedit2
        '
        Me.btnedit2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit2.Location = New System.Drawing.Point(201, 70)
        Me.btnedit2.Name = "btnedit2"
        Me.btnedit2.Size = New System.Drawing.Size(41, 22)
        Me.btnedit2.TabIndex = 68
        Me.btnedit2.Text = "edit"
        Me.btnedit2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit2.UseVisualStyleBackColor = False
        '
        'btnedit1
        '
        Me.btnedit1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit1.Location = New System.Drawing.Point(201, 44)
        Me.btnedit1.Name = "btnedit1"
        Me.btnedit1.Size = New System.Drawing.Size(41, 22)
        Me.btnedit1.TabIndex = 67
        Me.btnedit1.Text = "edit"
        Me.btnedit1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit1.UseVisualStyleBackColor = False
        '
        'btnedit0
        '
        Me.btnedit0.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnedit0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit0.Location = New System.Drawing.Point(201, 18)
        Me.btnedit0.Name = "btnedit0"
        Me.btnedit0.Size = New System.Drawing.Size(41, 22)
        Me.btnedit0.TabIndex = 66
        Me.btnedit0.Text = "edit"
        Me.btnedit0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnedit0.UseVisualStyleBackColor = False
        '
        'a5
        '
        Me.a5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a5.BackColor = System.Drawing.Color.Gainsboro
        Me.a5.Location = New System.Drawing.Point(4, 149)
        Me.a5.Name = "a5"
        Me.a5.Size = New System.Drawing.Size(196, 20)
        Me.a5.TabIndex = 65
        Me.a5.Text = "<none>"
        Me.a5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'a4
        '
        Me.a4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a4.BackColor = System.Drawing.Color.Gainsboro
        Me.a4.Location = New System.Drawing.Point(4, 123)
        Me.a4.Name = "a4"
        Me.a4.Size = New System.Drawing.Size(196, 20)
        Me.a4.TabIndex = 64
        Me.a4.Text = "<none>"
        Me.a4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'a3
        '
        Me.a3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a3.BackColor = System.Drawing.Color.Gainsboro
        Me.a3.Location = New System.Drawing.Point(4, 97)
        Me.a3.Name = "a3"
        Me.a3.Size = New System.Drawing.Size(196, 20)
        Me.a3.TabIndex = 63
        Me.a3.Text = "<none>"
        Me.a3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'a2
        '
        Me.a2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a2.BackColor = System.Drawing.Color.Gainsboro
        Me.a2.Location = New System.Drawing.Point(4, 71)
        Me.a2.Name = "a2"
        Me.a2.Size = New System.Drawing.Size(196, 20)
        Me.a2.TabIndex = 62
        Me.a2.Text = "<none>"
        Me.a2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'a1
        '
        Me.a1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a1.BackColor = System.Drawing.Color.Gainsboro
        Me.a1.Location = New System.Drawing.Point(4, 45)
        Me.a1.Name = "a1"
        Me.a1.Size = New System.Drawing.Size(196, 20)
        Me.a1.TabIndex = 61
        Me.a1.Text = "<none>"
        Me.a1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'a0
        '
        Me.a0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a0.BackColor = System.Drawing.Color.Gainsboro
        Me.a0.Location = New System.Drawing.Point(4, 19)
        Me.a0.Name = "a0"
        Me.a0.Size = New System.Drawing.Size(196, 20)
        Me.a0.TabIndex = 60
        Me.a0.Text = "<none>"
        Me.a0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 17)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Advantages"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctlAdvantageEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.btnedit5)
        Me.Controls.Add(Me.btnedit4)
        Me.Controls.Add(Me.btnedit3)
        Me.Controls.Add(Me.btnedit2)
        Me.Controls.Add(Me.btnedit1)
        Me.Controls.Add(Me.btnedit0)
        Me.Controls.Add(Me.a5)
        Me.Controls.Add(Me.a4)
        Me.Controls.Add(Me.a3)
        Me.Controls.Add(Me.a2)
        Me.Controls.Add(Me.a1)
        Me.Controls.Add(Me.a0)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ctlAdvantageEditor"
        Me.Size = New System.Drawing.Size(293, 204)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnedit5 As System.Windows.Forms.Button
    Friend WithEvents btnedit4 As System.Windows.Forms.Button
    Friend WithEvents btnedit3 As System.Windows.Forms.Button
    Friend WithEvents btnedit2 As System.Windows.Forms.Button
    Friend WithEvents btnedit1 As System.Windows.Forms.Button
    Friend WithEvents btnedit0 As System.Windows.Forms.Button
    Friend WithEvents a5 As System.Windows.Forms.Label
    Friend WithEvents a4 As System.Windows.Forms.Label
    Friend WithEvents a3 As System.Windows.Forms.Label
    Friend WithEvents a2 As System.Windows.Forms.Label
    Friend WithEvents a1 As System.Windows.Forms.Label
    Friend WithEvents a0 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
