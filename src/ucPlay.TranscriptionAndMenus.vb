Imports qualafen.data
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.components

''' <summary>
''' ucPlay's transcription: typing with corrections and the spell checker, the counts, Save and
''' Save and Submit; the grid's menu (refresh, delete), the new-dictations notice, the utilities
''' menu and the report.
''' </summary>
Partial Public Class ucPlay
    Inherits qualafen.data.components.ucUserControl

#Region " Transcription "

    ''' <summary>
    ''' Writes the typed text and its counts to the database and updates the session totals; with
    ''' pSubmit the dictation is also marked transcribed and its narrative plan finished when no
    ''' dictation of it is left untranscribed.
    ''' </summary>
    Private Sub Save(ByVal pSubmit As Boolean)
        Try
            If DictationBinding.Current Is Nothing Then Exit Sub
            Dim drv As DataRowView = CType(DictationBinding.Current, DataRowView)

            ' The session totals subtract the text saved before, so they are updated first.
            ucPlayLite.UpdateDictationSesions(m_lngSessionID, CLngNull(drv("lngDictID")), rtbTypeIn, cboCountType.SelectedIndex, CharsPerLine)

            StoreCounts(drv)
            If pSubmit Then drv("blnTranscribed") = 1
            DictationBinding.EndEdit()
            ucPlayLite.RecordDictationChanges()
            cboCountType_SelectedValueChanged(Me, New EventArgs)

            If pSubmit Then
                Dim lngPlanID As Long = ucPlayLite.GetNarrPlanID(CLngNull(drv("lngDictID")), CStrNull(drv("strForm")), CStrNull(drv("strNarrType")))
                If lngPlanID > 0 Then ucPlayLite.UpdateNarrativeTranscriptionFinished(lngPlanID)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counts the words and lines of the transcription into the fields and the dictation row pdrv.
    ''' </summary>
    Private Sub StoreCounts(ByVal pdrv As DataRowView)
        Try
            m_lngWordCount = ucPlayLite.GetWordCount(rtbTypeIn)
            m_lngLineCount = ucPlayLite.GetLineCount(rtbTypeIn, CharsPerLine)
            pdrv("lngWordCount") = m_lngWordCount
            pdrv("lngLineCount") = m_lngLineCount
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Save(False)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub btnSaveAndSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndSubmit.Click
        Try
            Save(True)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the word or the line count, as the combo says.
    ''' </summary>
    Private Sub cboCountType_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountType.SelectedValueChanged
        Try
            If m_blnLoading Then Exit Sub
            If cboCountType.SelectedValue Is Nothing Then Exit Sub

            If CType(cboCountType.SelectedValue, clsZalravio.eCountType) = clsZalravio.eCountType.Word Then
                txtWordCount.Text = m_lngWordCount.ToString
            ElseIf CType(cboCountType.SelectedValue, clsZalravio.eCountType) = clsZalravio.eCountType.Line Then
                txtWordCount.Text = m_lngLineCount.ToString
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the box stores the word and line counts in the dictation row.
    ''' </summary>
    Private Sub rtbTypeIn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbTypeIn.Leave
        Try
            If DictationBinding.Current Is Nothing Then Exit Sub

            StoreCounts(CType(DictationBinding.Current, DataRowView))
            DictationBinding.EndEdit()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the caret, except between the key down and key up of space or Enter, when
    ''' CaretPosition keeps the end of the typed word.
    ''' </summary>
    Private Sub rtbTypeIn_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbTypeIn.SelectionChanged
        Try
            If Not m_blnStopCheck Then Me.CaretPosition = Me.rtbTypeIn.SelectionStart
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Space or Enter: before the key goes in, the caret is the end of the typed word, which
    ''' KeyUp checks.
    ''' </summary>
    Private Sub rtbTypeIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbTypeIn.KeyDown
        Try
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Space Then
                Me.CaretPosition = Me.rtbTypeIn.SelectionStart
                m_blnStopCheck = True
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+F7 runs the spell checker's dialog on the transcription. Space or Enter corrects the
    ''' word just typed from the correction lists and, with the user's auto-capitalisation setting
    ''' on, capitalises the sentence starts (as ucSpellCheckTest does).
    ''' </summary>
    Private Sub rtbTypeIn_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbTypeIn.KeyUp
        Try
            If e.KeyCode = Keys.F7 AndAlso e.Control Then
                wSpell1.TextControlHWnd = rtbTypeIn.Handle.ToInt32
                wSpell1.ShowDialog = True
                wSpell1.Start()

            ElseIf e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Enter Then
                Dim intCaret As Integer = 0
                Dim strText As String = ucSpellCheckTest.CorrectTypedText(rtbTypeIn.Text, CaretPosition, rtbTypeIn.SelectionStart, m_dctCorrect, m_blnUseAutoCapitalization, intCaret)
                If strText <> rtbTypeIn.Text Then rtbTypeIn.Text = strText

                m_blnStopCheck = False
                rtbTypeIn.Select(intCaret, 0)
            End If
        Catch ex As Exception
            m_blnStopCheck = False
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

