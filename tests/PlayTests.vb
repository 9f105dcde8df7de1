' ucPlay, "TRANSCRIBE DICTATION" with spell checking, and the filters, Save and Save and Submit
' that ucPlay runs through its own handlers (its one-filter sFilter, its Save), on Fixture.Seed's data.

Public Class PlayTests

    ' tests/data/correct.tlx corrects "teh" and "dont"; tests/data/words.tlx lacks "pateint".
    ' Sentence starts are capitalised only when the user's auto-capitalisation setting is on.
    <Fact>
    Public Sub Typing_corrects_listed_words_capitalises_when_the_setting_is_on_and_CtrlF7_checks_spelling()
        ' Runs the same scenario twice, with auto-capitalisation stored as 1 and then as 0, each
        ' time on a freshly seeded database, so both branches are checked against the same typed
        ' text.
        For Each autoCaps As Integer In {1, 0}
            Ui.Run(Sub()
                       Seed()
                       ' The setting row for 'tuser' is inserted after Seed and before ucPlay is
                       ' constructed, so it already exists when the control is created and opened.
                       Exec("INSERT INTO tblPlaybackSettings (strUserName,blnAutoCapitalization) VALUES ('tuser'," & autoCaps & ")")
                       Dim uc As New ucPlay
                       Ui.Open(uc, Sub(f)
                                       Dim rtb As TextBoxBase = Ctl(Of TextBoxBase)(uc, "rtbTypeIn")
                                       ' The trailing line feed ends the last word, so "dont" is
                                       ' corrected just like the words ended by spaces.
                                       TypeText(rtb, "teh pateint is stable. he dont" & vbLf)
                                       ' Only the capitalisation of "teh" and "he" depends on the
                                       ' setting; "pateint" is left as typed because the
                                       ' correction list doesn't hold it.
                                       Assert.Equal(If(autoCaps = 1, "The pateint is stable. He don't", "the pateint is stable. he don't") & vbLf, rtb.Text)
                                       If autoCaps = 1 Then
                                           ' The answer is queued before the key event so the
                                           ' dictionary result dialog is closed with OK as soon as
                                           ' it appears.
                                           Dialogs.Answer(Sub(d) Dialogs.Press(d, "OK"))
                                           ' OnKeyUp is invoked directly with Ctrl+F7; the spell
                                           ' check runs only in the capitalising pass, since the
                                           ' word lists are the same in both.
                                           [Call](rtb, "OnKeyUp", New KeyEventArgs(Keys.F7 Or Keys.Control))
                                           ' The last dialog text must end with the single unknown
                                           ' word, "pateint".
                                           Assert.Matches("Words not found in the dictionaries: \| pateint$", Dialogs.Last)
                                       End If
                                   End Sub)
                   End Sub)
        Next
    End Sub

        <Fact>
    Public Sub Filters_save_and_submit_through_its_own_handlers()
        Ui.Run(Sub()
                   Seed()
                   Dim uc As New ucPlay
                   Ui.Open(uc, Sub(f)
                                   ' With no filter chosen, all three seeded dictations are
                                   ' listed, in the order Q1, Q2, Q3.
                                   Assert.Equal("Q1,Q2,Q3", Listed(uc))
                                   ' Choosing the patient filter and then one patient narrows the
                                   ' list to that patient's single dictation.
                                   Ctl(Of RadioButton)(uc, "rdoPatient").PerformClick()
                                   Pick(Ctl(Of ComboBox)(uc, "cboPatients"), "Brown, Alice")
                                   Assert.Equal("Q1", Listed(uc))
                                   Dim rtb As TextBoxBase = Ctl(Of TextBoxBase)(uc, "rtbTypeIn")
                                   TypeText(rtb, "stable")
                                   Key(uc, Keys.Control Or Keys.S)
                                   ' Ctrl+S stores the typed text with a word count of 1 and
                                   ' leaves the dictation untranscribed (0).
                                   Assert.Equal("stable|1|0", Scalar("SELECT strTypedIn||'|'||lngWordCount||'|'||blnTranscribed FROM tblDictation WHERE lngDictID=1"))
                                   ' The session totals count "stable" as 6 characters and 1 word.
                                   Assert.Equal("6|1", Scalar("SELECT lngCharTotal||'|'||lngTotalWord FROM tblDictation_Session"))
                                   ' Ctrl+Shift+S is Save and Submit: it marks the dictation
                                   ' transcribed, while the plan's finished flag stays 0.
                                   Key(uc, Keys.Control Or Keys.Shift Or Keys.S)
                                   Assert.Equal("1|0", Scalar("SELECT d.blnTranscribed||'|'||p.blnTranscriptionFinished FROM tblDictation d, tblNarr_Plan p WHERE d.lngDictID=1"))
                                   ' A submitted dictation drops out of the filtered list, which
                                   ' leaves it empty.
                                   Assert.Equal("", Listed(uc))
                               End Sub)
               End Sub)
    End Sub

End Class
