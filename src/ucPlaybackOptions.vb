' Lets the current user edit their playback settings, which are stored as one row per user name in
' a settings table. The first read of PlayBackOptionsTable loads that row into a private DataSet.
' A single BindingSource exposes the row to every control, and a fixed list of font sizes fills
' the size combo. On load, a user with no row gets one added through the binding before the
' controls are bound. Save turns the table's pending changes into INSERT or UPDATE statements and
' then accepts them, and GetSettings shows the control as a dialog and copies the bound row into a
' settings structure.
Imports qualafen.data
Imports qualafen.data.clsSharedMethod

Public Class ucPlaybackOptions

    Inherits data.components.ucUserControl

#Region "module-level variables & constants"

    ''' <summary>
    ''' Name given to the loaded settings table inside _ds; PlayBackOptionsTable checks for it to
    ''' decide whether a load is still needed.
    ''' </summary>
    Private Const TNAME_PBOPTIONS As String = "tblPlaybackOptions"
    ''' <summary>
    ''' Name of the font-size lookup table inside _ds, checked the same way by SizesTable.
    ''' </summary>
    Private Const TNAME_SIZES As String = "sizes"

    ''' <summary>
    ''' Holds both tables; it is created in the constructor so the lazy properties can test
    ''' membership from the first call.
    ''' </summary>
    Private _ds As DataSet
    ''' <summary>
    ''' Shared by every bound control, so they all see the same Current row.
    ''' </summary>
    Private _bs As BindingSource

    Private m_blnAdd As Boolean = False
    Private m_sPBSettings As clsZalravio.sPlaybackSettings

    Private dteEarliestDictation As Date

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _ds = New DataSet
        _bs = New BindingSource

    End Sub

    Public Overrides ReadOnly Property FormCaption() As String
        Get
            Return "EDIT PLAYBACK SETTINGS"
        End Get
    End Property

#Region "PROPERTIES"

    Public ReadOnly Property PlayBackOptionsTable() As DataTable
        Get
            ' Loads on first use; if the load fails no table is added, so the next read tries
            ' again.
            If Not _ds.Tables.Contains(TNAME_PBOPTIONS) Then FillPlaybackOptionsTable()
            Return _ds.Tables(TNAME_PBOPTIONS)
        End Get
    End Property

    Public ReadOnly Property PlaybackOptionsBinding() As BindingSource
        Get
            ' The source is attached to the table only once, so later reads return the same source
            ' with the same position.
            If _bs.DataSource Is Nothing Then _bs.DataSource = PlayBackOptionsTable
            Return _bs
        End Get
    End Property

    Public ReadOnly Property SizesTable() As DataTable
        Get
            If Not _ds.Tables.Contains(TNAME_SIZES) Then FillSizeTable()
            Return _ds.Tables(TNAME_SIZES)
        End Get
    End Property

    Public ReadOnly Property IsAdd() As Boolean
        Get
            ' True when the query returned no settings row for this user, which is what triggers
            ' AddNewRow on load.
            Return (Me.PlayBackOptionsTable.Rows.Count < 1)
        End Get
    End Property

#End Region

