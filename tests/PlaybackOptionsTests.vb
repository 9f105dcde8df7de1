' ucPlaybackOptions, "EDIT PLAYBACK SETTINGS", through ucPlaybackOptions.GetSettings.
Imports System.Linq

Public Class PlaybackOptionsTests

    ''' <summary>
    ''' A complete settings row for 'tuser' with a step of 6 and a DejaVu Sans size 10 font; it
    ''' leaves dteEarliestDictation unset, and the tests that start from it expect these values on
    ''' screen and after Exit.
    ''' </summary>
    Private Const Stored As String = "INSERT INTO tblPlaybackSettings (strUserName,lngFFRWInterval,blnRWOnPause,lngRWOnPauseInterval,lngFilterType,lngPlaybackSpeed," &
        "strFontName,blnBold,blnItalic,intFontSize,blnDownloadOnLoad,intCharsPerLine) VALUES ('tuser',6,0,2,0,80,'DejaVu Sans',0,0,10,0,65)"

    ''' <summary>Chooses the item of the Mono font dialog's lists that shows each value, then OK.</summary>
    Private Shared Sub ChooseFont(ByVal d As Form, ByVal ParamArray values() As String)
        ' Each value is selected in whichever list box of the dialog contains it, so the values
        ' can come in any order, but each must appear in some list or First throws
        ' InvalidOperationException.
        For Each v As String In values
            Dialogs.Descendants(Of ListBox)(d).First(Function(lb) lb.Items.Contains(v)).SelectedItem = v
        Next
        ' OK is pressed only after every value has been selected, so the dialog returns all of
        ' them together.
        Dialogs.Press(d, "OK")
    End Sub

    ' every setting edited, the font through the font dialog.
    <Fact>
    Public Sub Save_updates_the_users_settings_and_GetSettings_returns_them()
        ' Declared outside Ui.Run so the settings read inside the lambda can be asserted after
        ' Ui.Run returns.
        Dim s As clsZalravio.sPlaybackSettings = Nothing
        Ui.Run(Sub()
                   Reset()
                   Exec(Stored)
                   ' The handler is queued before GetSettings shows the dialog; the dialog's first
                   ' control is the hosted options panel.
                   Dialogs.Answer(Sub(f)
                                      Dim po As Control = f.Controls(0)
                                      Assert.Equal("EDIT PLAYBACK SETTINGS", f.Text)
                                      ' The initial screen reflects the stored row: a step of 6,
                                      ' and the font shown as its name followed by its size.
                                      Assert.Equal("6|DejaVu Sans, Size=10", Ctl(Of Control)(po, "txtFFRWStep").Text & "|" & Ctl(Of Control)(po, "txtFont").Text)
                                      Ctl(Of Control)(po, "txtFFRWStep").Text = "7"
                                      Ctl(Of CheckBox)(po, "chkEnablePauseStep").Checked = True
                                      Ctl(Of Control)(po, "txtRWOnPause").Text = "3"
                                      Pick(Ctl(Of ComboBox)(po, "cboFilterTypes"), "Patient")
                                      Ctl(Of Control)(po, "txtCharsPerLine").Text = "70"
                                      Ctl(Of CheckBox)(po, "chkDownloadStartUp").Checked = True
                                      Ctl(Of DateTimePicker)(po, "dtpEarliest").Value = #1/2/2024#
                                      ' The font dialog's answer must be queued before the click
                                      ' that opens it.
                                      Dialogs.Answer(Sub(d) ChooseFont(d, "DejaVu Serif", "Bold", "12"))
                                      Ctl(Of Button)(po, "btnSelectFont").PerformClick()
                                      ' The chosen style is appended after the size in the font
                                      ' text.
                                      Assert.Equal("DejaVu Serif, Size=12 ,Bold", Ctl(Of Control)(po, "txtFont").Text)
                                      Ctl(Of CheckBox)(po, "chkItalic").Checked = True
                                      ' Save closes the dialog and writes the edited values.
                                      Dialogs.Press(f, "Save")
                                  End Sub)
                   ' A day-first date format must not change the date saved.
                   Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   ' en-GB reads dates day first, so a date handled as text in the local format
                   ' could come back as 1 February instead of 2 January.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                   Try
                       s = ucPlaybackOptions.GetSettings()
                   Finally
                       ' The culture is restored even if GetSettings throws, so later tests keep
                       ' their own.
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
        Dim r As DataRow = Settings()(0)
        ' A single row means Save updated tuser's existing row rather than adding a second one.
        Assert.Equal(1, Settings.Count)
        ' In the table, booleans are 1 or 0, the Patient filter is 1, and the speed of 80 is
        ' unchanged because it was never edited.
        Assert.Equal("7|1|3|1|80|DejaVu Serif|1|1|12|1|70|2024-01-02",
                     String.Join("|", {"lngFFRWInterval", "blnRWOnPause", "lngRWOnPauseInterval", "lngFilterType", "lngPlaybackSpeed", "strFontName", "blnBold", "blnItalic", "intFontSize", "blnDownloadOnLoad", "intCharsPerLine"}.Select(Function(c) r(c).ToString)) & "|" & CDate(r("dteEarliestDictation")).ToString("yyyy-MM-dd"))
        ' The returned structure holds the same values, with booleans as True and the date as 2
        ' January.
        Assert.Equal("7|True|3|1|80|DejaVu Serif|True|True|12|True|70|2024-01-02",
                     String.Join("|", s.lngFFRWInterval, s.blnRWOnPause, s.lngRWOnPauseInterval, s.lngFilterType, s.lngPlaybackSpeed, s.strFontName, s.blnBold, s.blnItalic, s.intFontSize, s.blnDownloadOnLoad, s.intCharsPerLine, s.dteEarliestDictation.ToString("yyyy-MM-dd")))
    End Sub

    ' The check boxes and the date are left untouched: their empty values must still make valid SQL.
    <Fact>
    Public Sub Save_inserts_a_row_for_a_user_who_has_none_with_every_value_edited()
        Ui.Run(Sub()
                   Reset()
                   Dialogs.Answer(Sub(f)
                                      Dim po As Control = f.Controls(0)
                                      Ctl(Of Control)(po, "txtFFRWStep").Text = "8"
                                      Ctl(Of Control)(po, "txtCharsPerLine").Text = "70"
                                      ' Narrative is expected to be stored as filter type 2.
                                      Pick(Ctl(Of ComboBox)(po, "cboFilterTypes"), "Narrative")
                                      Pick(Ctl(Of ComboBox)(po, "cboFontSize"), "14")
                                      Dialogs.Press(f, "Save")
                                  End Sub)
                   ' The return value is ignored; the test checks only the inserted row.
                   ucPlaybackOptions.GetSettings()
               End Sub)
        Assert.Equal(1, Settings.Count)
        ' The untouched check boxes are stored as 0 in the new row.
        Assert.Equal("8|70|2|14|0|0", String.Join("|", {"lngFFRWInterval", "intCharsPerLine", "lngFilterType", "intFontSize", "blnBold", "blnDownloadOnLoad"}.Select(Function(c) Settings()(0)(c).ToString)))
    End Sub

    ' Exit, for a user with settings and for one without: nothing is written and nothing is thrown.
    <Fact>
    Public Sub Exit_saves_nothing()
        ' Both cases are run: with the stored row and with no row.
        For Each withRow As Boolean In {True, False}
            Ui.Run(Sub()
                       Reset()
                       If withRow Then Exec(Stored)
                       Dialogs.Answer(Sub(f)
                                          Ctl(Of Control)(f.Controls(0), "txtFFRWStep").Text = "9"
                                          Dialogs.Press(f, "Exit")
                                      End Sub)
                       ' After Exit, GetSettings must return without throwing, whether or not a
                       ' row exists.
                       ucPlaybackOptions.GetSettings()
                   End Sub)
            ' With a row, the step stays 6 despite the edit to 9; without one, no row is created,
            ' so the join is empty.
            Assert.Equal(If(withRow, "6", ""), String.Join(",", Settings.Cast(Of DataRow).Select(Function(r) r("lngFFRWInterval").ToString)))
        Next
    End Sub

End Class
