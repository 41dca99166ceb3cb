Partial Class FlexMapViewerC
    Inherits System.Windows.Forms.UserControl

#Region " Windows Generated Code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pnlBorder As System.Windows.Forms.Panel
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents txtZoom As System.Windows.Forms.TextBox
    Friend WithEvents lblCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents picDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents picTempBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picSmallBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picBridge As System.Windows.Forms.PictureBox
    Friend WithEvents picHeavyBridge As System.Windows.Forms.PictureBox
    Friend WithEvents tmrGeneral As System.Windows.Forms.Timer
    Friend WithEvents picBlankImage As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FlexMapViewerC))
        Me.pnlBorder = New System.Windows.Forms.Panel
        Me.picDisplay = New System.Windows.Forms.PictureBox
        Me.txtX = New System.Windows.Forms.TextBox
        Me.txtY = New System.Windows.Forms.TextBox
        Me.txtZoom = New System.Windows.Forms.TextBox
        Me.lblCoordinates = New System.Windows.Forms.Label
        Me.lblZoom = New System.Windows.Forms.Label
        Me.picTempBridge = New System.Windows.Forms.PictureBox
        Me.picSmallBridge = New System.Windows.Forms.PictureBox
        Me.picBridge = New System.Windows.Forms.PictureBox
        Me.picHeavyBridge = New System.Windows.Forms.PictureBox
        Me.tmrGeneral = New System.Windows.Forms.Timer(Me.components)
        Me.picBlankImage = New System.Windows.Forms.PictureBox
        Me.pnlBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBorder
        '
        Me.pnlBorder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBorder.BackColor = System.Drawing.Color.Black
        Me.pnlBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBorder.Controls.Add(Me.picBlankImage)
        Me.pnlBorder.Controls.Add(Me.picDisplay)
        Me.pnlBorder.Location = New System.Drawing.Point(0, 0)
        Me.pnlBorder.Name = "pnlBorder"
        Me.pnlBorder.Size = New System.Drawing.Size(464, 384)
        Me.pnlBorder.TabIndex = 3
        Me.pnlBorder.TabStop = True
        '
        'picDisplay
        '
        Me.picDisplay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDisplay.BackColor = System.Drawing.Color.Black
        Me.picDisplay.Location = New System.Drawing.Point(2, 2)
        Me.picDisplay.Name = "picDisplay"
        Me.picDisplay.Size = New System.Drawing.Size(458, 378)
        Me.picDisplay.TabIndex = 0
        Me.picDisplay.TabStop = False
        '
        'txtX
        '
        Me.txtX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX.Location = New System.Drawing.Point(0, 360)
        Me.txtX.Name = "txtX"
        Me.txtX.ReadOnly = True
        Me.txtX.Size = New System.Drawing.Size(72, 20)
        Me.txtX.TabIndex = 0
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtX.Visible = False
        '
        'txtY
        '
        Me.txtY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtY.Location = New System.Drawing.Point(71, 360)
        Me.txtY.Name = "txtY"
        Me.txtY.ReadOnly = True
        Me.txtY.Size = New System.Drawing.Size(72, 20)
        Me.txtY.TabIndex = 1
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtY.Visible = False
        '
        'txtZoom
        '
        Me.txtZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoom.Location = New System.Drawing.Point(384, 360)
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.Size = New System.Drawing.Size(72, 20)
        Me.txtZoom.TabIndex = 2
        Me.txtZoom.Text = "100"
        Me.txtZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtZoom.Visible = False
        '
        'lblCoordinates
        '
        Me.lblCoordinates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCoordinates.Location = New System.Drawing.Point(152, 363)
        Me.lblCoordinates.Name = "lblCoordinates"
        Me.lblCoordinates.Size = New System.Drawing.Size(72, 16)
        Me.lblCoordinates.TabIndex = 4
        Me.lblCoordinates.Text = "Coordinates"
        Me.lblCoordinates.Visible = False
        '
        'lblZoom
        '
        Me.lblZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblZoom.Location = New System.Drawing.Point(336, 363)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(40, 16)
        Me.lblZoom.TabIndex = 5
        Me.lblZoom.Text = "Zoom"
        Me.lblZoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblZoom.Visible = False
        '
        'picTempBridge
        '
        Me.picTempBridge.Image = CType(resources.GetObject("picTempBridge.Image"), System.Drawing.Image)
        Me.picTempBridge.Location = New System.Drawing.Point(240, 328)
        Me.picTempBridge.Name = "picTempBridge"
        Me.picTempBridge.Size = New System.Drawing.Size(16, 16)
        Me.picTempBridge.TabIndex = 6
        Me.picTempBridge.TabStop = False
        '
        'picSmallBridge
        '
        Me.picSmallBridge.Image = CType(resources.GetObject("picSmallBridge.Image"), System.Drawing.Image)
        Me.picSmallBridge.Location = New System.Drawing.Point(264, 328)
        Me.picSmallBridge.Name = "picSmallBridge"
        Me.picSmallBridge.Size = New System.Drawing.Size(16, 16)
        Me.picSmallBridge.TabIndex = 7
        Me.picSmallBridge.TabStop = False
        '
        'picBridge
        '
        Me.picBridge.Image = CType(resources.GetObject("picBridge.Image"), System.Drawing.Image)
        Me.picBridge.Location = New System.Drawing.Point(288, 328)
        Me.picBridge.Name = "picBridge"
        Me.picBridge.Size = New System.Drawing.Size(16, 16)
        Me.picBridge.TabIndex = 8
        Me.picBridge.TabStop = False
        '
        'picHeavyBridge
        '
        Me.picHeavyBridge.Image = CType(resources.GetObject("picHeavyBridge.Image"), System.Drawing.Image)
        Me.picHeavyBridge.Location = New System.Drawing.Point(312, 328)
        Me.picHeavyBridge.Name = "picHeavyBridge"
        Me.picHeavyBridge.Size = New System.Drawing.Size(16, 16)
        Me.picHeavyBridge.TabIndex = 9
        Me.picHeavyBridge.TabStop = False
        '
        'tmrGeneral
        '
        Me.tmrGeneral.Interval = 10
        '
        'picBlankImage
        '
        Me.picBlankImage.BackColor = System.Drawing.Color.Silver
        Me.picBlankImage.Image = CType(resources.GetObject("picBlankImage.Image"), System.Drawing.Image)
        Me.picBlankImage.Location = New System.Drawing.Point(248, 136)
        Me.picBlankImage.Name = "picBlankImage"
        Me.picBlankImage.Size = New System.Drawing.Size(31, 31)
        Me.picBlankImage.TabIndex = 10
        Me.picBlankImage.TabStop = False
        Me.picBlankImage.Visible = False
        '
        'FlexMapViewerC
        '
        Me.Controls.Add(Me.pnlBorder)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.lblCoordinates)
        Me.Controls.Add(Me.txtZoom)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.picHeavyBridge)
        Me.Controls.Add(Me.picBridge)
        Me.Controls.Add(Me.picSmallBridge)
        Me.Controls.Add(Me.picTempBridge)
        Me.Name = "FlexMapViewerC"
        Me.Size = New System.Drawing.Size(464, 384)
        Me.pnlBorder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
