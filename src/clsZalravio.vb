Imports System.IO
Imports qualafen.data
Imports qualafen.data.clsSharedMethod

''' <summary>
''' Shared members of the dictation transcription module: its enums and settings, the dictation
''' table the screens list, the audio download, the transcription report and the pedal INI.
''' </summary>
Public Class clsZalravio
    Inherits DllDeclarations

#Region "Enums and Structures"
    Public Enum eCountType
        Word
        Line
    End Enum

    Public Enum eFilterTypes
        User = 0
        Patient = 1
        Narrative = 2
    End Enum

    Public Enum eAssignmentTypes
        PedalAction = 0
        FKey = 1
        ModifierKey = 2
    End Enum

    ''' <summary>The pedal actions are the screen's key actions.</summary>
    Public Enum ePedalAssignment
        Rewind
        Play_Pause
        [Stop]
        Fast_Forward
    End Enum

    Public Enum eFKey
        F1 = Keys.F1
        F2 = Keys.F2
        F3 = Keys.F3
        F4 = Keys.F4
        F5 = Keys.F5
        F6 = Keys.F6
        F7 = Keys.F7
        F8 = Keys.F8
        F9 = Keys.F9
        F10 = Keys.F10
        F11 = Keys.F11
        F12 = Keys.F12
    End Enum

    Public Enum eModifierKey
        None = Keys.None
        Shift = Keys.Shift
        Ctrl = Keys.Control
        Alt = Keys.Alt
        Ctrl_Shift = Keys.Control Or Keys.Shift
        Ctrl_Alt = Keys.Control Or Keys.Alt
        Shift_Alt = Keys.Shift Or Keys.Alt
    End Enum

    ''' <summary>The playback settings returned by ucPlaybackOptions.GetSettings.</summary>
    Public Class sPlaybackSettings
        Public lngFFRWInterval As Long
        Public blnRWOnPause As Boolean
        Public lngRWOnPauseInterval As Long
        Public lngFilterType As Long
        Public lngPlaybackSpeed As Long
        Public strFontName As String
        Public blnBold As Boolean
        Public blnItalic As Boolean
        Public intFontSize As Integer
        Public blnDownloadOnLoad As Boolean
        Public intCharsPerLine As Integer
        Public dteEarliestDictation As Date
    End Class
#End Region

    Private Const PEDAL_SECTION As String = "zalravio_pedal"

    Public Shared _ds As DataSet

    ''' <summary>The database the dictations live in.</summary>
    Public Shared ReadOnly Property CurrentDatabase() As clsDataAccess.enumDatabaseRef
        Get
            Return clsDataAccess.enumDatabaseRef.dictations
        End Get
    End Property

    Public Shared ReadOnly Property DictationTable() As DataTable
        Get
            If _ds Is Nothing Then _ds = New DataSet
            If Not _ds.Tables.Contains("tblDictation") Then
                Dim dt As DataTable = clsDataAccess.GetDT(CurrentDatabase, GetTransactionTableString(True))
                dt.TableName = "tblDictation"
                _ds.Tables.Add(dt)
            End If
            Return _ds.Tables("tblDictation")
        End Get
    End Property

    ''' <summary>
    ''' The dictations put to the audio source, with the dictating user's and the patient's names.
    ''' With pUseEarliestDate, a user's dictations narrated before the earliest date of that user's
    ''' playback settings are left out.
    ''' </summary>
    Public Shared Function GetTransactionTableString(ByVal pUseEarliestDate As Boolean) As String
        Dim strSQL As String = _
            "SELECT d.lngDictID, u.sLast + ', ' + u.sFirst AS strUser, d.strUserName AS sUserName, d.strForm, " & _
            "       d.dteNarrDate, p.PatName AS strPatientName, p.autkey, d.strQuestion, d.strNarrType, " & _
            "       d.lngWordCount, d.lngLineCount, d.blnTranscribed, d.blnDeleted, d.strFile, d.strTypedIn " & _
            "FROM tblDictation d " & _
            "LEFT JOIN tblUsers u ON u.sUserName = d.strUserName " & _
            "LEFT JOIN v_SelectPatient p ON p.patSSN = d.strPatSSN " & _
            "LEFT JOIN tblPlaybackSettings ps ON ps.strUserName = d.strUserName " & _
            "WHERE d.blnPutToFTP = 1 "
        If pUseEarliestDate Then strSQL &= "AND (ps.dteEarliestDictation IS NULL OR d.dteNarrDate >= ps.dteEarliestDictation) "
        Return strSQL & "ORDER BY d.dteNarrDate, d.lngDictID"
    End Function

