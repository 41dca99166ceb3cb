Option Strict On
Option Explicit On

Partial Public Class frmEditOptionType
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlOptionTypePanel As System.Windows.Forms.Panel
    Friend WithEvents lblOptionType As System.Windows.Forms.Label
    Friend WithEvents cboElementTypeClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblElementClasses As System.Windows.Forms.Label
    Friend WithEvents lblPointValue As System.Windows.Forms.Label
    Friend WithEvents txtOptionPointValue As System.Windows.Forms.TextBox
    Friend WithEvents txtOptionTypeName As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlOptionTypePanel = New System.Windows.Forms.Panel
        Me.lblPointValue = New System.Windows.Forms.Label
        Me.txtOptionPointValue = New System.Windows.Forms.TextBox
        Me.lblOptionType = New System.Windows.Forms.Label
        Me.txtOptionTypeName = New System.Windows.Forms.TextBox
        Me.cboElementTypeClass = New System.Windows.Forms.ComboBox
        Me.lblElementClasses = New System.Windows.Forms.Label
        Me.pnlOptionTypePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(184, 176)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'pnlOptionTypePanel
        '
        Me.pnlOptionTypePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlOptionTypePanel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlOptionTypePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOptionTypePanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPointValue, Me.txtOptionPointValue, Me.lblOptionType, Me.txtOptionTypeName, Me.cboElementTypeClass, Me.lblElementClasses})
        Me.pnlOptionTypePanel.Location = New System.Drawing.Point(8, 8)
        Me.pnlOptionTypePanel.Name = "pnlOptionTypePanel"
        Me.pnlOptionTypePanel.Size = New System.Drawing.Size(256, 160)
        Me.pnlOptionTypePanel.TabIndex = 0
        Me.pnlOptionTypePanel.Tag = ""
        '
        'lblPointValue
        '
        Me.lblPointValue.Location = New System.Drawing.Point(7, 108)
        Me.lblPointValue.Name = "lblPointValue"
        Me.lblPointValue.Size = New System.Drawing.Size(184, 16)
        Me.lblPointValue.TabIndex = 11
        Me.lblPointValue.Text = "Option Type Point Value"
        '
        'txtOptionPointValue
        '
        Me.txtOptionPointValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOptionPointValue.Location = New System.Drawing.Point(7, 132)
        Me.txtOptionPointValue.Name = "txtOptionPointValue"
        Me.txtOptionPointValue.Size = New System.Drawing.Size(240, 20)
        Me.txtOptionPointValue.TabIndex = 2
        Me.txtOptionPointValue.Text = "0"
        '
        'lblOptionType
        '
        Me.lblOptionType.Location = New System.Drawing.Point(8, 58)
        Me.lblOptionType.Name = "lblOptionType"
        Me.lblOptionType.Size = New System.Drawing.Size(184, 16)
        Me.lblOptionType.TabIndex = 8
        Me.lblOptionType.Text = "Option Type Name"
        '
        'txtOptionTypeName
        '
        Me.txtOptionTypeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOptionTypeName.Location = New System.Drawing.Point(8, 82)
        Me.txtOptionTypeName.Name = "txtOptionTypeName"
        Me.txtOptionTypeName.Size = New System.Drawing.Size(240, 20)
        Me.txtOptionTypeName.TabIndex = 1
        Me.txtOptionTypeName.Text = "New Option"
        '
        'cboElementTypeClass
        '
        Me.cboElementTypeClass.Location = New System.Drawing.Point(8, 32)
        Me.cboElementTypeClass.Name = "cboElementTypeClass"
        Me.cboElementTypeClass.Size = New System.Drawing.Size(240, 21)
        Me.cboElementTypeClass.TabIndex = 5
        Me.cboElementTypeClass.TabStop = False
        Me.cboElementTypeClass.Text = "(None)"
        '
        'lblElementClasses
        '
        Me.lblElementClasses.Location = New System.Drawing.Point(8, 8)
        Me.lblElementClasses.Name = "lblElementClasses"
        Me.lblElementClasses.Size = New System.Drawing.Size(184, 16)
        Me.lblElementClasses.TabIndex = 4
        Me.lblElementClasses.Text = "Select Class"
        '
        'frmEditOptionType
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(274, 208)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOK, Me.pnlOptionTypePanel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditOptionType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Element Option"
        Me.pnlOptionTypePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
