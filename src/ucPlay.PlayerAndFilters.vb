Imports qualafen.data
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.components

''' <summary>
''' ucPlay's player (play, pause, stop, rewind, fast-forward, the bars, the timer, the selected
''' dictation's audio) and its filters.
''' </summary>
Partial Public Class ucPlay
    Inherits qualafen.data.components.ucUserControl

#Region " Class Variables (filters) "
    ''' <summary>
    ''' Set while a choice in one filter combo resets the other two, whose handlers then stay idle.
    ''' </summary>
    Private m_blnChoosingFilter As Boolean
#End Region

#Region " Player "

    Private Sub PlayFile()
        Try
            UpdatePlayPauseButton()
            UpdatePlayer()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub StopFile()
        Try
            ' Stopped before UpdatePlayer, so the time bar and counter show the stopped position.
            mPlayer.Ctlcontrols.stop()
            GUIMode(ucPlayLite.eGuiMode.stop)
            UpdatePlayer()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the speed and volume bars to the player and shows its length and position; the
    ''' timer calls it every tick.
    ''' </summary>
    Private Sub UpdatePlayer()
        Try
            If m_blnLoading Then Exit Sub
            ' The timer may tick once more after the player is gone.
            If mPlayer Is Nothing OrElse mPlayer.IsDisposed Then Exit Sub

            With mPlayer
                .settings.rate = tbarSpeed.Value / 100
                .settings.volume = tbarVolume.Value
                lblPercentSpeed.Text = tbarSpeed.Value & "%"
                lblVolPercent.Text = tbarVolume.Value & "%"
            End With
            With Me.tbarTime
                .Minimum = 0
                ' With no media the bar's Maximum and Value are 0, so Value never leaves the range.
                If mPlayer.currentMedia Is Nothing Then
                    .Maximum = 0
                    lblDispFileLength.Text = "0.00"
                Else
                    .Maximum = CIntNull(IIf(mPlayer.currentMedia.duration < 0, 0, mPlayer.currentMedia.duration), 0)
                    lblDispFileLength.Text = mPlayer.currentMedia.durationString
                End If
                .Value = CIntNull(IIf(.Maximum = 0, 0, Math.Min(.Maximum, CIntNull(mPlayer.Ctlcontrols.currentPosition, 0))), 0)
                lblElapsedCounter.Text = mPlayer.Ctlcontrols.currentPositionString
            End With

            tbarVolume.Value = mPlayer.settings.volume
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Play and pause drive the player; stop only sets the buttons; notfound disables the player
    ''' and names the missing file in the status strip.
    ''' </summary>
    Private Sub GUIMode(ByVal eMode As ucPlayLite.eGuiMode)
        Try
            Dim blnFound As Boolean = (eMode <> ucPlayLite.eGuiMode.notfound)

            Select Case eMode
                Case ucPlayLite.eGuiMode.play
                    mPlayer.Ctlcontrols.play()
                Case ucPlayLite.eGuiMode.pause
                    mPlayer.Ctlcontrols.pause()
                Case ucPlayLite.eGuiMode.stop
                    btnPlay.Text = btnPlay.Text.Replace("Pause", "Play")
                    btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Recorder_Play)
            End Select

            btnPlay.Enabled = blnFound
            btnFF.Enabled = blnFound
            btnRewind.Enabled = blnFound
            btnStop.Enabled = (eMode = ucPlayLite.eGuiMode.play)
            tbarSpeed.Enabled = blnFound
            tbarVolume.Enabled = blnFound
            tbarTime.Enabled = blnFound

            If blnFound Then
                tsStatus.Text = ""
            Else
                tsStatus.Text = String.Format(FileNotFoundMsg, System.IO.Path.GetFileName(FileName))
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Follows the player's state rather than the button's text, so it stays in step when the
    ''' media ends by itself.
    ''' </summary>
    Private Sub UpdatePlayPauseButton()
        Try
            Select Case mPlayer.playState
                Case WMPLib.WMPPlayState.wmppsPlaying, WMPLib.WMPPlayState.wmppsMediaEnded
                    GUIMode(ucPlayLite.eGuiMode.pause)
                    btnPlay.Text = btnPlay.Text.Replace("Pause", "Play")
                    btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Play3)
                Case Else
                    GUIMode(ucPlayLite.eGuiMode.play)
                    btnPlay.Text = btnPlay.Text.Replace("Play", "Pause")
                    btnPlay.Image = clsUserControlStyle.GetImage(clsUserControlStyle.eImageType.Pause3)
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Moves the position by pSeconds (negative rewinds), within 0 and the media's length; while
    ''' playing, the seek happens between pause and play.
    ''' </summary>
    Private Sub SeekBy(ByVal pSeconds As Double)
        Try
            If mPlayer Is Nothing OrElse mPlayer.currentMedia Is Nothing Then Exit Sub

            Dim blnPlaying As Boolean = (mPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying)
            With mPlayer.Ctlcontrols
                If blnPlaying Then .pause()
                .currentPosition = Math.Max(0, Math.Min(mPlayer.currentMedia.duration, .currentPosition + pSeconds))
                If blnPlaying Then .play()
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        Try
            PlayFile()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Try
            StopFile()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub btnRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRewind.Click
        Try
            SeekBy(-FastForwardRewindStep)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub btnFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFF.Click
        Try
            SeekBy(FastForwardRewindStep)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub tbarSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarSpeed.ValueChanged
        Try
            If m_blnLoading Then Exit Sub
            lblPercentSpeed.Text = tbarSpeed.Value.ToString & "%"
            ' The bar holds a percentage, the player a rate: 150 becomes 1.5.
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
            mPlayer.settings.volume = tbarVolume.Value
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub tbarTime_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbarTime.Scroll
        Try
            If m_blnLoading Then Exit Sub

            With mPlayer.Ctlcontrols
                .pause()
                .currentPosition = tbarTime.Value
                .play()
            End With
            UpdatePlayer()
            ' Pending messages, further Scroll events among them, are handled here.
            Application.DoEvents()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
        Try
            UpdatePlayer()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub mPlayer_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles mPlayer.PlayStateChange
        Try
            Select Case e.newState
                Case WMPLib.WMPPlayState.wmppsMediaEnded
                    UpdatePlayPauseButton()
                    ' The same URL loads the file again after it ends.
                    mPlayer.URL = mPlayer.URL
                Case WMPLib.WMPPlayState.wmppsStopped
                    ' As ucPlayLite: a stop raises the same handler as the global DictationUpdated
                    ' event, which shows the notification label.
                    OnDictationUpdated(Me, New MessageEventArgs.GeneralMessageEventArgs(clsGlobalEvents.eMessageType.DictationUpdated))
            End Select
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the counts saved for the newly selected dictation and loads its audio: from the
    ''' local audio folder, downloaded first when missing there, or "not found" when the audio
    ''' source lacks it too.
    ''' </summary>
    Private Sub dgvTrans_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTrans.SelectionChanged
        Try
            If m_blnLoading Then Exit Sub
            If dgvTrans.MySelectedRows.Count < 1 Then Exit Sub
            If DictationBinding.Current Is Nothing Then Exit Sub

            Dim lngDictID As Long = CLngNull(CType(DictationBinding.Current, DataRowView)("lngDictID"))
            m_lngWordCount = ucPlayLite.ReadPreviousSaveCount(lngDictID, clsZalravio.eCountType.Word)
            m_lngLineCount = ucPlayLite.ReadPreviousSaveCount(lngDictID, clsZalravio.eCountType.Line)
            cboCountType_SelectedValueChanged(Me, New EventArgs)

            If mPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying OrElse mPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
                mPlayer.Ctlcontrols.stop()
                UpdatePlayPauseButton()
            End If

            If FileName = "" Then Exit Sub

            If Not System.IO.File.Exists(FileName) Then clsZalravio.DownloadAudioFile(FileName)

            If System.IO.File.Exists(FileName) Then
                GUIMode(ucPlayLite.eGuiMode.stop)
                mPlayer.URL = FileName
                UpdatePlayer()
            Else
                GUIMode(ucPlayLite.eGuiMode.notfound)
            End If
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

