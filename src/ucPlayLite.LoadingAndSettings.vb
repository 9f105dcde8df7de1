' Loads the playback control's lookup data and per-user playback settings, binds them to the
' controls, and saves the settings back to the database. The filter combos use tables that the
' three lookup properties add to the shared DataSet _ds the first time each is read. Settings go
' through a cycle: LoadPlaybackFormSettings copies the stored row into member fields and controls,
' ModifyPlaybackSettings replaces those fields from the options dialog, SynchPlaybackFormSettings
' writes the fields back into the row, and SavePlaybackFormSettings turns the row's pending
' changes into SQL. The Load handler fixes the startup order, and the key handler maps function
' keys onto the button handlers.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D

Imports qualafen.data.DllDeclarations
Imports qualafen.data
Imports qualafen.data.components

Partial Public Class ucPlayLite
    Inherits ucUserControl

#Region " Properties "

    Public ReadOnly Property RewindOnPauseStep() As Long
        Get
            ' Unlike the two properties below, a stored interval of 0 is returned as 0, with no
            ' default.
            Return m_RewindOnPauseInterval
        End Get
    End Property
    Public ReadOnly Property FastForwardRewindStep() As Long
        Get
            ' A value of 0 counts as unset and is replaced by 5 in the field itself, so once this
            ' property has been read, SynchPlaybackFormSettings saves 5 rather than 0.
            If m_FFRewStep = 0 Then m_FFRewStep = 5

            Return m_FFRewStep
        End Get
    End Property
    Public ReadOnly Property CharsPerLine() As Integer
        Get
            ' A value of 0 falls back to 65 and is written into the field, as with
            ' FastForwardRewindStep; ModifyPlaybackSettings can set 0 again from the dialog.
            If m_CharsPerLine = 0 Then m_CharsPerLine = 65

            Return m_CharsPerLine
        End Get
    End Property

    Public ReadOnly Property FileNotFoundMsg() As String
        Get
            ' Composite format string: callers pass the missing path as argument {0} to
            ' String.Format.
            Return "The file {0} could not be found."
        End Get
    End Property

    Public ReadOnly Property UsersWithDictations() As DataTable
        Get
            ' Lazy fill: the query runs only on the first read, and later reads return the cached
            ' table. If the fill throws, no table is added, so the next read tries again.
            If Not _ds.Tables.Contains(TNAME_USERS) Then
                FillUsersTable(_ds)
            End If

            Return _ds.Tables(TNAME_USERS)
        End Get
    End Property
    Public ReadOnly Property PatientsWithDictation() As DataTable
        Get
            ' Same lazy, cached fill as UsersWithDictations, for the patient lookup.
            If Not _ds.Tables.Contains(TNAME_PATIENTS) Then
                FillPatientsTable(_ds)
            End If

            Return _ds.Tables(TNAME_PATIENTS)
        End Get
    End Property
    Public ReadOnly Property NarrativeTypesWithDictation() As DataTable
        Get
            ' Same lazy, cached fill, for the narrative-type lookup.
            If Not _ds.Tables.Contains(TNAME_NARRATIVES) Then
                FillNarrTypesTable(_ds)
            End If

            Return _ds.Tables(TNAME_NARRATIVES)
        End Get
    End Property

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
    ''' The Catch blocks that only rethrow pass errors to the caller. ucPlayLite_Load logs them there.
    ''' </summary>
    Private Sub BindData()
        Try
            ' The grid and the type-in box share DictationBinding, so moving to another row in the
            ' grid changes which record's strTypedIn the box edits.
            dgvTrans.SetDataBinding(DictationBinding, "")
            LoadFilterControls()
            tbTypeIn.SetDataBinding(DictationBinding, "strTypedIn", 2147483646)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Friend Shared Sub FillPBSettingsTable(ByVal pDataSet As DataSet)
        Try
            ' Loads only the current user's settings rows. Doubling each apostrophe keeps a user
            ' name containing one from ending the SQL string literal early.
            Dim strSQL As String = String.Format("SELECT * FROM tblPlaybackSettings WHERE strUserName='{0}'", clsSharedMethod.CStrNull(DllDeclarations.MyGlobals.Username).Replace("'", "''"))
            Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.main, strSQL)
            dt.TableName = TNAME_SETTINGS

            ' DataTableCollection.Add throws if a table with this name is already present, so the
            ' table must be removed before this is called again, as ModifyPlaybackSettings does.
            pDataSet.Tables.Add(dt)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Friend Shared Sub FillUsersTable(ByVal pDataSet As DataSet)
        Try
            ' Reads from the main database; the result starts with a blank row, as
            ' DictationUsersSQLString builds it.
            Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.main, DictationUsersSQLString())
            dt.TableName = TNAME_USERS

            pDataSet.Tables.Add(dt)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Friend Shared Sub FillPatientsTable(ByVal pDataSet As DataSet)
        Try
            Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.main, DictationPatientsSQLString())
            dt.TableName = TNAME_PATIENTS

            pDataSet.Tables.Add(dt)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Friend Shared Sub FillNarrTypesTable(ByVal pDataSet As DataSet)
        Try
            ' The ORDER BY applies to the whole UNION, so the blank entry (empty description)
            ' sorts ahead of the rest and the fixed LETTER entry sorts among the table's types.
            ' Each table row reads, for example, "Description (CODE)".
            Dim strSQL As String = _
                " SELECT '' AS strNarrType,'' AS strDesc " & _
                " UNION ALL " & _
                " SELECT 'LETTER' AS strNarrType,'Physician Letter (LETTER)' AS strDesc " & _
                " UNION ALL " & _
                " SELECT strNarrType, " & _
                "        strNarrTypeDesc + ' (' + strNarrType + ')' as strDesc " & _
                " FROM tblNarrType " & _
                " WHERE  blnAllowDict = 1 " & _
                " ORDER BY strDesc"

            ' Unlike the user and patient lookups, this query runs against the dictations
            ' database.
            Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.dictations, strSQL)
            dt.TableName = TNAME_NARRATIVES

            pDataSet.Tables.Add(dt)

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
                ' Preselects the logged-in user. Patients and narrative types below start with no
                ' selection (-1), so the initial filter is by user.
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

            ' These defaults hold until LoadPlaybackFormSettings, which Load calls after BindData,
            ' applies the saved filter type.
            rdoUser.Checked = True
            rdoPatient.Checked = False
            rdoNarrType.Checked = False

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Friend Shared Sub FillCountTable(ByVal pDataSet As DataSet)
        Try
            Using dt As New DataTable
                Dim strNames() As String
                Dim idx As Integer

                dt.Columns.Add("lngValue", GetType(Int32))
                dt.Columns.Add("strDescription", GetType(String))

                ' Each enum member becomes one row: lngValue holds the member and strDescription
                ' holds its name passed through AddSpacing.
                strNames = System.Enum.GetNames(GetType(clsZalravio.eCountType))

                For idx = 0 To strNames.Length - 1
                    dt.Rows.Add( _
                    System.Enum.Parse(GetType(clsZalravio.eCountType), strNames(idx)), _
                    clsSharedMethod.AddSpacing(strNames(idx)))
                Next

                dt.TableName = TNAME_COUNT

                ' The Using block disposes dt, so a copy goes into the DataSet. The copy keeps the
                ' TableName set above.
                pDataSet.Tables.Add(dt.Copy)
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub LoadCountCombo()
        Try
            With cboCountType
                ' The combo shows strDescription and returns the enum value as lngValue through
                ' SelectedValue.
                .DataSource = CountType
                .DisplayMember = "strDescription"
                .ValueMember = "lngValue"
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Friend Shared Function DictationUsersSQLString() As String
        ' The first row is a blank entry (empty name and user) for the combo. The rest are users
        ' with at least one non-deleted dictation, shown as "Last, First".
        Dim strSQL As String = _
            "SELECT " & ControlChars.NewLine & _
            "    '' AS PhysName,'' AS sUserName " & ControlChars.NewLine & _
            "UNION ALL " & ControlChars.NewLine & _
            "SELECT " & ControlChars.NewLine & _
            "    sLast + ', ' + sFirst AS PhysName, " & ControlChars.NewLine & _
            "    sUserName " & ControlChars.NewLine & _
            "FROM tblUsers u " & ControlChars.NewLine & _
            "JOIN (" & ControlChars.NewLine & _
            "      SELECT DISTINCT strUserName FROM tblDictation WHERE blnDeleted=0" & ControlChars.NewLine & _
            "     ) ud ON ud.strUserName=u.sUserName " & ControlChars.NewLine & _
            "ORDER BY PhysName "
        Return strSQL
    End Function
    Friend Shared Function DictationPatientsSQLString() As String
        ' The blank entry has autkey 0. Patients are listed only if their SSN is on a non-deleted
        ' dictation that has blnPutToFTP = 1.
        Dim strSQL As String = _
            " SELECT '' AS PatName," & _
            "0 AS autkey " & _
            " UNION ALL " & _
            " SELECT DISTINCT PatName, " & _
            "        autkey " & _
            " FROM v_SelectPatient " & _
            " WHERE patSSN IN ( " & _
            "        SELECT DISTINCT strPatSSN " & _
            "         FROM tblDictation " & _
            "         WHERE blnDeleted = 0 " & _
            "         AND blnPutToFTP = 1) " & _
            " ORDER BY PatName"

        Return strSQL
    End Function

    Private Sub LoadPlaybackFormSettings()
        Try
            Dim dr As DataRow
            Dim font As Drawing.Font
            Dim dt As DataTable

            dt = PlaybackSettings

            ' Only the first row is used. With no row, every field keeps its current value and the
            ' text box keeps its font.
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)

                m_TypeFilter = clsSharedMethod.CIntNull(dr("lngFilterType"))

                ' A filter type other than these three leaves the radio buttons as
                ' LoadFilterControls set them.
                Select Case m_TypeFilter
                    Case clsZalravio.eFilterTypes.User
                        rdoUser.Checked = True
                        rdoPatient.Checked = False
                        rdoNarrType.Checked = False
                    Case clsZalravio.eFilterTypes.Patient
                        rdoUser.Checked = False
                        rdoPatient.Checked = True
                        rdoNarrType.Checked = False
                    Case clsZalravio.eFilterTypes.Narrative
                        rdoUser.Checked = False
                        rdoPatient.Checked = False
                        rdoNarrType.Checked = True
                End Select

                m_PlaybackSpeed = clsSharedMethod.CIntNull(dr("lngPlaybackSpeed"))
                ' A stored speed of 0 puts the bar at 1. A value outside the TrackBar's
                ' Minimum..Maximum makes the assignment throw, which skips every setting after it.
                tbarSpeed.Value = clsSharedMethod.CIntNull(IIf(m_PlaybackSpeed = 0, 1, m_PlaybackSpeed))

                ' An empty font name falls back to MS Sans Serif, and a size of 0 below falls back
                ' to 8.
                m_FontName = clsSharedMethod.CStrNull(IIf(clsSharedMethod.CStrNull(dr("strFontName")) <> "", clsSharedMethod.CStrNull(dr("strFontName")), "MS Sans Serif"))
                m_FontBold = clsSharedMethod.CBoolNull(dr("blnBold"))
                m_FontItalic = clsSharedMethod.CBoolNull(dr("blnItalic"))
                m_FontSize = clsSharedMethod.CIntNull(IIf(clsSharedMethod.CIntNull(dr("intFontSize")) <> 0, clsSharedMethod.CIntNull(dr("intFontSize")), 8))

                ' Bold and italic are combined with Or. Otherwise one style or Regular is chosen;
                ' for example, bold only gives FontStyle.Bold.
                If m_FontBold AndAlso m_FontItalic Then
                    font = New Drawing.Font(m_FontName, m_FontSize, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
                Else
                    font = New Drawing.Font(m_FontName, m_FontSize, CType(IIf(m_FontBold, System.Drawing.FontStyle.Bold, IIf(m_FontItalic, System.Drawing.FontStyle.Italic, System.Drawing.FontStyle.Regular)), System.Drawing.FontStyle))
                End If
                If Not font Is Nothing Then
                    tbTypeIn.Font = font
                End If

                ' These intervals are stored raw; a 0 is replaced only when FastForwardRewindStep
                ' or CharsPerLine is read.
                m_RewindOnPause = clsSharedMethod.CBoolNull(dr("blnRWOnPause"))
                m_RewindOnPauseInterval = clsSharedMethod.CIntNull(dr("lngRWOnPauseInterval"))
                m_FFRewStep = clsSharedMethod.CIntNull(dr("lngFFRWInterval"))
                m_CharsPerLine = clsSharedMethod.CIntNull(dr("intCharsPerLine"))
                m_blnDownloadOnLoad = clsSharedMethod.CBoolNull(dr("blnDownloadOnLoad"))
                ' The earliest-dictation date and auto-capitalization are loaded only here;
                ' ModifyPlaybackSettings leaves them as they are.
                m_dteEarliestDictation = clsSharedMethod.CDateNull(dr("dteEarliestDictation"))
                m_blnUseAutoCapitalization = clsSharedMethod.CBoolNull(dr("blnAutoCapitalization"))
            End If

            dt = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub ModifyPlaybackSettings()
        Try
            ' A Nothing result returns at once and changes no field or control.
            m_strctSettings = ucPlaybackOptions.GetSettings()

            If m_strctSettings Is Nothing Then Return
            ' The dialog has saved the settings, in a new row for a user who had none: the cached
            ' row is read again, so that Exit updates that row rather than adding another.
            If _ds.Tables.Contains(TNAME_SETTINGS) Then _ds.Tables.Remove(TNAME_SETTINGS)

            ' The dialog has no speed: a speed of 0 leaves the bar as it is.
            If m_strctSettings.lngPlaybackSpeed > 0 Then tbarSpeed.Value = clsSharedMethod.CIntNull(m_strctSettings.lngPlaybackSpeed)

            ' Same fallbacks as on load: an empty name gives MS Sans Serif and size 0 gives 8.
            m_FontName = clsSharedMethod.CStrNull(IIf(m_strctSettings.strFontName <> "", m_strctSettings.strFontName, "MS Sans Serif"))
            m_FontSize = clsSharedMethod.CIntNull(IIf(m_strctSettings.intFontSize <> 0, m_strctSettings.intFontSize, 8))
            m_FontBold = m_strctSettings.blnBold
            m_FontItalic = m_strctSettings.blnItalic

            ' Each flag adds its style or Regular, and the two are combined with Or. For example,
            ' bold only gives Bold Or Regular, which is Bold; neither flag gives Regular.
            Dim font As New Drawing.Font(m_FontName, m_FontSize, CType(IIf(m_FontBold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular), System.Drawing.FontStyle) Or CType(IIf(m_FontItalic, System.Drawing.FontStyle.Italic, System.Drawing.FontStyle.Regular), System.Drawing.FontStyle))
            tbTypeIn.Font = font

            m_RewindOnPause = m_strctSettings.blnRWOnPause
            m_RewindOnPauseInterval = clsSharedMethod.CIntNull(m_strctSettings.lngRWOnPauseInterval)
            m_FFRewStep = clsSharedMethod.CIntNull(m_strctSettings.lngFFRWInterval)
            ' m_TypeFilter, the auto-capitalization flag and the earliest date are not changed
            ' here, so the next save keeps their current values.
            m_CharsPerLine = m_strctSettings.intCharsPerLine
            m_blnDownloadOnLoad = m_strctSettings.blnDownloadOnLoad

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub SynchPlaybackFormSettings()
        Try
            Dim dr As DataRow

            ' With no stored row, NewRow creates a detached row that is filled below and added at
            ' the end. Otherwise row 0 is overwritten, so later save turns it into an UPDATE.
            If PlaybackSettings.Rows.Count < 1 Then
                dr = PlaybackSettings.NewRow
            Else
                dr = PlaybackSettings.Rows(0)
            End If

            If Not dr Is Nothing Then
                With dr
                    .Item("strUserName") = clsSharedMethod.CStrNull(clsZalravio.MyGlobals.Username)
                    ' Writes the raw field, so 0 is saved unless FastForwardRewindStep has already
                    ' replaced it with 5.
                    .Item("lngFFRWInterval") = clsSharedMethod.CLngNull(m_FFRewStep)
                    .Item("blnRWOnPause") = clsSharedMethod.CBit(m_RewindOnPause)
                    .Item("lngRWOnPauseInterval") = clsSharedMethod.CLngNull(m_RewindOnPauseInterval)
                    .Item("lngFilterType") = clsSharedMethod.CLngNull(m_TypeFilter)
                    ' The speed is taken from the bar itself, not from m_PlaybackSpeed, so a speed
                    ' changed on the bar or by the dialog is what gets saved.
                    .Item("lngPlaybackSpeed") = clsSharedMethod.CLngNull(tbarSpeed.Value)
                    .Item("strFontName") = clsSharedMethod.CStrNull(m_FontName)
                    .Item("blnBold") = clsSharedMethod.CBit(m_FontBold)
                    .Item("blnItalic") = clsSharedMethod.CBit(m_FontItalic)
                    .Item("intFontSize") = m_FontSize
                    .Item("blnDownloadOnLoad") = clsSharedMethod.CBit(m_blnDownloadOnLoad)
                    .Item("intCharsPerLine") = m_CharsPerLine
                    ' blnINISynched keeps its own value and is only rewritten through CBit; the
                    ' save statements do not write it.
                    .Item("blnINISynched") = clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr.Item("blnINISynched")))
                    .Item("blnAutoCapitalization") = clsSharedMethod.CBit(m_blnUseAutoCapitalization)
                End With
                ' A row from NewRow stays Detached until added. Adding it marks it Added, which
                ' SavePlaybackFormSettings turns into an INSERT.
                If dr.RowState = DataRowState.Detached Then PlaybackSettings.Rows.Add(dr)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Friend Shared Sub SavePlaybackFormSettings(ByVal pPlaybackSettings As DataTable)
        Try
            Dim SQL As List(Of String) = New List(Of String)
            Dim dr As DataRow
            ' GetChanges returns Nothing when nothing has changed since the last AcceptChanges, so
            ' a call with no edits runs no SQL.
            Dim dt As DataTable = pPlaybackSettings.GetChanges

            If Not dt Is Nothing Then
                For Each dr In dt.Rows
                    ' Added rows become INSERTs and Modified rows become UPDATEs matched on user
                    ' name. Deleted and unchanged rows produce no statement.
                    Select Case dr.RowState
                        Case DataRowState.Added
                            SQL.Add( _
                                String.Format(
                                "INSERT INTO tblPlaybackSettings (strUserName,lngFFRWInterval,blnRWOnPause,lngRWOnPauseInterval,lngFilterType,lngPlaybackSpeed,strFontName,blnBold,blnItalic,intFontSize,blnDownloadOnLoad,intCharsPerLine,blnAutoCapitalization) VALUES ('{0}',{1},{2},{3},{4},{5},'{6}',{7},{8},{9},{10},{11},{12})", _
                                clsSharedMethod.CStrNull(dr("strUserName")).Replace("'", "''"), _
                                clsSharedMethod.CIntNull(dr("lngFFRWInterval")), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnRWOnPause"))), _
                                clsSharedMethod.CIntNull(dr("lngRWOnPauseInterval")), _
                                clsSharedMethod.CIntNull(dr("lngFilterType")), _
                                clsSharedMethod.CIntNull(dr("lngPlaybackSpeed")), _
                                clsSharedMethod.CStrNull(dr("strFontName")).Replace("'", "''"), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnBold"))), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnItalic"))), _
                                clsSharedMethod.CIntNull(dr("intFontSize")), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnDownloadOnLoad"))), _
                                clsSharedMethod.CIntNull(dr("intCharsPerLine")), _
                                clsSharedMethod.CBit(dr("blnAutoCapitalization"))))
                        Case DataRowState.Modified
                            SQL.Add(
                                String.Format(
                                "UPDATE tblPlaybackSettings " & _
                                "SET lngFFRWInterval={0},blnRWOnPause={1},lngRWOnPauseInterval={2},lngFilterType={3},lngPlaybackSpeed={4},strFontName='{5}',blnBold={6},blnItalic={7},intFontSize={8},blnDownloadOnLoad={9},intCharsPerLine={10}, blnAutoCapitalization={11} WHERE strUserName='{12}'", _
                                clsSharedMethod.CIntNull(dr("lngFFRWInterval")), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnRWOnPause"))), _
                                clsSharedMethod.CIntNull(dr("lngRWOnPauseInterval")), _
                                clsSharedMethod.CIntNull(dr("lngFilterType")), _
                                clsSharedMethod.CIntNull(dr("lngPlaybackSpeed")), _
                                clsSharedMethod.CStrNull(dr("strFontName")).Replace("'", "''"), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnBold"))), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnItalic"))), _
                                clsSharedMethod.CIntNull(dr("intFontSize")), _
                                clsSharedMethod.CBit(clsSharedMethod.CBoolNull(dr("blnDownloadOnLoad"))), _
                                clsSharedMethod.CIntNull(dr("intCharsPerLine")), _
                                clsSharedMethod.CBit(dr("blnAutoCapitalization")), _
                                clsSharedMethod.CStrNull(dr("strUserName")).Replace("'", "''")))
                    End Select
                Next
            End If

            ' All statements go to the main database in one call.
            If SQL.Count > 0 Then clsDataAccess.SQLExecCmd(clsDataAccess.enumDatabaseRef.main, SQL, clsDataAccess.SQLExecutionType.SQL)

            ' Marks the rows as unchanged so the next save does not issue them again. If execution
            ' throws, this is skipped and the changes stay pending.
            pPlaybackSettings.AcceptChanges()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ClosingSavingPlaybackSettings()
        Try
            ' Order matters: the row is refreshed from the fields before it is saved; the other
            ' way round would save the row as it was.
            SynchPlaybackFormSettings()
            SavePlaybackFormSettings(PlaybackSettings)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region " Handlers "
    Private Sub ucPlayLite_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Order matters here: the count combo and bindings are set up before the saved
            ' settings are applied, so the saved filter type overrides the default set in
            ' LoadFilterControls and the saved font goes onto the bound type-in box.
            GUIMode(eGuiMode.stop)
            chkPedingTransOnly.Checked = True

            LoadCountCombo()
            BindData()
            LoadPlaybackFormSettings()
            m_lngSessionID = StartSession()

            tssNewDictNotification.Visible = False
            btnStop.Enabled = False
            ' The volume bar starts at the player's current volume rather than a stored value.
            tbarVolume.Value = mPlayer.settings.volume

            clsZalravio.DownloadAudioOnLoad(False)

            ' autoStart is turned off before URL is set, so loading FileName does not start
            ' playback.
            With mPlayer
                .CreateControl()
                .settings.autoStart = False
                .URL = FileName
                .enableContextMenu = False
            End With

            With tmr
                ' The timer ticks every 500 milliseconds from here on.
                .Interval = 500
                .Start()
                .Enabled = True
            End With

            ' The flag is cleared before the selection handler is called directly.
            m_blnLoading = False
            ' The first dictation is selected as the list loads: its audio is loaded like any selection.
            dgvTrans_SelectionChanged(Me, New EventArgs)

        Catch ex As Exception
            ' Any failure above skips the remaining steps. For example, an error in BindData
            ' leaves the settings unloaded, no session started and the player not set up.
            clsErrorLog.WriteErrorLog(ex)
        End Try
    End Sub
    Private Sub ucPlayLite_KeyDwn(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDwn
        Try
            ' Key map: F2 rewind, F3 play, Shift+F3 stop, F4 fast forward, Ctrl+S save,
            ' Ctrl+Shift+S save and submit. The Shift tests keep each pair of branches apart. The
            ' F keys do not test Control, so Ctrl+F3 also plays.
            If e.KeyCode = Keys.F2 Then
                ' Calls the button handlers directly with an empty EventArgs, so a key does the
                ' same thing as a click.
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
            clsErrorLog.WriteErrorLog(ex)
        End Try
    End Sub
    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        Try
            ' Errors are logged here rather than raised, so a failed play does not leave the click
            ' event with an exception.
            PlayFile()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex)
        End Try
    End Sub
    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            StopFile()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex)
        End Try
    End Sub
#End Region
End Class
