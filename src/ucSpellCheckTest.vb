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
        rtb.SpellCheck = False
        dctCorrect = LoadDictionaries(AxWSpell1)
    End Sub

    ''' <summary>
    ''' Gives pSpell the dictionary files named in the user's INI section zalravio_spell and returns
    ''' the entries of the correction lists among them. ucPlay loads its spell checking with it too.
    ''' </summary>
    Friend Shared Function LoadDictionaries(ByVal pSpell As AxWSPELLLib.AxWSpell) As Dictionary(Of String, String)
        ' Comma-separated lists; the defaults hold no backslash, so they give no correction
        ' entries.
        Dim sMainDictionary As String = ReadUserIniValue("zalravio_spell", "maindictionary", "ssceam.tlx,ssceam2.clx", False)
        Dim sUserDictionary As String = ReadUserIniValue("zalravio_spell", "userdictionary", "userdic.tlx", False)
        With pSpell
            .UserDictionaryFiles = sUserDictionary
            .MainDictionaryFiles = sMainDictionary
        End With
        ' The lists are read back from pSpell, after the assignments above.
        Dim sMainDic() As String = pSpell.MainDictionaryFiles.Split(",")
        Dim sUserDic() As String = pSpell.UserDictionaryFiles.Split(",")

        Dim dctCorrect As New Dictionary(Of String, String)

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
        Return dctCorrect
    End Function

    Private Sub rtb_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtb.KeyUp

        If e.KeyCode = Keys.F7 And e.Control = True Then
            AxWSpell1.TextControlHWnd = rtb.Handle.ToInt32 'HWnd of Rich text control
            AxWSpell1.ShowDialog = True
            AxWSpell1.Start()



        ElseIf e.KeyCode = Keys.Space Or e.KeyCode = Keys.Enter Then

            Dim nCaret As Integer = 0
            Dim sText As String = CorrectTypedText(rtb.Text, m_caretPos, rtb.SelectionStart, dctCorrect, True, nCaret)
            If sText <> rtb.Text Then rtb.Text = sText

            'reposition carat
            rtb.Select(nCaret, 0)

        End If


    End Sub

    ''' <summary>
    ''' What space or Enter does to the typed text pText: pCaretPos is the caret when the key went
    ''' down (the end of the typed word), pSelectionStart the caret after the key went in. The word is
    ''' replaced from pCorrections and, with pCapitalize, sentence starts are capitalised. Returns the
    ''' new text, and in pNewCaret where the caret goes. ucPlay corrects its transcription with it.
    ''' </summary>
    Friend Shared Function CorrectTypedText(ByVal pText As String, ByVal pCaretPos As Integer, ByVal pSelectionStart As Integer, ByVal pCorrections As Dictionary(Of String, String), ByVal pCapitalize As Boolean, ByRef pNewCaret As Integer) As String

        Dim nDeltaCarat As Integer = 0
        Dim sText As String = pText

        Dim sWord As String = GetWordToEvaluate(sText, pCaretPos)

        ' Case-sensitive: "Teh" misses a "teh" entry.
        If pCorrections.ContainsKey(sWord.TrimEnd.TrimStart) Then
            Dim sPre As String = ""
            Dim sPost As String = ""


            ' At the text start sWord has no leading separator and everything goes to sPost;
            ' otherwise the split lands on that separator, e.g. index 2.
            If (pCaretPos - (sWord.Length)) <= 0 Then
                sPre = ""
                sPost = sText
            Else
                sPre = sText.Substring(0, pCaretPos - (sWord.Length - 1))
                sPost = sText.Substring(pCaretPos - (sWord.Length - 1))
            End If

            ' Read after the key is inserted, before the text changes, less the key; 6 in "hi teh ".
            pCaretPos = pSelectionStart - 1

            Dim sNew As String = pCorrections.Item(sWord.TrimEnd.TrimStart)

            ' E.g. "dont" to "don't" gives 1, and the caret moves by it.
            nDeltaCarat -= sWord.TrimEnd.TrimStart.Length
            nDeltaCarat += sNew.TrimEnd.TrimStart.Length

            ' Only the typed word, the first in sPost, is replaced; the text after it stays as it is.
            sPost = Replace(sPost, sWord.TrimEnd.TrimStart, sNew, 1, 1)
            sText = String.Format("{0}{1}", sPre, sPost)


        End If
        ' After the correction, so the lookup sees the word as typed; the caret is set last
        ' since both may change the text.
        If pCapitalize Then sText = ApplyCapitalizationRule(sText)

        pNewCaret = CIntNull(pCaretPos + nDeltaCarat + 1, 0)
        Return sText
    End Function


    ''' <summary>
    ''' Returns the span from the previous space, CR or LF through m_caretPos, e.g. " teh " for "hi
    ''' teh " at 6, but "teh" at text start, so callers trim.
    ''' </summary>
    Public Function GetWordToEvaluate() As String
        Return GetWordToEvaluate(rtb.Text, m_caretPos)
    End Function

    ''' <summary>
    ''' The span of pText from the previous space, CR or LF through pCaretPos, as above.
    ''' </summary>
    Friend Shared Function GetWordToEvaluate(ByVal pText As String, ByVal pCaretPos As Integer) As String
        Try
            Dim nChar As Integer = pCaretPos
            Dim blnFoundStart As Boolean = False

            Do Until blnFoundStart = True
                If nChar < pCaretPos Then
                    If nChar <= 0 OrElse pText.Chars(nChar) = " " OrElse pText.Chars(nChar) = ControlChars.Lf OrElse pText.Chars(nChar) = ControlChars.Cr Then
                        blnFoundStart = True
                    End If

                End If
                nChar -= 1
            Loop

            If nChar < -1 Then nChar = -1
            Return pText.Substring(nChar + 1, pCaretPos - Math.Max(nChar, 0))
        Catch ex As Exception
            Throw ex
        End Try
      

    End Function

    ''' <summary>
    ''' Raises the first a-z letter of the text and after each ".", "!" or "?". Other ASCII,
    ''' capitals and digits included, clears the flag; blanks and the codes in the closing list keep
    ''' it.
    ''' </summary>
    Friend Shared Function ApplyCapitalizationRule(ByVal pText As String) As String
        Try
            Dim caretIdx As Integer = 0
            Dim capFlag As Boolean = True
            Dim currentChar As Char = Nothing
            Dim modText As String = pText
            Dim capitalizedText As String = ""
            For caretIdx = 0 To Len(modText) - 1
                Dim modStart As String = ""
                Dim modMiddle As String = ""
                Dim modEnd As String = ""
                currentChar = modText.Chars(caretIdx)
                Select Case AscW(currentChar)
                    Case Asc("a") To Asc("z") 'Fall through the rest of the letters a - z and capitalize appropriately
                        If capFlag Then
                            modStart = modText.Substring(0, caretIdx)
                            modMiddle = modText.Substring(caretIdx, 1).ToUpper
                            If caretIdx < Len(modText) Then
                                modEnd = modText.Substring(caretIdx + 1)
                            Else
                                'We've reached the end of the text
                            End If
                            capitalizedText = String.Format("{0}{1}{2}", modStart, modMiddle, modEnd)
                            ' Later sentence starts build on this one.
                            modText = capitalizedText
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
            If capitalizedText <> "" Then
                Return capitalizedText
            End If
            Return modText
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Function to capitalize the first char of string
    ''' </summary>
    ''' <param name="pWord">Input string</param>
    ''' <returns>Evaluated word with first char capitalized</returns>
    ''' <remarks></remarks>
    Public Function Capitalize(ByVal pWord As String) As String
        ' pWord must not be empty; "teh" gives "Teh".
        Return CStrNull(pWord.Chars(0), "").ToUpper & pWord.Substring(1)
    End Function

End Class