#Region "form logic"

    Private Sub FillSizeTable()
        ' Each size becomes a row whose description and value are the same number, e.g. 12 gives
        ' strDesc "12" and strValue "12".
        Dim arrSizes() As Integer = {8, 9, 10, 11, 12, 14, 16, 18, 22, 24, 26, 28, 36, 48, 72}
        Dim dtr As DataRow

        Using dt As New DataTable

            With dt
                .Columns.Add(New DataColumn("strDesc"))
                .Columns.Add(New DataColumn("strValue"))
                .TableName = TNAME_SIZES
            End With

            For Each intSize As Integer In arrSizes
                dtr = dt.NewRow
                dtr("strDesc") = intSize
                dtr("strValue") = intSize
                dt.Rows.Add(dtr)
            Next
            ' Adding the table under TNAME_SIZES lets SizesTable find it without rebuilding it.
            _ds.Tables.Add(dt)

        End Using

    End Sub

    Private Sub FillPlaybackOptionsTable()

        Try
            Dim dt As DataTable
            Dim strSQL As String

            ' Doubling single quotes keeps the user name as one SQL literal, e.g. ab'c becomes
            ' 'ab''c'.
            strSQL = "SELECT * FROM tblPlaybackSettings " & _
            "WHERE strUserName ='" & Replace(DllDeclarations.MyGlobals.Username, "'", "''") & "'"

            dt = data.clsDataAccess.GetDT(data.clsDataAccess.enumDatabaseRef.db_zalraVio, strSQL, -1)
            ' Renamed so the property lookups by TNAME_PBOPTIONS find it.
            dt.TableName = TNAME_PBOPTIONS
            _ds.Tables.Add(dt)
        Catch ex As Exception
            ' On failure the error is logged and no table is added.
            data.clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Builds a read-only summary of the bound font by appending to txtFont, so the box must start
    ''' empty. Name "Serif", size 12, bold and italic gives "Serif, Size=12 ,Bold, Italic", and null
    ''' columns give ", Size=0".
    ''' </summary>
    Private Sub SetFontTextBox()

        Dim drv As DataRowView
        Dim strFontName As String
        Dim intSize As Integer
        Dim blnBold As Boolean, blnItalic As Boolean

        ' With no current row nothing is shown.
        If Me.PlaybackOptionsBinding.Current Is Nothing Then Exit Sub
        drv = CType(Me.PlaybackOptionsBinding.Current, DataRowView)

        strFontName = CStrNull(drv("strFontName"), "")
        intSize = CIntNull(drv("intFontSize"), 0)
        blnBold = CBoolNull(drv("blnBold"), False)
        blnItalic = CBoolNull(drv("blnItalic"), False)

        txtFont.Text &= strFontName & ", Size=" & intSize.ToString
        If blnBold Then txtFont.Text &= " ,Bold"
        If blnItalic Then txtFont.Text &= ", Italic"

    End Sub

    Private Sub Binddata()

        Me.chkDownloadStartUp.SetDataBinding(PlaybackOptionsBinding, "blnDownloadOnLoad")
        Me.txtCharsPerLine.SetDataBinding(PlaybackOptionsBinding, "intCharsPerLine", 10, False, False)
        Me.cboFilterTypes.SetDataBinding(Of clsZalravio.eFilterTypes)(PlaybackOptionsBinding, "lngFilterType")
        Me.txtFFRWStep.SetDataBinding(PlaybackOptionsBinding, "lngFFRWInterval", 5, False, False)
        Me.chkEnablePauseStep.SetDataBinding(PlaybackOptionsBinding, "blnRWOnPause")
        Me.txtRWOnPause.SetDataBinding(PlaybackOptionsBinding, "lngRWOnPauseInterval", 5, False, False)

        ' The font name is bound to this hidden box, while txtFont only displays the summary.
        Me.txtFontHidden.SetDataBinding(PlaybackOptionsBinding, "strFontName", 25, False, False)
        SetFontTextBox()

        ' The combo lists SizesTable and writes the chosen strValue into intFontSize.
        Me.cboFontSize.SetDataBinding(SizesTable, "strDesc", "strValue", PlaybackOptionsBinding, "intFontSize", -1, False, False, AutoCompleteMode.None, Nothing)
        Me.chkBold.SetDataBinding(PlaybackOptionsBinding, "blnBold")
        Me.chkItalic.SetDataBinding(PlaybackOptionsBinding, "blnItalic")

        Me.dtpEarliest.SetDataBinding(PlaybackOptionsBinding, "dteEarliestDictation")

        ' Called directly so txtRWOnPause's enabled state matches the bound checkbox even if
        ' binding raised no CheckedChanged.
        chkEnablePauseStep_CheckedChanged(Me, New EventArgs)

    End Sub

    Private Sub Save()

        Try
            Dim arrSQL As New List(Of String)
            ' GetChanges returns Nothing when nothing is pending, hence the check below.
            Dim dt As DataTable = Me.PlayBackOptionsTable.GetChanges
            Dim drState As DataRowState

            'call save method
            If (Not dt Is Nothing) Then

                ' Only Added and Modified rows produce SQL; any other state is skipped.
                For Each dtr As DataRow In dt.Rows
                    drState = dtr.RowState
                    If (drState = DataRowState.Added) Then

                        ' Positional VALUES, so the order here must match the column order of
                        ' tblPlaybackSettings, starting with the user name. Booleans go through
                        ' CBit, and a null date is sent as 1900-01-01 in sortable format,
                        ' "1900-01-01T00:00:00".
                        arrSQL.Add("INSERT INTO tblPlaybackSettings VALUES ('" & _
                        Replace(DllDeclarations.MyGlobals.Username, "'", "''") & "'," & _
                        CStrNull(dtr("lngFFRWInterval"), "") & "," & _
                        CBit(dtr("blnRWOnPause")) & "," & _
                        CLngNull(dtr("lngRWOnPauseInterval"), 0) & "," & _
                        CLngNull(dtr("lngFilterType"), 0) & "," & _
                        CLngNull(dtr("lngPlaybackSpeed"), 0) & ",'" & _
                        Replace(CStrNull(dtr("strFontName"), ""), "'", "''") & "'," & _
                        CBit(dtr("blnBold")) & "," & _
                        CBit(dtr("blnItalic")) & "," & _
                        CIntNull(dtr("intFontSize"), 0) & "," & _
                        CBit(dtr("blnDownloadOnLoad")) & "," & _
                        CIntNull(dtr("intCharsPerLine"), 0) & ",'" & _
                        CDateNull(dtr("dteEarliestDictation"), #1/1/1900#).ToString("s") & "'" & " )")

                    ElseIf drState = DataRowState.Modified Then

                        ' The WHERE clause keys on the row's own strUserName, which AddNewRow or
                        ' the load query supplied.
                        arrSQL.Add("UPDATE tblPlaybackSettings " & _
                        "SET lngFFRWInterval=" & _
                        CStrNull(dtr("lngFFRWInterval"), "") & _
                        ",blnRWOnPause=" & CBit(dtr("blnRWOnPause")) & _
                        ",lngRWOnPauseInterval=" & _
                        CLngNull(dtr("lngRWOnPauseInterval"), 0) & _
                        ",lngFilterType=" & CLngNull(dtr("lngFilterType"), 0) & _
                        ",lngPlaybackSpeed=" & CLngNull(dtr("lngPlaybackSpeed"), 0) & _
                        ",strFontName='" & Replace(CStrNull(dtr("strFontName"), ""), "'", "''") & _
                        "',blnBold=" & CBit(dtr("blnBold")) & _
                        ",blnItalic=" & CBit(dtr("blnItalic")) & _
                        ",intFontSize=" & CIntNull(dtr("intFontSize"), 0) & _
                        ", blnDownLoadOnLoad=" & CBit(dtr("blnDownloadOnLoad")) & _
                        ", intCharsPerLine=" & CIntNull(dtr("intCharsPerLine"), 0) & _
                        ", dteEarliestDictation='" & CDateNull(dtr("dteEarliestDictation"), #1/1/1900#).ToString("s") & _
                        "' WHERE strUserName='" & Replace(CStrNull(dtr("strUserName"), ""), "'", "''") & "'")

                    End If
                Next
            End If
            ' All statements are sent together in a single call.
            If arrSQL.Count > 0 Then clsDataAccess.SQLExecCmd(qualafen.data.clsDataAccess.enumDatabaseRef.db_zalraVio, arrSQL, clsDataAccess.SQLExecutionType.NonQuery, -1)
            ' Marks the rows unchanged so a second Save sends nothing; if execution throws, this
            ' is skipped and the changes stay pending.
            Me.PlayBackOptionsTable.AcceptChanges()

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Shows the control modally and then reads the bound row, so the result reflects whatever the
    ''' row holds when the dialog closes, whether or not Save ran.
    ''' </summary>
    Public Shared Function GetSettings() As clsZalravio.sPlaybackSettings

        Using _dlg As New ucPlaybackOptions
            _dlg.ShowDialogOnMdiChild()
            Return _dlg.ReturnSettings
        End Using

    End Function

    ''' <summary>
    ''' Null columns fall back to the same defaults Save uses, e.g. a null font size gives 0 and a
    ''' null date gives 1/1/1900.
    ''' </summary>
    Private Function ReturnSettings() As clsZalravio.sPlaybackSettings

        Dim Settings As New clsZalravio.sPlaybackSettings
        Dim drv As DataRowView = CType(PlaybackOptionsBinding.Current, DataRowView)
        ' With no row (the load failed) the caller gets Nothing and keeps its settings.
        If drv Is Nothing Then Return Nothing

        With Settings
            .lngFFRWInterval = CLngNull(drv("lngFFRWInterval"), 0)
            .blnRWOnPause = CBoolNull(drv("blnRWOnPause"), False)
            .lngRWOnPauseInterval = CLngNull(drv("lngRWOnPauseInterval"), 0)
            .lngFilterType = CLngNull(drv("lngFilterType"), 0)
            .lngPlaybackSpeed = CLngNull(drv("lngPlaybackSpeed"), 0)
            .strFontName = CStrNull(drv("strFontName"), "")
            .blnBold = CBoolNull(drv("blnBold"), False)
            .blnItalic = CBoolNull(drv("blnItalic"), False)
            .intFontSize = CIntNull(drv("intFontSize"), 0)
            .intCharsPerLine = CIntNull(drv("intCharsPerLine"), 0)
            .blnDownloadOnLoad = CBoolNull(drv("blnDownloadOnLoad"), False)

            .dteEarliestDictation = CDateNull(drv("dteEarliestDictation"), #1/1/1900#)
        End With
        Return Settings
    End Function

    ''' <summary>
    ''' AddNew makes the new row Current. It is seeded from the controls before they are bound, so
    ''' empty text boxes give 0.
    ''' </summary>
    Private Sub AddNewRow()
        Dim drv As DataRowView = _
                    CType(PlaybackOptionsBinding.AddNew, DataRowView)

        With drv
            ' No control binds strUserName, so it must be set here for Save's INSERT and UPDATE.
            .Item("strUserName") = DllDeclarations.MyGlobals.Username
            .Item("lngFFRWInterval") = CIntNull(txtFFRWStep.Text, 0)
            .Item("blnRWOnPause") = CBit(chkEnablePauseStep.Checked)
            .Item("lngRWOnPauseInterval") = CIntNull(txtRWOnPause.Text, 0)
        End With
    End Sub

#End Region

#Region "form events"
    Private Sub ucPlaybackOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A user with no settings row gets a new one, so that the bound controls edit it.
        If Me.IsAdd Then Me.AddNewRow()
        Me.Binddata()
    End Sub

    Private Sub btnSelectFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFont.Click
        ' Kept so that Cancel can restore the summary text.
        Dim strOrigFontSelection As String = Me.txtFont.Text

        Using dlgFonts As New FontDialog
            Select Case dlgFonts.ShowDialog
                Case Windows.Forms.DialogResult.OK

                    Dim NewFont As Font = dlgFonts.Font
                    ' Cleared because the summary is rebuilt by appending.
                    Me.txtFont.Clear()

                    Dim drv As DataRowView
                    drv = CType(Me.PlaybackOptionsBinding.Current, DataRowView)
                    ' The name is written straight into the row and committed with EndEdit; size,
                    ' bold and italic reach the row through their bound controls instead.
                    drv("strFontName") = NewFont.Name
                    Me.PlaybackOptionsBinding.EndEdit()

                    With Me.txtFont
                        .Text = .Text & NewFont.Name & ", Size=" & CIntNull(NewFont.Size, 0).ToString
                    End With

                    ' A size missing from SizesTable, such as 13, matches no combo item.
                    Me.cboFontSize.SelectedValue = CIntNull(NewFont.Size, 0)

                    If NewFont.Bold Then
                        With Me.txtFont
                            .Text = .Text & " ,Bold"
                        End With
                        Me.chkBold.Checked = True
                    Else
                        Me.chkBold.Checked = False
                    End If

                    If NewFont.Italic Then
                        With Me.txtFont
                            .Text = .Text & ", Italic"
                        End With
                        Me.chkItalic.Checked = True
                    Else
                        Me.chkItalic.Checked = False
                    End If

                    NewFont = Nothing
                Case Windows.Forms.DialogResult.Cancel
                    ' Cancel leaves the row untouched and only restores the displayed summary.
                    Me.txtFont.Text = strOrigFontSelection
            End Select
        End Using
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes without saving and without setting a dialog result.
        ParentForm.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Pushes any pending control edit into the row so GetChanges sees it.
        PlaybackOptionsBinding.EndEdit()
        Save()

        ' OK tells the caller the settings were saved.
        Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
        Me.ParentForm.Close()

    End Sub

    ''' <summary>
    ''' The rewind-on-pause amount is editable only while rewind on pause is enabled.
    ''' </summary>
    Private Sub chkEnablePauseStep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnablePauseStep.CheckedChanged
        If chkEnablePauseStep.Checked Then
            Me.txtRWOnPause.Enabled = True
        Else
            Me.txtRWOnPause.Enabled = False
        End If
    End Sub

#End Region

End Class
