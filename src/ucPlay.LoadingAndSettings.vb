Imports qualafen.data
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.components

''' <summary>
''' ucPlay's start and end: its properties, constructor, Load, key map and Exit, and the playback
''' settings it applies and saves. The pieces that need none of its controls are ucPlayLite's
''' shared members (the table fills, the SQL, the session, the saves) and ucSpellCheckTest's.
''' </summary>
Partial Public Class ucPlay
    Inherits qualafen.data.components.ucUserControl

#Region " Class Variables (spell checking) "
    ''' <summary>
    ''' The entries of the correction lists (typed word to replacement) that space and Enter apply
    ''' in rtbTypeIn. Empty until Load reads them.
    ''' </summary>
    Private m_dctCorrect As New Dictionary(Of String, String)
#End Region

#Region " Properties "

    Public Overrides ReadOnly Property FormCaption() As String
        Get
            Return "TRANSCRIBE DICTATION"
        End Get
    End Property

    Public ReadOnly Property DictationTable() As DataTable
        Get
            Return clsZalravio.DictationTable
        End Get
    End Property

    Public ReadOnly Property DictationBinding() As BindingSource
        Get
            ' The shared dictation table is attached on the first read only, so later reads keep
            ' the current position.
            If _bs.DataSource Is Nothing Then
                _bs.DataSource = DictationTable
            End If

            Return _bs
        End Get
    End Property

    Public ReadOnly Property PlaybackSettings() As DataTable
        Get
            Return CachedTable(TNAME_SETTINGS, AddressOf ucPlayLite.FillPBSettingsTable)
        End Get
    End Property

    Public ReadOnly Property CountType() As DataTable
        Get
            Return CachedTable(TNAME_COUNT, AddressOf ucPlayLite.FillCountTable)
        End Get
    End Property

    Public ReadOnly Property UsersWithDictations() As DataTable
        Get
            Return CachedTable(TNAME_USERS, AddressOf ucPlayLite.FillUsersTable)
        End Get
    End Property

    Public ReadOnly Property PatientsWithDictation() As DataTable
        Get
            Return CachedTable(TNAME_PATIENTS, AddressOf ucPlayLite.FillPatientsTable)
        End Get
    End Property

    Public ReadOnly Property NarrativeTypesWithDictation() As DataTable
        Get
            Return CachedTable(TNAME_NARRATIVES, AddressOf ucPlayLite.FillNarrTypesTable)
        End Get
    End Property

    ''' <summary>
    ''' The audio file of the selected dictation in the local audio folder, or "" with none
    ''' selected.
    ''' </summary>
    Public ReadOnly Property FileName() As String
        Get
            If DictationBinding.Current Is Nothing Then
                Return ""
            Else
                Return MyGlobals.Path.Audio & CStrNull(CType(DictationBinding.Current, DataRowView)("strFile"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property RewindOnPause() As Boolean
        Get
            Return m_RewindOnPause
        End Get
    End Property

    Public ReadOnly Property RewindOnPauseStep() As Long
        Get
            Return m_RewindOnPauseInterval
        End Get
    End Property

    ''' <summary>
    ''' A stored 0 becomes 5 seconds, in the field too, so Exit saves 5.
    ''' </summary>
    Public ReadOnly Property FastForwardRewindStep() As Long
        Get
            If m_FFRewStep = 0 Then m_FFRewStep = 5

            Return m_FFRewStep
        End Get
    End Property

    ''' <summary>
    ''' A stored 0 becomes 65 characters, in the field too, so Exit saves 65.
    ''' </summary>
    Public ReadOnly Property CharsPerLine() As Integer
        Get
            If m_CharsPerLine = 0 Then m_CharsPerLine = 65

            Return m_CharsPerLine
        End Get
    End Property

    Public ReadOnly Property FileNotFoundMsg() As String
        Get
            ' {0} is the file name.
            Return "The file {0} could not be found."
        End Get
    End Property

    ''' <summary>
    ''' The caret in rtbTypeIn; from the key down of space or Enter to its key up, the caret before
    ''' the key went in (the end of the typed word).
    ''' </summary>
    Private Property CaretPosition() As Integer
        Get
            Return m_intCaretPos
        End Get
        Set(ByVal value As Integer)
            m_intCaretPos = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The table pName of _ds; on the first read pFill (one of ucPlayLite's shared fills) reads it
    ''' into _ds, later reads take the cached one.
    ''' </summary>
    Private Function CachedTable(ByVal pName As String, ByVal pFill As Action(Of DataSet)) As DataTable
        Try
            If Not _ds.Tables.Contains(pName) Then pFill(_ds)

            Return _ds.Tables(pName)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub New()
        ' Set before InitializeComponent, so the handlers that the designer's values raise wait
        ' until Load has ended.
        m_blnLoading = True
        InitializeComponent()
        _ds = New DataSet
        _bs = New BindingSource
        tmr = New Timer
        ' The same key as ucPlayLite's, one per user: both screens work on the shared dictation
        ' table.
        SingletonKey = "UCPLAY_" & DllDeclarations.MyGlobals.Username
    End Sub

#Region " Loading and Saving "

    ''' <summary>
    ''' The helpers rethrow; the handler that calls them logs.
    ''' </summary>
    Private Sub BindData()
        Try
            dgvTrans.SetDataBinding(DictationBinding, "")
            LoadFilterControls()
            rtbTypeIn.SetDataBinding(DictationBinding, "strTypedIn", 2147483646)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub LoadFilterControls()
        Try
            With cboUsers
                .DataSource = UsersWithDictations
                .DisplayMember = "PhysName"
                .ValueMember = "sUserName"
                .SelectedValue = DllDeclarations.MyGlobals.Username
            End With

            With cboPatients
                .DataSource = PatientsWithDictation
                .DisplayMember = "patName"
                .ValueMember = "autkey"
                .SelectedIndex = -1
            End With

            With cboNarrType
                .DataSource = NarrativeTypesWithDictation
                .DisplayMember = "strDesc"
                .ValueMember = "strNarrType"
                .SelectedIndex = -1
            End With

            rdoUser.Checked = True
            rdoPatient.Checked = False
            rdoNarrType.Checked = False

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub LoadCountCombo()
        Try
            With cboCountType
                .DataSource = CountType
                .DisplayMember = "strDescription"
                .ValueMember = "lngValue"
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' wSpell1 gets the dictionaries named in the user's INI section zalravio_spell, and the
    ''' correction lists among them are read for the corrections made while typing. The box's own
    ''' spell check stays off, as in ucSpellCheckTest: wSpell1 checks the text.
    ''' </summary>
    Private Sub LoadSpellCheck()
        Try
            rtbTypeIn.SpellCheck = False
            m_dctCorrect = ucSpellCheckTest.LoadDictionaries(wSpell1)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The transcription font from the font fields.
    ''' </summary>
    Private Function TypeInFont() As Drawing.Font
        Try
            Dim eStyle As Drawing.FontStyle = Drawing.FontStyle.Regular
            If m_FontBold Then eStyle = eStyle Or Drawing.FontStyle.Bold
            If m_FontItalic Then eStyle = eStyle Or Drawing.FontStyle.Italic

            Return New Drawing.Font(m_FontName, m_FontSize, eStyle)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Applies the user's stored playback settings; with no stored row the fields keep their
    ''' values and the step and line-length properties supply their defaults.
    ''' </summary>
    Private Sub LoadPlaybackFormSettings()
        Try
            Dim dr As DataRow
            Dim dt As DataTable = PlaybackSettings

            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)

                m_TypeFilter = CIntNull(dr("lngFilterType"))

                CheckFilterOption(m_TypeFilter)

                m_PlaybackSpeed = CIntNull(dr("lngPlaybackSpeed"))
                ' A stored speed of 0 shows as 1 on the track bar; the field stays 0.
                tbarSpeed.Value = CIntNull(IIf(m_PlaybackSpeed = 0, 1, m_PlaybackSpeed))

                ' An empty font name falls back to "MS Sans Serif", a font size of 0 to 8.
                m_FontName = CStrNull(IIf(CStrNull(dr("strFontName")) <> "", CStrNull(dr("strFontName")), "MS Sans Serif"))
                m_FontBold = CBoolNull(dr("blnBold"))
                m_FontItalic = CBoolNull(dr("blnItalic"))
                m_FontSize = CIntNull(IIf(CIntNull(dr("intFontSize")) <> 0, CIntNull(dr("intFontSize")), 8))
                rtbTypeIn.Font = TypeInFont()

                m_RewindOnPause = CBoolNull(dr("blnRWOnPause"))
                ' Stored raw; FastForwardRewindStep and CharsPerLine supply the defaults for 0.
                m_RewindOnPauseInterval = CIntNull(dr("lngRWOnPauseInterval"))
                m_FFRewStep = CIntNull(dr("lngFFRWInterval"))
                m_CharsPerLine = CIntNull(dr("intCharsPerLine"))
                m_blnDownloadOnLoad = CBoolNull(dr("blnDownloadOnLoad"))
                m_dteEarliestDictation = CDateNull(dr("dteEarliestDictation"))
                ' Sentence starts are capitalised while typing only when this is on.
                m_blnUseAutoCapitalization = CBoolNull(dr("blnAutoCapitalization"))
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Opens the playback settings dialog and applies what it returns; Nothing (Exit) changes
    ''' nothing.
    ''' </summary>
    Private Sub ModifyPlaybackSettings()
        Try
            m_strctSettings = ucPlaybackOptions.GetSettings()

            If m_strctSettings Is Nothing Then Return
            ' The dialog has saved the settings, in a new row for a user who had none: the cached
            ' row is read again, so that Exit updates that row rather than adding another.
            If _ds.Tables.Contains(TNAME_SETTINGS) Then _ds.Tables.Remove(TNAME_SETTINGS)

            ' The dialog has no speed: a speed of 0 leaves the bar as it is.
            If m_strctSettings.lngPlaybackSpeed > 0 Then tbarSpeed.Value = CIntNull(m_strctSettings.lngPlaybackSpeed)

            m_FontName = CStrNull(IIf(m_strctSettings.strFontName <> "", m_strctSettings.strFontName, "MS Sans Serif"))
            m_FontSize = CIntNull(IIf(m_strctSettings.intFontSize <> 0, m_strctSettings.intFontSize, 8))
            m_FontBold = m_strctSettings.blnBold
            m_FontItalic = m_strctSettings.blnItalic
            rtbTypeIn.Font = TypeInFont()

            m_RewindOnPause = m_strctSettings.blnRWOnPause
            m_RewindOnPauseInterval = CIntNull(m_strctSettings.lngRWOnPauseInterval)
            m_FFRewStep = CIntNull(m_strctSettings.lngFFRWInterval)
            m_CharsPerLine = m_strctSettings.intCharsPerLine
            m_blnDownloadOnLoad = m_strctSettings.blnDownloadOnLoad

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current settings into the user's settings row (a new row for a user who has
    ''' none), for ucPlayLite.SavePlaybackFormSettings to save.
    ''' </summary>
    Private Sub SynchPlaybackFormSettings()
        Try
            Dim dr As DataRow

            If PlaybackSettings.Rows.Count < 1 Then
                dr = PlaybackSettings.NewRow
            Else
                dr = PlaybackSettings.Rows(0)
            End If

            With dr
                .Item("strUserName") = CStrNull(DllDeclarations.MyGlobals.Username)
                .Item("lngFFRWInterval") = CLngNull(m_FFRewStep)
                .Item("blnRWOnPause") = CBit(m_RewindOnPause)
                .Item("lngRWOnPauseInterval") = CLngNull(m_RewindOnPauseInterval)
                .Item("lngFilterType") = CLngNull(m_TypeFilter)
                .Item("lngPlaybackSpeed") = CLngNull(tbarSpeed.Value)
                .Item("strFontName") = CStrNull(m_FontName)
                .Item("blnBold") = CBit(m_FontBold)
                .Item("blnItalic") = CBit(m_FontItalic)
                .Item("intFontSize") = m_FontSize
                .Item("blnDownloadOnLoad") = CBit(m_blnDownloadOnLoad)
                .Item("intCharsPerLine") = m_CharsPerLine
                .Item("blnINISynched") = CBit(CBoolNull(dr.Item("blnINISynched")))
                .Item("blnAutoCapitalization") = CBit(m_blnUseAutoCapitalization)
            End With
            If dr.RowState = DataRowState.Detached Then PlaybackSettings.Rows.Add(dr)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ClosingSavingPlaybackSettings()
        Try
            SynchPlaybackFormSettings()
            ucPlayLite.SavePlaybackFormSettings(PlaybackSettings)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " Handlers "

    ''' <summary>
    ''' BindData checks the user filter and LoadPlaybackFormSettings then the stored filter type.
    ''' m_blnLoading stays set until the end, so a failure part way leaves the handlers idle.
    ''' </summary>
    Private Sub ucPlay_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            GUIMode(ucPlayLite.eGuiMode.stop)
            chkPedingTransOnly.Checked = True

            LoadCountCombo()
            BindData()
            LoadPlaybackFormSettings()
            m_lngSessionID = ucPlayLite.StartSession()
            LoadSpellCheck()

            tssNewDictNotification.Visible = False
            btnStop.Enabled = False
            tbarVolume.Value = mPlayer.settings.volume

            clsZalravio.DownloadAudioOnLoad(False)

            With mPlayer
                .CreateControl()
                ' With autoStart off the file loads without playing until PlayFile.
                .settings.autoStart = False
                .URL = FileName
                .enableContextMenu = False
            End With

            With tmr
                .Interval = 500
                .Start()
                .Enabled = True
            End With

            m_blnLoading = False
            ' The first dictation is selected as the list loads: its audio is loaded like any
            ' selection.
            dgvTrans_SelectionChanged(Me, New EventArgs)

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Keys anywhere on the screen: F2 rewinds, F3 plays or pauses, Shift+F3 stops, F4
    ''' fast-forwards, Ctrl+S saves and Ctrl+Shift+S saves and submits. Ctrl+F7 (spell check) is
    ''' rtbTypeIn's.
    ''' </summary>
    Private Sub ucPlay_KeyDwn(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDwn
        Try
            If e.KeyCode = Keys.F2 Then
                btnRewind_Click(Me, New EventArgs)

            ElseIf e.KeyCode = Keys.F3 AndAlso Not e.Shift Then
                btnPlay_Click(Me, New EventArgs)

            ElseIf e.KeyCode = Keys.F3 AndAlso e.Shift Then
                btnStop_Click(Me, New EventArgs)

            ElseIf e.KeyCode = Keys.F4 Then
                btnFF_Click(Me, New EventArgs)

            ElseIf e.Control AndAlso e.KeyCode = Keys.S AndAlso Not e.Shift Then
                btnSave_Click(Me, New EventArgs)

            ElseIf e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.S Then
                btnSaveAndSubmit_Click(Me, New EventArgs)
            End If

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            ' Saved while the player and track bars still exist.
            ClosingSavingPlaybackSettings()

            ' The timer is stopped first: every tick updates the player.
            If tmr.Enabled Then tmr.Stop()
            If Not mPlayer Is Nothing Then mPlayer = Nothing

            ParentForm.Close()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

End Class
