<CompilerServices.DesignerGenerated()> _
Partial Class ucFootPedal
    Inherits qualafen.data.components.ucUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFootPedal))
        Me.tlpPedal = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlRight = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.lblThree = New qualafen.data.components.ucLabel()
        Me.cboRightPedal = New qualafen.data.components.ucComboBox()
        Me.cboRightModKey = New qualafen.data.components.ucComboBox()
        Me.lblRightPedal = New qualafen.data.components.ucLabel()
        Me.cboRightFKey = New qualafen.data.components.ucComboBox()
        Me.lblRightFKey = New qualafen.data.components.ucLabel()
        Me.lblRightModKey = New qualafen.data.components.ucLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlCenter = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.lblTwo = New qualafen.data.components.ucLabel()
        Me.cboCenterModKey = New qualafen.data.components.ucComboBox()
        Me.cboCenterPedal = New qualafen.data.components.ucComboBox()
        Me.lblCenterPedal = New qualafen.data.components.ucLabel()
        Me.cboCenterFKey = New qualafen.data.components.ucComboBox()
        Me.lblCenterFKey = New qualafen.data.components.ucLabel()
        Me.lblCenterModKey = New qualafen.data.components.ucLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlLeft = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.lblOne = New qualafen.data.components.ucLabel()
        Me.lblLeftPedal = New qualafen.data.components.ucLabel()
        Me.cboLeftFKey = New qualafen.data.components.ucComboBox()
        Me.cboLeftModKey = New qualafen.data.components.ucComboBox()
        Me.cboLeftPedal = New qualafen.data.components.ucComboBox()
        Me.lblLeftFKey = New qualafen.data.components.ucLabel()
        Me.lblLeftModKey = New qualafen.data.components.ucLabel()
        Me.UcGraphicPanel1 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.chkLoadGlobals = New qualafen.data.components.ucCheckBox()
        Me.btnExit = New qualafen.data.components.ucGraphicButton()
        Me.btnSave = New qualafen.data.components.ucGraphicButton()
        Me.tlpPedal.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlCenter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.UcGraphicPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPedal
        '
        Me.tlpPedal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.tlpPedal.BackColor = System.Drawing.Color.Transparent
        Me.tlpPedal.ColumnCount = 3
        Me.tlpPedal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.tlpPedal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
        Me.tlpPedal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.tlpPedal.Controls.Add(Me.Panel4, 2, 0)
        Me.tlpPedal.Controls.Add(Me.Panel2, 1, 0)
        Me.tlpPedal.Controls.Add(Me.Panel1, 0, 0)
        Me.tlpPedal.Location = New System.Drawing.Point(27, 10)
        Me.tlpPedal.Name = "tlpPedal"
        Me.tlpPedal.RowCount = 1
        Me.tlpPedal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPedal.Size = New System.Drawing.Size(512, 442)
        Me.tlpPedal.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pnlRight)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(387, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(122, 436)
        Me.Panel4.TabIndex = 1
        '
        'pnlRight
        '
        Me.pnlRight.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlRight.ButtonColorCenterPoint = 0.5!
        Me.pnlRight.ButtonColorCenterPointOffset = 0.5!
        Me.pnlRight.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.GradiantVertical_MidPtBlack
        Me.pnlRight.Controls.Add(Me.lblThree)
        Me.pnlRight.Controls.Add(Me.cboRightPedal)
        Me.pnlRight.Controls.Add(Me.cboRightModKey)
        Me.pnlRight.Controls.Add(Me.lblRightPedal)
        Me.pnlRight.Controls.Add(Me.cboRightFKey)
        Me.pnlRight.Controls.Add(Me.lblRightFKey)
        Me.pnlRight.Controls.Add(Me.lblRightModKey)
        Me.pnlRight.CornerRadius = 30
        Me.pnlRight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlRight.Location = New System.Drawing.Point(-96, 3)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.pnlRight.SideImage = Nothing
        Me.pnlRight.SideImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.pnlRight.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlRight.Size = New System.Drawing.Size(215, 497)
        Me.pnlRight.TabIndex = 0
        Me.pnlRight.Text = "3"
        Me.pnlRight.ValueMember = Nothing
        '
        'lblThree
        '
        Me.lblThree.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblThree.AutoSize = True
        Me.lblThree.Enabled = False
        Me.lblThree.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThree.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblThree.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblThree.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblThree.LabelColorCenterPoint = 0.0!
        Me.lblThree.LabelColorCenterPointOffset = 0.0!
        Me.lblThree.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblThree.Location = New System.Drawing.Point(104, 52)
        Me.lblThree.MyValue = Nothing
        Me.lblThree.Name = "lblThree"
        Me.lblThree.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblThree.Size = New System.Drawing.Size(100, 111)
        Me.lblThree.TabIndex = 0
        Me.lblThree.Text = "3"
        Me.lblThree.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblThree.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblThree.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblThree.ValueMember = Nothing
        '
        'cboRightPedal
        '
        Me.cboRightPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboRightPedal.FormattingEnabled = True
        Me.cboRightPedal.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboRightPedal.Location = New System.Drawing.Point(99, 194)
        Me.cboRightPedal.Name = "cboRightPedal"
        Me.cboRightPedal.Size = New System.Drawing.Size(109, 22)
        Me.cboRightPedal.TabIndex = 2
        '
        'cboRightModKey
        '
        Me.cboRightModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboRightModKey.FormattingEnabled = True
        Me.cboRightModKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboRightModKey.Location = New System.Drawing.Point(99, 278)
        Me.cboRightModKey.Name = "cboRightModKey"
        Me.cboRightModKey.Size = New System.Drawing.Size(108, 22)
        Me.cboRightModKey.TabIndex = 6
        '
        'lblRightPedal
        '
        Me.lblRightPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRightPedal.AutoSize = True
        Me.lblRightPedal.BackColor = System.Drawing.Color.Transparent
        Me.lblRightPedal.Enabled = False
        Me.lblRightPedal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightPedal.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblRightPedal.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblRightPedal.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblRightPedal.LabelColorCenterPoint = 0.0!
        Me.lblRightPedal.LabelColorCenterPointOffset = 0.0!
        Me.lblRightPedal.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblRightPedal.Location = New System.Drawing.Point(99, 178)
        Me.lblRightPedal.MyValue = Nothing
        Me.lblRightPedal.Name = "lblRightPedal"
        Me.lblRightPedal.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblRightPedal.Size = New System.Drawing.Size(75, 14)
        Me.lblRightPedal.TabIndex = 1
        Me.lblRightPedal.Text = "Pedal Action"
        Me.lblRightPedal.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblRightPedal.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblRightPedal.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblRightPedal.ValueMember = Nothing
        '
        'cboRightFKey
        '
        Me.cboRightFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboRightFKey.FormattingEnabled = True
        Me.cboRightFKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboRightFKey.Location = New System.Drawing.Point(99, 236)
        Me.cboRightFKey.Name = "cboRightFKey"
        Me.cboRightFKey.Size = New System.Drawing.Size(109, 22)
        Me.cboRightFKey.TabIndex = 4
        '
        'lblRightFKey
        '
        Me.lblRightFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRightFKey.AutoSize = True
        Me.lblRightFKey.BackColor = System.Drawing.Color.Transparent
        Me.lblRightFKey.Enabled = False
        Me.lblRightFKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightFKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblRightFKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblRightFKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblRightFKey.LabelColorCenterPoint = 0.0!
        Me.lblRightFKey.LabelColorCenterPointOffset = 0.0!
        Me.lblRightFKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblRightFKey.Location = New System.Drawing.Point(99, 219)
        Me.lblRightFKey.MyValue = Nothing
        Me.lblRightFKey.Name = "lblRightFKey"
        Me.lblRightFKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblRightFKey.Size = New System.Drawing.Size(37, 14)
        Me.lblRightFKey.TabIndex = 3
        Me.lblRightFKey.Text = "F-Key"
        Me.lblRightFKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblRightFKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblRightFKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblRightFKey.ValueMember = Nothing
        '
        'lblRightModKey
        '
        Me.lblRightModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRightModKey.AutoSize = True
        Me.lblRightModKey.BackColor = System.Drawing.Color.Transparent
        Me.lblRightModKey.Enabled = False
        Me.lblRightModKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightModKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblRightModKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblRightModKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblRightModKey.LabelColorCenterPoint = 0.0!
        Me.lblRightModKey.LabelColorCenterPointOffset = 0.0!
        Me.lblRightModKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblRightModKey.Location = New System.Drawing.Point(99, 261)
        Me.lblRightModKey.MyValue = Nothing
        Me.lblRightModKey.Name = "lblRightModKey"
        Me.lblRightModKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblRightModKey.Size = New System.Drawing.Size(76, 14)
        Me.lblRightModKey.TabIndex = 5
        Me.lblRightModKey.Text = "Modifier Key"
        Me.lblRightModKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblRightModKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblRightModKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblRightModKey.ValueMember = Nothing
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pnlCenter)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(131, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(250, 436)
        Me.Panel2.TabIndex = 0
        '
        'pnlCenter
        '
        Me.pnlCenter.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pnlCenter.ButtonColorCenterPoint = 0.5!
        Me.pnlCenter.ButtonColorCenterPointOffset = 0.5!
        Me.pnlCenter.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.GradiantVertical_MidPtBlack
        Me.pnlCenter.Controls.Add(Me.lblTwo)
        Me.pnlCenter.Controls.Add(Me.cboCenterModKey)
        Me.pnlCenter.Controls.Add(Me.cboCenterPedal)
        Me.pnlCenter.Controls.Add(Me.lblCenterPedal)
        Me.pnlCenter.Controls.Add(Me.cboCenterFKey)
        Me.pnlCenter.Controls.Add(Me.lblCenterFKey)
        Me.pnlCenter.Controls.Add(Me.lblCenterModKey)
        Me.pnlCenter.CornerRadius = 30
        Me.pnlCenter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlCenter.Location = New System.Drawing.Point(-131, 3)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.pnlCenter.SideImage = Nothing
        Me.pnlCenter.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlCenter.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlCenter.Size = New System.Drawing.Size(512, 500)
        Me.pnlCenter.TabIndex = 0
        Me.pnlCenter.Text = "2"
        Me.pnlCenter.ValueMember = Nothing
        '
        'lblTwo
        '
        Me.lblTwo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTwo.AutoSize = True
        Me.lblTwo.Enabled = False
        Me.lblTwo.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwo.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblTwo.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblTwo.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblTwo.LabelColorCenterPoint = 0.0!
        Me.lblTwo.LabelColorCenterPointOffset = 0.0!
        Me.lblTwo.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblTwo.Location = New System.Drawing.Point(206, 130)
        Me.lblTwo.MyValue = Nothing
        Me.lblTwo.Name = "lblTwo"
        Me.lblTwo.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblTwo.Size = New System.Drawing.Size(100, 111)
        Me.lblTwo.TabIndex = 0
        Me.lblTwo.Text = "2"
        Me.lblTwo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTwo.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblTwo.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblTwo.ValueMember = Nothing
        '
        'cboCenterModKey
        '
        Me.cboCenterModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCenterModKey.FormattingEnabled = True
        Me.cboCenterModKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboCenterModKey.Location = New System.Drawing.Point(202, 359)
        Me.cboCenterModKey.Name = "cboCenterModKey"
        Me.cboCenterModKey.Size = New System.Drawing.Size(112, 22)
        Me.cboCenterModKey.TabIndex = 6
        '
        'cboCenterPedal
        '
        Me.cboCenterPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCenterPedal.FormattingEnabled = True
        Me.cboCenterPedal.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboCenterPedal.Location = New System.Drawing.Point(202, 275)
        Me.cboCenterPedal.Name = "cboCenterPedal"
        Me.cboCenterPedal.Size = New System.Drawing.Size(112, 22)
        Me.cboCenterPedal.TabIndex = 2
        '
        'lblCenterPedal
        '
        Me.lblCenterPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCenterPedal.AutoSize = True
        Me.lblCenterPedal.BackColor = System.Drawing.Color.Transparent
        Me.lblCenterPedal.Enabled = False
        Me.lblCenterPedal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenterPedal.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblCenterPedal.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblCenterPedal.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblCenterPedal.LabelColorCenterPoint = 0.0!
        Me.lblCenterPedal.LabelColorCenterPointOffset = 0.0!
        Me.lblCenterPedal.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblCenterPedal.Location = New System.Drawing.Point(199, 258)
        Me.lblCenterPedal.MyValue = Nothing
        Me.lblCenterPedal.Name = "lblCenterPedal"
        Me.lblCenterPedal.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblCenterPedal.Size = New System.Drawing.Size(75, 14)
        Me.lblCenterPedal.TabIndex = 1
        Me.lblCenterPedal.Text = "Pedal Action"
        Me.lblCenterPedal.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblCenterPedal.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblCenterPedal.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblCenterPedal.ValueMember = Nothing
        '
        'cboCenterFKey
        '
        Me.cboCenterFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCenterFKey.FormattingEnabled = True
        Me.cboCenterFKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboCenterFKey.Location = New System.Drawing.Point(202, 316)
        Me.cboCenterFKey.Name = "cboCenterFKey"
        Me.cboCenterFKey.Size = New System.Drawing.Size(112, 22)
        Me.cboCenterFKey.TabIndex = 4
        '
        'lblCenterFKey
        '
        Me.lblCenterFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCenterFKey.AutoSize = True
        Me.lblCenterFKey.BackColor = System.Drawing.Color.Transparent
        Me.lblCenterFKey.Enabled = False
        Me.lblCenterFKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenterFKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblCenterFKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblCenterFKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblCenterFKey.LabelColorCenterPoint = 0.0!
        Me.lblCenterFKey.LabelColorCenterPointOffset = 0.0!
        Me.lblCenterFKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblCenterFKey.Location = New System.Drawing.Point(199, 299)
        Me.lblCenterFKey.MyValue = Nothing
        Me.lblCenterFKey.Name = "lblCenterFKey"
        Me.lblCenterFKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblCenterFKey.Size = New System.Drawing.Size(37, 14)
        Me.lblCenterFKey.TabIndex = 3
        Me.lblCenterFKey.Text = "F-Key"
        Me.lblCenterFKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblCenterFKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblCenterFKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblCenterFKey.ValueMember = Nothing
        '
        'lblCenterModKey
        '
        Me.lblCenterModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCenterModKey.AutoSize = True
        Me.lblCenterModKey.BackColor = System.Drawing.Color.Transparent
        Me.lblCenterModKey.Enabled = False
        Me.lblCenterModKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenterModKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblCenterModKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblCenterModKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblCenterModKey.LabelColorCenterPoint = 0.0!
        Me.lblCenterModKey.LabelColorCenterPointOffset = 0.0!
        Me.lblCenterModKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblCenterModKey.Location = New System.Drawing.Point(199, 342)
        Me.lblCenterModKey.MyValue = Nothing
        Me.lblCenterModKey.Name = "lblCenterModKey"
        Me.lblCenterModKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblCenterModKey.Size = New System.Drawing.Size(76, 14)
        Me.lblCenterModKey.TabIndex = 5
        Me.lblCenterModKey.Text = "Modifier Key"
        Me.lblCenterModKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblCenterModKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblCenterModKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblCenterModKey.ValueMember = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlLeft)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(122, 436)
        Me.Panel1.TabIndex = 0
        '
        'pnlLeft
        '
        Me.pnlLeft.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlLeft.ButtonColorCenterPoint = 0.5!
        Me.pnlLeft.ButtonColorCenterPointOffset = 0.5!
        Me.pnlLeft.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.GradiantVertical_MidPtBlack
        Me.pnlLeft.Controls.Add(Me.lblOne)
        Me.pnlLeft.Controls.Add(Me.lblLeftPedal)
        Me.pnlLeft.Controls.Add(Me.cboLeftFKey)
        Me.pnlLeft.Controls.Add(Me.cboLeftModKey)
        Me.pnlLeft.Controls.Add(Me.cboLeftPedal)
        Me.pnlLeft.Controls.Add(Me.lblLeftFKey)
        Me.pnlLeft.Controls.Add(Me.lblLeftModKey)
        Me.pnlLeft.CornerRadius = 30
        Me.pnlLeft.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLeft.Location = New System.Drawing.Point(0, 3)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.pnlLeft.SideImage = Nothing
        Me.pnlLeft.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlLeft.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlLeft.Size = New System.Drawing.Size(170, 497)
        Me.pnlLeft.TabIndex = 0
        Me.pnlLeft.Text = "1"
        Me.pnlLeft.ValueMember = Nothing
        '
        'lblOne
        '
        Me.lblOne.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOne.AutoSize = True
        Me.lblOne.Enabled = False
        Me.lblOne.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOne.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblOne.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblOne.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblOne.LabelColorCenterPoint = 0.0!
        Me.lblOne.LabelColorCenterPointOffset = 0.0!
        Me.lblOne.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblOne.Location = New System.Drawing.Point(12, 52)
        Me.lblOne.MyValue = Nothing
        Me.lblOne.Name = "lblOne"
        Me.lblOne.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblOne.Size = New System.Drawing.Size(100, 111)
        Me.lblOne.TabIndex = 0
        Me.lblOne.Text = "1"
        Me.lblOne.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblOne.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblOne.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblOne.ValueMember = Nothing
        '
        'lblLeftPedal
        '
        Me.lblLeftPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLeftPedal.AutoSize = True
        Me.lblLeftPedal.BackColor = System.Drawing.Color.Transparent
        Me.lblLeftPedal.Enabled = False
        Me.lblLeftPedal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftPedal.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblLeftPedal.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblLeftPedal.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblLeftPedal.LabelColorCenterPoint = 0.0!
        Me.lblLeftPedal.LabelColorCenterPointOffset = 0.0!
        Me.lblLeftPedal.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblLeftPedal.Location = New System.Drawing.Point(3, 178)
        Me.lblLeftPedal.MyValue = Nothing
        Me.lblLeftPedal.Name = "lblLeftPedal"
        Me.lblLeftPedal.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblLeftPedal.Size = New System.Drawing.Size(75, 14)
        Me.lblLeftPedal.TabIndex = 1
        Me.lblLeftPedal.Text = "Pedal Action"
        Me.lblLeftPedal.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblLeftPedal.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblLeftPedal.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblLeftPedal.ValueMember = Nothing
        '
        'cboLeftFKey
        '
        Me.cboLeftFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboLeftFKey.FormattingEnabled = True
        Me.cboLeftFKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboLeftFKey.Location = New System.Drawing.Point(6, 236)
        Me.cboLeftFKey.Name = "cboLeftFKey"
        Me.cboLeftFKey.Size = New System.Drawing.Size(112, 22)
        Me.cboLeftFKey.TabIndex = 4
        '
        'cboLeftModKey
        '
        Me.cboLeftModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboLeftModKey.FormattingEnabled = True
        Me.cboLeftModKey.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboLeftModKey.Location = New System.Drawing.Point(7, 278)
        Me.cboLeftModKey.Name = "cboLeftModKey"
        Me.cboLeftModKey.Size = New System.Drawing.Size(112, 22)
        Me.cboLeftModKey.TabIndex = 6
        '
        'cboLeftPedal
        '
        Me.cboLeftPedal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboLeftPedal.FormattingEnabled = True
        Me.cboLeftPedal.InputType = qualafen.data.components.Validation.modValidator.eInputType.All
        Me.cboLeftPedal.Location = New System.Drawing.Point(6, 194)
        Me.cboLeftPedal.Name = "cboLeftPedal"
        Me.cboLeftPedal.Size = New System.Drawing.Size(112, 22)
        Me.cboLeftPedal.TabIndex = 2
        '
        'lblLeftFKey
        '
        Me.lblLeftFKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLeftFKey.AutoSize = True
        Me.lblLeftFKey.BackColor = System.Drawing.Color.Transparent
        Me.lblLeftFKey.Enabled = False
        Me.lblLeftFKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftFKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblLeftFKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblLeftFKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblLeftFKey.LabelColorCenterPoint = 0.0!
        Me.lblLeftFKey.LabelColorCenterPointOffset = 0.0!
        Me.lblLeftFKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblLeftFKey.Location = New System.Drawing.Point(5, 219)
        Me.lblLeftFKey.MyValue = Nothing
        Me.lblLeftFKey.Name = "lblLeftFKey"
        Me.lblLeftFKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblLeftFKey.Size = New System.Drawing.Size(37, 14)
        Me.lblLeftFKey.TabIndex = 3
        Me.lblLeftFKey.Text = "F-Key"
        Me.lblLeftFKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblLeftFKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblLeftFKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblLeftFKey.ValueMember = Nothing
        '
        'lblLeftModKey
        '
        Me.lblLeftModKey.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLeftModKey.AutoSize = True
        Me.lblLeftModKey.BackColor = System.Drawing.Color.Transparent
        Me.lblLeftModKey.Enabled = False
        Me.lblLeftModKey.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftModKey.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblLeftModKey.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblLeftModKey.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblLeftModKey.LabelColorCenterPoint = 0.0!
        Me.lblLeftModKey.LabelColorCenterPointOffset = 0.0!
        Me.lblLeftModKey.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.SolidColor
        Me.lblLeftModKey.Location = New System.Drawing.Point(5, 261)
        Me.lblLeftModKey.MyValue = Nothing
        Me.lblLeftModKey.Name = "lblLeftModKey"
        Me.lblLeftModKey.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.lblLeftModKey.Size = New System.Drawing.Size(76, 14)
        Me.lblLeftModKey.TabIndex = 5
        Me.lblLeftModKey.Text = "Modifier Key"
        Me.lblLeftModKey.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblLeftModKey.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblLeftModKey.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblLeftModKey.ValueMember = Nothing
        '
        'UcGraphicPanel1
        '
        Me.UcGraphicPanel1.BackColor = System.Drawing.Color.Transparent
        Me.UcGraphicPanel1.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel1.BorderShow = False
        Me.UcGraphicPanel1.GradientHigh = System.Drawing.Color.Silver
        Me.UcGraphicPanel1.GradientLow = System.Drawing.Color.WhiteSmoke
        Me.UcGraphicPanel1.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel1.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel1.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.GradiantVertical_MidPtBlack
        Me.UcGraphicPanel1.Controls.Add(Me.chkLoadGlobals)
        Me.UcGraphicPanel1.Controls.Add(Me.btnExit)
        Me.UcGraphicPanel1.Controls.Add(Me.btnSave)
        Me.UcGraphicPanel1.Controls.Add(Me.tlpPedal)
        Me.UcGraphicPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcGraphicPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UcGraphicPanel1.Name = "UcGraphicPanel1"
        Me.UcGraphicPanel1.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.UcGraphicPanel1.SideImage = Nothing
        Me.UcGraphicPanel1.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel1.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel1.Size = New System.Drawing.Size(566, 519)
        Me.UcGraphicPanel1.TabIndex = 0
        Me.UcGraphicPanel1.ValueMember = Nothing
        '
        'chkLoadGlobals
        '
        Me.chkLoadGlobals.AutoSize = True
        Me.chkLoadGlobals.BackColor = System.Drawing.Color.Transparent
        Me.chkLoadGlobals.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkLoadGlobals.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkLoadGlobals.Column = Nothing
        Me.chkLoadGlobals.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoadGlobals.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkLoadGlobals.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkLoadGlobals.Location = New System.Drawing.Point(13, 460)
        Me.chkLoadGlobals.Name = "chkLoadGlobals"
        Me.chkLoadGlobals.Size = New System.Drawing.Size(141, 32)
        Me.chkLoadGlobals.TabIndex = 0
        Me.chkLoadGlobals.Text = "Load global controls " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on startup"
        Me.chkLoadGlobals.UseVisualStyleBackColor = False
        Me.chkLoadGlobals.ValueMember = Nothing
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExit.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnExit.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large_200x50
        Me.btnExit.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.GradiantVertical_MidPtBlack
        Me.btnExit.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.Exit_16x24
        Me.btnExit.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnExit.GradientLow = System.Drawing.Color.DarkGray
        Me.btnExit.GradientLowCenterPoint = 0.5!
        Me.btnExit.GradientLowCenterPointOffset = 0.5!
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnExit.Location = New System.Drawing.Point(290, 467)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.btnExit.SideImage = Nothing
        Me.btnExit.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnExit.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnExit.SideImageText = ""
        Me.btnExit.Size = New System.Drawing.Size(100, 40)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnExit.ValueMember = Nothing
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnSave.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large_200x50
        Me.btnSave.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.GradiantVertical_MidPtBlack
        Me.btnSave.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.Save_16x24
        Me.btnSave.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnSave.GradientLow = System.Drawing.Color.DarkGray
        Me.btnSave.GradientLowCenterPoint = 0.5!
        Me.btnSave.GradientLowCenterPointOffset = 0.5!
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnSave.Location = New System.Drawing.Point(177, 467)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.none
        Me.btnSave.SideImage = Nothing
        Me.btnSave.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSave.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnSave.SideImageText = ""
        Me.btnSave.Size = New System.Drawing.Size(100, 40)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnSave.ValueMember = Nothing
        '
        'ucFootPedal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcGraphicPanel1)
        Me.Name = "ucFootPedal"
        Me.Size = New System.Drawing.Size(566, 519)
        Me.tlpPedal.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRight.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnlCenter.ResumeLayout(False)
        Me.pnlCenter.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.UcGraphicPanel1.ResumeLayout(False)
        Me.UcGraphicPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPedal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As qualafen.data.components.ucGraphicPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As qualafen.data.components.ucGraphicPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlCenter As qualafen.data.components.ucGraphicPanel
    Friend WithEvents lblLeftPedal As qualafen.data.components.ucLabel
    Friend WithEvents lblLeftFKey As qualafen.data.components.ucLabel
    Friend WithEvents lblLeftModKey As qualafen.data.components.ucLabel
    Friend WithEvents lblCenterPedal As qualafen.data.components.ucLabel
    Friend WithEvents lblCenterFKey As qualafen.data.components.ucLabel
    Friend WithEvents lblCenterModKey As qualafen.data.components.ucLabel
    Friend WithEvents lblRightPedal As qualafen.data.components.ucLabel
    Friend WithEvents lblRightFKey As qualafen.data.components.ucLabel
    Friend WithEvents lblRightModKey As qualafen.data.components.ucLabel
    Friend WithEvents UcGraphicPanel1 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents cboRightPedal As qualafen.data.components.ucComboBox
    Friend WithEvents cboRightModKey As qualafen.data.components.ucComboBox
    Friend WithEvents cboRightFKey As qualafen.data.components.ucComboBox
    Friend WithEvents cboCenterModKey As qualafen.data.components.ucComboBox
    Friend WithEvents cboCenterPedal As qualafen.data.components.ucComboBox
    Friend WithEvents cboCenterFKey As qualafen.data.components.ucComboBox
    Friend WithEvents lblOne As qualafen.data.components.ucLabel
    Friend WithEvents cboLeftFKey As qualafen.data.components.ucComboBox
    Friend WithEvents cboLeftModKey As qualafen.data.components.ucComboBox
    Friend WithEvents cboLeftPedal As qualafen.data.components.ucComboBox
    Friend WithEvents lblThree As qualafen.data.components.ucLabel
    Friend WithEvents lblTwo As qualafen.data.components.ucLabel
    Friend WithEvents chkLoadGlobals As qualafen.data.components.ucCheckBox
    Friend WithEvents btnExit As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnSave As qualafen.data.components.ucGraphicButton

End Class
