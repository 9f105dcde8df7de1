' Stand-in for the spell checker ActiveX control (AxWSPELLLib.AxWSpell): a plain Control with only
' the members the screens call. Start finds the text control by its handle and, with ShowDialog
' True, shows in a modal dialog the words of its text that none of the listed dictionary files
' holds. Each dictionary file is read as a plain word list: the first tab-separated field of each
' line, compared without regard to case.

Namespace AxWSPELLLib

    Public Class AxWSpell
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private m_mainDictionaryFiles As String = ""
        Private m_userDictionaryFiles As String = ""

        ' Comma-separated file names, e.g. "main.tlx,extra.clx".
        Public Property MainDictionaryFiles() As String
            Get
                Return m_mainDictionaryFiles
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                m_mainDictionaryFiles = value
            End Set
        End Property

        ' Comma-separated file names, like MainDictionaryFiles.
        Public Property UserDictionaryFiles() As String
            Get
                Return m_userDictionaryFiles
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                m_userDictionaryFiles = value
            End Set
        End Property

        ' The handle of the text control that Start checks.
        Public Property TextControlHWnd As Integer

        ' When True, Start shows the result in a modal dialog.
        Public Property ShowDialog As Boolean

        ' Kept only because the designer assigns it (usually Nothing); it is not used.
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Checks the text control named by TextControlHWnd; with ShowDialog True the unknown
        ''' words (or a message that there are none) are shown in a modal dialog.
        ''' </summary>
        Public Sub Start()
            Dim words As List(Of String) = MisspeltWords()
            If Not ShowDialog Then Exit Sub

            Dim owner As Form = Nothing
            Dim txt As Control = TextControl()
            If txt IsNot Nothing Then owner = txt.FindForm()

            ' A Form of its own rather than a MessageBox, so that it is always disposed.
            Using frm As New Form
                Dim lbl As New Label
                Dim btnOK As New Button

                frm.Text = "Spelling"
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterParent
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ShowInTaskbar = False

                lbl.Location = New Point(10, 10)
                lbl.Size = New Size(280, 20)
                frm.Controls.Add(lbl)

                If words.Count = 0 Then
                    lbl.Text = "No misspelt word was found."
                    frm.ClientSize = New Size(300, 75)
                Else
                    lbl.Text = "Words not found in the dictionaries:"
                    frm.ClientSize = New Size(300, 260)
                    Dim lst As New TextBox
                    lst.Multiline = True
                    lst.ReadOnly = True
                    lst.ScrollBars = ScrollBars.Vertical
                    lst.Location = New Point(10, 32)
                    lst.Size = New Size(280, 180)
                    lst.Text = String.Join(Environment.NewLine, words.ToArray())
                    frm.Controls.Add(lst)
                End If

                btnOK.Text = "OK"
                btnOK.DialogResult = DialogResult.OK
                btnOK.Size = New Size(75, 25)
                btnOK.Location = New Point(215, frm.ClientSize.Height - 35)
                frm.Controls.Add(btnOK)
                frm.AcceptButton = btnOK
                frm.CancelButton = btnOK

                frm.ShowDialog(owner)
            End Using
        End Sub

        ''' <summary>
        ''' The words of the text control's text that no existing dictionary file holds, each
        ''' once, in the order they first appear. Empty when there is no text control.
        ''' </summary>
        Public Function MisspeltWords() As List(Of String)
            Dim txt As Control = TextControl()
            If txt Is Nothing Then Return New List(Of String)
            Return MisspeltWords(txt.Text)
        End Function

        ''' <summary>
        ''' The words of the given text (runs of letters and apostrophes, outer apostrophes
        ''' dropped) that no existing dictionary file holds, each once, in order.
        ''' </summary>
        Public Function MisspeltWords(ByVal text As String) As List(Of String)
            Dim known As HashSet(Of String) = LoadWords()
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim result As New List(Of String)
            If text Is Nothing Then Return result

            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To text.Length
                Dim c As Char = " "c
                If i < text.Length Then c = text.Chars(i)
                If Char.IsLetter(c) OrElse c = "'"c OrElse c = ChrW(&H2019) Then
                    sb.Append(c)
                ElseIf sb.Length > 0 Then
                    Dim w As String = sb.ToString().Trim("'"c, ChrW(&H2019))
                    sb.Length = 0
                    If w <> "" AndAlso Not known.Contains(w) AndAlso seen.Add(w) Then result.Add(w)
                End If
            Next
            Return result
        End Function

        ' The control whose handle is TextControlHWnd, or Nothing.
        Private Function TextControl() As Control
            If TextControlHWnd = 0 Then Return Nothing
            Return Control.FromHandle(New IntPtr(TextControlHWnd))
        End Function

        ' Every word of the main and user dictionary files that exist; unreadable files are
        ' skipped.
        Private Function LoadWords() As HashSet(Of String)
            Dim words As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim files As String = m_mainDictionaryFiles & "," & m_userDictionaryFiles
            For Each f As String In files.Split(","c)
                Dim path As String = f.Trim().Replace("\", IO.Path.DirectorySeparatorChar)
                If path = "" OrElse Not IO.File.Exists(path) Then Continue For
                Try
                    For Each l As String In IO.File.ReadAllLines(path)
                        Dim w As String = l.Split(ControlChars.Tab)(0).Trim()
                        If w <> "" Then words.Add(w)
                    Next
                Catch ex As Exception
                End Try
            Next
            Return words
        End Function
    End Class

End Namespace
