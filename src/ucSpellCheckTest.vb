Imports System.IO
Imports qualafen.data.clsSharedMethod
Public Class ucSpellCheckTest
    Inherits qualafen.data.components.ucUserControl

    Private m_caretPos As Integer = 0
    Private m_blnEndOfText As Boolean = False
    Private dctCorrect As Dictionary(Of String, String)

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The control must sit on a form, else ParentForm is Nothing.
        Me.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' Runs before the key is inserted, so this is the separator's index, the end of the typed
    ''' word.
    ''' </summary>
    Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtb.KeyDown
        If e.KeyCode = Keys.Enter Then
            m_caretPos = rtb.SelectionStart
        ElseIf e.KeyCode = Keys.Space Then
            m_caretPos = rtb.SelectionStart
        End If
    End Sub

    Private Sub ucSpellCheckTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Comma-separated lists; the defaults hold no backslash, so they give no correction
        ' entries.
        Dim sMainDictionary As String = ReadUserIniValue("zalravio_spell", "maindictionary", "ssceam.tlx,ssceam2.clx", False)
        Dim sUserDictionary As String = ReadUserIniValue("zalravio_spell", "userdictionary", "userdic.tlx", False)
        rtb.SpellCheck = False
        With AxWSpell1
            .UserDictionaryFiles = sUserDictionary
            .MainDictionaryFiles = sMainDictionary
        End With
        ' Must follow the assignments above; it reads the lists back from AxWSpell1.
        LoadDictionaries()
    End Sub

    Private Sub LoadDictionaries()
        Dim sMainDic() As String = Me.AxWSpell1.MainDictionaryFiles.Split(",")
        Dim sUserDic() As String = Me.AxWSpell1.UserDictionaryFiles.Split(",")

        dctCorrect = New Dictionary(Of String, String)

        For Each f As String In sUserDic
            ' Only user files named with a path and containing "correct" are read as correction
            ' lists.
            If f.Contains("\") AndAlso f.Contains("correct") Then
                Dim lstWords() As String = IO.File.ReadAllLines(f)
                For Each l As String In lstWords
                    Dim lstIn() As String = l.Split(vbTab)
                    If Not dctCorrect.ContainsKey(lstIn(0)) Then
                        ' Each line needs a tab; the value drops its first character, e.g. "teh",
                        ' tab, "=the" maps teh to the. Duplicates keep the first.
                        dctCorrect.Add(lstIn(0), lstIn(1).Substring(1))
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub rtb_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtb.KeyUp

        Dim nDeltaCarat As Integer = 0

        If e.KeyCode = Keys.F7 And e.Control = True Then
            AxWSpell1.TextControlHWnd = rtb.Handle.ToInt32 'HWnd of Rich text control
            AxWSpell1.ShowDialog = True
            AxWSpell1.Start()



        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then

            Dim sWord As String = GetWordToEvaluate()

            ' Case-sensitive: "Teh" misses a "teh" entry.
            If dctCorrect.ContainsKey(sWord.TrimEnd.TrimStart) Then
                Dim sPre As String = ""
                Dim sPost As String = ""


                ' At the text start sWord has no leading separator and everything goes to sPost;
                ' otherwise the split lands on that separator, e.g. index 2.
                If (m_caretPos - (sWord.Length)) <= 0 Then
                    sPre = ""
                    sPost = rtb.Text
                Else
                    sPre = rtb.Text.Substring(0, m_caretPos - (sWord.Length - 1))
                    sPost = rtb.Text.Substring(m_caretPos - (sWord.Length - 1))
                End If

                ' Read after the key is inserted, before rtb.Text changes; 7 in "hi teh ".
                m_caretPos = rtb.SelectionStart

                Dim sNew As String = dctCorrect.Item(sWord.TrimEnd.TrimStart)

                ' E.g. "dont" to "don't" gives 1; only a positive change shifts the caret.
                nDeltaCarat -= sWord.TrimEnd.TrimStart.Length
                nDeltaCarat += sNew.TrimEnd.TrimStart.Length

                sPost = sPost.Replace(sWord.TrimEnd.TrimStart, sNew)
                rtb.Text = String.Format("{0}{1}", sPre, sPost)


            End If
            ' After the correction, so the lookup sees the word as typed; the caret is set last
            ' since both may reassign rtb.Text.
            Me.ApplyCapitalizationRule()

            'reposition carat
            rtb.Select(CIntNull(IIf(nDeltaCarat > 0, m_caretPos + nDeltaCarat, m_caretPos + 1), 0), 0)

        End If


    End Sub


    ''' <summary>
    ''' Returns the span from the previous space, CR or LF through m_caretPos, e.g. " teh " for "hi
    ''' teh " at 6, but "teh" at text start, so callers trim.
    ''' </summary>
    Public Function GetWordToEvaluate() As String
        Try
            Dim nChar As Integer = m_caretPos
            Dim bln As Boolean = False
            Dim str As String = ""

            Do Until bln = True
                If nChar < m_caretPos Then
                    If nChar <= 0 OrElse rtb.Text.Chars(nChar) = " " OrElse rtb.Text.Chars(nChar) = ControlChars.Lf OrElse rtb.Text.Chars(nChar) = ControlChars.Cr Then
                        bln = True
                    End If

                End If
                nChar -= 1
            Loop

            If nChar <= -1 Then nChar = 0
            str = rtb.Text.Substring(CIntNull(IIf(nChar = 0, nChar, nChar + 1), 0), m_caretPos - nChar)

            Return str
        Catch ex As Exception
            Throw ex
        End Try
      

    End Function

    ''' <summary>
    ''' Raises the first a-z letter of the text and after each ".", "!" or "?". Other ASCII,
    ''' capitals and digits included, clears the flag; blanks and the codes in the closing list keep
    ''' it.
    ''' </summary>
    Private Sub ApplyCapitalizationRule()
        Try
            Dim caretIdx As Integer = 0
            Dim capFlag As Boolean = True
            Dim char_Renamed As Char = Nothing
            Dim modText As String = rtb.Text
            Dim suspendLabel As String = ""
            caretIdx = 0
            For caretIdx = 0 To Len(modText) - 1
                Dim modStart As String = ""
                Dim modMiddle As String = ""
                Dim modEnd As String = ""
                char_Renamed = modText.Chars(caretIdx)
                Select Case AscW(char_Renamed)
                    Case Asc("a") To Asc("z") 'Fall through the rest of the letters a - z and capitalize appropriately
                        If capFlag Then
                            modStart = modText.Substring(0, caretIdx)
                            modMiddle = modText.Substring(caretIdx, 1).ToUpper
                            If caretIdx < Len(modText) Then
                                modEnd = modText.Substring(caretIdx + 1)
                            Else
                                'We've reached the end of the text
                            End If
                            suspendLabel = String.Format("{0}{1}{2}", modStart, modMiddle, modEnd)
                            capFlag = False
                        End If
                    Case 46, 33, 63 ' "." "!" "?"
                        'End of sentence 
                        capFlag = True
                    Case 10, 13 '"LF"
                        If caretIdx > 0 Then
                            If modText.Chars(caretIdx - 1) = "!"c Or modText.Chars(caretIdx - 1) = "."c Or modText.Chars(caretIdx - 1) = "?"c Then
                                capFlag = True
                            Else
                                If caretIdx - 2 > 0 Then
                                    If modText.Chars(caretIdx - 2) = "!"c Or modText.Chars(caretIdx - 2) = "."c Or modText.Chars(caretIdx - 2) = "?"c Then
                                        capFlag = True
                                    End If
                                End If
                            End If
                        End If
                    Case 9, 32, 160 'TAB and Spaces are OK
                    Case 34, 41, 93, 125, 148 '")" "]" "}" "-" "''"
                        'close of sentence qualifiers - does not terminate a sentence 
                    Case 0 To 127 'ASCII characters are OK
                        'All other punctuation unset capfalg
                        If capFlag Then capFlag = False
                    Case Else
                        'Do nothing - extended unicode characters
                End Select
            Next
            If suspendLabel <> "" Then
                rtb.Text = suspendLabel
                rtb.Select(m_caretPos + 1, 0)
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Function to capitalize the first char of string
    ''' </summary>
    ''' <param name="pWord">Input string</param>
    ''' <returns>Evaluated word with first char capitalized</returns>
    ''' <remarks></remarks>
    Public Function Capitalize(ByVal pWord As String) As String
        ' pWord must not be empty; "teh" gives "Teh".
        Dim str = ""
        str = CStrNull(pWord.Chars(0), "").ToUpper & pWord.Substring(1)
        Return str
    End Function

End Class
