' ucReportDateSelect, ucSpellCheckTest and ucSpellcheckSettings.

Public Class SmallControlsTests

    <Fact>
    Public Sub GetDateRange_gives_from_and_to_on_OK_and_nothing_on_Cancel()
        ' Both lists are declared outside Ui.Run so they can be asserted after it returns.
        Dim ok As List(Of Date) = Nothing, cancelled As List(Of Date) = Nothing
        Ui.Run(Sub()
                   Dialogs.Answer(Sub(f)
                                      Ctl(Of DateTimePicker)(f.Controls(0), "dtepckFrom").Value = #1/5/2024#
                                      Ctl(Of DateTimePicker)(f.Controls(0), "dtepckTo").Value = #2/10/2024#
                                      ' The dialog's button caption is "Ok", not "OK".
                                      Dialogs.Press(f, "Ok")
                                  End Sub)
                   ok = ucReportDateSelect.GetDateRange()
                   ' Cancel is queued for the second dialog, which the next call opens.
                   Dialogs.Click("Cancel")
                   cancelled = ucReportDateSelect.GetDateRange()
               End Sub)
        ' Only the date parts are compared, so any time of day in the returned values doesn't
        ' matter.
        Assert.Equal({#1/5/2024#, #2/10/2024#}, ok.Select(Function(d) d.Date))
        ' Cancel must give an empty list; a Nothing result would make Assert.Empty throw.
        Assert.Empty(cancelled)
    End Sub

    ' tests/data/correct.tlx corrects "teh" and "dont", also after a one-letter first word,
    ' and only the word typed, before text that holds it too; tests/data/words.tlx lacks "pateint".
    <Fact>
    Public Sub SpellCheckTest_corrects_listed_words_on_space_and_Enter_capitalises_sentences_checks_on_CtrlF7_and_exits()
        Ui.Run(Sub()
                   Dim uc As New ucSpellCheckTest
                   Dim rtb As TextBoxBase = Nothing
                   Assert.True(Ui.Open(uc, Sub(f)
                                               rtb = Ctl(Of TextBoxBase)(uc, "rtb")
                                               ' The one-letter first word is capitalised, and the
                                               ' space that ends "dont" triggers its correction.
                                               TypeText(rtb, "a dont ")
                                               Assert.Equal("A don't ", rtb.Text)
                                               rtb.Text = "cat, not teh dog"
                                               ' The caret is moved to the start, so the typed
                                               ' words are inserted before text that already
                                               ' contains "teh".
                                               rtb.Select(0, 0)
                                               TypeText(rtb, "teh old ")
                                               ' Only the typed "teh" is corrected; the one already
                                               ' in the text stays as it was.
                                               Assert.Equal("The old cat, not teh dog", rtb.Text)
                                               rtb.Clear()
                                               ' Here Enter, not a space, ends the last word before
                                               ' the check.
                                               TypeText(rtb, "teh pateint is stable. he dont" & vbLf)
                                               Assert.Equal("The pateint is stable. He don't" & vbLf, rtb.Text)
                                               Dialogs.Answer(Sub(d) Dialogs.Press(d, "OK"))
                                               ' Ctrl+F7 is delivered by calling OnKeyUp directly,
                                               ' with the OK answer queued just before it.
                                               [Call](rtb, "OnKeyUp", New KeyEventArgs(Keys.F7 Or Keys.Control))
                                               Assert.Matches("Words not found in the dictionaries: \| pateint$", Dialogs.Last)
                                               ' Pressing Exit must close the screen, which Ui.Open
                                               ' reports as True.
                                               Dialogs.Press(f, "Exit")
                                           End Sub), "Exit closes the screen")
               End Sub)
    End Sub

    <Fact>
    Public Sub SpellcheckSettings_opens_as_an_empty_panel_of_its_designed_size()
        Ui.Run(Sub()
                   Dim uc As New ucSpellcheckSettings
                   Ui.Open(uc, Sub(f)
                                   ' The hosting form's client area takes the control's designed
                                   ' size of 365 by 398.
                                   Assert.Equal(New Size(365, 398), f.ClientSize)
                                   ' The panel holds no child controls at all.
                                   Assert.Empty(uc.Controls.Cast(Of Control))
                               End Sub)
               End Sub)
    End Sub

End Class
