' Declares the designer-held child controls and the private state fields of a user control. The
' control combines a Windows Media Player ActiveX host, track bars, a rich text box, a data grid
' with a check-box column, and filter combo boxes and radio buttons. The Dispose override frees
' the designer's component container before handing off to the base class. Fields declared
' WithEvents let other members of the class handle control events through Handles clauses. The
' state fields start at their language defaults, except m_blnLoading, which starts True.
Imports System.Data.SqlClient
Imports C1.Win.C1Spell

Imports qualafen.data
Imports qualafen.data.components
Imports qualafen.presentation
Imports qualafen.presentation.global

Imports System.Runtime.Interopservices

Imports AxWMPLib
Imports WMPLib

Imports Word = Microsoft.Office.Interop.Word


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPlayLite
    Inherits data.components.ucUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs when disposing the component container
        ' throws, so the base control is always torn down.
        Try
            ' The container is released only on the explicit disposing path, not during
            ' finalization. The Nothing check covers the case where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from the whole assembly. When any of these
    ''' fields is reassigned, its Handles-bound handlers are detached from the old control and
    ''' attached to the new one.
    ''' </summary>
    Friend WithEvents lblPercentSpeed As qualafen.data.components.ucLabel
    Friend WithEvents lblPlaybackSpeed As qualafen.data.components.ucLabel
    Friend WithEvents tbarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblVolPercent As qualafen.data.components.ucLabel
    Friend WithEvents lblVolume As qualafen.data.components.ucLabel
    Friend WithEvents tbarSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents UcGraphicPanel9 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents dgvTrans As qualafen.data.components.ucMyDataGridView.ucDataGridView
    Friend WithEvents chkPedingTransOnly As qualafen.data.components.ucCheckBox
    Friend WithEvents UcGraphicPanel12 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel10 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents UcGraphicPanel11 As qualafen.data.components.ucGraphicPanel
    Friend WithEvents pnlButtons As qualafen.data.components.ucGraphicPanel
    Friend WithEvents lblElapsedCounter As qualafen.data.components.ucLabel
    Friend WithEvents lblTimeElapsed As qualafen.data.components.ucLabel
    Friend WithEvents tbarTime As System.Windows.Forms.TrackBar
    Friend WithEvents lblDispFileLength As qualafen.data.components.ucLabel
    Friend WithEvents lblFileLength As qualafen.data.components.ucLabel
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
    ''' AxWindowsMediaPlayer is the Windows Forms interop wrapper around the Windows Media Player
    ''' ActiveX control. Its members come from the WMPLib and AxWMPLib imports.
    ''' </summary>
    Friend WithEvents mPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents btnReport As qualafen.data.components.ucGraphicButton
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cboCountType As qualafen.data.components.ucComboBox
    Friend WithEvents ssStatusStrip As System.Windows.Forms.StatusStrip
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
    ''' A DataGridViewCheckBoxColumn shows its cell values as check boxes rather than text.
    ''' </summary>
    Friend WithEvents colDone As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblMnuUtil As System.Windows.Forms.Label
    Friend WithEvents pnlMenu As qualafen.data.components.ucPanel
    Friend WithEvents tbTypeIn As qualafen.data.components.ucRichTextBox

#Region " Component Members "
    Private mnuUtilities As ucToolStripMenuItem
    ''' <summary>
    ''' _bs, a BindingSource, can sit between a data source such as _ds and the bound controls. Both
    ''' fields stay Nothing until they are assigned.
    ''' </summary>
    Private _ds As DataSet
    Private _bs As BindingSource

    ''' <summary>
    ''' This is the only field given an explicit initializer, so it reads True from construction
    ''' until some code clears it. Every other Boolean here starts False.
    ''' </summary>
    Private m_blnLoading As Boolean = True
    Private m_blnChoosingFilter As Boolean

    Private m_TypeFilter As Integer
    Private m_PlaybackSpeed As Integer
    Private m_FontName As String
    Private m_FontBold As Boolean
    Private m_FontItalic As Boolean

    Private m_FontSize As Integer
    Private m_CountOption As Integer
    Private m_FFRewStep As Integer
    Private m_RewindOnPause As Boolean

    Private m_RewindOnPauseInterval As Integer
    Private m_UseGlobalHotKeys As Boolean
    Private m_CharsPerLine As Integer

    Private m_blnPendingRefresh As Boolean
    Private m_blnDownloadOnLoad As Boolean
    ''' <summary>
    ''' Until it is assigned, this holds the default Date value, which is Date.MinValue.
    ''' </summary>
    Private m_dteEarliestDictation As Date

    Private m_blnUseAutoCapitalization As Boolean


    ''''VB wave play api''''
    Private mMixer As WaveLib.AudioMixer.Mixer

    Private sBindingFilter As sFilter
    ''' <summary>
    ''' These counters are 64-bit Long values that start at 0.
    ''' </summary>
    Private m_lngWordCount As Long
    Private m_lngLineCount As Long
    Private m_lngSessionID As Long

    ''' <summary>
    ''' This is typed by the nested sPlaybackSettings type of clsZalravio and holds that type's
    ''' default value until it is assigned.
    ''' </summary>
    Private m_strctSettings As clsZalravio.sPlaybackSettings
    Private m_strAutoSpellSetting As String

    Private m_blnUseOCSpell As Boolean

    ''' <summary>
    ''' These are Public Const fields, so other code can read them as ucPlayLite.TNAME_USERS and so
    ''' on without an instance.
    ''' </summary>
    Public Const TNAME_USERS As String = "users"
    Public Const TNAME_PATIENTS As String = "patients"
    Public Const TNAME_NARRATIVES As String = "narratives"
    Public Const TNAME_SETTINGS As String = "settings"
    Public Const TNAME_COUNT As String = "count"

    ''' <summary>
    ''' The array stays Nothing until it is assigned, so it must be assigned before any code indexes
    ''' it or reads its Length.
    ''' </summary>
    Private m_menuItems As ToolStripMenuItem()
    ''' <summary>
    ''' An Integer field that starts at 0.
    ''' </summary>
    Private m_intCaretPos As Integer

#End Region

End Class