#Region "Audio"
    ''' <summary>
    ''' Fetches the file of pLocalPath's name from the audio source of the settings (a folder, or a
    ''' file:// or ftp:// address) into pLocalPath. Returns False when the source does not have it.
    ''' </summary>
    Public Shared Function DownloadAudioFile(ByVal pLocalPath As String) As Boolean
        Dim strSource As String = ReadUserIniValue("paths", "audiosource", "", False)
        Dim strName As String = Path.GetFileName(pLocalPath)
        If strSource = "" OrElse strName = "" Then Return False

        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(pLocalPath)))
        If strSource.Contains("://") Then
            Try
                Using wc As New Net.WebClient
                    wc.DownloadFile(New Uri(strSource.TrimEnd("/"c) & "/" & Uri.EscapeDataString(strName)), pLocalPath)
                End Using
            Catch ex As Net.WebException
                If File.Exists(pLocalPath) AndAlso New FileInfo(pLocalPath).Length = 0 Then File.Delete(pLocalPath)
                Return False
            End Try
        Else
            If Not File.Exists(Path.Combine(strSource, strName)) Then Return False
            File.Copy(Path.Combine(strSource, strName), pLocalPath, True)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Downloads the missing audio file of every listed dictation and returns how many it
    ''' downloaded; without pForce only when the user's download-on-load setting is on.
    ''' </summary>
    Public Shared Function DownloadAudioOnLoad(ByVal pForce As Boolean) As Long
        Dim lngCount As Long = 0
        If Not pForce AndAlso 0 = CLngNull(clsDataAccess.GetFieldValue(Of Long)("blnDownloadOnLoad", CurrentDatabase, "SELECT blnDownloadOnLoad FROM tblPlaybackSettings WHERE strUserName=@user", New Dictionary(Of String, Object) From {{"@user", MyGlobals.Username}})) Then Return 0

        For Each dr As DataRow In DictationTable.Select("blnDeleted=0")
            Dim strFile As String = CStrNull(dr("strFile"), "")
            If strFile = "" OrElse File.Exists(MyGlobals.Path.Audio & strFile) Then Continue For
            If DownloadAudioFile(MyGlobals.Path.Audio & strFile) Then lngCount += 1
        Next
        Return lngCount
    End Function
#End Region

    ''' <summary>
    ''' Asks the date range and returns the transcription report of the current user's sessions in
    ''' it, with the totals; Nothing when the range is cancelled.
    ''' </summary>
    Public Shared Function PrintTranscriptionReport() As Object
        Dim lstDates As List(Of Date) = ucReportDateSelect.GetDateRange()
        If lstDates.Count < 2 Then Return Nothing

        Dim dt As DataTable = clsDataAccess.GetDT(CurrentDatabase, _
            "SELECT dteStartTime, dteEndTime, lngCharTotal, lngTotalLine, lngTotalWord FROM tblDictation_Session " & _
            "WHERE strUserName=@user AND dteStartTime >= @from AND dteStartTime < @to ORDER BY dteStartTime", _
            New Dictionary(Of String, Object) From {{"@user", MyGlobals.Username}, {"@from", lstDates(0).Date}, {"@to", lstDates(1).Date.AddDays(1)}})

        Dim sb As New Text.StringBuilder
        Dim lngChars, lngLines, lngWords As Long
        Dim strRow As String = "{0,-20} {1,-20} {2,12} {3,8} {4,8}"
        sb.AppendLine("TRANSCRIPTION REPORT - " & MyGlobals.Username)
        sb.AppendLine(String.Format("{0:d} to {1:d}", lstDates(0), lstDates(1)))
        sb.AppendLine()
        sb.AppendLine(String.Format(strRow, "Session Start", "Session End", "Characters", "Lines", "Words"))
        For Each dr As DataRow In dt.Rows
            sb.AppendLine(String.Format(strRow, CDateNull(dr("dteStartTime")).ToString("g"), CDateNull(dr("dteEndTime")).ToString("g"), _
                                        CLngNull(dr("lngCharTotal")), CLngNull(dr("lngTotalLine")), CLngNull(dr("lngTotalWord"))))
            lngChars += CLngNull(dr("lngCharTotal"))
            lngLines += CLngNull(dr("lngTotalLine"))
            lngWords += CLngNull(dr("lngTotalWord"))
        Next
        sb.AppendLine()
        sb.AppendLine(String.Format(strRow, "Totals (" & dt.Rows.Count & " sessions)", "", lngChars, lngLines, lngWords))
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The pedal software reads the assignments from the user's INI file: the user's rows in the
    ''' database are written to it, or, when the database holds none, the INI's are inserted.
    ''' </summary>
    Public Shared Sub ReconcileDatabaseAndINI()
        Dim params As New Dictionary(Of String, Object) From {{"@user", MyGlobals.Username}}
        Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.qualafen, "SELECT * FROM tblPedalAssignments WHERE strUserName=@user ORDER BY lngPedalAssignID", params)

        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                WriteUserIniValue(PEDAL_SECTION, [Enum].GetName(GetType(eAssignmentTypes), CIntNull(dr("lngAssignmentType"))), _
                                  String.Join(",", CIntNull(dr("lngLeftButtonKey")), CIntNull(dr("lngCenterButtonKey")), CIntNull(dr("lngRightButtonKey"))))
            Next
        Else
            For Each eType As eAssignmentTypes In [Enum].GetValues(GetType(eAssignmentTypes))
                Dim strKeys() As String = ReadUserIniValue(PEDAL_SECTION, eType.ToString, "", False).Split(","c)
                If strKeys.Length < 3 Then Continue For
                clsDataAccess.SQLExecCmd(clsDataAccess.enumDatabaseRef.qualafen, _
                    "INSERT INTO tblPedalAssignments (strUserName, lngAssignmentType, lngLeftButtonKey, lngCenterButtonKey, lngRightButtonKey) VALUES (@user, @type, @left, @center, @right)", _
                    New Dictionary(Of String, Object) From {{"@user", MyGlobals.Username}, {"@type", CInt(eType)}, {"@left", CIntNull(strKeys(0))}, {"@center", CIntNull(strKeys(1))}, {"@right", CIntNull(strKeys(2))}})
            Next
        End If
    End Sub

End Class
