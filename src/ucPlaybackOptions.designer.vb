<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPlaybackOptions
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPlaybackOptions))
        Me.lblFFRWSec = New qualafen.data.components.ucLabel
        Me.txtFFRWStep = New qualafen.data.components.ucTextBox(Me.components)
        Me.lblRWOnPause = New qualafen.data.components.ucLabel
        Me.txtRWOnPause = New qualafen.data.components.ucTextBox(Me.components)
        Me.chkEnablePauseStep = New qualafen.data.components.ucCheckBox
        Me.btnSave = New qualafen.data.components.ucGraphicButton
        Me.btnExit = New qualafen.data.components.ucGraphicButton
        Me.txtFont = New qualafen.data.components.ucTextBox(Me.components)
        Me.btnSelectFont = New qualafen.data.components.ucGraphicButton
        Me.UcGraphicPanel7 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.txtFontHidden = New qualafen.data.components.ucTextBox(Me.components)
        Me.lblSize = New qualafen.data.components.ucLabel
        Me.lblFontName = New qualafen.data.components.ucLabel
        Me.cboFontSize = New qualafen.data.components.ucComboBox
        Me.chkItalic = New qualafen.data.components.ucCheckBox
        Me.chkBold = New qualafen.data.components.ucCheckBox
        Me.UcGraphicPanel5 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.UcGraphicPanel2 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.UcGraphicPanel6 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.pnlDownload = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.chkDownloadStartUp = New qualafen.data.components.ucCheckBox
        Me.pnlFilter = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.cboFilterTypes = New qualafen.data.components.ucComboBox
        Me.lblPreferredLoadFilter = New qualafen.data.components.ucLabel
        Me.UcGraphicPanel1 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.txtCharsPerLine = New qualafen.data.components.ucTextBox(Me.components)
        Me.lblCharsPerLine = New qualafen.data.components.ucLabel
        Me.UcGraphicPanel3 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.dtpEarliest = New qualafen.data.components.ucDateTimePicker
        Me.lblEarliestDte = New qualafen.data.components.ucLabel
        Me.UcGraphicPanel7.SuspendLayout()
        Me.UcGraphicPanel5.SuspendLayout()
        Me.UcGraphicPanel2.SuspendLayout()
        Me.UcGraphicPanel6.SuspendLayout()
        Me.pnlDownload.SuspendLayout()
        Me.pnlFilter.SuspendLayout()
        Me.UcGraphicPanel1.SuspendLayout()
        Me.UcGraphicPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFFRWSec
        '
        Me.lblFFRWSec.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFFRWSec.AutoSize = True
        Me.lblFFRWSec.Enabled = False
        Me.lblFFRWSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFFRWSec.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblFFRWSec.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblFFRWSec.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblFFRWSec.LabelColorCenterPoint = 0!
        Me.lblFFRWSec.LabelColorCenterPointOffset = 0!
        Me.lblFFRWSec.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblFFRWSec.Location = New System.Drawing.Point(59, 6)
        Me.lblFFRWSec.MyValue = Nothing
        Me.lblFFRWSec.Name = "lblFFRWSec"
        Me.lblFFRWSec.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblFFRWSec.Size = New System.Drawing.Size(216, 14)
        Me.lblFFRWSec.TabIndex = 0
        Me.lblFFRWSec.Text = "Fast-Forward/Rewind interval (in seconds)"
        Me.lblFFRWSec.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblFFRWSec.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblFFRWSec.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblFFRWSec.ValueMember = Nothing
        '
        'txtFFRWStep
        '
        Me.txtFFRWStep.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFFRWStep.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFRWStep.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtFFRWStep.InputType = qualafen.data.components.Validation.modValidator.eInputType.egenerictext
        Me.txtFFRWStep.Location = New System.Drawing.Point(288, 3)
        Me.txtFFRWStep.Name = "txtFFRWStep"
        Me.txtFFRWStep.Size = New System.Drawing.Size(58, 20)
        Me.txtFFRWStep.TabIndex = 1
        '
        'lblRWOnPause
        '
        Me.lblRWOnPause.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblRWOnPause.AutoSize = True
        Me.lblRWOnPause.Enabled = False
        Me.lblRWOnPause.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRWOnPause.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblRWOnPause.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblRWOnPause.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblRWOnPause.LabelColorCenterPoint = 0!
        Me.lblRWOnPause.LabelColorCenterPointOffset = 0!
        Me.lblRWOnPause.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblRWOnPause.Location = New System.Drawing.Point(60, 27)
        Me.lblRWOnPause.MyValue = Nothing
        Me.lblRWOnPause.Name = "lblRWOnPause"
        Me.lblRWOnPause.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblRWOnPause.Size = New System.Drawing.Size(156, 14)
        Me.lblRWOnPause.TabIndex = 1
        Me.lblRWOnPause.Text = "Rewind on pause (in seconds)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblRWOnPause.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblRWOnPause.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblRWOnPause.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblRWOnPause.ValueMember = Nothing
        '
        'txtRWOnPause
        '
        Me.txtRWOnPause.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtRWOnPause.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRWOnPause.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtRWOnPause.InputType = qualafen.data.components.Validation.modValidator.eInputType.egenerictext
        Me.txtRWOnPause.Location = New System.Drawing.Point(222, 24)
        Me.txtRWOnPause.Name = "txtRWOnPause"
        Me.txtRWOnPause.Size = New System.Drawing.Size(58, 20)
        Me.txtRWOnPause.TabIndex = 2
        '
        'chkEnablePauseStep
        '
        Me.chkEnablePauseStep.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkEnablePauseStep.AutoSize = True
        Me.chkEnablePauseStep.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkEnablePauseStep.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkEnablePauseStep.Column = Nothing
        Me.chkEnablePauseStep.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkEnablePauseStep.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkEnablePauseStep.Location = New System.Drawing.Point(58, 5)
        Me.chkEnablePauseStep.Name = "chkEnablePauseStep"
        Me.chkEnablePauseStep.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkEnablePauseStep.Size = New System.Drawing.Size(140, 17)
        Me.chkEnablePauseStep.TabIndex = 0
        Me.chkEnablePauseStep.Text = "Enable rewind on pause"
        Me.chkEnablePauseStep.UseVisualStyleBackColor = True
        Me.chkEnablePauseStep.ValueMember = Nothing
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnSave.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.size4
        Me.btnSave.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.glass
        Me.btnSave.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.Save
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSave.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnSave.GradientLow = System.Drawing.Color.DarkGray
        Me.btnSave.GradientLowCenterPoint = 0.5!
        Me.btnSave.GradientLowCenterPointOffset = 0.5!
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.ImageIndex = 0
        Me.btnSave.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnSave.Location = New System.Drawing.Point(76, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.btnSave.SideImage = Nothing
        Me.btnSave.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnSave.Size = New System.Drawing.Size(100, 40)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnSave.ValueMember = Nothing
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExit.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnExit.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.size4
        Me.btnExit.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.glass
        Me.btnExit.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.Exit
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnExit.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnExit.GradientLow = System.Drawing.Color.DarkGray
        Me.btnExit.GradientLowCenterPoint = 0.5!
        Me.btnExit.GradientLowCenterPointOffset = 0.5!
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.ImageIndex = 0
        Me.btnExit.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnExit.Location = New System.Drawing.Point(196, 11)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.btnExit.SideImage = Nothing
        Me.btnExit.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnExit.Size = New System.Drawing.Size(100, 40)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btnExit.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnExit.ValueMember = Nothing
        '
        'txtFont
        '
        Me.txtFont.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFont.Enabled = False
        Me.txtFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFont.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtFont.InputType = qualafen.data.components.Validation.modValidator.eInputType.egenerictext
        Me.txtFont.Location = New System.Drawing.Point(66, 24)
        Me.txtFont.Multiline = True
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Size = New System.Drawing.Size(178, 20)
        Me.txtFont.TabIndex = 1
        '
        'btnSelectFont
        '
        Me.btnSelectFont.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSelectFont.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnSelectFont.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.size1
        Me.btnSelectFont.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.glass
        Me.btnSelectFont.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.No_Image
        Me.btnSelectFont.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSelectFont.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnSelectFont.GradientLow = System.Drawing.Color.DarkGray
        Me.btnSelectFont.GradientLowCenterPoint = 0.5!
        Me.btnSelectFont.GradientLowCenterPointOffset = 0.5!
        Me.btnSelectFont.Image = Nothing
        Me.btnSelectFont.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSelectFont.ImageIndex = 0
        Me.btnSelectFont.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnSelectFont.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnSelectFont.Location = New System.Drawing.Point(302, 25)
        Me.btnSelectFont.Name = "btnSelectFont"
        Me.btnSelectFont.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.btnSelectFont.SideImage = Nothing
        Me.btnSelectFont.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectFont.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnSelectFont.Size = New System.Drawing.Size(25, 20)
        Me.btnSelectFont.TabIndex = 3
        Me.btnSelectFont.Text = "..."
        Me.btnSelectFont.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSelectFont.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btnSelectFont.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnSelectFont.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnSelectFont.ValueMember = Nothing
        '
        'UcGraphicPanel7
        '
        Me.UcGraphicPanel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel7.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel7.BorderShow = False
        Me.UcGraphicPanel7.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel7.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel7.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel7.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel7.Controls.Add(Me.txtFontHidden)
        Me.UcGraphicPanel7.Controls.Add(Me.lblSize)
        Me.UcGraphicPanel7.Controls.Add(Me.lblFontName)
        Me.UcGraphicPanel7.Controls.Add(Me.cboFontSize)
        Me.UcGraphicPanel7.Controls.Add(Me.chkItalic)
        Me.UcGraphicPanel7.Controls.Add(Me.chkBold)
        Me.UcGraphicPanel7.Controls.Add(Me.btnSelectFont)
        Me.UcGraphicPanel7.Controls.Add(Me.txtFont)
        Me.UcGraphicPanel7.Location = New System.Drawing.Point(0, 181)
        Me.UcGraphicPanel7.Name = "UcGraphicPanel7"
        Me.UcGraphicPanel7.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel7.SideImage = Nothing
        Me.UcGraphicPanel7.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel7.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel7.Size = New System.Drawing.Size(372, 100)
        Me.UcGraphicPanel7.TabIndex = 5
        Me.UcGraphicPanel7.ValueMember = Nothing
        '
        'txtFontHidden
        '
        Me.txtFontHidden.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFontHidden.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtFontHidden.InputType = qualafen.data.components.Validation.modValidator.eInputType.egenerictext
        Me.txtFontHidden.Location = New System.Drawing.Point(4, 71)
        Me.txtFontHidden.Name = "txtFontHidden"
        Me.txtFontHidden.Size = New System.Drawing.Size(150, 20)
        Me.txtFontHidden.TabIndex = 11
        Me.txtFontHidden.TabStop = False
        Me.txtFontHidden.Visible = False
        '
        'lblSize
        '
        Me.lblSize.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblSize.AutoSize = True
        Me.lblSize.Enabled = False
        Me.lblSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblSize.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblSize.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblSize.LabelColorCenterPoint = 0!
        Me.lblSize.LabelColorCenterPointOffset = 0!
        Me.lblSize.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblSize.Location = New System.Drawing.Point(248, 7)
        Me.lblSize.MyValue = Nothing
        Me.lblSize.Name = "lblSize"
        Me.lblSize.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblSize.Size = New System.Drawing.Size(28, 14)
        Me.lblSize.TabIndex = 10
        Me.lblSize.Text = "Size"
        Me.lblSize.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblSize.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblSize.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblSize.ValueMember = Nothing
        '
        'lblFontName
        '
        Me.lblFontName.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Enabled = False
        Me.lblFontName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFontName.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblFontName.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblFontName.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblFontName.LabelColorCenterPoint = 0!
        Me.lblFontName.LabelColorCenterPointOffset = 0!
        Me.lblFontName.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblFontName.Location = New System.Drawing.Point(63, 7)
        Me.lblFontName.MyValue = Nothing
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblFontName.Size = New System.Drawing.Size(34, 14)
        Me.lblFontName.TabIndex = 0
        Me.lblFontName.Text = "Name"
        Me.lblFontName.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblFontName.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblFontName.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblFontName.ValueMember = Nothing
        '
        'cboFontSize
        '
        Me.cboFontSize.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.FormattingEnabled = True
        Me.cboFontSize.InputType = qualafen.data.components.Validation.modValidator.eInputType.enumerictext
        Me.cboFontSize.Location = New System.Drawing.Point(251, 24)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(45, 21)
        Me.cboFontSize.TabIndex = 2
        '
        'chkItalic
        '
        Me.chkItalic.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkItalic.AutoSize = True
        Me.chkItalic.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkItalic.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkItalic.Column = Nothing
        Me.chkItalic.Enabled = False
        Me.chkItalic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkItalic.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkItalic.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkItalic.Location = New System.Drawing.Point(196, 71)
        Me.chkItalic.Name = "chkItalic"
        Me.chkItalic.Size = New System.Drawing.Size(48, 17)
        Me.chkItalic.TabIndex = 5
        Me.chkItalic.Text = "Italic"
        Me.chkItalic.UseVisualStyleBackColor = True
        Me.chkItalic.ValueMember = Nothing
        '
        'chkBold
        '
        Me.chkBold.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkBold.AutoSize = True
        Me.chkBold.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkBold.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkBold.Column = Nothing
        Me.chkBold.Enabled = False
        Me.chkBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBold.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkBold.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkBold.Location = New System.Drawing.Point(196, 48)
        Me.chkBold.Name = "chkBold"
        Me.chkBold.Size = New System.Drawing.Size(51, 17)
        Me.chkBold.TabIndex = 4
        Me.chkBold.Text = "Bold"
        Me.chkBold.UseVisualStyleBackColor = True
        Me.chkBold.ValueMember = Nothing
        '
        'UcGraphicPanel5
        '
        Me.UcGraphicPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel5.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel5.BorderShow = False
        Me.UcGraphicPanel5.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel5.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel5.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel5.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel5.Controls.Add(Me.txtRWOnPause)
        Me.UcGraphicPanel5.Controls.Add(Me.lblRWOnPause)
        Me.UcGraphicPanel5.Controls.Add(Me.chkEnablePauseStep)
        Me.UcGraphicPanel5.Location = New System.Drawing.Point(0, 127)
        Me.UcGraphicPanel5.Name = "UcGraphicPanel5"
        Me.UcGraphicPanel5.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel5.SideImage = Nothing
        Me.UcGraphicPanel5.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel5.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel5.Size = New System.Drawing.Size(372, 51)
        Me.UcGraphicPanel5.TabIndex = 4
        Me.UcGraphicPanel5.ValueMember = Nothing
        '
        'UcGraphicPanel2
        '
        Me.UcGraphicPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel2.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel2.BorderShow = False
        Me.UcGraphicPanel2.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel2.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel2.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel2.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel2.Controls.Add(Me.txtFFRWStep)
        Me.UcGraphicPanel2.Controls.Add(Me.lblFFRWSec)
        Me.UcGraphicPanel2.Location = New System.Drawing.Point(0, 98)
        Me.UcGraphicPanel2.Name = "UcGraphicPanel2"
        Me.UcGraphicPanel2.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel2.SideImage = Nothing
        Me.UcGraphicPanel2.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel2.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel2.Size = New System.Drawing.Size(372, 26)
        Me.UcGraphicPanel2.TabIndex = 3
        Me.UcGraphicPanel2.ValueMember = Nothing
        '
        'UcGraphicPanel6
        '
        Me.UcGraphicPanel6.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel6.BorderShow = False
        Me.UcGraphicPanel6.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel6.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel6.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel6.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel6.Controls.Add(Me.btnSave)
        Me.UcGraphicPanel6.Controls.Add(Me.btnExit)
        Me.UcGraphicPanel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcGraphicPanel6.Location = New System.Drawing.Point(0, 314)
        Me.UcGraphicPanel6.MinimumSize = New System.Drawing.Size(366, 63)
        Me.UcGraphicPanel6.Name = "UcGraphicPanel6"
        Me.UcGraphicPanel6.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel6.SideImage = Nothing
        Me.UcGraphicPanel6.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel6.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel6.Size = New System.Drawing.Size(372, 63)
        Me.UcGraphicPanel6.TabIndex = 7
        Me.UcGraphicPanel6.ValueMember = Nothing
        '
        'pnlDownload
        '
        Me.pnlDownload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDownload.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlDownload.BorderShow = False
        Me.pnlDownload.GradientHigh = System.Drawing.Color.Transparent
        Me.pnlDownload.ButtonColorCenterPoint = 0.5!
        Me.pnlDownload.ButtonColorCenterPointOffset = 0.5!
        Me.pnlDownload.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.pnlDownload.Controls.Add(Me.chkDownloadStartUp)
        Me.pnlDownload.Location = New System.Drawing.Point(1, 3)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.pnlDownload.SideImage = Nothing
        Me.pnlDownload.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlDownload.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlDownload.Size = New System.Drawing.Size(371, 28)
        Me.pnlDownload.TabIndex = 0
        Me.pnlDownload.ValueMember = Nothing
        '
        'chkDownloadStartUp
        '
        Me.chkDownloadStartUp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkDownloadStartUp.AutoSize = True
        Me.chkDownloadStartUp.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkDownloadStartUp.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkDownloadStartUp.Column = Nothing
        Me.chkDownloadStartUp.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkDownloadStartUp.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkDownloadStartUp.Location = New System.Drawing.Point(56, 6)
        Me.chkDownloadStartUp.Name = "chkDownloadStartUp"
        Me.chkDownloadStartUp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDownloadStartUp.Size = New System.Drawing.Size(177, 17)
        Me.chkDownloadStartUp.TabIndex = 0
        Me.chkDownloadStartUp.Text = "Download audio files on start up"
        Me.chkDownloadStartUp.UseVisualStyleBackColor = True
        Me.chkDownloadStartUp.ValueMember = Nothing
        '
        'pnlFilter
        '
        Me.pnlFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFilter.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlFilter.BorderShow = False
        Me.pnlFilter.GradientHigh = System.Drawing.Color.Transparent
        Me.pnlFilter.ButtonColorCenterPoint = 0.5!
        Me.pnlFilter.ButtonColorCenterPointOffset = 0.5!
        Me.pnlFilter.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.pnlFilter.Controls.Add(Me.cboFilterTypes)
        Me.pnlFilter.Controls.Add(Me.lblPreferredLoadFilter)
        Me.pnlFilter.Location = New System.Drawing.Point(0, 66)
        Me.pnlFilter.Name = "pnlFilter"
        Me.pnlFilter.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.pnlFilter.SideImage = Nothing
        Me.pnlFilter.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlFilter.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlFilter.Size = New System.Drawing.Size(372, 28)
        Me.pnlFilter.TabIndex = 2
        Me.pnlFilter.ValueMember = Nothing
        '
        'cboFilterTypes
        '
        Me.cboFilterTypes.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboFilterTypes.FormattingEnabled = True
        Me.cboFilterTypes.InputType = qualafen.data.components.Validation.modValidator.eInputType.enumerictext
        Me.cboFilterTypes.Location = New System.Drawing.Point(223, 4)
        Me.cboFilterTypes.Name = "cboFilterTypes"
        Me.cboFilterTypes.Size = New System.Drawing.Size(95, 21)
        Me.cboFilterTypes.TabIndex = 1
        '
        'lblPreferredLoadFilter
        '
        Me.lblPreferredLoadFilter.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPreferredLoadFilter.AutoSize = True
        Me.lblPreferredLoadFilter.Enabled = False
        Me.lblPreferredLoadFilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreferredLoadFilter.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblPreferredLoadFilter.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblPreferredLoadFilter.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblPreferredLoadFilter.LabelColorCenterPoint = 0!
        Me.lblPreferredLoadFilter.LabelColorCenterPointOffset = 0!
        Me.lblPreferredLoadFilter.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblPreferredLoadFilter.Location = New System.Drawing.Point(55, 7)
        Me.lblPreferredLoadFilter.MyValue = Nothing
        Me.lblPreferredLoadFilter.Name = "lblPreferredLoadFilter"
        Me.lblPreferredLoadFilter.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblPreferredLoadFilter.Size = New System.Drawing.Size(161, 14)
        Me.lblPreferredLoadFilter.TabIndex = 0
        Me.lblPreferredLoadFilter.Text = "Preferred filter selection on load"
        Me.lblPreferredLoadFilter.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblPreferredLoadFilter.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblPreferredLoadFilter.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblPreferredLoadFilter.ValueMember = Nothing
        '
        'UcGraphicPanel1
        '
        Me.UcGraphicPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel1.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel1.BorderShow = False
        Me.UcGraphicPanel1.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel1.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel1.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel1.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel1.Controls.Add(Me.txtCharsPerLine)
        Me.UcGraphicPanel1.Controls.Add(Me.lblCharsPerLine)
        Me.UcGraphicPanel1.Location = New System.Drawing.Point(0, 35)
        Me.UcGraphicPanel1.Name = "UcGraphicPanel1"
        Me.UcGraphicPanel1.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel1.SideImage = Nothing
        Me.UcGraphicPanel1.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel1.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel1.Size = New System.Drawing.Size(372, 28)
        Me.UcGraphicPanel1.TabIndex = 1
        Me.UcGraphicPanel1.ValueMember = Nothing
        '
        'txtCharsPerLine
        '
        Me.txtCharsPerLine.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtCharsPerLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCharsPerLine.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtCharsPerLine.InputType = qualafen.data.components.Validation.modValidator.eInputType.egenerictext
        Me.txtCharsPerLine.Location = New System.Drawing.Point(168, 4)
        Me.txtCharsPerLine.Name = "txtCharsPerLine"
        Me.txtCharsPerLine.Size = New System.Drawing.Size(58, 20)
        Me.txtCharsPerLine.TabIndex = 1
        '
        'lblCharsPerLine
        '
        Me.lblCharsPerLine.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblCharsPerLine.AutoSize = True
        Me.lblCharsPerLine.Enabled = False
        Me.lblCharsPerLine.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharsPerLine.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblCharsPerLine.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblCharsPerLine.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblCharsPerLine.LabelColorCenterPoint = 0!
        Me.lblCharsPerLine.LabelColorCenterPointOffset = 0!
        Me.lblCharsPerLine.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblCharsPerLine.Location = New System.Drawing.Point(60, 7)
        Me.lblCharsPerLine.MyValue = Nothing
        Me.lblCharsPerLine.Name = "lblCharsPerLine"
        Me.lblCharsPerLine.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblCharsPerLine.Size = New System.Drawing.Size(99, 14)
        Me.lblCharsPerLine.TabIndex = 0
        Me.lblCharsPerLine.Text = "Characters per line"
        Me.lblCharsPerLine.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblCharsPerLine.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblCharsPerLine.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblCharsPerLine.ValueMember = Nothing
        '
        'UcGraphicPanel3
        '
        Me.UcGraphicPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel3.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel3.BorderShow = False
        Me.UcGraphicPanel3.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel3.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel3.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel3.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.home
        Me.UcGraphicPanel3.Controls.Add(Me.lblEarliestDte)
        Me.UcGraphicPanel3.Controls.Add(Me.dtpEarliest)
        Me.UcGraphicPanel3.Location = New System.Drawing.Point(0, 282)
        Me.UcGraphicPanel3.Name = "UcGraphicPanel3"
        Me.UcGraphicPanel3.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.UcGraphicPanel3.SideImage = Nothing
        Me.UcGraphicPanel3.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel3.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel3.Size = New System.Drawing.Size(372, 28)
        Me.UcGraphicPanel3.TabIndex = 6
        Me.UcGraphicPanel3.ValueMember = Nothing
        '
        'dtpEarliest
        '
        Me.dtpEarliest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.dtpEarliest.BackColorFormat = System.Drawing.Color.Tomato
        Me.dtpEarliest.Format = qualafen.data.components.ucDateTimePicker.eFormats.ShortDateLongTime
        Me.dtpEarliest.Location = New System.Drawing.Point(181, 6)
        Me.dtpEarliest.MaxDate = New System.DateTime(9999, 12, 31, 23, 59, 59, 999)
        Me.dtpEarliest.MinDate = New System.DateTime(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpEarliest.Name = "dtpEarliest"
        Me.dtpEarliest.RegExPattern = ""
        Me.dtpEarliest.ShowToday = True
        Me.dtpEarliest.Size = New System.Drawing.Size(165, 20)
        Me.dtpEarliest.TabIndex = 1
        Me.dtpEarliest.Value = New Date(CType(0, Long))
        '
        'lblEarliestDte
        '
        Me.lblEarliestDte.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblEarliestDte.AutoSize = True
        Me.lblEarliestDte.Enabled = False
        Me.lblEarliestDte.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEarliestDte.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblEarliestDte.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblEarliestDte.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblEarliestDte.LabelColorCenterPoint = 0!
        Me.lblEarliestDte.LabelColorCenterPointOffset = 0!
        Me.lblEarliestDte.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Label
        Me.lblEarliestDte.Location = New System.Drawing.Point(63, 6)
        Me.lblEarliestDte.MyValue = Nothing
        Me.lblEarliestDte.Name = "lblEarliestDte"
        Me.lblEarliestDte.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.SetMember
        Me.lblEarliestDte.Size = New System.Drawing.Size(111, 14)
        Me.lblEarliestDte.TabIndex = 0
        Me.lblEarliestDte.Text = "Earliest Dictation Date"
        Me.lblEarliestDte.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblEarliestDte.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblEarliestDte.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblEarliestDte.ValueMember = Nothing
        '
        'ucPlaybackOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcGraphicPanel3)
        Me.Controls.Add(Me.pnlFilter)
        Me.Controls.Add(Me.UcGraphicPanel1)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.UcGraphicPanel5)
        Me.Controls.Add(Me.UcGraphicPanel2)
        Me.Controls.Add(Me.UcGraphicPanel6)
        Me.Controls.Add(Me.UcGraphicPanel7)
        Me.MinimumSize = New System.Drawing.Size(372, 310)
        Me.Name = "ucPlaybackOptions"
        Me.Size = New System.Drawing.Size(372, 377)
        Me.UcGraphicPanel7.ResumeLayout(False)
        Me.UcGraphicPanel7.PerformLayout()
        Me.UcGraphicPanel5.ResumeLayout(False)
        Me.UcGraphicPanel5.PerformLayout()
        Me.UcGraphicPanel2.ResumeLayout(False)
        Me.UcGraphicPanel2.PerformLayout()
        Me.UcGraphicPanel6.ResumeLayout(False)
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownload.PerformLayout()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilter.PerformLayout()
        Me.UcGraphicPanel1.ResumeLayout(False)
        Me.UcGraphicPanel1.PerformLayout()
        Me.UcGraphicPanel3.ResumeLayout(False)
        Me.UcGraphicPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFFRWSec As qualafen.data.components.ucLabel
    Friend WithEvents txtFFRWStep As qualafen.data.components.ucTextBox
    Friend WithEvents lblRWOnPause As qualafen.data.components.ucLabel
    Friend WithEvents txtRWOnPause As qualafen.data.components.ucTextBox
    Friend WithEvents chkEnablePauseStep As qualafen.data.components.ucCheckBox
    Friend WithEvents btnSave As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnExit As qualafen.data.components.ucGraphicButton
    Friend WithEvents txtFont As qualafen.data.components.ucTextBox
    Friend WithEvents btnSelectFont As qualafen.data.components.ucGraphicButton
    Friend WithEvents UcGraphicPanel5 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel2 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel7 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel6 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents chkItalic As qualafen.data.components.ucCheckBox
    Friend WithEvents chkBold As qualafen.data.components.ucCheckBox
    Friend WithEvents lblFontName As qualafen.data.components.ucLabel
    Friend WithEvents cboFontSize As qualafen.data.components.ucComboBox
    Friend WithEvents pnlDownload As qualafen.data.components.ucGraphicPanel
    Friend WithEvents chkDownloadStartUp As qualafen.data.components.ucCheckBox
    Friend WithEvents pnlFilter As qualafen.data.components.ucGraphicPanel
    Friend WithEvents cboFilterTypes As qualafen.data.components.ucComboBox
    Friend WithEvents lblPreferredLoadFilter As qualafen.data.components.ucLabel
    Friend WithEvents UcTextBox1 As qualafen.data.components.ucTextBox
    Friend WithEvents txtCharsPerLine As qualafen.data.components.ucTextBox
    Friend WithEvents UcGraphicPanel1 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents lblCharsPerLine As qualafen.data.components.ucLabel
    Friend WithEvents txtFontHidden As qualafen.data.components.ucTextBox
    Friend WithEvents lblSize As qualafen.data.components.ucLabel
    Friend WithEvents UcGraphicPanel3 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents lblEarliestDte As qualafen.data.components.ucLabel
    Friend WithEvents dtpEarliest As qualafen.data.components.ucDateTimePicker

End Class
