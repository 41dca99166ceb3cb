Partial Class ctlDotsValue
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    Friend WithEvents pnlBorder As System.Windows.Forms.Panel
    Friend WithEvents pnlThirteen As System.Windows.Forms.Panel
    Friend WithEvents pnlTwelve As System.Windows.Forms.Panel
    Friend WithEvents pnlEleven As System.Windows.Forms.Panel
    Friend WithEvents pnlTen As System.Windows.Forms.Panel
    Friend WithEvents pnlNine As System.Windows.Forms.Panel
    Friend WithEvents pnlEight As System.Windows.Forms.Panel
    Friend WithEvents pnlSeven As System.Windows.Forms.Panel
    Friend WithEvents pnlSix As System.Windows.Forms.Panel
    Friend WithEvents pnlFive As System.Windows.Forms.Panel
    Friend WithEvents pnlFour As System.Windows.Forms.Panel
    Friend WithEvents pnlThree As System.Windows.Forms.Panel
    Friend WithEvents pnlTwo As System.Windows.Forms.Panel
    Friend WithEvents pnlOne As System.Windows.Forms.Panel
    Friend WithEvents pnlFifteen As System.Windows.Forms.Panel
    Friend WithEvents pnlFourteen As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlBorder = New System.Windows.Forms.Panel()
        Me.pnlFifteen = New System.Windows.Forms.Panel()
        Me.pnlFourteen = New System.Windows.Forms.Panel()
        Me.pnlThirteen = New System.Windows.Forms.Panel()
        Me.pnlTwelve = New System.Windows.Forms.Panel()
        Me.pnlEleven = New System.Windows.Forms.Panel()
        Me.pnlTen = New System.Windows.Forms.Panel()
        Me.pnlNine = New System.Windows.Forms.Panel()
        Me.pnlEight = New System.Windows.Forms.Panel()
        Me.pnlSeven = New System.Windows.Forms.Panel()
        Me.pnlSix = New System.Windows.Forms.Panel()
        Me.pnlFive = New System.Windows.Forms.Panel()
        Me.pnlFour = New System.Windows.Forms.Panel()
        Me.pnlThree = New System.Windows.Forms.Panel()
        Me.pnlTwo = New System.Windows.Forms.Panel()
        Me.pnlOne = New System.Windows.Forms.Panel()
        Me.pnlBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBorder
        '
        Me.pnlBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBorder.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlFifteen, Me.pnlFourteen, Me.pnlThirteen, Me.pnlTwelve, Me.pnlEleven, Me.pnlTen, Me.pnlNine, Me.pnlEight, Me.pnlSeven, Me.pnlSix, Me.pnlFive, Me.pnlFour, Me.pnlThree, Me.pnlTwo, Me.pnlOne})
        Me.pnlBorder.Name = "pnlBorder"
        Me.pnlBorder.Size = New System.Drawing.Size(120, 20)
        Me.pnlBorder.TabIndex = 23
        '
        'pnlFifteen
        '
        Me.pnlFifteen.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlFifteen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFifteen.Location = New System.Drawing.Point(103, 4)
        Me.pnlFifteen.Name = "pnlFifteen"
        Me.pnlFifteen.Size = New System.Drawing.Size(8, 10)
        Me.pnlFifteen.TabIndex = 54
        Me.pnlFifteen.Tag = "0"
        '
        'pnlFourteen
        '
        Me.pnlFourteen.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlFourteen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFourteen.Location = New System.Drawing.Point(96, 4)
        Me.pnlFourteen.Name = "pnlFourteen"
        Me.pnlFourteen.Size = New System.Drawing.Size(8, 10)
        Me.pnlFourteen.TabIndex = 53
        Me.pnlFourteen.Tag = "0"
        '
        'pnlThirteen
        '
        Me.pnlThirteen.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlThirteen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlThirteen.Location = New System.Drawing.Point(89, 4)
        Me.pnlThirteen.Name = "pnlThirteen"
        Me.pnlThirteen.Size = New System.Drawing.Size(8, 10)
        Me.pnlThirteen.TabIndex = 52
        Me.pnlThirteen.Tag = "0"
        '
        'pnlTwelve
        '
        Me.pnlTwelve.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlTwelve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTwelve.Location = New System.Drawing.Point(82, 4)
        Me.pnlTwelve.Name = "pnlTwelve"
        Me.pnlTwelve.Size = New System.Drawing.Size(8, 10)
        Me.pnlTwelve.TabIndex = 51
        Me.pnlTwelve.Tag = "0"
        '
        'pnlEleven
        '
        Me.pnlEleven.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlEleven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEleven.Location = New System.Drawing.Point(75, 4)
        Me.pnlEleven.Name = "pnlEleven"
        Me.pnlEleven.Size = New System.Drawing.Size(8, 10)
        Me.pnlEleven.TabIndex = 50
        Me.pnlEleven.Tag = "0"
        '
        'pnlTen
        '
        Me.pnlTen.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTen.Location = New System.Drawing.Point(68, 4)
        Me.pnlTen.Name = "pnlTen"
        Me.pnlTen.Size = New System.Drawing.Size(8, 10)
        Me.pnlTen.TabIndex = 48
        Me.pnlTen.Tag = "0"
        '
        'pnlNine
        '
        Me.pnlNine.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlNine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNine.Location = New System.Drawing.Point(61, 4)
        Me.pnlNine.Name = "pnlNine"
        Me.pnlNine.Size = New System.Drawing.Size(8, 10)
        Me.pnlNine.TabIndex = 47
        Me.pnlNine.Tag = "0"
        '
        'pnlEight
        '
        Me.pnlEight.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlEight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEight.Location = New System.Drawing.Point(54, 4)
        Me.pnlEight.Name = "pnlEight"
        Me.pnlEight.Size = New System.Drawing.Size(8, 10)
        Me.pnlEight.TabIndex = 46
        Me.pnlEight.Tag = "0"
        '
        'pnlSeven
        '
        Me.pnlSeven.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlSeven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSeven.Location = New System.Drawing.Point(47, 4)
        Me.pnlSeven.Name = "pnlSeven"
        Me.pnlSeven.Size = New System.Drawing.Size(8, 10)
        Me.pnlSeven.TabIndex = 45
        Me.pnlSeven.Tag = "0"
        '
        'pnlSix
        '
        Me.pnlSix.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlSix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSix.Location = New System.Drawing.Point(40, 4)
        Me.pnlSix.Name = "pnlSix"
        Me.pnlSix.Size = New System.Drawing.Size(8, 10)
        Me.pnlSix.TabIndex = 44
        Me.pnlSix.Tag = "0"
        '
        'pnlFive
        '
        Me.pnlFive.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlFive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFive.Location = New System.Drawing.Point(33, 4)
        Me.pnlFive.Name = "pnlFive"
        Me.pnlFive.Size = New System.Drawing.Size(8, 10)
        Me.pnlFive.TabIndex = 43
        Me.pnlFive.Tag = "0"
        '
        'pnlFour
        '
        Me.pnlFour.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlFour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFour.Location = New System.Drawing.Point(26, 4)
        Me.pnlFour.Name = "pnlFour"
        Me.pnlFour.Size = New System.Drawing.Size(8, 10)
        Me.pnlFour.TabIndex = 42
        Me.pnlFour.Tag = "0"
        '
        'pnlThree
        '
        Me.pnlThree.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlThree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlThree.Location = New System.Drawing.Point(19, 4)
        Me.pnlThree.Name = "pnlThree"
        Me.pnlThree.Size = New System.Drawing.Size(8, 10)
        Me.pnlThree.TabIndex = 40
        Me.pnlThree.Tag = "0"
        '
        'pnlTwo
        '
        Me.pnlTwo.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlTwo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTwo.Location = New System.Drawing.Point(12, 4)
        Me.pnlTwo.Name = "pnlTwo"
        Me.pnlTwo.Size = New System.Drawing.Size(8, 10)
        Me.pnlTwo.TabIndex = 39
        Me.pnlTwo.Tag = "0"
        '
        'pnlOne
        '
        Me.pnlOne.BackColor = System.Drawing.Color.CornflowerBlue
        Me.pnlOne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOne.Location = New System.Drawing.Point(5, 4)
        Me.pnlOne.Name = "pnlOne"
        Me.pnlOne.Size = New System.Drawing.Size(8, 10)
        Me.pnlOne.TabIndex = 38
        Me.pnlOne.Tag = "1"
        '
        'ctlDotsValue
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlBorder})
        Me.Font = New System.Drawing.Font("Haettenschweiler", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctlDotsValue"
        Me.Size = New System.Drawing.Size(120, 20)
        Me.pnlBorder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
