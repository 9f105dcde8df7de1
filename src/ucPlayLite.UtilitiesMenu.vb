' Runs the utilities menu of the playback control. Clicking the menu label rebuilds three menu
' items and shows them in a new context strip just below the label. Each item forwards to audio
' download, the report button's handler or the playback settings. Hovering over the label tints
' it, and selection changes in the type-in box update CaretPosition. A shared helper reads a
' dictation's stored word or line count from the database. Most handlers log their own errors,
' while the helper and the item builder rethrow them to the caller.
Imports qualafen.data
Imports qualafen.data.components

Partial Public Class ucPlayLite
    Inherits qualafen.data.components.ucUserControl

    Enum eGuiMode
        play
        pause
        [stop]
        notfound
    End Enum

    Structure sFilter
        Dim strUserName As String
        Dim lngPatID As Long
        Dim strNarrType As String
        Dim blnPendingTransOnly As Boolean
    End Structure


    ''' <summary>
    ''' Reads lngWordCount when peCount is Word and lngLineCount for any other count type, from the
    ''' tblDictation row with the given ID, with 0 passed to CLngNull as the fallback.
    ''' </summary>
    Friend Shared Function ReadPreviousSaveCount(ByVal plngDictID As Long, ByVal peCount As clsZalravio.eCountType) As Long
        Try
            ' The column name comes only from these two literals, and the ID is a Long, so the
            ' formatted SQL can only contain one of these names and a number.
            Dim strDBColumn As String = clsSharedMethod.CStrNull(IIf(peCount = clsZalravio.eCountType.Word, "lngWordCount", "lngLineCount"), "")
            Return clsSharedMethod.CLngNull(clsDataAccess.GetFieldValue(strDBColumn, clsDataAccess.enumDatabaseRef.QualafenData, String.Format("SELECT {0} FROM tblDictation WHERE lngDictID={1}", strDBColumn, plngDictID)), 0)
        Catch ex As Exception
            Throw

        End Try
    End Function

#Region "Context Menu Handlers"
    Private Sub lblMnuUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.Click
        Try

            ' The three items are built anew on every click: an item moved from the previous strip
            ' to the new one shows blank under Mono.
            LoadSettingsContextMenuItems()

            Dim mnuSettings As New ContextMenuStrip
            ' The strip opens 10 px left of and 12 px below the label's top-left corner, measured
            ' in the parent's coordinates because Show is given lblMnuUtil.Parent.
            Dim loc As New Point((lblMnuUtil.Location.X) - 10, lblMnuUtil.Location.Y + 12)
            ' The array indexes must match LoadSettingsContextMenuItems: download, then report,
            ' then settings, with separators between them.
            mnuSettings.Items.AddRange(New ToolStripItem() {m_menuItems(0), New ToolStripSeparator, m_menuItems(1), New ToolStripSeparator, m_menuItems(2)})
            mnuSettings.Show(lblMnuUtil.Parent, loc)

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")

        End Try
    End Sub

    Private Sub LoadSettingsContextMenuItems()
        Try
            ' ReDim (2) replaces the array with three new slots, 0 to 2, so each click attaches
            ' handlers only to new items.
            ReDim m_menuItems(2)

            m_menuItems(0) = New System.Windows.Forms.ToolStripMenuItem("Download All Audio Files")
            AddHandler m_menuItems(0).Click, AddressOf OnDownloadAllAudio

            m_menuItems(1) = New System.Windows.Forms.ToolStripMenuItem("Generate Report")
            AddHandler m_menuItems(1).Click, AddressOf OnGenerateReport

            m_menuItems(2) = New System.Windows.Forms.ToolStripMenuItem("Playback Settings")
            AddHandler m_menuItems(2).Click, AddressOf OnOpenPlaybackSettings
        Catch ex As Exception
            ' Failures here reach the catch in lblMnuUtil_Click, which logs them.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so it needs no instance. It asks for confirmation, downloads through
    ''' DownloadAudioOnLoad(True) and then reports the returned count.
    ''' </summary>
    Friend Shared Sub OnDownloadAllAudio(ByVal sender As System.Object, ByVal e As EventArgs)
        Try
            Dim lngFiles As Long = 0

            Dim str As String = "You about to download all of the audio files available for transcription.|" & _
                                "This may take a few moments.||" & _
                                "Note: It is not necessary to perform this operation before replaying dictated files.|" & _
                                "If you choose to bypass this step ZALRAVIO will download each audio file when you click 'Play'.||" & _
                                "Are you sure you wish to continue at this time?"

            ' Each "|" becomes a line break, so "||" leaves a blank line between paragraphs.
            Dim dlg1 As DialogResult = MessageBox.Show(str.Replace("|", ControlChars.NewLine), DllDeclarations.MyGlobals.Msg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dlg1 = DialogResult.Yes Then

                lngFiles = clsZalravio.DownloadAudioOnLoad(True)

                ' Example: 1 gives "There was 1 file downloaded.", while 0 or 3 gives "were" and
                ' "files".
                Dim strMultiVerb As String = clsSharedMethod.CStrNull(IIf(lngFiles = 1, "was", "were"), "")
                Dim strMultiNoun As String = clsSharedMethod.CStrNull(IIf(lngFiles = 1, "file", "files"), "")
                MessageBox.Show(String.Format("There {0} {1} {2} downloaded.", strMultiVerb, lngFiles, strMultiNoun), DllDeclarations.MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")

        End Try
    End Sub


    Private Sub OnGenerateReport(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Reuses the report button's logic, passing the menu item on as sender.
            Me.btnReport_Click(sender, EventArgs.Empty)
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub


    Private Sub OnOpenPlaybackSettings(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ModifyPlaybackSettings()

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")

        End Try
    End Sub
#End Region


    Private Sub lblMnuUtil_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.MouseEnter
        Try
            With Me.lblMnuUtil
                .BackColor = SystemColors.GradientInactiveCaption
            End With

        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")

        End Try
    End Sub

    Private Sub lblMnuUtil_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMnuUtil.MouseLeave
        Try
            With Me.lblMnuUtil
                .BackColor = Color.Transparent
            End With
        Catch ex As Exception
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub


    Private Sub tbTypeIn_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTypeIn.SelectionChanged
        ' Keeps CaretPosition equal to the type-in box's selection start after every selection
        ' change.
        Me.CaretPosition = Me.tbTypeIn.SelectionStart
    End Sub

End Class
