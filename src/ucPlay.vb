' Declares the designer-managed disposal and the per-instance state of a user control derived from
' ucUserControl. That state includes a component container, a spell-check ActiveX control, a
' timer, an audio mixer, a DataSet with its BindingSource, and a filter record. Private fields
' hold playback, font, counting and spelling settings. Dispose releases the component container
' before handing off to the base class.
Option Explicit On 
#Region "File Documentation"

#End Region

Imports qualafen.data
Imports qualafen.data.entities
Imports qualafen.data.commonCalls
Imports qualafen.data.components
Imports qualafen.data.clsUserInformation
Imports WaveLib
Imports WaveLib.AudioMixer
Imports System.Data.OleDb
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPlay
    Inherits ucUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not on the
            ' finalizer path, and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents wSpell1 As AxWSPELLLib.AxWSpell

#Region "Class Variables"

    Private mnuUtilities As ucToolStripMenuItem

    Private _ds As DataSet
    Private _bs As BindingSource
    ''' <summary>
    ''' A Structure is a value type, so assigning one sFilter to another copies all five fields
    ''' rather than sharing them.
    ''' </summary>
    Private Structure sFilter
        Dim strFilterName As String
        Dim strField As String
        Dim strOperator As String
        Dim strValue As String
        Dim blnUseNull As Boolean
    End Structure

    Private m_blnLoading As Boolean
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
    Private m_dteEarliestDictation As Date
    Private m_blnUseAutoCapitalization As Boolean
    Private mMixer As WaveLib.AudioMixer.Mixer
    Friend WithEvents tmr As System.Windows.Forms.Timer
    ''' <summary>
    ''' As a structure field this is never Nothing; its strings start as Nothing and blnUseNull
    ''' starts False.
    ''' </summary>
    Private sBindingFilter As sFilter
    Private m_lngWordCount As Long
    Private m_lngLineCount As Long
    Private m_lngSessionID As Long
    Private m_strctSettings As clsZalravio.sPlaybackSettings
    Private m_strAutoSpellSetting As String
    Private m_blnUseOCSpell As Boolean

    ''' <summary>
    ''' These Const strings are compile-time values shared by every instance and visible outside the
    ''' class.
    ''' </summary>
    Public Const TNAME_USERS As String = "users"
    Public Const TNAME_PATIENTS As String = "patients"
    Public Const TNAME_NARRATIVES As String = "narratives"
    Public Const TNAME_SETTINGS As String = "settings"
    Public Const TNAME_COUNT As String = "count"

    Private m_menuItems() As ToolStripMenuItem
    Private m_menuSpellCheckSub() As ToolStripMenuItem
    Private m_blnStopCheck As Boolean
    Private m_intCaretPos As Integer
#End Region

End Class