#Region " Filters "

    ''' <summary>
    ''' Makes the grid's one filter the given option's, pField compared with pValue ("" for no
    ''' condition), and applies it.
    ''' </summary>
    Private Sub SetFilter(ByVal peFilter As clsZalravio.eFilterTypes, ByVal pField As String, ByVal pValue As String)
        Try
            With sBindingFilter
                .strFilterName = peFilter.ToString
                .strField = pField
                .strOperator = "="
                .strValue = pValue
                .blnUseNull = False
            End With

            BuildFilter()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The grid shows the dictations not deleted, those of the one filter when it is set, and,
    ''' with "pending only", those not transcribed; e.g. blnDeleted=0 AND sUserName='jdoe' AND
    ''' blnTranscribed=0.
    ''' </summary>
    Private Sub BuildFilter()
        Try
            Dim lst As New List(Of String)
            lst.Add("blnDeleted=0")

            ' The filter belongs to the option checked when it was set. Once another option is
            ' checked it is cleared, so switching back to an option starts unfiltered.
            If sBindingFilter.strFilterName <> CType(GetCurrentTypeFilter(), clsZalravio.eFilterTypes).ToString Then
                sBindingFilter = New sFilter
            End If

            With sBindingFilter
                If .strField <> "" AndAlso .strValue <> "" Then
                    lst.Add(.strField & .strOperator & FilterValue(.strField, .strValue))
                ElseIf .strField <> "" AndAlso .blnUseNull Then
                    ' With no value, blnUseNull asks for the rows without one.
                    lst.Add(.strField & " IS NULL")
                End If
            End With

            If chkPedingTransOnly.Checked Then lst.Add("blnTranscribed=0")

            ' The grid and the bound type-in box go out of step when the selected row's index is past
            ' the rows the new filter leaves, so the selection goes back to the first row first.
            DictationBinding.Position = 0
            DictationBinding.Filter = Join(lst.ToArray, " AND ")

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' pValue as a literal of the filter expression: as it is for a number column, else quoted
    ''' with its single quotes doubled (ab'c gives 'ab''c').
    ''' </summary>
    Private Function FilterValue(ByVal pField As String, ByVal pValue As String) As String
        Try
            If DictationTable.Columns.Contains(pField) AndAlso DictationTable.Columns(pField).DataType IsNot GetType(String) Then
                Return pValue
            End If

            Return "'" & pValue.Replace("'", "''") & "'"
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The filter option checked, User when none is.
    ''' </summary>
    Private Function GetCurrentTypeFilter() As Integer
        Try
            Select Case True
                Case rdoPatient.Checked
                    Return clsZalravio.eFilterTypes.Patient
                Case rdoNarrType.Checked
                    Return clsZalravio.eFilterTypes.Narrative
                Case Else
                    Return clsZalravio.eFilterTypes.User
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Checks the option of pTypeFilter (an eFilterTypes value); User for any other value.
    ''' </summary>
    Private Sub CheckFilterOption(ByVal pTypeFilter As Integer)
        Try
            Select Case pTypeFilter
                Case clsZalravio.eFilterTypes.Patient
                    rdoPatient.Checked = True
                Case clsZalravio.eFilterTypes.Narrative
                    rdoNarrType.Checked = True
                Case Else
                    rdoUser.Checked = True
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The combo of the filter option pTypeFilter.
    ''' </summary>
    Private Function GetFilterCombo(ByVal pTypeFilter As Integer) As ucComboBox
        Try
            Select Case pTypeFilter
                Case clsZalravio.eFilterTypes.Patient
                    Return cboPatients
                Case clsZalravio.eFilterTypes.Narrative
                    Return cboNarrType
                Case Else
                    Return cboUsers
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Each combo is enabled with its option; m_TypeFilter (saved on Exit) follows the checked
    ''' one. The filter changes with the next combo choice.
    ''' </summary>
    Private Sub rdoUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUser.CheckedChanged, rdoPatient.CheckedChanged, rdoNarrType.CheckedChanged
        Try
            cboUsers.Enabled = rdoUser.Checked
            cboPatients.Enabled = rdoPatient.Checked
            cboNarrType.Enabled = rdoNarrType.Checked

            m_TypeFilter = GetCurrentTypeFilter()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub chkPedingTransOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPedingTransOnly.CheckedChanged
        Try
            If m_blnLoading Then Exit Sub

            BuildFilter()
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' A choice in the filter combo pCombo resets the other two to their blank first row and
    ''' makes its filter the grid's. Their handlers stay idle meanwhile, so the resets do not undo
    ''' the choice.
    ''' </summary>
    Private Sub ChooseFilter(ByVal pCombo As ucComboBox, ByVal peFilter As clsZalravio.eFilterTypes, ByVal pField As String, ByVal pValue As String)
        Try
            If pCombo.DataSource Is Nothing OrElse m_blnChoosingFilter Then Exit Sub

            m_blnChoosingFilter = True
            Try
                For Each cbo As ucComboBox In New ucComboBox() {cboUsers, cboPatients, cboNarrType}
                    If cbo IsNot pCombo AndAlso cbo.DataSource IsNot Nothing Then cbo.SelectedIndex = 0
                Next
            Finally
                m_blnChoosingFilter = False
            End Try

            SetFilter(peFilter, pField, pValue)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub cboUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged
        Try
            ChooseFilter(cboUsers, clsZalravio.eFilterTypes.User, "sUserName", CStrNull(cboUsers.SelectedValue, ""))
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub cboPatients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPatients.SelectedIndexChanged
        Try
            ' The blank row's autkey 0 sets no condition.
            Dim lngPatID As Long = CLngNull(cboPatients.SelectedValue, 0)
            ChooseFilter(cboPatients, clsZalravio.eFilterTypes.Patient, "autkey", CStrNull(IIf(lngPatID > 0, lngPatID, ""), ""))
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Private Sub cboNarrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNarrType.SelectedIndexChanged
        Try
            ChooseFilter(cboNarrType, clsZalravio.eFilterTypes.Narrative, "strNarrType", CStrNull(cboNarrType.SelectedValue, ""))
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

End Class
