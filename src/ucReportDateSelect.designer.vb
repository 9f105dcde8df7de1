<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucReportDateSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucReportDateSelect))
        Me.dtepckFrom = New qualafen.data.components.ucDateTimePicker()
        Me.dtepckTo = New qualafen.data.components.ucDateTimePicker()
        Me.lblFrom = New qualafen.data.components.ucLabel()
        Me.lblTo = New qualafen.data.components.ucLabel()
        Me.lblMessage = New qualafen.data.components.ucLabel()
        Me.btnOk = New qualafen.data.components.ucGraphicButton()
        Me.btnCancel = New qualafen.data.components.ucGraphicButton()
        Me.SuspendLayout()
        '
        'dtepckFrom
        '
        Me.dtepckFrom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.dtepckFrom.BackColorFormat = System.Drawing.Color.Tomato
        Me.dtepckFrom.Format = qualafen.data.components.ucDateTimePicker.eFormats.ShortDate_DayName
        Me.dtepckFrom.Location = New System.Drawing.Point(61, 43)
        Me.dtepckFrom.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtepckFrom.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtepckFrom.MinimumSize = New System.Drawing.Size(0, 21)
        Me.dtepckFrom.Name = "dtepckFrom"
        Me.dtepckFrom.RegExPattern = ""
        Me.dtepckFrom.ShowToday = True
        Me.dtepckFrom.Size = New System.Drawing.Size(165, 21)
        Me.dtepckFrom.TabIndex = 0
        Me.dtepckFrom.Value = New Date(2011, 8, 4, 0, 0, 0, 0)
        '
        'dtepckTo
        '
        Me.dtepckTo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.dtepckTo.BackColorFormat = System.Drawing.Color.Tomato
        Me.dtepckTo.Format = qualafen.data.components.ucDateTimePicker.eFormats.ShortDate_DayName
        Me.dtepckTo.Location = New System.Drawing.Point(269, 43)
        Me.dtepckTo.MaxDate = New Date(9998, 12, 31, 0, 0, 0, 0)
        Me.dtepckTo.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtepckTo.MinimumSize = New System.Drawing.Size(0, 21)
        Me.dtepckTo.Name = "dtepckTo"
        Me.dtepckTo.RegExPattern = ""
        Me.dtepckTo.ShowToday = True
        Me.dtepckTo.Size = New System.Drawing.Size(165, 21)
        Me.dtepckTo.TabIndex = 0
        Me.dtepckTo.Value = New Date(2011, 8, 4, 0, 0, 0, 0)
        '
        'lblFrom
        '
        Me.lblFrom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Enabled = False
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblFrom.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblFrom.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblFrom.LabelColorCenterPoint = 0.0!
        Me.lblFrom.LabelColorCenterPointOffset = 0.0!
        Me.lblFrom.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.None
        Me.lblFrom.Location = New System.Drawing.Point(24, 46)
        Me.lblFrom.MyValue = Nothing
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.UnSecured
        Me.lblFrom.Size = New System.Drawing.Size(31, 14)
        Me.lblFrom.TabIndex = 1
        Me.lblFrom.Text = "From"
        Me.lblFrom.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblFrom.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblFrom.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblFrom.ValueMember = Nothing
        '
        'lblTo
        '
        Me.lblTo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTo.AutoSize = True
        Me.lblTo.Enabled = False
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblTo.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblTo.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblTo.LabelColorCenterPoint = 0.0!
        Me.lblTo.LabelColorCenterPointOffset = 0.0!
        Me.lblTo.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.None
        Me.lblTo.Location = New System.Drawing.Point(232, 46)
        Me.lblTo.MyValue = Nothing
        Me.lblTo.Name = "lblTo"
        Me.lblTo.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.UnSecured
        Me.lblTo.Size = New System.Drawing.Size(18, 14)
        Me.lblTo.TabIndex = 1
        Me.lblTo.Text = "To"
        Me.lblTo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTo.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblTo.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblTo.ValueMember = Nothing
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Enabled = False
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColorDisabled = System.Drawing.Color.Black
        Me.lblMessage.ForeColorEnabled = System.Drawing.Color.Black
        Me.lblMessage.ImageSize = New System.Drawing.Size(16, 16)
        Me.lblMessage.LabelColorCenterPoint = 0.0!
        Me.lblMessage.LabelColorCenterPointOffset = 0.0!
        Me.lblMessage.LabelStyle = qualafen.data.components.ucLabel.eLabelStyle.None
        Me.lblMessage.Location = New System.Drawing.Point(24, 19)
        Me.lblMessage.MyValue = Nothing
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.UnSecured
        Me.lblMessage.Size = New System.Drawing.Size(241, 14)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "Choose a date range for the transcription report."
        Me.lblMessage.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblMessage.TextMargin = New System.Windows.Forms.Padding(2)
        Me.lblMessage.TextShaddowOffset = New System.Drawing.Point(0, 0)
        Me.lblMessage.ValueMember = Nothing
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnOk.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Small
        Me.btnOk.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.Display
        Me.btnOk.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.MessageCollection
        Me.btnOk.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnOk.GradientLow = System.Drawing.Color.DarkGray
        Me.btnOk.GradientLowCenterPoint = 0.5!
        Me.btnOk.GradientLowCenterPointOffset = 0.5!
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnOk.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnOk.Location = New System.Drawing.Point(150, 83)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.UnSecured
        Me.btnOk.SideImage = Nothing
        Me.btnOk.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnOk.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnOk.SideImageText = ""
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "Ok"
        Me.btnOk.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnOk.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnOk.ValueMember = Nothing
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnCancel.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Small
        Me.btnCancel.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.Display
        Me.btnCancel.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.StopSign
        Me.btnCancel.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.GradientLow = System.Drawing.Color.DarkGray
        Me.btnCancel.GradientLowCenterPoint = 0.5!
        Me.btnCancel.GradientLowCenterPointOffset = 0.5!
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageMargin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnCancel.Location = New System.Drawing.Point(251, 83)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.UnSecured
        Me.btnCancel.SideImage = Nothing
        Me.btnCancel.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.SideImageFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnCancel.SideImageText = ""
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnCancel.ValueMember = Nothing
        '
        'ucReportDateSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.dtepckTo)
        Me.Controls.Add(Me.dtepckFrom)
        Me.Name = "ucReportDateSelect"
        Me.Size = New System.Drawing.Size(458, 118)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtepckFrom As qualafen.data.components.ucDateTimePicker
    Friend WithEvents dtepckTo As qualafen.data.components.ucDateTimePicker
    Friend WithEvents lblFrom As qualafen.data.components.ucLabel
    Friend WithEvents lblTo As qualafen.data.components.ucLabel
    Friend WithEvents lblMessage As qualafen.data.components.ucLabel
    Friend WithEvents btnOk As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnCancel As qualafen.data.components.ucGraphicButton

End Class
