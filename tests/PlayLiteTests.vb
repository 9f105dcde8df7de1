' ucPlayLite, "TRANSCRIBE DICTATION", opened as the example opens it, on the data of
' Fixture.Seed (Q1-Q4 are the dictations' questions; Q4 is already transcribed, d2.wav is missing).
Imports System.IO
Imports System.Linq

''' <summary>Shorthands for the screen's controls (Friend fields, so read by reflection).</summary>
Friend Module Screen
    ''' <summary>
    ''' Casts whatever Member returns for the named member to T with CType, so a control that has
    ''' been retyped makes the test fail with an InvalidCastException instead of passing a wrong
    ''' object on to the assertion.
    ''' </summary>
    Function Ctl(Of T)(ByVal uc As Object, ByVal name As String) As T
        Return CType(Member(uc, name), T)
    End Function

    Sub Click(ByVal uc As Object, ByVal name As String)
        ' PerformClick raises the button's Click event. DoEvents then pumps the message queue, so
        ' messages queued by the handler are processed before the caller asserts.
        Ctl(Of Button)(uc, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The questions of the dictations the grid lists, in order.</summary>
    Function Listed(ByVal uc As Object) As String
        ' Reads each grid row's DataBoundItem as a DataRowView and joins the strQuestion values
        ' with commas. The result follows the grid's current order and filter: visible rows Q1, Q2
        ' and Q3 give "Q1,Q2,Q3". Every row must be bound to a DataRowView, or the CType throws.
        Return String.Join(",", Ctl(Of DataGridView)(uc, "dgvTrans").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("strQuestion"))))
    End Function

    ''' <summary>Selects the grid row of the dictation, as a click on it does.</summary>
    Sub SelectRow(ByVal uc As Object, ByVal question As String)
        ' The index comes from the Listed string, so it is the row's position among the visible
        ' rows. On an empty grid the split yields one empty entry, so any real question gets -1
        ' and fails the assertion below.
        Dim idx As Integer = Listed(uc).Split(","c).ToList.IndexOf(question)
        Assert.True(idx >= 0, question & " is not listed")
        ' The grid has to be a ucDataGridView, or the cast fails. Setting SelectedIndex makes that
        ' row the current one before DoEvents lets the screen react.
        Ctl(Of components.ucMyDataGridView.ucDataGridView)(uc, "dgvTrans").SelectedIndex = idx
        Application.DoEvents()
    End Sub

    ''' <summary>Chooses the combo item shown as text.</summary>
    Sub Pick(ByVal cbo As ComboBox, ByVal text As String)
        ' Matches by displayed text, taken from Items through GetItemText, not by item value. For
        ' example, "Smith, Anna" is found by what the user sees. Setting SelectedIndex raises
        ' SelectedIndexChanged when the index changes, and the tests rely on that to make the
        ' screen react.
        Dim idx As Integer = Items(cbo).ToList.IndexOf(text)
        Assert.True(idx >= 0, text & " is not in " & cbo.Name)
        cbo.SelectedIndex = idx
        Application.DoEvents()
    End Sub

    Function Items(ByVal cbo As ComboBox) As String()
        ' Keeps the items in combo order, because several tests compare the whole array exactly,
        ' including a leading empty entry.
        Return cbo.Items.Cast(Of Object).Select(Function(i) cbo.GetItemText(i)).ToArray
    End Function

    Function Player(ByVal uc As ucPlayLite) As AxWMPLib.AxWindowsMediaPlayer
        Return Ctl(Of AxWMPLib.AxWindowsMediaPlayer)(uc, "mPlayer")
    End Function

    Function Position(ByVal uc As ucPlayLite) As Double
        ' Rounds the player's position to one decimal place, so a value such as 4.97 becomes 5.0
        ' and compares equal to the step counts used in the tests.
        Return Math.Round(Player(uc).Ctlcontrols.currentPosition, 1)
    End Function

    ''' <summary>Clicks the item of the utilities menu (the label at the top).</summary>
    Sub Utility(ByVal uc As ucPlayLite, ByVal item As String)
        ' OnClick is protected, so it is called through [Call] to raise the label's Click as a
        ' real click would. m_menuItems is read only after that click. First throws
        ' InvalidOperationException if no item has exactly the given Text.
        [Call](Ctl(Of Label)(uc, "lblMnuUtil"), "OnClick", EventArgs.Empty)
        CType(Member(uc, "m_menuItems"), ToolStripMenuItem()).First(Function(i) i.Text = item).PerformClick()
        Application.DoEvents()
    End Sub

    Function Settings() As DataRowCollection
        ' Queries the table again on every read, so each use sees the rows as they are at that
        ' moment. This is why the tests call it after Exit rather than caching it.
        Return Rows("SELECT * FROM tblPlaybackSettings WHERE strUserName='tuser'")
    End Function
End Module

''' <summary>
''' Each test runs inside Ui.Run, seeds the fixture, builds a fresh ucPlayLite, and asserts inside
''' the callback that Ui.Open runs while the screen is up. Assertions placed after Ui.Open see the
''' database once the screen has gone. Answers to message boxes and dialogs are queued before the
''' action that shows them.
''' </summary>
Public Class PlayLiteTests

    <Fact>
    Public Sub Open_lists_the_dictations_fills_the_combos_applies_the_stored_settings_and_starts_a_session()
        Ui.Run(Sub()
                   Seed()
                   ' Stored values are speed 80, font DejaVu Serif 14 bold (blnBold 1) and filter
                   ' type 1. Opening is expected to apply all of them, and filter type 1 shows up
                   ' as the patient radio button being checked.
                   Exec("INSERT INTO tblPlaybackSettings (strUserName,lngPlaybackSpeed,strFontName,intFontSize,blnBold,lngFilterType) VALUES ('tuser',80,'DejaVu Serif',14,1,1)")
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   Assert.Equal("TRANSCRIBE DICTATION", f.Text)
                                   ' Q4 is absent because it is already transcribed and the
                                   ' pending-only box starts checked. Unchecking that box brings
                                   ' it back in the filter test.
                                   Assert.Equal("Q1,Q2,Q3", Listed(uc))
                                   Dim r As DataGridViewRow = Ctl(Of DataGridView)(uc, "dgvTrans").Rows(2)
                                   ' Row index 2 is the third visible row, Q3. The four cells'
                                   ' FormattedValue strings are joined with "|" so a single
                                   ' assertion checks user, form, patient and question.
                                   Assert.Equal("Smith, Anna|Consult Form|Green, Carl|Q3", String.Join("|", {"colUser", "colNarrForm", "colPatient", "colQuestion"}.Select(Function(c) r.Cells(c).FormattedValue)))
                                   ' User and patient lists each start with an empty entry,
                                   ' followed by names in "Last, First" form in exactly this
                                   ' order.
                                   Assert.Equal({"", "Smith, Anna", "User, Tom"}, Items(Ctl(Of ComboBox)(uc, "cboUsers")))
                                   Assert.Equal({"", "Brown, Alice", "Green, Carl"}, Items(Ctl(Of ComboBox)(uc, "cboPatients")))
                                   Assert.Contains("Progress Note (PROGRESS)", Items(Ctl(Of ComboBox)(uc, "cboNarrType")))
                                   Assert.Equal({"Word", "Line"}, Items(Ctl(Of ComboBox)(uc, "cboCountType")))
                                   Assert.Equal(80, Ctl(Of TrackBar)(uc, "tbarSpeed").Value)
                                   Dim fnt As Font = Ctl(Of Control)(uc, "tbTypeIn").Font
                                   Assert.Equal("DejaVu Serif 14 True", fnt.Name & " " & fnt.Size & " " & fnt.Bold)
                                   Assert.True(Ctl(Of RadioButton)(uc, "rdoPatient").Checked)
                                   ' One session row for tuser after opening means opening the
                                   ' screen itself inserted the session.
                                   Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM tblDictation_Session WHERE strUserName='tuser'"))
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_leaves_out_dictations_before_the_earliest_date_and_downloads_all_audio_when_set()
        Ui.Run(Sub()
                   Seed()
                   ' With an earliest date of 2024-03-02, only Q2 and Q3 remain listed.
                   ' blnDownloadOnLoad makes opening fetch audio in bulk. d2.wav is missing, so
                   ' the folder ends up with d3.wav and d4.wav: d4 is downloaded even though
                   ' transcribed Q4 is not listed, and d1.wav is not downloaded at all.
                   Exec("INSERT INTO tblPlaybackSettings (strUserName,dteEarliestDictation,blnDownloadOnLoad) VALUES ('tuser','2024-03-02',1)")
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f) Assert.Equal("Q2,Q3", Listed(uc)))
                   ' File names are sorted so the comparison does not depend on the order in which
                   ' the directory listing returns them.
                   Assert.Equal({"d3.wav", "d4.wav"}, Directory.GetFiles(AudioDir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToArray)
               End Sub)
    End Sub

    <Fact>
    Public Sub Filters_by_user_patient_narrative_type_and_pending_only()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   ' The second row selected, a filter that leaves one row moves to it.
                                   SelectRow(uc, "Q2")
                                   ' Filtering by the user Smith, Anna leaves only Q3. The
                                   ' binding's Current must follow it, even though Q2 was the
                                   ' current row before.
                                   Pick(Ctl(Of ComboBox)(uc, "cboUsers"), "Smith, Anna")
                                   Assert.Equal("Q3", Listed(uc))
                                   Assert.Equal("Q3", CType(uc.DictationBinding.Current, DataRowView)("strQuestion"))
                                   ' Picking Green, Carl then yields Q2 and Q3, although Q2 was
                                   ' hidden by the user filter a moment ago. So the radio buttons
                                   ' choose which single combo filters the grid, and the other
                                   ' filters stop applying.
                                   Ctl(Of RadioButton)(uc, "rdoPatient").PerformClick()
                                   Pick(Ctl(Of ComboBox)(uc, "cboPatients"), "Green, Carl")
                                   Assert.Equal("Q2,Q3", Listed(uc))
                                   Ctl(Of RadioButton)(uc, "rdoNarrType").PerformClick()
                                   Pick(Ctl(Of ComboBox)(uc, "cboNarrType"), "Progress Note (PROGRESS)")
                                   Assert.Equal("Q2", Listed(uc))
                                   ' The control name is used exactly as it stands. Unchecking the
                                   ' box adds transcribed Q4, which is also a progress note,
                                   ' giving Q2,Q4.
                                   Ctl(Of CheckBox)(uc, "chkPedingTransOnly").Checked = False
                                   Assert.Equal("Q2,Q4", Listed(uc))
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Selecting_a_dictation_downloads_its_audio_and_shows_its_length()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   SelectRow(uc, "Q3")
                                   ' Selecting a row downloads that dictation's audio into
                                   ' AudioDir and loads it, after which the length label reads
                                   ' 00:12 and Play is enabled.
                                   Assert.True(File.Exists(AudioDir & "d3.wav"))
                                   Assert.Equal("00:12", Ctl(Of Control)(uc, "lblDispFileLength").Text)
                                   Assert.True(Ctl(Of Button)(uc, "btnPlay").Enabled)
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_audio_file_is_named_in_the_status_strip_and_disables_the_player_until_another_is_chosen()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   SelectRow(uc, "Q2")
                                   ' Q2's file d2.wav is missing, so the status strip names it and
                                   ' every playback control, including the time bar, is disabled.
                                   Assert.Equal("The file d2.wav could not be found.", Ctl(Of ToolStripItem)(uc, "tsStatus").Text)
                                   For Each b As String In {"btnPlay", "btnStop", "btnFF", "btnRewind", "tbarTime"}
                                       Assert.False(Ctl(Of Control)(uc, b).Enabled, b)
                                   Next
                                   ' Choosing Q1, whose audio exists, must clear the status text
                                   ' to an empty string and enable Play again.
                                   SelectRow(uc, "Q1")
                                   Assert.Equal("", Ctl(Of ToolStripItem)(uc, "tsStatus").Text)
                                   Assert.True(Ctl(Of Button)(uc, "btnPlay").Enabled)
                               End Sub)
               End Sub)
    End Sub

    ' d1.wav is 20 seconds long and the step is 5.
    <Fact>
    Public Sub Play_pause_stop_fast_forward_and_rewind_work_and_clamp_at_both_ends()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   ' The play button toggles. The first click plays and relabels
                                   ' the button to start with "Pause", the second pauses, and the
                                   ' third plays again so that Stop is tested from the playing
                                   ' state.
                                   Click(uc, "btnPlay")
                                   Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player(uc).playState)
                                   Assert.StartsWith("Pause", Ctl(Of Button)(uc, "btnPlay").Text)
                                   Click(uc, "btnPlay")
                                   Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, Player(uc).playState)
                                   Click(uc, "btnPlay")
                                   Click(uc, "btnStop")
                                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Player(uc).playState)
                                   Assert.StartsWith("Play", Ctl(Of Button)(uc, "btnPlay").Text)
                                   ' After Stop, the position is 0, so one fast-forward moves it
                                   ' to 5.0.
                                   Click(uc, "btnFF")
                                   Assert.Equal(5.0, Position(uc))
                                   ' Rewinding twice goes 5 to 0 and then stays at 0 rather than
                                   ' -5.
                                   Click(uc, "btnRewind")
                                   Click(uc, "btnRewind")
                                   Assert.Equal(0.0, Position(uc))
                                   ' Five fast-forwards go 0, 5, 10, 15, 20 and then stay at 20,
                                   ' the file's end, rather than reaching 25.
                                   For i As Integer = 1 To 5
                                       Click(uc, "btnFF")
                                   Next
                                   Assert.Equal(20.0, Position(uc))
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_keys_F2_F3_ShiftF3_and_F4_drive_the_player()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   ' F4 pressed twice moves 0 to 10, so F4 fast-forwards. F2 then
                                   ' rewinds 10 to 5.
                                   Key(uc, Keys.F4)
                                   Key(uc, Keys.F4)
                                   Assert.Equal(10.0, Position(uc))
                                   Key(uc, Keys.F2)
                                   Assert.Equal(5.0, Position(uc))
                                   ' F3 starts playback and Shift+F3 stops it. The two keys differ
                                   ' only by the Shift modifier.
                                   Key(uc, Keys.F3)
                                   Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player(uc).playState)
                                   Key(uc, Keys.F3 Or Keys.Shift)
                                   Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Player(uc).playState)
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_time_bar_seeks_and_the_speed_and_volume_bars_set_the_player()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   Dim tbar As TrackBar = Ctl(Of TrackBar)(uc, "tbarTime")
                                   ' Setting a TrackBar's Value does not raise Scroll, which only
                                   ' user interaction raises, so OnScroll is called to act like a
                                   ' drag. The assertion allows the position to be up to a second
                                   ' past 12.
                                   tbar.Value = 12
                                   [Call](tbar, "OnScroll", EventArgs.Empty)
                                   Assert.InRange(Player(uc).Ctlcontrols.currentPosition, 12.0, 13.0)
                                   ' Unlike the time bar, setting the speed bar's Value is enough
                                   ' for the player to change. A value of 50 becomes a rate of
                                   ' 0.5, so the bar works in hundredths of the normal rate.
                                   Ctl(Of TrackBar)(uc, "tbarSpeed").Value = 50
                                   Assert.Equal(0.5, Player(uc).settings.rate)
                                   ' Volume passes through unchanged: bar value 30 becomes player
                                   ' volume 30.
                                   Ctl(Of TrackBar)(uc, "tbarVolume").Value = 30
                                   Assert.Equal(30, Player(uc).settings.volume)
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Typed_text_is_bound_to_the_dictation_leaving_counts_its_words_and_the_count_combo_shows_words_or_lines()
        Ui.Run(Sub()
                   Seed()
                   ' The stored counts are 7 words and 2 lines. The count box shows words by
                   ' default, because "Word" is the first item, and switching the combo to "Line"
                   ' shows 2.
                   Exec("UPDATE tblDictation SET lngWordCount=7, lngLineCount=2 WHERE lngDictID=1")
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   Assert.Equal("7", Ctl(Of Control)(uc, "txtWordCount").Text)
                                   Pick(Ctl(Of ComboBox)(uc, "cboCountType"), "Line")
                                   Assert.Equal("2", Ctl(Of Control)(uc, "txtWordCount").Text)
                                   TypeText(Ctl(Of TextBoxBase)(uc, "tbTypeIn"), "one two three")
                                   ' Moving focus to the grid makes the text box lose focus, and
                                   ' only then must the current row hold the typed text and its
                                   ' recomputed word count of 3.
                                   Ctl(Of Control)(uc, "dgvTrans").Focus()
                                   Application.DoEvents()
                                   Dim drv As DataRowView = CType(uc.DictationBinding.Current, DataRowView)
                                   Assert.Equal("one two three|3", drv("strTypedIn") & "|" & drv("lngWordCount"))
                               End Sub)
               End Sub)
    End Sub

    ' the session's characters are its total, plus the text now, less the text saved before.
    <Fact>
    Public Sub Save_by_button_and_CtrlS_writes_the_text_and_counts_and_updates_the_session_totals()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   Dim tb As TextBoxBase = Ctl(Of TextBoxBase)(uc, "tbTypeIn")
                                   TypeText(tb, "Patient is stable.")
                                   Click(uc, "btnSave")
                                   ' "Patient is stable." has 18 characters and 3 words. A plain
                                   ' save leaves blnTranscribed at 0, so the dictation stays
                                   ' pending.
                                   Assert.Equal("Patient is stable.|3|0", Scalar("SELECT strTypedIn||'|'||lngWordCount||'|'||blnTranscribed FROM tblDictation WHERE lngDictID=1"))
                                   Assert.Equal("18|3", Scalar("SELECT lngCharTotal||'|'||lngTotalWord FROM tblDictation_Session"))
                                   tb.Clear()
                                   TypeText(tb, "Patient is well.")
                                   ' Ctrl+S does the same as the Save button.
                                   Key(uc, Keys.Control Or Keys.S)
                                   Assert.Equal("Patient is well.|3", Scalar("SELECT strTypedIn||'|'||lngWordCount FROM tblDictation WHERE lngDictID=1"))
                                   ' Characters are 18 + 16 - 18 = 16, so resaved text replaces
                                   ' its earlier length. Words are 3 + 3 = 6, so word counts are
                                   ' simply added on each save.
                                   Assert.Equal("16|6", Scalar("SELECT lngCharTotal||'|'||lngTotalWord FROM tblDictation_Session"))
                                   ' Only dictation 1, the current row on opening, received text.
                                   ' The already transcribed Q4 is excluded from the count.
                                   Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM tblDictation WHERE strTypedIn IS NOT NULL AND lngDictID<>4"))
                                   ' About one line of text and two empty lines: no fewer than 0 lines.
                                   tb.Text = "Seen today." & vbLf & vbLf & vbLf & "Patient is stable, eating and sleeping well."
                                   Click(uc, "btnSave")
                                   Assert.Equal(0, Scalar("SELECT lngLineCount FROM tblDictation WHERE lngDictID=1"))
                               End Sub)
               End Sub)
    End Sub

    ' Q1 and Q3 make up narrative plan 1.
    <Fact>
    Public Sub Save_and_submit_marks_transcribed_and_finishes_the_plan_only_when_none_of_it_is_left()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   TypeText(Ctl(Of TextBoxBase)(uc, "tbTypeIn"), "First.")
                                   ' Submitting Q1 marks it transcribed, but plan 1 is not
                                   ' finished because Q3 is still pending. With pending-only on,
                                   ' Q1 also leaves the grid.
                                   Click(uc, "btnSaveAndSubmit")
                                   Assert.Equal("First.|1", Scalar("SELECT strTypedIn||'|'||blnTranscribed FROM tblDictation WHERE lngDictID=1"))
                                   Assert.Equal(0, Scalar("SELECT blnTranscriptionFinished FROM tblNarr_Plan"))
                                   Assert.Equal("Q2,Q3", Listed(uc))
                                   SelectRow(uc, "Q3")
                                   TypeText(Ctl(Of TextBoxBase)(uc, "tbTypeIn"), "Second.")
                                   ' Ctrl+Shift+S submits Q3, the last pending dictation of the
                                   ' plan, so the plan's finished flag becomes 1.
                                   Key(uc, Keys.Control Or Keys.Shift Or Keys.S)
                                   Assert.Equal(1, Scalar("SELECT blnTranscribed FROM tblDictation WHERE lngDictID=3"))
                                   Assert.Equal(1, Scalar("SELECT blnTranscriptionFinished FROM tblNarr_Plan"))
                               End Sub)
               End Sub)
    End Sub

    ' the grid's right-click menu item "Delete transcription" calls OnDeleteTranscription
    ' (Mono's ContextMenu.Show blocks the thread, so the item's handler is called directly).
    <Fact>
    Public Sub Delete_asks_then_marks_deleted_and_removes_the_audio_file_and_No_leaves_both()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   SelectRow(uc, "Q3")
                                   ' The answer is queued before the call because the confirmation
                                   ' box waits for it.
                                   Dialogs.Click("Yes")
                                   [Call](uc, "OnDeleteTranscription", Nothing, EventArgs.Empty)
                                   ' Q3 is still pending, so the confirmation text warns that it
                                   ' has not been transcribed.
                                   Assert.Contains("has not been transcribed", Dialogs.Last)
                                   Assert.Equal(1, Scalar("SELECT blnDeleted FROM tblDictation WHERE lngDictID=3"))
                                   ' d3.wav existed because selecting Q3 downloaded it. Answering
                                   ' Yes marks the row deleted, removes the file and drops Q3 from
                                   ' the grid.
                                   Assert.False(File.Exists(AudioDir & "d3.wav"))
                                   Assert.Equal("Q1,Q2", Listed(uc))
                                   SelectRow(uc, "Q1")
                                   ' Answering No must change nothing: the flag, the file and the
                                   ' list all stay as they were.
                                   Dialogs.Click("No")
                                   [Call](uc, "OnDeleteTranscription", Nothing, EventArgs.Empty)
                                   Assert.Equal(0, Scalar("SELECT blnDeleted FROM tblDictation WHERE lngDictID=1"))
                                   Assert.True(File.Exists(AudioDir & "d1.wav"))
                                   Assert.Equal("Q1,Q2", Listed(uc))
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Refresh_by_the_new_dictations_link_brings_new_dictations_users_and_patients_and_keeps_the_filter()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   Ctl(Of RadioButton)(uc, "rdoNarrType").PerformClick()
                                   Pick(Ctl(Of ComboBox)(uc, "cboNarrType"), "Progress Note (PROGRESS)")
                                   Assert.Equal("Q2", Listed(uc))
                                   ' The new patient and dictation are written straight to the
                                   ' database, so the screen only learns of them through the
                                   ' DictationUpdated event fired next, which shows the link.
                                   Exec("INSERT INTO tblPatient (strFirst,strLast,strSSN) VALUES ('Dora','Grey','333');" &
                                        "INSERT INTO tblDictation (strUserName,strForm,strNarrType,dteNarrDate,strPatSSN,strQuestion,strFile) VALUES ('nobody','Progress Form','PROGRESS','2024-03-05','333','Q5','d5.wav')")
                                   clsGlobalEvents.Current.Fire(clsGlobalEvents.eMessageType.DictationUpdated)
                                   Dim link As ToolStripItem = Ctl(Of ToolStripItem)(uc, "tssNewDictNotification")
                                   Assert.True(link.Visible)
                                   Dim box As TextBoxBase = Ctl(Of TextBoxBase)(uc, "tbTypeIn")
                                   ' Focus is put in the text box first, so the test can check
                                   ' that the refresh leaves it there.
                                   box.Focus()
                                   Application.DoEvents()
                                   Assert.True(box.Focused)
                                   link.PerformClick()
                                   Application.DoEvents()
                                   Assert.True(box.Focused)
                                   ' After the refresh, Q5 is listed under the still-active
                                   ' narrative-type filter. The user and patient combos are
                                   ' reloaded with the new names, and the link hides again.
                                   Assert.Equal("Q2,Q5", Listed(uc))
                                   Assert.True(Ctl(Of RadioButton)(uc, "rdoNarrType").Checked)
                                   Assert.Equal("Progress Note (PROGRESS)", Ctl(Of ComboBox)(uc, "cboNarrType").Text)
                                   Assert.Contains("Body, No", Items(Ctl(Of ComboBox)(uc, "cboUsers")))
                                   Assert.Contains("Grey, Dora", Items(Ctl(Of ComboBox)(uc, "cboPatients")))
                                   Assert.False(link.Visible)
                               End Sub)
               End Sub)
    End Sub

    ' opening downloads d1.wav; d2.wav is missing, so two are left to download.
    <Fact>
    Public Sub Utilities_Download_All_Audio_Files_asks_and_tells_how_many_it_downloaded()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   ' The menu opens 10 pixels left of the label and 12 below its top.
                                   Dim lbl As Label = Ctl(Of Label)(uc, "lblMnuUtil")
                                   ' Clicking the label opens the menu, whose position is checked
                                   ' here. It is then hidden so that Utility can open it again.
                                   [Call](lbl, "OnClick", EventArgs.Empty)
                                   Dim strip As ToolStrip = CType(Member(uc, "m_menuItems"), ToolStripMenuItem())(0).Owner
                                   Assert.Equal(lbl.PointToScreen(New Point(-10, 12)), strip.Location)
                                   strip.Hide()
                                   ' Two answers are queued in order: Yes for the confirmation,
                                   ' then OK for the box that reports the result.
                                   Dialogs.Click("Yes")
                                   Dialogs.Click("OK")
                                   Utility(uc, "Download All Audio Files")
                                   ' d1.wav came with opening and d2.wav is missing, so the two
                                   ' files fetched are d3 and d4. d4 is fetched even though Q4 is
                                   ' not listed.
                                   Assert.Contains("There were 2 files downloaded.", Dialogs.Last)
                                   Assert.True(File.Exists(AudioDir & "d4.wav"))
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Utilities_Generate_Report_asks_the_dates_and_reports_the_users_sessions_in_them()
        Ui.Run(Sub()
                   Seed()
                   Exec("INSERT INTO tblDictation_Session (strUserName,dteStartTime,dteEndTime,lngCharTotal,lngTotalLine,lngTotalWord) VALUES " &
                        "('tuser',current_date + time '00:01',current_date + time '00:30',100,2,20),('tuser','2020-01-01','2020-01-01',5,5,5),('asmith',now(),now(),7,7,7)")
                   Dim uc As New ucPlayLite
                   Dim report As String = ""
                   Ui.Open(uc, Sub(f)
                                   ' Dialog handlers are registered in the order the dialogs are
                                   ' expected to appear: first the date range, then the report,
                                   ' whose text is captured and read after the screen has closed.
                                   Dialogs.Answer(Sub(d)
                                                      Dim rds As Control = d.Controls(0)
                                                      Ctl(Of DateTimePicker)(rds, "dtepckFrom").Value = Date.Today
                                                      Ctl(Of DateTimePicker)(rds, "dtepckTo").Value = Date.Today
                                                      Dialogs.Press(d, "Ok")
                                                  End Sub)
                                   Dialogs.Answer(Sub(d)
                                                      report = Dialogs.TextOf(d)
                                                      d.Close()
                                                  End Sub)
                                   Utility(uc, "Generate Report")
                               End Sub)
                   Assert.Contains("TRANSCRIPTION REPORT - tuser", report)
                   ' The seeded session and the one this opening started.
                   Assert.Matches("Totals \(2 sessions\)\s+100\s+2\s+20", report)
               End Sub)
    End Sub

    ' A user without settings: the dialog saves a new row with a speed of 0, which must leave the
    ' speed as it was; Exit then updates that row rather than adding another.
    <Fact>
    Public Sub Utilities_Playback_Settings_applies_the_saved_values_on_return()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Dim speed As Integer
                   Ui.Open(uc, Sub(f)
                                   Dialogs.Answer(Sub(d)
                                                      Dim po As Control = d.Controls(0)
                                                      ' The dialog sets the step to 7, the font size to 12
                                                      ' and italic on, and saves.
                                                      Ctl(Of TextBox)(po, "txtFFRWStep").Text = "7"
                                                      Pick(Ctl(Of ComboBox)(po, "cboFontSize"), "12")
                                                      Ctl(Of CheckBox)(po, "chkItalic").Checked = True
                                                      Dialogs.Press(d, "Save")
                                                  End Sub)
                                   Utility(uc, "Playback Settings")
                                   Dim fnt As Font = Ctl(Of Control)(uc, "tbTypeIn").Font
                                   ' On return, the text box font has size 12 and is italic, and
                                   ' one fast-forward moves 0 to 7.0 using the new step.
                                   Assert.Equal("12 True", fnt.Size & " " & fnt.Italic)
                                   Click(uc, "btnFF")
                                   Assert.Equal(7.0, Position(uc))
                                   ' Speed is read inside the callback, while the screen is still
                                   ' open, and asserted afterwards.
                                   speed = Ctl(Of TrackBar)(uc, "tbarSpeed").Value
                                   Click(uc, "btnExit")
                               End Sub)
                   ' A single settings row with an interval of 7 shows that Exit updated the row
                   ' the dialog inserted instead of adding a second one.
                   Assert.Equal("1|7", Settings.Count & "|" & Settings(0)("lngFFRWInterval"))
                   Assert.Equal(100, speed)
               End Sub)
    End Sub

    ' first for a user with no settings row (an insert), then for the same user (an update).
    <Fact>
    Public Sub Exit_saves_the_playback_settings_as_a_new_row_then_as_an_update()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlayLite
                   Assert.True(Ui.Open(uc, Sub(f)
                                               ' Exit on a user with no settings row must insert
                                               ' one that holds speed 60. The value is read back
                                               ' before the second opening overwrites it.
                                               Ctl(Of TrackBar)(uc, "tbarSpeed").Value = 60
                                               Click(uc, "btnExit")
                                           End Sub), "Exit closes the screen")
                   Dim inserted As String = Settings(0)("lngPlaybackSpeed").ToString

                   uc = New ucPlayLite
                   Ui.Open(uc, Sub(f)
                                   ' Reopening applies the stored speed of 60. Exit then updates
                                   ' the same row, still a single row, with speed 70 and filter
                                   ' type 2, which is what the narrative-type radio stores, just
                                   ' as type 1 corresponds to the patient radio.
                                   Assert.Equal(60, Ctl(Of TrackBar)(uc, "tbarSpeed").Value)
                                   Ctl(Of TrackBar)(uc, "tbarSpeed").Value = 70
                                   Ctl(Of RadioButton)(uc, "rdoNarrType").PerformClick()
                                   Click(uc, "btnExit")
                               End Sub)
                   Assert.Equal("1|70|2", Settings.Count & "|" & Settings(0)("lngPlaybackSpeed") & "|" & Settings(0)("lngFilterType"))
                   Assert.Equal("60", inserted)
               End Sub)
    End Sub

End Class
