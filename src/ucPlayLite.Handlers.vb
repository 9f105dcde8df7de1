' Drives a Windows Media Player control (mPlayer) for dictation playback, filters the dictation
' grid through DictationBinding, and reads plan and patient values from the database. Filter
' events write into sBindingFilter and then call BuildFilter, which rebuilds the binding source's
' row filter. Player buttons and track bars change position or settings, and UpdatePlayer copies
' the player's state back into the track bars and labels; the timer also calls UpdatePlayer on
' each tick. The m_blnLoading flag makes most handlers do nothing while the control is being
' filled, and m_blnChoosingFilter stops the three filter combos from re-entering one another. A
' change of grid selection reloads the counts, stops playback and loads FileName into the player
' through GUIMode.
Imports qualafen.data
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.components

Partial Public Class ucPlayLite
   Inherits qualafen.data.components.ucUserControl

#Region " vbCtl Code (BEGIN) "

#Region " Menu Click Events (Built-In Screen) "

   ''' <summary>
   ''' Moves back FastForwardRewindStep seconds and stops at 0. With a step of 5, position 3 goes to
   ''' 0 and position 12 goes to 7. When the player is playing, the seek is wrapped in pause and
   ''' play so playback resumes at the new spot; otherwise only the position changes.
   ''' </summary>
   Private Sub btnRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRewind.Click
      Try
         If mPlayer Is Nothing Then Exit Sub
         With mPlayer.Ctlcontrols
            If mPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
               .pause()
               If .currentPosition < FastForwardRewindStep Then   ' 8/7/2008 - 2301 - changed m_dblFFRewStep to only use constant
                  .currentPosition = 0
               Else
                  .currentPosition -= FastForwardRewindStep
               End If
               .play()
            Else
               If .currentPosition < FastForwardRewindStep Then   ' 8/7/2008 - 2301 - changed m_dblFFRewStep to only use constant
                  .currentPosition = 0
               Else
                  .currentPosition -= FastForwardRewindStep
               End If
            End If
         End With
      Catch ex As Exception
         ' Each event handler in this file logs its exception here instead of letting it escape to
         ' the form's message loop.
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' Moves forward FastForwardRewindStep seconds and stops at the media's duration. With a
   ''' duration of 60 and a step of 5, position 50 goes to 55, while position 57 has only 3 seconds
   ''' left, which is not more than 5, so it goes to 60. As with rewind, a playing file is paused
   ''' around the seek and resumed.
   ''' </summary>
   Private Sub btnFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFF.Click
      Try
         If mPlayer Is Nothing Then Exit Sub
         With mPlayer.Ctlcontrols
            If mPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
               .pause()
               If mPlayer.currentMedia.duration - .currentPosition > FastForwardRewindStep Then
                  .currentPosition += FastForwardRewindStep
               Else
                  .currentPosition = mPlayer.currentMedia.duration
               End If
               .play()
            Else
               If mPlayer.currentMedia.duration - .currentPosition > FastForwardRewindStep Then
                  .currentPosition += FastForwardRewindStep
               Else
                  .currentPosition = mPlayer.currentMedia.duration
               End If
            End If
         End With
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub


   ''' <summary>
   ''' The Boolean passed to Save is the only difference between this button and Save and Submit,
   ''' which passes True.
   ''' </summary>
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

   Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
      Try
         clsReports.ViewDocument(clsZalravio.PrintTranscriptionReport, False, True)
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' Playback settings are saved first. The timer is then stopped so its Tick no longer calls
   ''' UpdatePlayer, and the player reference is released before the host form closes.
   ''' </summary>
   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
      Try
        ClosingSavingPlaybackSettings()

        If tmr.Enabled Then tmr.Stop()
        If Not mPlayer Is Nothing Then mPlayer = Nothing

        ParentForm.Close()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

#End Region

#Region " Toolbar/Menu Click Events (Custom Screen) "

#Region " Filter Option Click Events "

   ''' <summary>
   ''' Shared by the three filter radio buttons, so only the combo for the checked option stays
   ''' enabled. Select Case True takes the first checked button; if none is checked, m_TypeFilter
   ''' keeps its last value. BuildFilter is not called here, so the new radio state only affects the
   ''' grid on the next BuildFilter call.
   ''' </summary>
   Private Sub rdoUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUser.CheckedChanged, rdoPatient.CheckedChanged, rdoNarrType.CheckedChanged
      Try
         cboUsers.Enabled = rdoUser.Checked
         cboPatients.Enabled = rdoPatient.Checked
         cboNarrType.Enabled = rdoNarrType.Checked

         Select Case True
            Case rdoUser.Checked
               m_TypeFilter = clsZalravio.eFilterTypes.User
            Case rdoPatient.Checked
               m_TypeFilter = clsZalravio.eFilterTypes.Patient
            Case rdoNarrType.Checked
               m_TypeFilter = clsZalravio.eFilterTypes.Narrative
         End Select

      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   Private Sub chkPedingTransOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPedingTransOnly.CheckedChanged
      Try
         If m_blnLoading Then Exit Sub

         ' The stored flag and the filter are changed together, so the pending-only clause is
         ' added or removed at once.
         sBindingFilter.blnPendingTransOnly = chkPedingTransOnly.Checked

         BuildFilter()

      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

#End Region

   ''' <summary>
   ''' Choosing a user resets the patient and narrative-type combos to their first entry, so only
   ''' one criterion is set at a time. A null selection is stored as "", which BuildFilter treats as
   ''' no user criterion.
   ''' </summary>
   Private Sub cboUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged
      Try
         If cboUsers.DataSource Is Nothing OrElse m_blnChoosingFilter Then Exit Sub
         ' Clearing the other combos must not run their handlers, which would clear this one.
         m_blnChoosingFilter = True
         If Not cboPatients.DataSource Is Nothing Then cboPatients.SelectedIndex = 0
         If Not cboNarrType.DataSource Is Nothing Then cboNarrType.SelectedIndex = 0
         m_blnChoosingFilter = False
         sBindingFilter.strUserName = CStrNull(cboUsers.SelectedValue, "")
         BuildFilter()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub
   Private Sub cboPatients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPatients.SelectedIndexChanged
      Try
         If cboPatients.DataSource Is Nothing OrElse m_blnChoosingFilter Then Exit Sub
         ' Clearing the other combos must not run their handlers, which would clear this one.
         m_blnChoosingFilter = True
         If Not cboUsers.DataSource Is Nothing Then cboUsers.SelectedIndex = 0
         If Not cboNarrType.DataSource Is Nothing Then cboNarrType.SelectedIndex = 0
         m_blnChoosingFilter = False
         ' Same pattern as the user combo; a null patient value becomes 0, and BuildFilter adds no
         ' patient clause for 0.
         sBindingFilter.lngPatID = CLngNull(cboPatients.SelectedValue, 0)
         BuildFilter()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub
   Private Sub cboNarrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNarrType.SelectedIndexChanged
      Try
         If cboNarrType.DataSource Is Nothing OrElse m_blnChoosingFilter Then Exit Sub
         ' Clearing the other combos must not run their handlers, which would clear this one.
         m_blnChoosingFilter = True
         If Not cboUsers.DataSource Is Nothing Then cboUsers.SelectedIndex = 0
         If Not cboPatients.DataSource Is Nothing Then cboPatients.SelectedIndex = 0
         m_blnChoosingFilter = False
         ' Same pattern again; an empty narrative type adds no clause in BuildFilter.
         sBindingFilter.strNarrType = CStrNull(cboNarrType.SelectedValue, "")
         BuildFilter()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' Shows the cached word or line count that matches the chosen count type; any other value
   ''' leaves the text box as it is. dgvTrans_SelectionChanged also calls this handler directly
   ''' after it refreshes both counts.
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
   ''' The track bar holds a percentage and the player rate is a multiplier, so 150 becomes a rate
   ''' of 1.5. m_PlaybackSpeed keeps the percentage.
   ''' </summary>
   Private Sub tbarSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarSpeed.ValueChanged
      Try
         If m_blnLoading Then Exit Sub
         lblPercentSpeed.Text = tbarSpeed.Value.ToString & "%"
         mPlayer.settings.rate = tbarSpeed.Value / 100
         m_PlaybackSpeed = tbarSpeed.Value
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   Private Sub tbarVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarVolume.ValueChanged
      Try
         If m_blnLoading Then Exit Sub
         lblVolPercent.Text = tbarVolume.Value.ToString & "%"
         ' The percentage goes to the player unchanged because the player's volume uses the same 0
         ' to 100 scale.
         mPlayer.settings.volume = tbarVolume.Value
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' UpdatePlayer sets this track bar's range to the media duration in seconds, so its Value is a
   ''' position in seconds. The seek always ends with play, so dragging while paused starts
   ''' playback. DoEvents lets the form repaint while the bar is dragged.
   ''' </summary>
   Private Sub tbarTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarTime.Scroll
      Try
         If m_blnLoading Then Exit Sub

         With mPlayer.Ctlcontrols
            .pause()
            .currentPosition = tbarTime.Value
            .play()
         End With
         UpdatePlayer()
         Application.DoEvents()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' Each tick refreshes the elapsed time, track position and labels from the player.
   ''' </summary>
   Private Sub TimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
      Try
         UpdatePlayer()
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' The menu is built again on every right click. Refresh grid goes to OnMenuClick and Delete
   ''' transcription goes to OnDeleteTranscription. The cursor's screen position is turned into grid
   ''' client coordinates because Show places the menu relative to dgvTrans.
   ''' </summary>
   Private Sub dgvTrans_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTrans.MouseUp
      Try
         If e.Button = MouseButtons.Right Then
            Dim cntxtMenu As ContextMenu

            Dim item1 As New MenuItem("Refresh grid")
            AddHandler item1.Click, AddressOf OnMenuClick

            Dim item2 As New MenuItem("Delete transcription")
            AddHandler item2.Click, AddressOf OnDeleteTranscription

            Dim mnuItems() As MenuItem = {item1, item2}
            cntxtMenu = New ContextMenu(mnuItems)

            ' Show the ContextMenu if the right mouse button was clicked.
            Dim translatexy As Point = dgvTrans.PointToClient(Cursor.Position)
            cntxtMenu.Show(dgvTrans, translatexy)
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
   ''' A delete is soft: blnDeleted is set to 1 on the current row, and BuildFilter's blnDeleted=0
   ''' clause keeps such rows out of the grid. The audio file is removed from disk as well. Choosing
   ''' No cancels the pending edit and restores the saved position. Choosing Yes commits the edit
   ''' with EndEdit, then calls RecordDictationChanges, then sets the position back to the saved
   ''' index.
   ''' </summary>
   Private Sub OnDeleteTranscription(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         Dim pos As Integer = 0
         Dim blnWarning As Boolean = False
         Dim strMessage As String = ""

         With DictationBinding
            If .Current Is Nothing Then Exit Sub

            pos = .Position
            Dim drview As DataRowView = CType(.Current, DataRowView)

            ' A dictation whose transcribed flag is 0 gets the longer warning.
            If CBit(drview("blnTranscribed")) = 0 Then
               strMessage = "You are about to delete a dictation that has not been transcribed.||Do you wish to continue to delete the dictation?"
            Else
               strMessage = "Are you sure you wish to delete this dictation?"
            End If

            ' Each "|" becomes a newline, so "||" leaves a blank line between the two sentences.
            Dim dlgRet As DialogResult = MessageBox.Show(strMessage.Replace("|", ControlChars.NewLine), clsZalravio.MyGlobals.Msg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlgRet = Windows.Forms.DialogResult.Yes Then
               drview("blnDeleted") = 1
               DeleteAudioFile(MyGlobals.Path.Audio & CStrNull(drview("strFile"), ""))
            Else
               drview.CancelEdit()
               DictationBinding.Position = pos
               Exit Sub
            End If

            drview = Nothing
            .EndEdit()
            RecordDictationChanges()
            .Position = pos
         End With

      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

   ''' <summary>
   ''' Shows a please-wait window while the file is deleted. Returns True when the file existed and
   ''' was deleted, and False when the delete threw. When the file does not exist, the window is
   ''' closed and the function ends without a Return, so it gives Boolean's default of False. Errors
   ''' outside the inner delete go to the caller.
   ''' </summary>
   Public Shared Function DeleteAudioFile(ByVal pFileName As String) As Boolean
      Dim pleaseWait As frmPleaseWait
      Try
         pleaseWait = frmPleaseWait.ShowTilClosedReturnInstance("Deleting " & pFileName, 1, True)

         If IO.File.Exists(pFileName) Then
            Try
               IO.File.Delete(pFileName)
            Catch ex As Exception
               pleaseWait.CloseMe()
               Return False
            End Try
            pleaseWait.CloseMe()
            Return True
         End If
         pleaseWait.CloseMe()
      Catch ex As Exception
         Throw
      End Try
   End Function


   ''' <summary>
   ''' Runs only when a row is selected. It reads the word and line counts saved for the selected
   ''' dictation's lngDictID, then calls the count-type handler so the text box shows the one
   ''' currently chosen.
   ''' </summary>
   Private Sub dgvTrans_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTrans.SelectionChanged
      Try
         If m_blnLoading Then Exit Sub
         If dgvTrans.MySelectedRows.Count < 1 Then Exit Sub

         '8/21/2008 - 2287 - updates word/line count for newly selected dictation
         m_lngWordCount = ReadPreviousSaveCount(CLngNull(CType(DictationBinding.Current, DataRowView)("lngDictID")), clsZalravio.eCountType.Word)
         m_lngLineCount = ReadPreviousSaveCount(CLngNull(CType(DictationBinding.Current, DataRowView)("lngDictID")), clsZalravio.eCountType.Line)
         cboCountType_SelectedValueChanged(Me, New EventArgs)

         '2287 - 8/12/08 - Moved this section of code down AFTER above code that was AFTER selecting from combo.  If placed before then error occurs
         ' stopping issuing another player URL change command
         If mPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying OrElse mPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
            ' Playback is stopped before the player's URL is changed.
            mPlayer.Ctlcontrols.stop()
            UpdatePlayPauseButton()
         End If

         If FileName = "" Then Exit Sub 'FileName never gets set if player form is not open

         ' A file that is missing locally is downloaded, and the second existence check decides
         ' the mode. If the file is there, the player is set to stop mode and gets the URL. If
         ' not, notfound mode disables the player controls and shows the file name in the status
         ' strip.
         If Not System.IO.File.Exists(FileName) Then clsZalravio.DownloadAudioFile(FileName)

         If IO.File.Exists(FileName) Then
            ' Update GUI - Enable the play button
            GUIMode(eGuiMode.stop)
            mPlayer.URL = FileName

            UpdatePlayer()
         Else
            ' Update GUI - Disable play button
            GUIMode(eGuiMode.notfound)
         End If
      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
      End Try
   End Sub

#End Region

#End Region

   ''' <summary>
   ''' The dataset, binding source and timer are created here, before any handler can reach them.
   ''' SingletonKey is built from a fixed prefix and the current user name.
   ''' </summary>
   Public Sub New()
      InitializeComponent()
      _ds = New DataSet
      _bs = New BindingSource
      tmr = New Timer
      SingletonKey = "UCPLAY_" & DllDeclarations.MyGlobals.Username
   End Sub

#Region " uc Methods and Properties "

   ''' <summary>
   ''' Only refreshes the Play/Pause button and the display; no play command is given here. Errors
   ''' go to the caller.
   ''' </summary>
   Private Sub PlayFile()
      Try
         UpdatePlayPauseButton()
         UpdatePlayer()

      Catch ex As Exception
         Throw
      End Try
   End Sub
   ''' <summary>
   ''' Stop mode also turns the Play button's label and image back from Pause to Play.
   ''' </summary>
   Private Sub StopFile()
      Try

         mPlayer.Ctlcontrols.stop()
         GUIMode(eGuiMode.stop)
         UpdatePlayer()

      Catch ex As Exception
         Throw
      End Try
   End Sub


   ''' <summary>
   ''' Builds a row filter with clauses joined by AND. The filter always starts with blnDeleted=0.
   ''' Criteria whose radio button is not checked are cleared in sBindingFilter, so an old choice
   ''' does not come back when its radio is checked again. Single quotes are doubled to keep the
   ''' filter string valid: user x'y with pending-only checked gives "blnDeleted=0 AND
   ''' sUserName='x''y' AND blnTranscribed=0".
   ''' </summary>
   Private Sub BuildFilter()
      Try

         Dim lst As New List(Of String)
         lst.Add("blnDeleted=0")
         If rdoUser.Checked Then
            If sBindingFilter.strUserName <> "" Then lst.Add("sUserName='" & sBindingFilter.strUserName.Replace("'", "''") & "'")
         Else
            sBindingFilter.strUserName = ""
         End If
         If rdoPatient.Checked Then
            If sBindingFilter.lngPatID > 0 Then lst.Add("autkey=" & sBindingFilter.lngPatID)
         Else
            sBindingFilter.lngPatID = 0
         End If
         If rdoNarrType.Checked Then
            If sBindingFilter.strNarrType <> "" Then lst.Add("strNarrType='" & sBindingFilter.strNarrType.Replace("'", "''") & "'")
         Else
            sBindingFilter.strNarrType = ""
         End If
         If chkPedingTransOnly.Checked Then
            sBindingFilter.blnPendingTransOnly = True
            lst.Add("blnTranscribed=0")
         Else
            sBindingFilter.blnPendingTransOnly = False
         End If
         ' The grid and the bound type-in box go out of step when the selected row's index is past the
         ' rows the new filter leaves, so the selection goes back to the first row first.
         DictationBinding.Position = 0
         If lst.Count > 0 Then
            DictationBinding.Filter = Join(lst.ToArray, " AND ")
         Else
            DictationBinding.Filter = ""
         End If

      Catch ex As Exception
         Throw
      End Try
   End Sub

   ''' <summary>
   ''' Copies the speed and volume track bars into the player, then sets the time bar's range from
   ''' the media duration and its value from the current position. A negative duration is treated as
   ''' 0. When the maximum is 0 the value is forced to 0, so it always stays inside the range.
   ''' Errors go to the caller.
   ''' </summary>
   Private Sub UpdatePlayer()
      Try
         If m_blnLoading Then Exit Sub

         '2287 - 8/12/08 - added below line in case player was closed/disposed prior to the function getting
         ' called via it's timer... if closed prior to timer ending then timer ongoing error could occur
         If mPlayer.IsDisposed Then Exit Sub
         With mPlayer
            .settings.rate = tbarSpeed.Value / 100
            .settings.volume = tbarVolume.Value
            lblPercentSpeed.Text = tbarSpeed.Value & "%"
            lblVolPercent.Text = tbarVolume.Value & "%"
         End With
         With Me.tbarTime
            .Minimum = 0
            If mPlayer.currentMedia Is Nothing Then
               .Maximum = 0
               lblDispFileLength.Text = "0.00"
            Else
               '8/5/2008 - 2301 - fixed bug... if fill length of 00:00 will no change the value (otherwise an error occurs)
               .Maximum = CIntNull(IIf(mPlayer.currentMedia.duration < 0, 0, mPlayer.currentMedia.duration), 0)  ' updates total time text box

               lblDispFileLength.Text = mPlayer.currentMedia.durationString

            End If
            ' updates elapsed time text box
            '8/4/2008 - 2301 - changes below line
            .Value = CIntNull(IIf(.Maximum = 0, 0, CIntNull(mPlayer.Ctlcontrols.currentPosition, 0)), 0)
            lblElapsedCounter.Text = mPlayer.Ctlcontrols.currentPositionString
         End With

         ' The player's volume is read back into the track bar so the two stay in step.
         tbarVolume.Value = mPlayer.settings.volume
      Catch ex As Exception
         Throw
      End Try
   End Sub

   ''' <summary>
   ''' Play and pause modes also send the matching command to the player; stop and notfound modes
   ''' change only the controls. In pause and stop modes the Stop button is disabled. Notfound mode
   ''' puts the file name, without its folder, into FileNotFoundMsg.
   ''' </summary>
   Private Sub GUIMode(ByVal eMode As eGuiMode)
      Try

         Select Case eMode
            ' playing
            Case eGuiMode.play
               mPlayer.Ctlcontrols.play()
               Me.btnStop.Enabled = True
               Me.btnPlay.Enabled = True
               Me.btnFF.Enabled = True
               Me.btnRewind.Enabled = True
               Me.tbarSpeed.Enabled = True
               Me.tbarVolume.Enabled = True
               Me.tbarTime.Enabled = True
               Me.tsStatus.Text = ""

               ' paused
            Case eGuiMode.pause
               Me.btnPlay.Enabled = True
               Me.btnFF.Enabled = True
               Me.btnRewind.Enabled = True
               Me.btnStop.Enabled = False
               mPlayer.Ctlcontrols.pause()
               Me.tbarSpeed.Enabled = True
               Me.tbarVolume.Enabled = True
               Me.tbarTime.Enabled = True
               Me.tsStatus.Text = ""

               ' stopped
            Case eGuiMode.stop
               Me.btnPlay.Enabled = True
               Me.btnFF.Enabled = True
               Me.btnRewind.Enabled = True
               Me.btnStop.Enabled = False
               Me.tbarSpeed.Enabled = True
               Me.tbarVolume.Enabled = True
               Me.tbarTime.Enabled = True
               btnPlay.Text = btnPlay.Text.Replace("Pause", "Play")
               btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Recorder_Play)
               Me.tsStatus.Text = ""

               ' file not found
            Case eGuiMode.notfound
               Me.btnPlay.Enabled = False
               Me.btnStop.Enabled = False
               Me.btnFF.Enabled = False
               Me.btnRewind.Enabled = False
               Me.tbarSpeed.Enabled = False
               Me.tbarVolume.Enabled = False
               Me.tbarTime.Enabled = False
               Me.tsStatus.Text = String.Format(FileNotFoundMsg, System.IO.Path.GetFileName(FileName))
         End Select
      Catch ex As Exception
         Throw
      End Try
   End Sub

   ' Finds the PlanID given a dictation ID, a form name, and a narrative type
   Public Shared Function GetNarrPlanID(ByVal pDictID As Long, ByVal pForm As String, ByVal pType As String) As Long
      ' Three lookups run in a chain. First, the narrative type name gives a type ID from the
      ' Oncomaint database. Next, the type ID and form name give a form ID, searched in both that
      ' database's tblNarr_Form and the current database's. Last, the plan ID is read from live
      ' and archived plan detail rows matched on form, type and dictation. A null name counts as
      ' "", and quotes are doubled before being put into the SQL.
      Try
         ' Get the IDs and a few other informative fields into memory
         Dim lngFormID, lngTypeID As Long
         Dim sql As String

         ' Get narr type ID
         sql = String.Format("SELECT lngNarrTypeID FROM {0}.dbo.tblNarrType WHERE strNarrType='{1}'", clsDataAccess.DatabaseName_Oncomaint, If(pType, "").Replace("'", "''"))
         lngTypeID = clsDataAccess.GetFieldValue(Of Long)("lngNarrTypeID", , sql)
         ' A zero type ID ends the search with 0, and so does a zero form ID below.
         If lngTypeID = 0 Then Return 0

         ' Get form ID
         sql = String.Format("SELECT lngFormID FROM {0}.dbo.tblNarr_Form WHERE lngNarrTypeID={1} AND strNarrForm='{2}' " & _
                             "UNION ALL " & _
                             "SELECT lngFormID FROM tblNarr_Form WHERE lngNarrTypeID={1} AND strNarrForm='{2}' " _
                             , clsDataAccess.DatabaseName_Oncomaint, lngTypeID, If(pForm, "").Replace("'", "''"))
         lngFormID = clsDataAccess.GetFieldValue(Of Long)("lngFormID", , sql)
         If lngFormID = 0 Then Return 0

         ' Get rest of data
         sql = String.Format("SELECT lngPlanID FROM (  " & _
                             "  SELECT d.lngPlanID,p.lngNarrTypeID,p.lngFormID,d.lngDictID FROM tblNarr_Plan_Detail d " & _
                             "LEFT JOIN tblNarr_Plan p ON p.lngPlanID=d.lngPlanID " & _
                             "UNION ALL " & _
                             "    select da.lngPlanID,p.lngNarrTypeID,p.lngFormID,da.lngDictID from tblNarr_Plan_Detail_Archived da " & _
                             "left join tblNarr_Plan p ON da.lngPlanID=p.lngPlanID ) A " & _
                             "WHERE lngFormID={0} AND lngNarrTypeID={1} AND lngDictID={2}", lngFormID, lngTypeID, pDictID)
         Return clsDataAccess.GetFieldValue(Of Long)("lngPlanID", , sql)

      Catch ex As Exception
         Throw
      End Try
   End Function
   ''' <summary>
   ''' Returns stage status, treatment number and SSN joined by "|", with COALESCE turning each null
   ''' column into '0'. On any error it logs and returns "0|0|0", which has the same three-part
   ''' shape.
   ''' </summary>
   Private Function GetPatValues(ByVal pPlanID As Long) As String
      Try

         Dim sql As String = String.Format("SELECT COALESCE(s.strStageStatus,'0') + '|' + COALESCE(s.strStagePatTreatNum,'0') + '|' + COALESCE(s.strStagePatSSN,'0') AS strPatVals FROM tblNarr_Plan p " & _
                                           "LEFT JOIN tblStage s ON p.lngStageID=s.lngStageID WHERE p.lngPlanID={0}", pPlanID)
         Return clsDataAccess.GetFieldValue(Of String)("strPatVals", , sql)

      Catch ex As Exception
         clsErrorLog.WriteErrorLog(ex, True, "", "", "")
         Return "0|0|0"
      End Try
   End Function

#End Region

End Class
