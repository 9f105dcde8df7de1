<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSpellCheckTest
    Inherits qualafen.data.components.ucUserControl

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSpellCheckTest))
        Me.rtb = New qualafen.data.components.ucRichTextBox(Me.components)
        Me.AxWSpell1 = New AxWSPELLLib.AxWSpell
        Me.btnExit = New qualafen.data.components.ucGraphicButton
        CType(Me.AxWSpell1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtb
        '
        Me.rtb.AllowDrop = True
        Me.rtb.BackColorDisabled = System.Drawing.Color.LightGray
        Me.rtb.BackColorEnabled = System.Drawing.Color.White
        Me.rtb.BackColorRequired = System.Drawing.Color.LightSalmon
        Me.rtb.DetectUrls = True
        Me.rtb.isRequired = False
        Me.rtb.Location = New System.Drawing.Point(70, 190)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(596, 175)
        Me.rtb.SpellCheck = True
        Me.rtb.TabIndex = 0
        Me.rtb.Text = ""
        '
        'AxWSpell1
        '
        Me.AxWSpell1.Enabled = True
        Me.AxWSpell1.Location = New System.Drawing.Point(16, 402)
        Me.AxWSpell1.Name = "AxWSpell1"
        Me.AxWSpell1.OcxState = CType(resources.GetObject("AxWSpell1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWSpell1.Size = New System.Drawing.Size(17, 22)
        Me.AxWSpell1.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.BackColorDisabled = System.Drawing.Color.DarkGray
        Me.btnExit.ButtonSize = qualafen.data.components.clsUserControlStyle.eButtonSize.Medium
        Me.btnExit.ButtonStyle = qualafen.data.components.ucGraphicButton.eButtonStyle.Container
        Me.btnExit.ButtonType = qualafen.data.components.clsUserControlStyle.eImageType.Text
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnExit.GradientHigh = System.Drawing.Color.WhiteSmoke
        Me.btnExit.GradientLow = System.Drawing.Color.DarkGray
        Me.btnExit.GradientLowCenterPoint = 0.5!
        Me.btnExit.GradientLowCenterPointOffset = 0.5!
        Me.btnExit.Image = Nothing
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.ImageIndex = 0
        Me.btnExit.ImageMargin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.btnExit.ImageSize = New System.Drawing.Size(16, 24)
        Me.btnExit.Location = New System.Drawing.Point(329, 401)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.SecurityPoint = qualafen.data.components.clsSecurity.eSecurityPoint.None
        Me.btnExit.SideImage = Nothing
        Me.btnExit.SideImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.SideImageSize = New System.Drawing.Size(24, 24)
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btnExit.TextMargin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.btnExit.TextShaddowOffset = New System.Drawing.Point(1, 1)
        Me.btnExit.ValueMember = Nothing
        '
        'ucSpellCheckTest
        '
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.AxWSpell1)
        Me.Controls.Add(Me.rtb)
        Me.Name = "ucSpellCheckTest"
        Me.Size = New System.Drawing.Size(744, 447)
        CType(Me.AxWSpell1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtb As qualafen.data.components.ucRichTextBox
    Friend WithEvents AxWSpell1 As AxWSPELLLib.AxWSpell
    Friend WithEvents btnExit As qualafen.data.components.ucGraphicButton

End Class