#Region " Grid Menu and Refresh "

    ''' <summary>
    ''' A right click on the grid offers "Refresh grid" and "Delete transcription".
    ''' </summary>
    Private Sub dgvTrans_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTrans.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim item1 As New MenuItem("Refresh grid")
                AddHandler item1.Click, AddressOf OnMenuClick

                Dim item2 As New MenuItem("Delete transcription")
                AddHandler item2.Click, AddressOf OnDeleteTranscription

                Dim cntxtMenu As New ContextMenu(New MenuItem() {item1, item2})
                ' The cursor's screen position in the grid's coordinates.
                cntxtMenu.Show(dgvTrans, dgvTrans.PointToClient(Cursor.Position))
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub OnMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            RefreshData()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' After asking, marks the selected dictation deleted (so it leaves the grid) and deletes its
    ''' audio file; the row below takes its place.
    ''' </summary>
    Private Sub OnDeleteTranscription(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim strMessage As String

            With DictationBinding
                If .Current Is Nothing Then Exit Sub

                Dim pos As Integer = .Position
                Dim drview As DataRowView = CType(.Current, DataRowView)
                ' Taken before the row leaves the filtered view.
                Dim strFile As String = MyGlobals.Path.Audio & CStrNull(drview("strFile"), "")

                If CBit(drview("blnTranscribed")) = 0 Then
                    strMessage = "You are about to delete a dictation that has not been transcribed.||Do you wish to continue to delete the dictation?"
                Else
                    strMessage = "Are you sure you wish to delete this dictation?"
                End If

                ' Each "|" is a line break.
                If MessageBox.Show(strMessage.Replace("|", ControlChars.NewLine), MyGlobals.Msg, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    drview.CancelEdit()
                    .Position = pos
                    Exit Sub
                End If

                drview("blnDeleted") = 1
                ucPlayLite.DeleteAudioFile(strFile)

                .EndEdit()
                ucPlayLite.RecordDictationChanges()
                .Position = pos
            End With

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Merges new dictations, users and patients into the cached tables (ucPlayLite.RefreshTables)
    ''' and restores the filter option, its combo's choice and the grid's selection. Returns True
    ''' or throws.
    ''' </summary>
    Private Function RefreshData() As Boolean
        Try
            Dim intTypeFilter As Integer = GetCurrentTypeFilter()
            Dim intCurrentIndex As Integer = GetFilterCombo(intTypeFilter).SelectedIndex

            Dim intLastSelectedRowIndex As Integer = 0
            If dgvTrans.RowCount > 0 Then intLastSelectedRowIndex = dgvTrans.SelectedIndex

            ucPlayLite.RefreshTables(_ds)

            CheckFilterOption(intTypeFilter)
            GetFilterCombo(intTypeFilter).SelectedIndex = intCurrentIndex

            If dgvTrans.RowCount > intLastSelectedRowIndex Then dgvTrans.SelectedIndex = intLastSelectedRowIndex

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Shows the "New dictations available." link; the grid is refreshed when it is clicked.
    ''' </summary>
    Private Sub OnDictationUpdated(ByVal sender As Object, ByVal e As MessageEventArgs.GeneralMessageEventArgs) Handles GlobalEvents.DictationUpdated
        Try
            Me.tssNewDictNotification.Visible = True
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub tssNewDictNotification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssNewDictNotification.Click
        Try
            If RefreshData() Then
                Me.tssNewDictNotification.Visible = False
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

#Region " Utilities Menu and Report "

    ''' <summary>
    ''' The utilities menu: download all audio files, generate the report, playback settings. The
    ''' items are built anew for each strip: under Mono an item moved onto a second strip shows
    ''' blank and does nothing.
    ''' </summary>
    Private Sub lblMnuUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.Click
        Try
            LoadSettingsContextMenuItems()

            Dim mnuSettings As New ContextMenuStrip
            Dim loc As New Point((lblMnuUtil.Location.X) - 10, lblMnuUtil.Location.Y + 12)
            mnuSettings.Items.AddRange(New ToolStripItem() {m_menuItems(0), New ToolStripSeparator, m_menuItems(1), New ToolStripSeparator, m_menuItems(2)})
            mnuSettings.Show(lblMnuUtil.Parent, loc)

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub LoadSettingsContextMenuItems()
        Try
            ReDim m_menuItems(2)

            m_menuItems(0) = New ToolStripMenuItem("Download All Audio Files")
            AddHandler m_menuItems(0).Click, AddressOf ucPlayLite.OnDownloadAllAudio

            m_menuItems(1) = New ToolStripMenuItem("Generate Report")
            AddHandler m_menuItems(1).Click, AddressOf btnReport_Click

            m_menuItems(2) = New ToolStripMenuItem("Playback Settings")
            AddHandler m_menuItems(2).Click, AddressOf OnOpenPlaybackSettings
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub OnOpenPlaybackSettings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ModifyPlaybackSettings()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub lblMnuUtil_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.MouseEnter
        Try
            lblMnuUtil.BackColor = SystemColors.GradientInactiveCaption
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub lblMnuUtil_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.MouseLeave
        Try
            lblMnuUtil.BackColor = Color.Transparent
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Asks the date range and shows the transcription report of the user's sessions in it.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        Try
            clsReports.ViewDocument(clsZalravio.PrintTranscriptionReport, False, True)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

End Class
