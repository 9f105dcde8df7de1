' Saves transcription work for the ucPlayLite control and refreshes its cached dictation, user and
' patient tables. A save takes word and line counts from the typing box and updates the session
' totals row first, because its character total subtracts the text last stored on the dictation.
' It then writes the modified cached dictation rows with parameterized updates and, on submit,
' recomputes the narrative plan's finished flag. A refresh starts from the new-dictation
' notification label, which a player stop or the global DictationUpdated event makes visible.
' RefreshData records the filter and grid selection, RefreshTables merges fresh query results into
' the cached tables in place, and the selection is then put back by position.
Imports qualafen.data
Imports qualafen.data.DllDeclarations
Imports qualafen.data.clsDataAccess
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.components
Imports qualafen.data.MessageEventArgs
Imports qualafen.presentation.zalravio.clsZalravio
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.Data

Imports DData = qualafen.data.DllDeclarations.MyData
Imports Microsoft.VisualBasic.ControlChars
Imports System.Text.RegularExpressions

Partial Public Class ucPlayLite
    Inherits ucUserControl

#Region "Class Level Variables"
#End Region

#Region "Controls"
#End Region

#Region "Update Functions/Procs"

    ''' <summary>
    ''' Adds the current dictation's figures to the session row and moves its end time forward. The
    ''' line and word totals add the dictation's full current counts to the stored ones, so a
    ''' session at 500 words whose dictation now holds 40 words is stored as 540. Call this before
    ''' the new text is written to tblDictation, as Save does, or the character total subtracts the
    ''' new text instead of the old.
    ''' </summary>
    Friend Shared Sub UpdateDictationSesions(ByVal plngSessionID As Long, ByVal plngDictID As Long, ByVal pTypeIn As TextBoxBase, ByVal plngCountType As Long, ByVal pCharsPerLine As Integer)
        Try
            Dim sSQL As String
            Dim drSession, drDict As DataRow
            Dim dtSession, dtDict As DataTable
            Dim lngCharTotal As Long
            Dim lngOldLineTotal, lngCurrDictLineTotal, lngNewLineTotal As Long
            Dim lngOldTotalWord, lngDictTotalWord, lngTotalWord As Long
            ' The session row is keyed by plngSessionID. If the row is missing, the user is
            ' warned and nothing is saved.
            dtSession = clsDataAccess.GetDT(CurrentDatabase, "SELECT * FROM tblDictation_Session WHERE autkey=" & plngSessionID)
            If dtSession Is Nothing OrElse dtSession.Rows.Count < 1 Then
                MessageBox.Show("Unable to save session totals. Please restart your transcription session.", MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The dictation plngDictID's saved strTypedIn is what the character total subtracts.
            dtDict = clsDataAccess.GetDT(CurrentDatabase, String.Format("SELECT * FROM tblDictation WHERE lngDictID={0}", plngDictID))
            If dtDict Is Nothing OrElse dtDict.Rows.Count < 1 Then
                MessageBox.Show("Unable to save session totals. Please restart your transcription session.", MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            drSession = dtSession.Rows(0)   'should only be one row
            drDict = dtDict.Rows(0)         'should only be one row
            ' Example for the character total: a session total of 1000, with 300 trimmed
            ' characters now typed and 120 characters saved earlier for this dictation, gives 1000
            ' + 300 - 120 = 1180.
            'lngCharTotal means (the old total character count) + (characters typed in this current dictation) - (characters typed in before previous save)
            lngCharTotal = CLngNull(drSession.Item("lngCharTotal")) + pTypeIn.Text.Trim.Length - CStrNull(drDict.Item("strTypedIn")).Length
            'determine total number of lines for the dictation; this will determine total number of lines for the session
            lngCurrDictLineTotal = CLngNull(pTypeIn.Text.Trim.Length / pCharsPerLine)
            lngOldLineTotal = CLngNull(drSession.Item("lngTotalLine"))
            lngNewLineTotal = lngOldLineTotal + lngCurrDictLineTotal
            lngDictTotalWord = GetWordCount(pTypeIn)
            lngOldTotalWord = CLngNull(drSession.Item("lngTotalWord"))
            lngTotalWord = lngOldTotalWord + lngDictTotalWord
            ' Numeric values are concatenated straight into the statement, and dteEndTime uses the
            ' "s" pattern (yyyy-MM-ddTHH:mm:ss). lngCountType receives whatever the caller passes;
            ' Save passes the count-type combo's index.
            sSQL = "UPDATE tblDictation_Session SET lngCharTotal=" & lngCharTotal & _
                ",lngCountType=" & plngCountType & _
                ",lngTotalLine=" & lngNewLineTotal & _
                ",lngTotalWord=" & lngTotalWord & _
                ",dteEndTime='" & SysNow().ToString("s") & _
                "'WHERE autkey=" & plngSessionID
            clsDataAccess.SQLExecCmd(CurrentDatabase, sSQL)

            DestroyDataTable(dtSession)
            DestroyDataTable(dtDict)
            drSession = Nothing
            drDict = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the plan's blnTranscriptionFinished flag on each call. It is 1 when no dictated
    ''' detail row has a dictation still untranscribed, otherwise 0. With p_Archived the detail rows
    ''' come from tblNarr_Plan_Detail_Archived. Example: three dictated details, one with
    ''' blnTranscribed = 0, count 1 and store 0. A plan with no dictated details counts 0 and is
    ''' marked finished.
    ''' </summary>
    Friend Shared Sub UpdateNarrativeTranscriptionFinished(ByVal plngPlanID As Long, Optional ByVal p_Archived As Boolean = False)

        Try
            Dim strSQL As String
            Dim lngCount As Long = 0

            strSQL = "SELECT COUNT(d.lngDictID) as DictCount" & _
                    " FROM tblNarr_Plan_Detail" & CStrNull(IIf(p_Archived, "_Archived", ""), "") & " npd" & _
                    " JOIN tblDictation d" & _
                    " ON npd.lngDictID=d.lngDictID" & _
                    " WHERE npd.lngDictID = d.lngDictID" & _
                    " AND npd.blnDictated = 1" & _
                    " AND d.blnTranscribed = 0" & _
                    " AND npd.lngPlanID = " & plngPlanID

            lngCount = CLngNull(GetFieldValue("DictCount", CurrentDatabase, strSQL))
            strSQL = "UPDATE tblNarr_Plan" & _
                    " SET blnTranscriptionFinished="

            If lngCount = 0 Then
                strSQL = strSQL & "1 "
            Else
                strSQL = strSQL & "0 "
            End If

            strSQL = strSQL & "WHERE lngPlanID=" & plngPlanID
            SQLExecCmd(CurrentDatabase, strSQL)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counts runs of non-whitespace characters, so punctuation stays with its word and a lone mark
    ''' counts as a word: "Pt is  stable ." gives 4. Empty or all-whitespace text gives 0.
    ''' </summary>
    Friend Shared Function GetWordCount(ByVal pTypeIn As TextBoxBase) As Long
        Try
            Return Regex.Matches(pTypeIn.Text, "[\S]+").Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Estimates printed lines from the trimmed character count rather than from the typed line
    ''' breaks. Math.Round uses banker's rounding, so 200 characters at 80 per line (2.5) give 2,
    ''' while 205 (2.5625) give 3. Example: 205 characters in text with one empty line return 3 - 1
    ''' - 1 = 1.
    ''' </summary>
    Friend Shared Function GetLineCount(ByVal pTypeIn As TextBoxBase, ByVal pCharsPerLine As Integer) As Long
        Try
            Dim intTotalLine As Integer = 0
            intTotalLine = CIntNull(Math.Round(pTypeIn.Text.Trim.Length / pCharsPerLine))
            ' Text shorter than half a line rounds to 0 and returns here before blank lines are
            ' counted; for example, 30 characters at 80 per line give 0.375.
            If intTotalLine <= 0 Then
                Return 0
            End If
            Dim intTotalBlankLines As Integer = 0
            For Each l As String In pTypeIn.Lines
                If l = "" Then intTotalBlankLines += 1
            Next
            ' One line is subtracted, plus one for each line that is exactly empty, down to 0. Lines
            ' holding only spaces are not counted as blank.
            Return Math.Max(intTotalLine - 1 - intTotalBlankLines, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Writes the typed text and its counts to the database and updates the session totals; with
    ''' pSubmit the dictation is also marked transcribed and its narrative plan finished when no
    ''' dictation of it is left untranscribed.
    ''' </summary>
    Private Sub Save(ByVal pSubmit As Boolean)
        Try
            ' With no current row nothing is saved, not even the session totals.
            If DictationBinding.Current Is Nothing Then Exit Sub
            Dim drv As DataRowView = CType(DictationBinding.Current, DataRowView)

            ' The session totals subtract the text saved before, so they are updated first.
            UpdateDictationSesions(m_lngSessionID, CLngNull(drv("lngDictID")), tbTypeIn, cboCountType.SelectedIndex, CharsPerLine)

            ' The stored line count comes from GetLineCount, which rounds and subtracts blank
            ' lines, so it can differ from the line figure just added to the session.
            m_lngWordCount = GetWordCount(tbTypeIn)
            m_lngLineCount = GetLineCount(tbTypeIn, CharsPerLine)
            drv("lngWordCount") = m_lngWordCount
            drv("lngLineCount") = m_lngLineCount
            If pSubmit Then drv("blnTranscribed") = 1
            ' EndEdit commits the pending edits on the current row before the changed rows are
            ' collected and written.
            DictationBinding.EndEdit()
            RecordDictationChanges()
            cboCountType_SelectedValueChanged(Me, New EventArgs)

            ' The plan check runs after the changed rows are written, so a submitted dictation
            ' whose row has been stored no longer counts as untranscribed. A plan ID of 0 or less
            ' means no plan, and nothing is updated.
            If pSubmit Then
                Dim lngPlanID As Long = GetNarrPlanID(CLngNull(drv("lngDictID")), CStrNull(drv("strForm")), CStrNull(drv("strNarrType")))
                If lngPlanID > 0 Then UpdateNarrativeTranscriptionFinished(lngPlanID)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the changed dictation rows (typed text, counts, transcribed, deleted) to tblDictation.
    ''' </summary>
    Friend Shared Sub RecordDictationChanges()
        Try
            ' GetChanges returns Nothing when no row is in the Modified state; rows that are only
            ' Added or Deleted are never written by this loop.
            Dim dt As DataTable = clsZalravio.DictationTable.GetChanges(DataRowState.Modified)
            If dt Is Nothing Then Exit Sub

            For Each dr As DataRow In dt.Rows
                SQLExecCmd(CurrentDatabase, _
                    "UPDATE tblDictation SET strTypedIn=@text, lngWordCount=@words, lngLineCount=@lines, blnTranscribed=@transcribed, blnDeleted=@deleted WHERE lngDictID=@id", _
                    New Dictionary(Of String, Object) From {{"@text", CStrNull(dr("strTypedIn"))}, {"@words", CLngNull(dr("lngWordCount"))}, {"@lines", CLngNull(dr("lngLineCount"))}, _
                                                            {"@transcribed", CBit(dr("blnTranscribed"))}, {"@deleted", CBit(dr("blnDeleted"))}, {"@id", CLngNull(dr("lngDictID"))}})
            Next
            ' AcceptChanges runs only after every update has succeeded. If one update throws, the
            ' rows stay Modified and are all written again on the next call. It also marks every
            ' other row, Added or Deleted ones included, as accepted.
            clsZalravio.DictationTable.AcceptChanges()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts the transcription session row whose totals each save updates, and returns its autkey.
    ''' </summary>
    Friend Shared Function StartSession() As Long
        Try
            ' Start and end times begin equal, and UpdateDictationSesions moves dteEndTime on each
            ' save. The totals columns are not set here; that method reads them back through
            ' CLngNull.
            Return GetFieldValue(Of Long)("autkey", CurrentDatabase, _
                "INSERT INTO tblDictation_Session (strUserName, dteStartTime, dteEndTime) VALUES (@user, @start, @start) RETURNING autkey", _
                New Dictionary(Of String, Object) From {{"@user", MyGlobals.Username}, {"@start", SysNow()}})
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The caption is changed with Replace, so other words in it are kept and a repeated call in
    ''' the same state changes nothing. While media plays or has ended, the GUI goes into pause mode
    ''' with the Play image; any other state sets play mode with the Pause image.
    ''' </summary>
    Private Sub UpdatePlayPauseButton()
        Try
            Select Case mPlayer.playState
                Case WMPLib.WMPPlayState.wmppsPlaying, WMPLib.WMPPlayState.wmppsMediaEnded
                    GUIMode(eGuiMode.pause)
                    Me.btnPlay.Text = Me.btnPlay.Text.Replace("Pause", "Play")
                    btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Play3)
                Case Else
                    GUIMode(eGuiMode.play)
                    Me.btnPlay.Text = Me.btnPlay.Text.Replace("Play", "Pause")
                    btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Pause3)
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Leaving the typing box only refreshes the counts on the bound row. Nothing reaches the
    ''' database until a save writes the modified rows. Errors are logged, not thrown, as in the
    ''' other handlers here.
    ''' </summary>
    Private Sub tbTypeIn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTypeIn.Leave
        Try

            If DictationBinding.Current Is Nothing Then Exit Sub

            Dim drv As DataRowView = DictationBinding.Current

            Dim lngLineCount As Long = GetLineCount(tbTypeIn, CharsPerLine)
            Dim lngWordCount As Long = GetWordCount(tbTypeIn)

            With drv
                .Item("lngLineCount") = lngLineCount
                .Item("lngWordCount") = lngWordCount
            End With

            DictationBinding.EndEdit()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub mPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles mPlayer.PlayStateChange
        Try
            Select Case e.newState
                Case WMPLib.WMPPlayState.wmppsMediaEnded
                    UpdatePlayPauseButton()
                    ' Assigning the URL its own value reloads the finished media so it can be
                    ' played again from the start.
                    mPlayer.URL = mPlayer.URL
                Case WMPLib.WMPPlayState.wmppsStopped
                    ' A stop raises the same handler as the global DictationUpdated event, which
                    ' only shows the notification label.
                    OnDictationUpdated(Me, New MessageEventArgs.GeneralMessageEventArgs(clsGlobalEvents.eMessageType.DictationUpdated))
            End Select
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub OnDictationUpdated(ByVal sender As Object, ByVal e As MessageEventArgs.GeneralMessageEventArgs) Handles GlobalEvents.DictationUpdated
        Try
            Me.tssNewDictNotification.Visible = True
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub tssNewDictNotification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssNewDictNotification.Click
        Try
            ' RefreshData returns True or throws. The label therefore stays visible only when the
            ' refresh fails and the error is logged.
            If RefreshData() Then
                Me.tssNewDictNotification.Visible = False
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub
#End Region

#Region "Functions/Procedures"
    ''' <summary>
    ''' Merges the fresh query results into the cached tables in place: the dictations, and the
    ''' users and patients of pDataSet. Existing rows are updated and new rows are appended. For
    ''' users and patients, rows missing from the query are also removed; dictations are never
    ''' removed here.
    ''' </summary>
    Friend Shared Sub RefreshTables(ByVal pDataSet As DataSet)
        Dim ppw As frmPleaseWait = Nothing
        Try

            ' The wait form expects 25 steps. That matches the PerformStep calls when the
            ' dictation, user and patient tables are all present (8 + 2 + 7 + 1 + 7); fewer steps
            ' run when any of them is absent.
            ppw = frmPleaseWait.ShowCalculatedReturnInstance("Refreshing ZalraVio for newly add dictations...", 25)

            'diciation
            If Not clsZalravio._ds Is Nothing AndAlso clsZalravio._ds.Tables.Contains("tblDictation") Then

                ppw.PerformStep()
                Dim dtNew As DataTable = clsDataAccess.GetDT(CurrentDatabase, GetTransactionTableString(True))

                ' Seeding with "0" keeps the IN and NOT IN filters below syntactically valid when
                ' the cache has no rows.
                Dim lstOriginal As New List(Of String) From {"0"}
                Dim lstNew As New List(Of String)

                ppw.PerformStep()
                'get new ids
                For Each drOrig As DataRow In clsZalravio._ds.Tables("tblDictation").Rows
                    lstOriginal.Add(CStrNull(drOrig.Item("lngDictID"), ""))
                Next
                ppw.PerformStep()

                ppw.PerformStep()
                ' Only fresh rows that are already cached and still untranscribed in the query
                ' result overwrite the cache. A cached row whose fresh copy is transcribed keeps
                ' its old values.
                Dim drsExisting As DataRow() = dtNew.Select("lngDictID IN (" & Join(lstOriginal.ToArray(), ",") & ") AND blnTranscribed =0")

                For Each drExisting As DataRow In drsExisting

                    Dim drOld As DataRow = clsZalravio._ds.Tables("tblDictation").Select(String.Format("lngDictID={0}", CIntNull(drExisting("lngDictID"), 0)))(0)
                    If CIntNull(drOld.Item("lngDictID"), 0) = CIntNull(drExisting.Item("lngDictID"), 0) Then

                        ' The copy walks the cached table's columns, so the fresh query must
                        ' return every one of them; the key column is skipped.
                        For intIdx As Integer = 0 To drOld.Table.Columns.Count - 1
                            Dim strColumnName As String = drOld.Table.Columns.Item(intIdx).ColumnName

                            If strColumnName.ToLower = "lngdictid" Then Continue For

                            drOld.Item(strColumnName) = drExisting.Item(strColumnName)
                        Next

                    Else
                        ' A key mismatch ends the whole update loop, not just this row.
                        Exit For
                    End If
                Next
                ppw.PerformStep()

                Dim drsNew As DataRow() = dtNew.Select("lngDictID NOT IN (" & Join(lstOriginal.ToArray(), ",") & ")")

                For Each drNew As DataRow In drsNew
                    clsZalravio._ds.Tables("tblDictation").Rows.Add(clsSharedMethod.createRowClone(drNew, clsZalravio._ds.Tables("tblDictation").NewRow))
                    drNew.AcceptChanges()
                Next
                ' AcceptChanges marks every merged row Unchanged, so RecordDictationChanges will
                ' not write refreshed values back. A cached edit not yet saved also stops counting
                ' as Modified.
                clsZalravio._ds.Tables("tblDictation").AcceptChanges()
                ppw.PerformStep()

                'get new ids
                For Each drNow As DataRow In dtNew.Rows
                    lstNew.Add(CStrNull(drNow("lngDictID"), ""))
                Next
                ppw.PerformStep()

                ppw.PerformStep()

            End If

            ppw.PerformStep()
            ppw.PerformStep()

            If Not pDataSet Is Nothing Then

                'users
                If pDataSet.Tables.Contains(TNAME_USERS) Then

                    ppw.PerformStep()
                    Dim dtNew As DataTable = clsDataAccess.GetDT(CurrentDatabase, DictationUsersSQLString())

                    Dim lstOriginal As New List(Of String)
                    Dim lstNew As New List(Of String)

                    ppw.PerformStep()
                    'get new ids
                    For Each drOrig As DataRow In pDataSet.Tables(TNAME_USERS).Rows
                        ' Quotes are doubled to escape them inside the DataTable.Select filter, so
                        ' a'b becomes 'a''b'. The IN list below starts with an empty name so it is
                        ' never empty.
                        lstOriginal.Add(CStrNull(drOrig.Item("sUserName"), "").Replace("'", "''"))
                    Next
                    ppw.PerformStep()

                    Dim drsExisting As DataRow() = dtNew.Select("sUserName IN ('','" & Join(lstOriginal.ToArray(), "','") & "')")

                    For Each drExisting As DataRow In drsExisting

                        Dim drOld As DataRow = pDataSet.Tables(TNAME_USERS).Select(String.Format("sUserName='{0}'", CStrNull(drExisting.Item("sUserName"), "").Replace("'", "''")))(0)
                        If CStrNull(drOld.Item("sUserName"), "") = CStrNull(drExisting.Item("sUserName"), "") Then

                            For intIdx As Integer = 0 To drOld.Table.Columns.Count - 1
                                Dim strColumnName As String = drOld.Table.Columns.Item(intIdx).ColumnName

                                If strColumnName.ToLower = "susername" Then Continue For

                                drOld.Item(strColumnName) = drExisting.Item(strColumnName)
                            Next

                        Else
                            Exit For
                        End If
                    Next
                    ppw.PerformStep()

                    ' With no cached users this becomes NOT IN (''), so every fresh user except
                    ' one with an empty name is appended.
                    Dim drsNew As DataRow() = dtNew.Select("sUserName NOT IN ('" & Join(lstOriginal.ToArray(), "','") & "')")

                    For Each drNew As DataRow In drsNew
                        pDataSet.Tables(TNAME_USERS).Rows.Add(clsSharedMethod.createRowClone(drNew, pDataSet.Tables(TNAME_USERS).NewRow))
                        drNew.AcceptChanges()
                    Next
                    pDataSet.Tables(TNAME_USERS).AcceptChanges()
                    ppw.PerformStep()

                    'get new ids
                    For Each drNow As DataRow In dtNew.Rows
                        lstNew.Add(CStrNull(drNow("sUserName"), "").Replace("'", "''"))
                    Next
                    ppw.PerformStep()

                    'delete removed ids
                    drsNew = pDataSet.Tables(TNAME_USERS).Select("sUserName NOT IN ('" & Join(lstNew.ToArray(), "','") & "')")
                    ' Cached users missing from the fresh query are removed. Delete followed by
                    ' AcceptChanges takes each row out of the table rather than leaving it in the
                    ' Deleted state.
                    For Each drDelete As DataRow In drsNew
                        drDelete.Delete()
                        drDelete.AcceptChanges()
                    Next

                    ppw.PerformStep()

                End If

                ppw.PerformStep()
                If pDataSet.Tables.Contains(TNAME_PATIENTS) Then

                    ppw.PerformStep()
                    Dim dtNew As DataTable = clsDataAccess.GetDT(CurrentDatabase, DictationPatientsSQLString())

                    ' Both lists are seeded with "0". Besides keeping the filters valid, this
                    ' means a cached patient whose autkey is 0 is never deleted.
                    Dim lstOriginal As New List(Of String) From {"0"}
                    Dim lstNew As New List(Of String) From {"0"}

                    ppw.PerformStep()
                    'get new ids
                    For Each drOrig As DataRow In pDataSet.Tables(TNAME_PATIENTS).Rows
                        lstOriginal.Add(CStrNull(drOrig.Item("autkey"), ""))
                    Next
                    ppw.PerformStep()

                    Dim drsExisting As DataRow() = dtNew.Select("autkey IN (" & Join(lstOriginal.ToArray(), ",") & ")")

                    For Each drExisting As DataRow In drsExisting

                        Dim drOld As DataRow = pDataSet.Tables(TNAME_PATIENTS).Select(String.Format("autkey={0}", CIntNull(drExisting.Item("autkey"), 0)))(0)
                        If CStrNull(drOld.Item("autkey"), "") = CStrNull(drExisting.Item("autkey"), "") Then

                            For intIdx As Integer = 0 To drOld.Table.Columns.Count - 1
                                Dim strColumnName As String = drOld.Table.Columns.Item(intIdx).ColumnName

                                If strColumnName.ToLower = "autkey" Then Continue For

                                drOld.Item(strColumnName) = drExisting.Item(strColumnName)
                            Next
                            ' Unlike the dictation and user tables, each updated patient row is
                            ' accepted as soon as its columns are copied.
                            drOld.AcceptChanges()

                        Else
                            Exit For
                        End If
                    Next
                    ppw.PerformStep()

                    Dim drsNew As DataRow() = dtNew.Select("autkey NOT IN (" & Join(lstOriginal.ToArray(), ",") & ")")

                    For Each drNew As DataRow In drsNew
                        pDataSet.Tables(TNAME_PATIENTS).Rows.Add(clsSharedMethod.createRowClone(drNew, pDataSet.Tables(TNAME_PATIENTS).NewRow))
                        drNew.AcceptChanges()
                    Next
                    pDataSet.Tables(TNAME_PATIENTS).AcceptChanges()
                    ppw.PerformStep()

                    'get new ids
                    For Each drNow As DataRow In dtNew.Rows
                        lstNew.Add(CStrNull(drNow("autkey"), ""))
                    Next
                    ppw.PerformStep()

                    'delete removed ids
                    drsNew = pDataSet.Tables(TNAME_PATIENTS).Select("autkey NOT IN (" & Join(lstNew.ToArray(), ",") & ")")
                    ' Patients follow the same removal rule as users, keyed on autkey.
                    For Each drDelete As DataRow In drsNew
                        drDelete.Delete()
                        drDelete.AcceptChanges()
                    Next
                    pDataSet.Tables(TNAME_PATIENTS).AcceptChanges()
                    ppw.PerformStep()

                End If

            End If

            ppw.CloseMe()

        Catch ex As Exception
            ' The wait form is closed on a failed merge too.
            If Not ppw Is Nothing Then ppw.CloseMe()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Merges the fresh query results into the cached tables (RefreshTables). Afterwards the
    ''' previous filter and grid selection are restored. It returns True or throws.
    ''' </summary>
    Private Function RefreshData() As Boolean
        Try

            ' The filter kind and combo position are recorded before the merge and restored by
            ' position afterwards. If the merge adds or removes entries ahead of the selected one,
            ' the same index names a different user, patient or narrative type.
            Dim intTypeFilter As Integer = GetCurrentTypeFilter()
            Dim intCurrentIndex As Integer = GetCurrentTypeSelectedIndex(intTypeFilter)

            Dim intLastSelectedRowIndex As Integer = 0
            ' An empty grid keeps index 0.
            If dgvTrans.RowCount > 0 Then intLastSelectedRowIndex = dgvTrans.SelectedIndex

            RefreshTables(_ds)

            ' When no filter was active (0), no radio button or combo is reset.
            Select Case intTypeFilter
                Case eFilterTypes.User
                    Me.rdoUser.Checked = True
                    Me.cboUsers.SelectedIndex = intCurrentIndex
                Case eFilterTypes.Patient
                    Me.rdoPatient.Checked = True
                    Me.cboPatients.SelectedIndex = intCurrentIndex
                Case eFilterTypes.Narrative
                    Me.rdoNarrType.Checked = True
                    Me.cboNarrType.SelectedIndex = intCurrentIndex
            End Select

            ' The previous selection is reselected only when the grid still has a row at that index.
            If Me.dgvTrans.RowCount > intLastSelectedRowIndex Then Me.dgvTrans.SelectedIndex = intLastSelectedRowIndex

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Radio buttons are tested in the order user, patient, narrative, and the first checked one
    ''' wins. 0 means none is checked.
    ''' </summary>
    Private Function GetCurrentTypeFilter() As Integer
        Try
            Select Case True
                Case rdoUser.Checked
                    Return eFilterTypes.User
                Case Me.rdoPatient.Checked
                    Return eFilterTypes.Patient
                Case Me.rdoNarrType.Checked
                    Return eFilterTypes.Narrative
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Any filter value other than the three kinds returns 0, the same value RefreshData passes
    ''' over when restoring.
    ''' </summary>
    Private Function GetCurrentTypeSelectedIndex(ByVal pTypeFilter As Integer) As Integer
        Try
            Select Case pTypeFilter
                Case eFilterTypes.User
                    Return Me.cboUsers.SelectedIndex
                Case eFilterTypes.Patient
                    Return Me.cboPatients.SelectedIndex
                Case eFilterTypes.Narrative
                    Return Me.cboNarrType.SelectedIndex
                Case Else
                    Return 0
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

End Class
