Partial Class ucPlayLite
    Inherits qualafen.data.components.ucUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPlayLite))
        Me.UcGraphicPanel9 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.dgvTrans = New qualafen.data.components.ucMyDataGridView.ucDataGridView
        Me.colUser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNarrForm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNarrDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPatient = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQuestion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colWords = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDone = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.chkPedingTransOnly = New qualafen.data.components.ucCheckBox
        Me.UcGraphicPanel12 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.tbarTime = New System.Windows.Forms.TrackBar
        Me.UcGraphicPanel10 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.lblDispFileLength = New qualafen.data.components.ucLabel
        Me.lblFileLength = New qualafen.data.components.ucLabel
        Me.lblElapsedCounter = New qualafen.data.components.ucLabel
        Me.lblTimeElapsed = New qualafen.data.components.ucLabel
        Me.UcGraphicPanel11 = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.tbTypeIn = New qualafen.data.components.ucRichTextBox(Me.components)
        Me.lblTextBoxInstructions = New qualafen.data.components.ucLabel
        Me.mPlayer = New AxWMPLib.AxWindowsMediaPlayer
        Me.pnlButtons = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.btnReport = New qualafen.data.components.ucGraphicButton
        Me.btnExit = New qualafen.data.components.ucGraphicButton
        Me.btnSaveAndSubmit = New qualafen.data.components.ucGraphicButton
        Me.btnSave = New qualafen.data.components.ucGraphicButton
        Me.btnFF = New qualafen.data.components.ucGraphicButton
        Me.btnStop = New qualafen.data.components.ucGraphicButton
        Me.btnPlay = New qualafen.data.components.ucGraphicButton
        Me.btnRewind = New qualafen.data.components.ucGraphicButton
        Me.pnlFilters = New qualafen.data.components.ucGraphicPanel(Me.components)
        Me.cboNarrType = New qualafen.data.components.ucComboBox
        Me.cboPatients = New qualafen.data.components.ucComboBox
        Me.cboUsers = New qualafen.data.components.ucComboBox
        Me.rdoNarrType = New qualafen.data.components.ucRadioButton
        Me.rdoPatient = New qualafen.data.components.ucRadioButton
        Me.rdoUser = New qualafen.data.components.ucRadioButton
        Me.tbarVolume = New System.Windows.Forms.TrackBar
        Me.lblVolPercent = New qualafen.data.components.ucLabel
        Me.txtWordCount = New qualafen.data.components.ucTextBox(Me.components)
        Me.lblVolume = New qualafen.data.components.ucLabel
        Me.lblWordCount = New qualafen.data.components.ucLabel
        Me.tbarSpeed = New System.Windows.Forms.TrackBar
        Me.lblPercentSpeed = New qualafen.data.components.ucLabel
        Me.lblPlaybackSpeed = New qualafen.data.components.ucLabel
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.pnlMenu = New qualafen.data.components.ucPanel
        Me.lblMnuUtil = New System.Windows.Forms.Label
        Me.cboCountType = New qualafen.data.components.ucComboBox
        Me.ssStatusStrip = New System.Windows.Forms.StatusStrip
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssLabelSpace = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssNewDictNotification = New System.Windows.Forms.ToolStripStatusLabel
        Me.UcGraphicPanel9.SuspendLayout()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UcGraphicPanel12.SuspendLayout()
        CType(Me.tbarTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UcGraphicPanel10.SuspendLayout()
        Me.UcGraphicPanel11.SuspendLayout()
        CType(Me.mPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlFilters.SuspendLayout()
        CType(Me.tbarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbarSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlMenu.SuspendLayout()
        Me.ssStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcGraphicPanel9
        '
        Me.UcGraphicPanel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel9.BackColor = System.Drawing.Color.Transparent
        Me.UcGraphicPanel9.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel9.BorderShow = False
        Me.UcGraphicPanel9.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel9.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel9.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.UcGraphicPanel9.Controls.Add(Me.dgvTrans)
        Me.UcGraphicPanel9.Controls.Add(Me.chkPedingTransOnly)
        Me.UcGraphicPanel9.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel9.Location = New System.Drawing.Point(18, 121)
        Me.UcGraphicPanel9.Name = "UcGraphicPanel9"
        Me.UcGraphicPanel9.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.UcGraphicPanel9.SideImage = Nothing
        Me.UcGraphicPanel9.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel9.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel9.Size = New System.Drawing.Size(867, 253)
        Me.UcGraphicPanel9.TabIndex = 11
        Me.UcGraphicPanel9.ValueMember = Nothing
        '
        'dgvTrans
        '
        Me.dgvTrans.AllowUserToAddRows = False
        Me.dgvTrans.AllowUserToDeleteRows = False
        Me.dgvTrans.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvTrans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTrans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUser, Me.colNarrForm, Me.colNarrDate, Me.colPatient, Me.colQuestion, Me.colWords, Me.colDone})
        Me.dgvTrans.ContainerControl = Me
        Me.dgvTrans.DefaultAutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgvTrans.Location = New System.Drawing.Point(0, 27)
        Me.dgvTrans.Name = "dgvTrans"
        Me.dgvTrans.ReadOnly = True
        Me.dgvTrans.RowFilter = Nothing
        Me.dgvTrans.RowHeadersVisible = False
        Me.dgvTrans.SelectedIndex = -1
        Me.dgvTrans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTrans.Size = New System.Drawing.Size(867, 207)
        Me.dgvTrans.TabIndex = 1
        Me.dgvTrans.UseFilter = True
        '
        'colUser
        '
        Me.colUser.DataPropertyName = "strUser"
        Me.colUser.HeaderText = "User"
        Me.colUser.Name = "colUser"
        Me.colUser.ReadOnly = True
        Me.colUser.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colUser.Width = 85
        '
        'colNarrForm
        '
        Me.colNarrForm.DataPropertyName = "strForm"
        Me.colNarrForm.HeaderText = "Form"
        Me.colNarrForm.Name = "colNarrForm"
        Me.colNarrForm.ReadOnly = True
        Me.colNarrForm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colNarrForm.Width = 75
        '
        'colNarrDate
        '
        Me.colNarrDate.DataPropertyName = "dteNarrDate"
        Me.colNarrDate.HeaderText = "Narrative Date"
        Me.colNarrDate.Name = "colNarrDate"
        Me.colNarrDate.ReadOnly = True
        Me.colNarrDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colNarrDate.Width = 130
        '
        'colPatient
        '
        Me.colPatient.DataPropertyName = "strPatientName"
        Me.colPatient.HeaderText = "Patient Name"
        Me.colPatient.Name = "colPatient"
        Me.colPatient.ReadOnly = True
        Me.colPatient.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colPatient.Width = 170
        '
        'colQuestion
        '
        Me.colQuestion.DataPropertyName = "strQuestion"
        Me.colQuestion.HeaderText = "Question"
        Me.colQuestion.Name = "colQuestion"
        Me.colQuestion.ReadOnly = True
        Me.colQuestion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colQuestion.Width = 140
        '
        'colWords
        '
        Me.colWords.DataPropertyName = "lngWordCount"
        Me.colWords.HeaderText = "Words"
        Me.colWords.Name = "colWords"
        Me.colWords.ReadOnly = True
        Me.colWords.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colWords.Width = 50
        '
        'colDone
        '
        Me.colDone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDone.DataPropertyName = "blnTranscribed"
        Me.colDone.HeaderText = "Done?"
        Me.colDone.Name = "colDone"
        Me.colDone.ReadOnly = True
        Me.colDone.Width = 214
        '
        'chkPedingTransOnly
        '
        Me.chkPedingTransOnly.AutoSize = True
        Me.chkPedingTransOnly.BackColorDisabled = System.Drawing.Color.Transparent
        Me.chkPedingTransOnly.BackColorEnabled = System.Drawing.Color.Transparent
        Me.chkPedingTransOnly.Column = Nothing
        Me.chkPedingTransOnly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPedingTransOnly.ForeColorDisabled = System.Drawing.Color.Black
        Me.chkPedingTransOnly.ForeColorEnabled = System.Drawing.Color.Black
        Me.chkPedingTransOnly.Location = New System.Drawing.Point(1, 3)
        Me.chkPedingTransOnly.Name = "chkPedingTransOnly"
        Me.chkPedingTransOnly.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPedingTransOnly.Size = New System.Drawing.Size(181, 18)
        Me.chkPedingTransOnly.TabIndex = 0
        Me.chkPedingTransOnly.Text = "Pending Transcriptions Only"
        Me.chkPedingTransOnly.UseVisualStyleBackColor = True
        Me.chkPedingTransOnly.ValueMember = Nothing
        '
        'UcGraphicPanel12
        '
        Me.UcGraphicPanel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel12.BackColor = System.Drawing.Color.Transparent
        Me.UcGraphicPanel12.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel12.BorderShow = False
        Me.UcGraphicPanel12.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel12.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel12.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.UcGraphicPanel12.Controls.Add(Me.tbarTime)
        Me.UcGraphicPanel12.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel12.Location = New System.Drawing.Point(164, 10)
        Me.UcGraphicPanel12.Name = "UcGraphicPanel12"
        Me.UcGraphicPanel12.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.UcGraphicPanel12.SideImage = Nothing
        Me.UcGraphicPanel12.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel12.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel12.Size = New System.Drawing.Size(720, 49)
        Me.UcGraphicPanel12.TabIndex = 2
        Me.UcGraphicPanel12.ValueMember = Nothing
        '
        'tbarTime
        '
        Me.tbarTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbarTime.LargeChange = 1
        Me.tbarTime.Location = New System.Drawing.Point(6, 2)
        Me.tbarTime.Maximum = 500
        Me.tbarTime.Name = "tbarTime"
        Me.tbarTime.Size = New System.Drawing.Size(707, 45)
        Me.tbarTime.TabIndex = 1
        Me.tbarTime.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'UcGraphicPanel10
        '
        Me.UcGraphicPanel10.BackColor = System.Drawing.Color.Transparent
        Me.UcGraphicPanel10.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel10.BorderShow = False
        Me.UcGraphicPanel10.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel10.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel10.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.UcGraphicPanel10.Controls.Add(Me.lblDispFileLength)
        Me.UcGraphicPanel10.Controls.Add(Me.lblFileLength)
        Me.UcGraphicPanel10.Controls.Add(Me.lblElapsedCounter)
        Me.UcGraphicPanel10.Controls.Add(Me.lblTimeElapsed)
        Me.UcGraphicPanel10.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel10.Location = New System.Drawing.Point(19, 10)
        Me.UcGraphicPanel10.Name = "UcGraphicPanel10"
        Me.UcGraphicPanel10.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.UcGraphicPanel10.SideImage = Nothing
        Me.UcGraphicPanel10.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel10.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel10.Size = New System.Drawing.Size(142, 49)
        Me.UcGraphicPanel10.TabIndex = 0
        Me.UcGraphicPanel10.ValueMember = Nothing
        '
        'lblDispFileLength
        '
        Me.lblDispFileLength.BackColor = System.Drawing.Color.Transparent
        Me.lblDispFileLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDispFileLength.Enabled = False
        Me.lblDispFileLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispFileLength.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblDispFileLength.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblDispFileLength.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblDispFileLength.LabelColorCenterPoint = 0.0!
        Me.lblDispFileLength.LabelColorCenterPointOffset = 0.0!
        Me.lblDispFileLength.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblDispFileLength.Location = New System.Drawing.Point(54, 5)
        Me.lblDispFileLength.MyValue = Nothing
        Me.lblDispFileLength.Name = "lblDispFileLength"
        Me.lblDispFileLength.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblDispFileLength.Size = New System.Drawing.Size(83, 14)
        Me.lblDispFileLength.TabIndex = 1
        Me.lblDispFileLength.Text = "00:00'00''00"
        Me.lblDispFileLength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDispFileLength.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblDispFileLength.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblDispFileLength.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblDispFileLength.ValueMember = Nothing
        '
        'lblFileLength
        '
        Me.lblFileLength.BackColor = System.Drawing.Color.Transparent
        Me.lblFileLength.Enabled = False
        Me.lblFileLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileLength.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblFileLength.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblFileLength.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblFileLength.LabelColorCenterPoint = 0.0!
        Me.lblFileLength.LabelColorCenterPointOffset = 0.0!
        Me.lblFileLength.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblFileLength.Location = New System.Drawing.Point(3, 5)
        Me.lblFileLength.MyValue = Nothing
        Me.lblFileLength.Name = "lblFileLength"
        Me.lblFileLength.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblFileLength.Size = New System.Drawing.Size(52, 17)
        Me.lblFileLength.TabIndex = 0
        Me.lblFileLength.Text = "Length"
        Me.lblFileLength.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblFileLength.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblFileLength.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblFileLength.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblFileLength.ValueMember = Nothing
        '
        'lblElapsedCounter
        '
        Me.lblElapsedCounter.BackColor = System.Drawing.Color.Transparent
        Me.lblElapsedCounter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblElapsedCounter.Enabled = False
        Me.lblElapsedCounter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElapsedCounter.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblElapsedCounter.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblElapsedCounter.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblElapsedCounter.LabelColorCenterPoint = 0.0!
        Me.lblElapsedCounter.LabelColorCenterPointOffset = 0.0!
        Me.lblElapsedCounter.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblElapsedCounter.Location = New System.Drawing.Point(54, 26)
        Me.lblElapsedCounter.MyValue = Nothing
        Me.lblElapsedCounter.Name = "lblElapsedCounter"
        Me.lblElapsedCounter.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblElapsedCounter.Size = New System.Drawing.Size(83, 14)
        Me.lblElapsedCounter.TabIndex = 1
        Me.lblElapsedCounter.Text = "00:00'00''00"
        Me.lblElapsedCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblElapsedCounter.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblElapsedCounter.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblElapsedCounter.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblElapsedCounter.ValueMember = Nothing
        '
        'lblTimeElapsed
        '
        Me.lblTimeElapsed.BackColor = System.Drawing.Color.Transparent
        Me.lblTimeElapsed.Enabled = False
        Me.lblTimeElapsed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeElapsed.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblTimeElapsed.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblTimeElapsed.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblTimeElapsed.LabelColorCenterPoint = 0.0!
        Me.lblTimeElapsed.LabelColorCenterPointOffset = 0.0!
        Me.lblTimeElapsed.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblTimeElapsed.Location = New System.Drawing.Point(4, 26)
        Me.lblTimeElapsed.MyValue = Nothing
        Me.lblTimeElapsed.Name = "lblTimeElapsed"
        Me.lblTimeElapsed.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblTimeElapsed.Size = New System.Drawing.Size(51, 17)
        Me.lblTimeElapsed.TabIndex = 0
        Me.lblTimeElapsed.Text = "Elapsed"
        Me.lblTimeElapsed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTimeElapsed.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTimeElapsed.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblTimeElapsed.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblTimeElapsed.ValueMember = Nothing
        '
        'UcGraphicPanel11
        '
        Me.UcGraphicPanel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UcGraphicPanel11.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.UcGraphicPanel11.BorderShow = False
        Me.UcGraphicPanel11.ButtonColorCenterPoint = 0.5!
        Me.UcGraphicPanel11.ButtonColorCenterPointOffset = 0.5!
        Me.UcGraphicPanel11.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.UcGraphicPanel11.Controls.Add(Me.tbTypeIn)
        Me.UcGraphicPanel11.Controls.Add(Me.lblTextBoxInstructions)
        Me.UcGraphicPanel11.Controls.Add(Me.mPlayer)
        Me.UcGraphicPanel11.GradientHigh = System.Drawing.Color.Transparent
        Me.UcGraphicPanel11.Location = New System.Drawing.Point(18, 65)
        Me.UcGraphicPanel11.Name = "UcGraphicPanel11"
        Me.UcGraphicPanel11.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.UcGraphicPanel11.SideImage = Nothing
        Me.UcGraphicPanel11.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UcGraphicPanel11.SideImageSize = New System.Drawing.Size(24, 24)
        Me.UcGraphicPanel11.Size = New System.Drawing.Size(867, 283)
        Me.UcGraphicPanel11.TabIndex = 3
        Me.UcGraphicPanel11.ValueMember = Nothing
        '
        'tbTypeIn
        '
        Me.tbTypeIn.AllowDrop = True
        Me.tbTypeIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbTypeIn.BackColor = System.Drawing.SystemColors.Window
        Me.tbTypeIn.DetectUrls = True
        Me.tbTypeIn.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.tbTypeIn.isRequired = False
        Me.tbTypeIn.Location = New System.Drawing.Point(8, 27)
        Me.tbTypeIn.Name = "tbTypeIn"
        Me.tbTypeIn.Size = New System.Drawing.Size(851, 243)
        Me.tbTypeIn.SpellCheck = True
        Me.tbTypeIn.TabIndex = 3
        Me.tbTypeIn.Text = ""
        '
        'lblTextBoxInstructions
        '
        Me.lblTextBoxInstructions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTextBoxInstructions.BackColor = System.Drawing.Color.Transparent
        Me.lblTextBoxInstructions.Enabled = False
        Me.lblTextBoxInstructions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextBoxInstructions.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblTextBoxInstructions.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblTextBoxInstructions.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblTextBoxInstructions.LabelColorCenterPoint = 0.0!
        Me.lblTextBoxInstructions.LabelColorCenterPointOffset = 0.0!
        Me.lblTextBoxInstructions.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblTextBoxInstructions.Location = New System.Drawing.Point(5, 7)
        Me.lblTextBoxInstructions.MyValue = Nothing
        Me.lblTextBoxInstructions.Name = "lblTextBoxInstructions"
        Me.lblTextBoxInstructions.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblTextBoxInstructions.Size = New System.Drawing.Size(670, 17)
        Me.lblTextBoxInstructions.TabIndex = 0
        Me.lblTextBoxInstructions.Text = "Type your entry in this box. Press 'Save' Button or 'CTRL-S' on your keyboard whe" & _
            "n finished"
        Me.lblTextBoxInstructions.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTextBoxInstructions.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblTextBoxInstructions.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblTextBoxInstructions.ValueMember = Nothing
        '
        'mPlayer
        '
        Me.mPlayer.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.mPlayer.Enabled = True
        Me.mPlayer.Location = New System.Drawing.Point(-41, 276)
        Me.mPlayer.Name = "mPlayer"
        Me.mPlayer.OcxState = CType(resources.GetObject("mPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.mPlayer.Size = New System.Drawing.Size(75, 23)
        Me.mPlayer.TabIndex = 2
        Me.mPlayer.Visible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlButtons.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlButtons.BorderShow = False
        Me.pnlButtons.ButtonColorCenterPoint = 0.5!
        Me.pnlButtons.ButtonColorCenterPointOffset = 0.5!
        Me.pnlButtons.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.pnlButtons.Controls.Add(Me.btnReport)
        Me.pnlButtons.Controls.Add(Me.btnExit)
        Me.pnlButtons.Controls.Add(Me.btnSaveAndSubmit)
        Me.pnlButtons.Controls.Add(Me.btnSave)
        Me.pnlButtons.Controls.Add(Me.btnFF)
        Me.pnlButtons.Controls.Add(Me.btnStop)
        Me.pnlButtons.Controls.Add(Me.btnPlay)
        Me.pnlButtons.Controls.Add(Me.btnRewind)
        Me.pnlButtons.GradientHigh = System.Drawing.Color.Transparent
        Me.pnlButtons.Location = New System.Drawing.Point(18, 345)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.pnlButtons.SideImage = Nothing
        Me.pnlButtons.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlButtons.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlButtons.Size = New System.Drawing.Size(867, 58)
        Me.pnlButtons.TabIndex = 4
        Me.pnlButtons.ValueMember = Nothing
        '
        'btnReport
        '
        Me.btnReport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnReport.BackgroundImage = Nothing
        Me.btnReport.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnReport.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.reportView
        Me.btnReport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.GradientLowCenterPoint = 0.5!
        Me.btnReport.GradientLowCenterPointOffset = 0.5!
        Me.btnReport.Image = Nothing
        Me.btnReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReport.ImageIndex = 0
        Me.btnReport.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnReport.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnReport.Location = New System.Drawing.Point(654, 10)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.SideImage = Nothing
        Me.btnReport.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnReport.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnReport.Size = New System.Drawing.Size(100, 40)
        Me.btnReport.TabIndex = 6
        Me.btnReport.Text = "View &Report"
        Me.btnReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReport.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnReport.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnReport.ValueMember = Nothing
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExit.BackgroundImage = Nothing
        Me.btnExit.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnExit.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.exit
        Me.btnExit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.GradientLowCenterPoint = 0.5!
        Me.btnExit.GradientLowCenterPointOffset = 0.5!
        Me.btnExit.Image = Nothing
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.ImageIndex = 0
        Me.btnExit.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnExit.Location = New System.Drawing.Point(759, 10)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.SideImage = Nothing
        Me.btnExit.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnExit.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnExit.Size = New System.Drawing.Size(100, 40)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnExit.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnExit.ValueMember = Nothing
        '
        'btnSaveAndSubmit
        '
        Me.btnSaveAndSubmit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSaveAndSubmit.BackgroundImage = Nothing
        Me.btnSaveAndSubmit.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnSaveAndSubmit.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.editSaved
        Me.btnSaveAndSubmit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveAndSubmit.GradientLowCenterPoint = 0.5!
        Me.btnSaveAndSubmit.GradientLowCenterPointOffset = 0.5!
        Me.btnSaveAndSubmit.Image = Nothing
        Me.btnSaveAndSubmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveAndSubmit.ImageIndex = 0
        Me.btnSaveAndSubmit.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnSaveAndSubmit.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnSaveAndSubmit.Location = New System.Drawing.Point(549, 10)
        Me.btnSaveAndSubmit.Name = "btnSaveAndSubmit"
        Me.btnSaveAndSubmit.SideImage = Nothing
        Me.btnSaveAndSubmit.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSaveAndSubmit.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnSaveAndSubmit.Size = New System.Drawing.Size(100, 40)
        Me.btnSaveAndSubmit.TabIndex = 5
        Me.btnSaveAndSubmit.Text = "Save && Submit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ctrl-Shift-S)"
        Me.btnSaveAndSubmit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveAndSubmit.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnSaveAndSubmit.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnSaveAndSubmit.ValueMember = Nothing
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.BackgroundImage = Nothing
        Me.btnSave.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnSave.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.editSaved
        Me.btnSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.GradientLowCenterPoint = 0.5!
        Me.btnSave.GradientLowCenterPointOffset = 0.5!
        Me.btnSave.Image = Nothing
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.ImageIndex = 0
        Me.btnSave.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnSave.Location = New System.Drawing.Point(444, 10)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.SideImage = Nothing
        Me.btnSave.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSave.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnSave.Size = New System.Drawing.Size(100, 40)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Ctrl-S)"
        Me.btnSave.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnSave.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnSave.ValueMember = Nothing
        '
        'btnFF
        '
        Me.btnFF.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFF.BackgroundImage = Nothing
        Me.btnFF.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnFF.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.FastForward
        Me.btnFF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFF.GradientLowCenterPoint = 0.5!
        Me.btnFF.GradientLowCenterPointOffset = 0.5!
        Me.btnFF.Image = Nothing
        Me.btnFF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFF.ImageIndex = 0
        Me.btnFF.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnFF.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnFF.Location = New System.Drawing.Point(322, 9)
        Me.btnFF.Name = "btnFF"
        Me.btnFF.SideImage = Nothing
        Me.btnFF.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnFF.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnFF.Size = New System.Drawing.Size(100, 40)
        Me.btnFF.TabIndex = 3
        Me.btnFF.Text = "   Fast Forward" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (F4)"
        Me.btnFF.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnFF.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnFF.ValueMember = Nothing
        '
        'btnStop
        '
        Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnStop.BackgroundImage = Nothing
        Me.btnStop.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnStop.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.stop
        Me.btnStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.GradientLowCenterPoint = 0.5!
        Me.btnStop.GradientLowCenterPointOffset = 0.5!
        Me.btnStop.Image = Nothing
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStop.ImageIndex = 0
        Me.btnStop.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnStop.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnStop.Location = New System.Drawing.Point(217, 9)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.SideImage = Nothing
        Me.btnStop.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnStop.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnStop.Size = New System.Drawing.Size(100, 40)
        Me.btnStop.TabIndex = 2
        Me.btnStop.Text = "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Shift-F3)"
        Me.btnStop.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnStop.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnStop.ValueMember = Nothing
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPlay.BackgroundImage = Nothing
        Me.btnPlay.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnPlay.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.playRecording
        Me.btnPlay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.GradientLowCenterPoint = 0.5!
        Me.btnPlay.GradientLowCenterPointOffset = 0.5!
        Me.btnPlay.Image = Nothing
        Me.btnPlay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPlay.ImageIndex = 0
        Me.btnPlay.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnPlay.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnPlay.Location = New System.Drawing.Point(112, 9)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.SideImage = Nothing
        Me.btnPlay.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPlay.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnPlay.Size = New System.Drawing.Size(100, 40)
        Me.btnPlay.TabIndex = 1
        Me.btnPlay.Text = "Play" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F3)"
        Me.btnPlay.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnPlay.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnPlay.ValueMember = Nothing
        '
        'btnRewind
        '
        Me.btnRewind.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRewind.BackgroundImage = Nothing
        Me.btnRewind.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Large
        Me.btnRewind.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.rewind
        Me.btnRewind.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewind.GradientLowCenterPoint = 0.5!
        Me.btnRewind.GradientLowCenterPointOffset = 0.5!
        Me.btnRewind.Image = Nothing
        Me.btnRewind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRewind.ImageIndex = 0
        Me.btnRewind.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnRewind.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnRewind.Location = New System.Drawing.Point(7, 9)
        Me.btnRewind.Name = "btnRewind"
        Me.btnRewind.SideImage = Nothing
        Me.btnRewind.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnRewind.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnRewind.Size = New System.Drawing.Size(100, 40)
        Me.btnRewind.TabIndex = 0
        Me.btnRewind.Text = "Rewind" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F2)"
        Me.btnRewind.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnRewind.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnRewind.ValueMember = Nothing
        '
        'pnlFilters
        '
        Me.pnlFilters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFilters.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.pnlFilters.BorderShow = False
        Me.pnlFilters.ButtonColorCenterPoint = 0.5!
        Me.pnlFilters.ButtonColorCenterPointOffset = 0.5!
        Me.pnlFilters.ButtonStyle = qualafen.data.components.ucGraphicPanel.eButtonStyle.Normal
        Me.pnlFilters.Controls.Add(Me.cboNarrType)
        Me.pnlFilters.Controls.Add(Me.cboPatients)
        Me.pnlFilters.Controls.Add(Me.cboUsers)
        Me.pnlFilters.Controls.Add(Me.rdoNarrType)
        Me.pnlFilters.Controls.Add(Me.rdoPatient)
        Me.pnlFilters.Controls.Add(Me.rdoUser)
        Me.pnlFilters.GradientHigh = System.Drawing.Color.Transparent
        Me.pnlFilters.Location = New System.Drawing.Point(18, 67)
        Me.pnlFilters.Name = "pnlFilters"
        Me.pnlFilters.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.pnlFilters.SideImage = Nothing
        Me.pnlFilters.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlFilters.SideImageSize = New System.Drawing.Size(24, 24)
        Me.pnlFilters.Size = New System.Drawing.Size(867, 47)
        Me.pnlFilters.TabIndex = 10
        Me.pnlFilters.ValueMember = Nothing
        '
        'cboNarrType
        '
        Me.cboNarrType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboNarrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNarrType.FormattingEnabled = True
        Me.cboNarrType.InputType = qualafen.data.components.Validation.modValidator.eInputType.None
        Me.cboNarrType.Location = New System.Drawing.Point(628, 23)
        Me.cboNarrType.Name = "cboNarrType"
        Me.cboNarrType.Size = New System.Drawing.Size(199, 21)
        Me.cboNarrType.TabIndex = 5
        '
        'cboPatients
        '
        Me.cboPatients.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboPatients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPatients.FormattingEnabled = True
        Me.cboPatients.InputType = qualafen.data.components.Validation.modValidator.eInputType.None
        Me.cboPatients.Location = New System.Drawing.Point(326, 23)
        Me.cboPatients.Name = "cboPatients"
        Me.cboPatients.Size = New System.Drawing.Size(199, 21)
        Me.cboPatients.TabIndex = 3
        '
        'cboUsers
        '
        Me.cboUsers.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUsers.FormattingEnabled = True
        Me.cboUsers.InputType = qualafen.data.components.Validation.modValidator.eInputType.None
        Me.cboUsers.Location = New System.Drawing.Point(29, 23)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(199, 21)
        Me.cboUsers.TabIndex = 1
        '
        'rdoNarrType
        '
        Me.rdoNarrType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rdoNarrType.AutoSize = True
        Me.rdoNarrType.BackColor = System.Drawing.Color.Transparent
        Me.rdoNarrType.BackColorDisabled = System.Drawing.Color.Transparent
        Me.rdoNarrType.BackColorEnabled = System.Drawing.Color.Transparent
        Me.rdoNarrType.Column = Nothing
        Me.rdoNarrType.CustomTag = CType(0, Byte)
        Me.rdoNarrType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoNarrType.ForeColorDisabled = System.Drawing.Color.Black
        Me.rdoNarrType.ForeColorEnabled = System.Drawing.Color.Black
        Me.rdoNarrType.Location = New System.Drawing.Point(628, 3)
        Me.rdoNarrType.Name = "rdoNarrType"
        Me.rdoNarrType.objCustomValue = Nothing
        Me.rdoNarrType.Size = New System.Drawing.Size(150, 18)
        Me.rdoNarrType.strCustomValue = Nothing
        Me.rdoNarrType.TabIndex = 4
        Me.rdoNarrType.TabStop = True
        Me.rdoNarrType.Text = "View by Narrative Type"
        Me.rdoNarrType.UseVisualStyleBackColor = False
        Me.rdoNarrType.ValueMember = Nothing
        '
        'rdoPatient
        '
        Me.rdoPatient.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rdoPatient.AutoSize = True
        Me.rdoPatient.BackColor = System.Drawing.Color.Transparent
        Me.rdoPatient.BackColorDisabled = System.Drawing.Color.Transparent
        Me.rdoPatient.BackColorEnabled = System.Drawing.Color.Transparent
        Me.rdoPatient.Column = Nothing
        Me.rdoPatient.CustomTag = CType(0, Byte)
        Me.rdoPatient.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoPatient.ForeColorDisabled = System.Drawing.Color.Black
        Me.rdoPatient.ForeColorEnabled = System.Drawing.Color.Black
        Me.rdoPatient.Location = New System.Drawing.Point(326, 3)
        Me.rdoPatient.Name = "rdoPatient"
        Me.rdoPatient.objCustomValue = Nothing
        Me.rdoPatient.Size = New System.Drawing.Size(110, 18)
        Me.rdoPatient.strCustomValue = Nothing
        Me.rdoPatient.TabIndex = 2
        Me.rdoPatient.TabStop = True
        Me.rdoPatient.Text = "View by Patient"
        Me.rdoPatient.UseVisualStyleBackColor = False
        Me.rdoPatient.ValueMember = Nothing
        '
        'rdoUser
        '
        Me.rdoUser.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.rdoUser.AutoSize = True
        Me.rdoUser.BackColor = System.Drawing.Color.Transparent
        Me.rdoUser.BackColorDisabled = System.Drawing.Color.Transparent
        Me.rdoUser.BackColorEnabled = System.Drawing.Color.Transparent
        Me.rdoUser.Column = Nothing
        Me.rdoUser.CustomTag = CType(0, Byte)
        Me.rdoUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoUser.ForeColorDisabled = System.Drawing.Color.Black
        Me.rdoUser.ForeColorEnabled = System.Drawing.Color.Black
        Me.rdoUser.Location = New System.Drawing.Point(29, 3)
        Me.rdoUser.Name = "rdoUser"
        Me.rdoUser.objCustomValue = Nothing
        Me.rdoUser.Size = New System.Drawing.Size(98, 18)
        Me.rdoUser.strCustomValue = Nothing
        Me.rdoUser.TabIndex = 0
        Me.rdoUser.TabStop = True
        Me.rdoUser.Text = "View by User"
        Me.rdoUser.UseVisualStyleBackColor = False
        Me.rdoUser.ValueMember = Nothing
        '
        'tbarVolume
        '
        Me.tbarVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbarVolume.AutoSize = False
        Me.tbarVolume.Location = New System.Drawing.Point(621, 36)
        Me.tbarVolume.Maximum = 100
        Me.tbarVolume.Name = "tbarVolume"
        Me.tbarVolume.Size = New System.Drawing.Size(119, 23)
        Me.tbarVolume.TabIndex = 7
        '
        'lblVolPercent
        '
        Me.lblVolPercent.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblVolPercent.AutoSize = True
        Me.lblVolPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblVolPercent.Enabled = False
        Me.lblVolPercent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolPercent.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblVolPercent.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblVolPercent.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblVolPercent.LabelColorCenterPoint = 0.0!
        Me.lblVolPercent.LabelColorCenterPointOffset = 0.0!
        Me.lblVolPercent.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblVolPercent.Location = New System.Drawing.Point(741, 40)
        Me.lblVolPercent.MyValue = Nothing
        Me.lblVolPercent.Name = "lblVolPercent"
        Me.lblVolPercent.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblVolPercent.Size = New System.Drawing.Size(28, 14)
        Me.lblVolPercent.TabIndex = 8
        Me.lblVolPercent.Text = "00%"
        Me.lblVolPercent.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblVolPercent.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblVolPercent.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblVolPercent.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblVolPercent.ValueMember = Nothing
        '
        'txtWordCount
        '
        Me.txtWordCount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtWordCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtWordCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWordCount.ForeColorCurrent = System.Drawing.SystemColors.WindowText
        Me.txtWordCount.InputType = qualafen.data.components.Validation.modValidator.eInputType.Numeric_Int
        Me.txtWordCount.Location = New System.Drawing.Point(516, 37)
        Me.txtWordCount.Name = "txtWordCount"
        Me.txtWordCount.Size = New System.Drawing.Size(45, 20)
        Me.txtWordCount.TabIndex = 5
        '
        'lblVolume
        '
        Me.lblVolume.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblVolume.BackColor = System.Drawing.Color.Transparent
        Me.lblVolume.Enabled = False
        Me.lblVolume.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblVolume.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblVolume.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblVolume.LabelColorCenterPoint = 0.0!
        Me.lblVolume.LabelColorCenterPointOffset = 0.0!
        Me.lblVolume.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblVolume.Location = New System.Drawing.Point(555, 39)
        Me.lblVolume.MyValue = Nothing
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblVolume.Size = New System.Drawing.Size(70, 17)
        Me.lblVolume.TabIndex = 6
        Me.lblVolume.Text = "Volume"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblVolume.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblVolume.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblVolume.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblVolume.ValueMember = Nothing
        '
        'lblWordCount
        '
        Me.lblWordCount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblWordCount.AutoSize = True
        Me.lblWordCount.BackColor = System.Drawing.Color.Transparent
        Me.lblWordCount.Enabled = False
        Me.lblWordCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWordCount.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblWordCount.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblWordCount.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblWordCount.LabelColorCenterPoint = 0.0!
        Me.lblWordCount.LabelColorCenterPointOffset = 0.0!
        Me.lblWordCount.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblWordCount.Location = New System.Drawing.Point(434, 33)
        Me.lblWordCount.MyValue = Nothing
        Me.lblWordCount.Name = "lblWordCount"
        Me.lblWordCount.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblWordCount.Size = New System.Drawing.Size(76, 28)
        Me.lblWordCount.TabIndex = 4
        Me.lblWordCount.Text = "count for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this session"
        Me.lblWordCount.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblWordCount.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblWordCount.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblWordCount.ValueMember = Nothing
        '
        'tbarSpeed
        '
        Me.tbarSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tbarSpeed.AutoSize = False
        Me.tbarSpeed.Location = New System.Drawing.Point(222, 36)
        Me.tbarSpeed.Maximum = 100
        Me.tbarSpeed.Minimum = 1
        Me.tbarSpeed.Name = "tbarSpeed"
        Me.tbarSpeed.Size = New System.Drawing.Size(115, 23)
        Me.tbarSpeed.TabIndex = 1
        Me.tbarSpeed.Value = 100
        '
        'lblPercentSpeed
        '
        Me.lblPercentSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPercentSpeed.AutoSize = True
        Me.lblPercentSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblPercentSpeed.Enabled = False
        Me.lblPercentSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentSpeed.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblPercentSpeed.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblPercentSpeed.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblPercentSpeed.LabelColorCenterPoint = 0.0!
        Me.lblPercentSpeed.LabelColorCenterPointOffset = 0.0!
        Me.lblPercentSpeed.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblPercentSpeed.Location = New System.Drawing.Point(334, 40)
        Me.lblPercentSpeed.MyValue = Nothing
        Me.lblPercentSpeed.Name = "lblPercentSpeed"
        Me.lblPercentSpeed.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblPercentSpeed.Size = New System.Drawing.Size(28, 14)
        Me.lblPercentSpeed.TabIndex = 2
        Me.lblPercentSpeed.Text = "00%"
        Me.lblPercentSpeed.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPercentSpeed.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblPercentSpeed.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblPercentSpeed.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblPercentSpeed.ValueMember = Nothing
        '
        'lblPlaybackSpeed
        '
        Me.lblPlaybackSpeed.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPlaybackSpeed.AutoSize = True
        Me.lblPlaybackSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaybackSpeed.Enabled = False
        Me.lblPlaybackSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaybackSpeed.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblPlaybackSpeed.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblPlaybackSpeed.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblPlaybackSpeed.LabelColorCenterPoint = 0.0!
        Me.lblPlaybackSpeed.LabelColorCenterPointOffset = 0.0!
        Me.lblPlaybackSpeed.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.Normal
        Me.lblPlaybackSpeed.Location = New System.Drawing.Point(131, 39)
        Me.lblPlaybackSpeed.MyValue = Nothing
        Me.lblPlaybackSpeed.Name = "lblPlaybackSpeed"
        Me.lblPlaybackSpeed.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.lblPlaybackSpeed.Size = New System.Drawing.Size(93, 14)
        Me.lblPlaybackSpeed.TabIndex = 0
        Me.lblPlaybackSpeed.Text = "Playback Speed"
        Me.lblPlaybackSpeed.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPlaybackSpeed.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblPlaybackSpeed.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblPlaybackSpeed.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblPlaybackSpeed.ValueMember = Nothing
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.pnlMenu)
        Me.scMain.Panel1.Controls.Add(Me.txtWordCount)
        Me.scMain.Panel1.Controls.Add(Me.UcGraphicPanel9)
        Me.scMain.Panel1.Controls.Add(Me.cboCountType)
        Me.scMain.Panel1.Controls.Add(Me.lblVolPercent)
        Me.scMain.Panel1.Controls.Add(Me.tbarVolume)
        Me.scMain.Panel1.Controls.Add(Me.tbarSpeed)
        Me.scMain.Panel1.Controls.Add(Me.pnlFilters)
        Me.scMain.Panel1.Controls.Add(Me.lblVolume)
        Me.scMain.Panel1.Controls.Add(Me.lblPlaybackSpeed)
        Me.scMain.Panel1.Controls.Add(Me.lblPercentSpeed)
        Me.scMain.Panel1.Controls.Add(Me.lblWordCount)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.pnlButtons)
        Me.scMain.Panel2.Controls.Add(Me.UcGraphicPanel11)
        Me.scMain.Panel2.Controls.Add(Me.UcGraphicPanel12)
        Me.scMain.Panel2.Controls.Add(Me.UcGraphicPanel10)
        Me.scMain.Panel2MinSize = 100
        Me.scMain.Size = New System.Drawing.Size(900, 809)
        Me.scMain.SplitterDistance = 378
        Me.scMain.TabIndex = 0
        '
        'pnlMenu
        '
        Me.pnlMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMenu.Border = 0
        Me.pnlMenu.Border_Color = System.Drawing.Color.Black
        Me.pnlMenu.Border_CustomStyle = System.Windows.Forms.ButtonBorderStyle.None
        Me.pnlMenu.Controls.Add(Me.lblMnuUtil)
        Me.pnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(900, 24)
        Me.pnlMenu.TabIndex = 13
        '
        'lblMnuUtil
        '
        Me.lblMnuUtil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMnuUtil.Location = New System.Drawing.Point(12, 2)
        Me.lblMnuUtil.Name = "lblMnuUtil"
        Me.lblMnuUtil.Size = New System.Drawing.Size(133, 21)
        Me.lblMnuUtil.TabIndex = 12
        Me.lblMnuUtil.Text = "Transcription &Options"
        Me.lblMnuUtil.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCountType
        '
        Me.cboCountType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboCountType.FormattingEnabled = True
        Me.cboCountType.InputType = qualafen.data.components.Validation.modValidator.eInputType.None
        Me.cboCountType.Location = New System.Drawing.Point(372, 37)
        Me.cboCountType.Name = "cboCountType"
        Me.cboCountType.Size = New System.Drawing.Size(60, 21)
        Me.cboCountType.TabIndex = 3
        '
        'ssStatusStrip
        '
        Me.ssStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus, Me.tssLabelSpace, Me.tssNewDictNotification})
        Me.ssStatusStrip.Location = New System.Drawing.Point(0, 787)
        Me.ssStatusStrip.Name = "ssStatusStrip"
        Me.ssStatusStrip.Size = New System.Drawing.Size(900, 22)
        Me.ssStatusStrip.TabIndex = 1
        Me.ssStatusStrip.Text = "StatusStrip1"
        '
        'tsStatus
        '
        Me.tsStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsStatus.ForeColor = System.Drawing.Color.Red
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(132, 17)
        Me.tsStatus.Text = "ToolStripStatusLabel1"
        '
        'tssLabelSpace
        '
        Me.tssLabelSpace.Name = "tssLabelSpace"
        Me.tssLabelSpace.Size = New System.Drawing.Size(606, 17)
        Me.tssLabelSpace.Spring = True
        '
        'tssNewDictNotification
        '
        Me.tssNewDictNotification.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tssNewDictNotification.ForeColor = System.Drawing.Color.Blue
        Me.tssNewDictNotification.IsLink = True
        Me.tssNewDictNotification.Name = "tssNewDictNotification"
        Me.tssNewDictNotification.Size = New System.Drawing.Size(147, 17)
        Me.tssNewDictNotification.Text = "New dictations available."
        Me.tssNewDictNotification.ToolTipText = "Click to refresh."
        '
        'ucPlayLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ssStatusStrip)
        Me.Controls.Add(Me.scMain)
        Me.GlobalEventsFire = True
        Me.Name = "ucPlayLite"
        Me.Size = New System.Drawing.Size(900, 809)
        Me.UcGraphicPanel9.ResumeLayout(False)
        Me.UcGraphicPanel9.PerformLayout()
        CType(Me.dgvTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UcGraphicPanel12.ResumeLayout(False)
        Me.UcGraphicPanel12.PerformLayout()
        CType(Me.tbarTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UcGraphicPanel10.ResumeLayout(False)
        Me.UcGraphicPanel11.ResumeLayout(False)
        CType(Me.mPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlFilters.ResumeLayout(False)
        Me.pnlFilters.PerformLayout()
        CType(Me.tbarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbarSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel1.PerformLayout()
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.pnlMenu.ResumeLayout(False)
        Me.ssStatusStrip.ResumeLayout(False)
        Me.ssStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
