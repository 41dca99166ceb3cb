<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvantageEditor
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
        Me.CtlAdvantageEditor1 = New camp128c.ctlAdvantageEditor
        Me.SuspendLayout()
        '
        'CtlAdvantageEditor1
        '
        Me.CtlAdvantageEditor1.BackColor = System.Drawing.Color.Black
        Me.CtlAdvantageEditor1.Location = New System.Drawing.Point(12, 12)
        Me.CtlAdvantageEditor1.Name = "CtlAdvantageEditor1"
        Me.CtlAdvantageEditor1.Size = New System.Drawing.Size(293, 204)
        Me.CtlAdvantageEditor1.TabIndex = 0
        '
        'frmAdvantageEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(368, 266)
        Me.Controls.Add(Me.CtlAdvantageEditor1)
        Me.Name = "frmAdvantageEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAdvantageEditor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtlAdvantageEditor1 As camp128c.ctlAdvantageEditor
End Class
