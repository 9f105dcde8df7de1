Partial Class ucPlay
    Inherits qualafen.data.components.ucUserControl

    ''' <summary>
    ''' Each field is declared WithEvents, so any method in this class whose Handles clause names
    ''' the field is attached to whatever instance the field holds; assigning a new instance moves
    ''' those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents lblPercentSpeed As qualafen.data.components.ucLabel
    Friend WithEvents lblPlaybackSpeed As qualafen.data.components.ucLabel
    ''' <summary>
    ''' A TrackBar keeps its Integer Value between Minimum and Maximum, so turning a position into a
    ''' volume level is left to the code that reads it.
    ''' </summary>
    Friend WithEvents tbarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblVolPercent As qualafen.data.components.ucLabel
    Friend WithEvents lblVolume As qualafen.data.components.ucLabel
    ''' <summary>
    ''' Setting a TrackBar's Value from code raises ValueChanged but not Scroll, which fires only
    ''' when the user moves the slider.
    ''' </summary>
    Friend WithEvents tbarSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents UcGraphicPanel9 As qualafen.data.components.ucGraphicPanel
    ''' <summary>
    ''' The grid type is nested inside ucMyDataGridView, so it must be named through that outer
    ''' type.
    ''' </summary>
    Friend WithEvents dgvTrans As qualafen.data.components.ucMyDataGridView.ucDataGridView
    Friend WithEvents chkPedingTransOnly As qualafen.data.components.ucCheckBox
    Friend WithEvents UcGraphicPanel12 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel10 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel11 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents pnlButtons As qualafen.data.components.ucGraphicPanel
    Friend WithEvents lblElapsedCounter As qualafen.data.components.ucLabel
    Friend WithEvents lblTimeElapsed As qualafen.data.components.ucLabel
    ''' <summary>
    ''' The same ValueChanged and Scroll rule applies here when this slider's Value is updated from
    ''' code.
    ''' </summary>
    Friend WithEvents tbarTime As System.Windows.Forms.TrackBar
    Friend WithEvents lblDispFileLength As qualafen.data.components.ucLabel
    Friend WithEvents lblFileLength As qualafen.data.components.ucLabel
    Friend WithEvents rtbTypeIn As qualafen.data.components.ucRichTextBox
    Friend WithEvents lblTextBoxInstructions As qualafen.data.components.ucLabel
    Friend WithEvents btnExit As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnSaveAndSubmit As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnSave As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnFF As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnPlay As qualafen.data.components.ucGraphicButton
    Friend WithEvents btnRewind As qualafen.data.components.ucGraphicButton
    Friend WithEvents txtWordCount As qualafen.data.components.ucTextBox
    Friend WithEvents lblWordCount As qualafen.data.components.ucLabel
    Friend WithEvents pnlFilters As qualafen.data.components.ucGraphicPanel
    Friend WithEvents cboUsers As qualafen.data.components.ucComboBox
    Friend WithEvents rdoNarrType As qualafen.data.components.ucRadioButton
    Friend WithEvents rdoPatient As qualafen.data.components.ucRadioButton
    Friend WithEvents rdoUser As qualafen.data.components.ucRadioButton
    Friend WithEvents cboNarrType As qualafen.data.components.ucComboBox
    Friend WithEvents cboPatients As qualafen.data.components.ucComboBox
    Friend WithEvents btnStop As qualafen.data.components.ucGraphicButton
    ''' <summary>
    ''' This is the ActiveX host wrapper from the AxWMPLib interop assembly; its properties throw
    ''' InvalidActiveXStateException if used before the control has been created.
    ''' </summary>
    Friend WithEvents mPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents btnReport As qualafen.data.components.ucGraphicButton
    ''' <summary>
    ''' A SplitContainer exposes Panel1 and Panel2, and its SplitterDistance sets the size of
    ''' Panel1.
    ''' </summary>
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cboCountType As qualafen.data.components.ucComboBox
    Friend WithEvents ssStatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' ToolStripStatusLabel is a ToolStripItem rather than a Control, so these three labels are
    ''' reached through a StatusStrip's Items collection, not a Controls collection.
    ''' </summary>
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssLabelSpace As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssNewDictNotification As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents colUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNarrForm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNarrDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPatient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQuestion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWords As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in a DataGridViewCheckBoxColumn hold Boolean values unless ThreeState is set, in which
    ''' case they hold CheckState values.
    ''' </summary>
    Friend WithEvents colDone As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' This is a plain Windows Forms Label, unlike the other labels, which use ucLabel.
    ''' </summary>
    Friend WithEvents lblMnuUtil As System.Windows.Forms.Label
    Friend WithEvents pnlMenu As qualafen.data.components.ucPanel

End Class
