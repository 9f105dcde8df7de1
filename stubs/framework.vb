' Stand-in for the maker's qualafen.data framework (not available here): the base user control,
' the global values, the shared conversions, the error log, the wait form and the report viewer.
' Only the members the library calls; the settings come from one INI file (see README).
Imports System.IO

Namespace qualafen.data

    Public Class DllDeclarations

        Public Class MyGlobals
            ''' <summary>The signed-in user, set by the host program.</summary>
            Public Shared Username As String = ""
            ''' <summary>Caption of the message boxes.</summary>
            Public Shared Msg As String = "Dictation"

            Public Class Path
                ''' <summary>The local audio folder from the settings, ending with a separator.</summary>
                Public Shared ReadOnly Property Audio() As String
                    Get
                        Dim s As String = clsSharedMethod.ReadUserIniValue("paths", "audio", "", False)
                        If s <> "" AndAlso Not s.EndsWith(IO.Path.DirectorySeparatorChar) Then s &= IO.Path.DirectorySeparatorChar
                        Return s
                    End Get
                End Property
            End Class
        End Class

    End Class

    Public Class clsSharedMethod

        Private Shared Function IsNull(ByVal obj As Object) As Boolean
            Return obj Is Nothing OrElse IsDBNull(obj)
        End Function

        Public Shared Function CStrNull(ByVal obj As Object, Optional ByVal pDefault As String = "") As String
            If IsNull(obj) Then Return pDefault
            Try
                Return CStr(obj)
            Catch ex As InvalidCastException
                Return obj.ToString
            End Try
        End Function

        Public Shared Function CIntNull(ByVal obj As Object, Optional ByVal pDefault As Integer = 0) As Integer
            Try
                If IsNull(obj) OrElse CStr(obj).Trim = "" Then Return pDefault
                Return CInt(obj)
            Catch ex As Exception
                Return pDefault
            End Try
        End Function

        Public Shared Function CLngNull(ByVal obj As Object, Optional ByVal pDefault As Long = 0) As Long
            Try
                If IsNull(obj) OrElse CStr(obj).Trim = "" Then Return pDefault
                Return CLng(obj)
            Catch ex As Exception
                Return pDefault
            End Try
        End Function

        Public Shared Function CDblNull(ByVal obj As Object, Optional ByVal pDefault As Double = 0) As Double
            Try
                If IsNull(obj) OrElse CStr(obj).Trim = "" Then Return pDefault
                Return CDbl(obj)
            Catch ex As Exception
                Return pDefault
            End Try
        End Function

        Public Shared Function CBoolNull(ByVal obj As Object, Optional ByVal pDefault As Boolean = False) As Boolean
            Try
                If IsNull(obj) OrElse CStr(obj).Trim = "" Then Return pDefault
                Return CBool(obj)
            Catch ex As Exception
                Return pDefault
            End Try
        End Function

        Public Shared Function CDateNull(ByVal obj As Object, Optional ByVal pDefault As Date = Nothing) As Date
            Try
                If IsNull(obj) Then Return pDefault
                Return CDate(obj)
            Catch ex As Exception
                Return pDefault
            End Try
        End Function

        ''' <summary>1 for True, "1" or any nonzero number, else 0.</summary>
        Public Shared Function CBit(ByVal obj As Object) As Integer
            Return If(CBoolNull(obj, False), 1, 0)
        End Function

        ''' <summary>"FastForward" gives "Fast Forward".</summary>
        Public Shared Function AddSpacing(ByVal pText As String) As String
            Return Text.RegularExpressions.Regex.Replace(CStrNull(pText), "([a-z0-9])([A-Z])", "$1 $2")
        End Function

        ''' <summary>One row per member of the enum: lngValue and strDescription (the member's name).</summary>
        Public Shared Function EnumToDatatable(Of T)(ByVal pAddBlank As Boolean, ByVal pSort As Boolean) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("lngValue", GetType(Int32))
            dt.Columns.Add("strDescription", GetType(String))
            For Each strName As String In System.Enum.GetNames(GetType(T))
                dt.Rows.Add(CInt(System.Enum.Parse(GetType(T), strName)), strName)
            Next
            Return dt
        End Function

        ''' <summary>Copies the values of pSource into pTarget by column name and returns pTarget.</summary>
        Public Shared Function createRowClone(ByVal pSource As DataRow, ByVal pTarget As DataRow) As DataRow
            For Each col As DataColumn In pTarget.Table.Columns
                If pSource.Table.Columns.Contains(col.ColumnName) Then pTarget(col.ColumnName) = pSource(col.ColumnName)
            Next
            Return pTarget
        End Function

        ''' <summary>The user's INI file: named by ZALRAVIO_INI, else zalravio.ini in the working folder.</summary>
        Public Shared ReadOnly Property UserIniFile() As String
            Get
                Dim s As String = Environment.GetEnvironmentVariable("ZALRAVIO_INI")
                Return If(String.IsNullOrEmpty(s), "zalravio.ini", s)
            End Get
        End Property

        Public Shared Function ReadUserIniValue(ByVal pSection As String, ByVal pKey As String, ByVal pDefault As String, ByVal pWriteDefault As Boolean) As String
            Dim strSection As String = ""
            If File.Exists(UserIniFile) Then
                For Each l As String In File.ReadAllLines(UserIniFile)
                    l = l.Trim
                    If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                        strSection = l.Substring(1, l.Length - 2)
                    ElseIf String.Equals(strSection, pSection, StringComparison.OrdinalIgnoreCase) AndAlso l.Contains("=") Then
                        If String.Equals(l.Substring(0, l.IndexOf("=")).Trim, pKey, StringComparison.OrdinalIgnoreCase) Then Return l.Substring(l.IndexOf("=") + 1).Trim
                    End If
                Next
            End If
            If pWriteDefault Then WriteUserIniValue(pSection, pKey, pDefault)
            Return pDefault
        End Function

        Public Shared Sub WriteUserIniValue(ByVal pSection As String, ByVal pKey As String, ByVal pValue As String)
            Dim lines As New List(Of String)
            If File.Exists(UserIniFile) Then lines.AddRange(File.ReadAllLines(UserIniFile))
            Dim strSection As String = ""
            Dim idxSectionEnd As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim l As String = lines(i).Trim
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    strSection = l.Substring(1, l.Length - 2)
                ElseIf String.Equals(strSection, pSection, StringComparison.OrdinalIgnoreCase) Then
                    If l.Contains("=") AndAlso String.Equals(l.Substring(0, l.IndexOf("=")).Trim, pKey, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = pKey & "=" & pValue
                        File.WriteAllLines(UserIniFile, lines)
                        Return
                    End If
                End If
                If String.Equals(strSection, pSection, StringComparison.OrdinalIgnoreCase) AndAlso l <> "" Then idxSectionEnd = i
            Next
            If idxSectionEnd < 0 Then
                lines.Add("[" & pSection & "]")
                lines.Add(pKey & "=" & pValue)
            Else
                lines.Insert(idxSectionEnd + 1, pKey & "=" & pValue)
            End If
            File.WriteAllLines(UserIniFile, lines)
        End Sub

        Public Shared Function SysNow() As Date
            Return Date.Now
        End Function

        Public Shared Sub DestroyDataTable(ByRef dt As DataTable)
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
        End Sub

    End Class

    Public Class clsErrorLog

        Public Shared ReadOnly Property LogFile() As String
            Get
                Return IO.Path.Combine(IO.Path.GetTempPath, "zalravio-error.log")
            End Get
        End Property

        ''' <summary>Appends the error to the log file and, when asked, shows it.</summary>
        Public Shared Sub WriteErrorLog(ByVal ex As Exception, Optional ByVal pShow As Boolean = False, Optional ByVal p1 As String = "", Optional ByVal p2 As String = "", Optional ByVal p3 As String = "")
            Try
                File.AppendAllText(LogFile, Date.Now.ToString("s") & " " & ex.ToString & Environment.NewLine)
            Catch
            End Try
            If pShow Then MessageBox.Show(ex.Message, DllDeclarations.MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

    Public Class MessageEventArgs
        Public Class GeneralMessageEventArgs
            Inherits EventArgs
            Public ReadOnly MessageType As clsGlobalEvents.eMessageType
            Public Sub New(ByVal pType As clsGlobalEvents.eMessageType)
                MessageType = pType
            End Sub
        End Class
    End Class

    ''' <summary>The host's events, one instance shared by every control that listens.</summary>
    Public Class clsGlobalEvents
        Public Enum eMessageType
            DictationUpdated
        End Enum

        Public Shared ReadOnly Current As New clsGlobalEvents

        Public Event DictationUpdated(ByVal sender As Object, ByVal e As MessageEventArgs.GeneralMessageEventArgs)

        Public Sub Fire(ByVal pType As eMessageType)
            If pType = eMessageType.DictationUpdated Then RaiseEvent DictationUpdated(Me, New MessageEventArgs.GeneralMessageEventArgs(pType))
        End Sub
    End Class

    Public Class frmPleaseWait
        Inherits Form

        Private lbl As New Label
        Private prg As New ProgressBar
        Private focusBefore As Control

        Private Sub New(ByVal pText As String, ByVal pSteps As Integer)
            Text = DllDeclarations.MyGlobals.Msg
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(360, 70)
            lbl.SetBounds(10, 8, 340, 20)
            lbl.Text = pText
            prg.SetBounds(10, 36, 340, 20)
            prg.Maximum = Math.Max(pSteps, 1)
            prg.Step = 1
            Controls.Add(lbl)
            Controls.Add(prg)
            ' Show takes the focus; the control that had it gets it back in CloseMe.
            For Each f As Form In Application.OpenForms
                If f.ContainsFocus Then focusBefore = f
            Next
            While TypeOf focusBefore Is ContainerControl AndAlso DirectCast(focusBefore, ContainerControl).ActiveControl IsNot Nothing
                focusBefore = DirectCast(focusBefore, ContainerControl).ActiveControl
            End While
            Show()
            Refresh()
        End Sub

        Public Shared Function ShowTilClosedReturnInstance(ByVal pText As String, Optional ByVal pSteps As Integer = 1, Optional ByVal pTopMost As Boolean = True) As frmPleaseWait
            Return New frmPleaseWait(pText, pSteps)
        End Function

        Public Shared Function ShowCalculatedReturnInstance(ByVal pText As String, ByVal pSteps As Integer) As frmPleaseWait
            Return New frmPleaseWait(pText, pSteps)
        End Function

        Public Sub PerformStep()
            prg.PerformStep()
            prg.Refresh()
        End Sub

        ' Under Mono a form shown while a dialog runs stays on screen after Close; Dispose takes it down.
        Public Sub CloseMe()
            Dispose()
            If focusBefore IsNot Nothing Then focusBefore.Focus()
        End Sub
    End Class

    Public Class clsReports
        ''' <summary>Shows the report text in a read-only viewer window; Nothing shows nothing.</summary>
        Public Shared Sub ViewDocument(ByVal pDocument As Object, ByVal pPrint As Boolean, ByVal pPreview As Boolean)
            If pDocument Is Nothing Then Return
            Using frm As New Form, txt As New TextBox
                frm.Text = "Report"
                frm.ClientSize = New Size(640, 480)
                txt.Multiline = True
                txt.ReadOnly = True
                txt.ScrollBars = ScrollBars.Both
                txt.WordWrap = False
                txt.Font = New Font(FontFamily.GenericMonospace, 9)
                txt.Dock = DockStyle.Fill
                txt.Text = CStr(pDocument)
                frm.Controls.Add(txt)
                frm.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace

Namespace qualafen.data.components

    ''' <summary>Base of every control: shown in a modal form, raises KeyDwn for keys pressed inside.</summary>
    Public Class ucUserControl
        Inherits UserControl

        Public Event KeyDwn(ByVal sender As Object, ByVal e As KeyEventArgs)

        Public Property SingletonKey As String = ""

        Protected WithEvents GlobalEvents As clsGlobalEvents

        ''' <summary>True to listen to the host's global events.</summary>
        Public Property GlobalEventsFire() As Boolean
            Get
                Return GlobalEvents IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                GlobalEvents = If(value, clsGlobalEvents.Current, Nothing)
            End Set
        End Property

        Public Overridable ReadOnly Property FormCaption() As String
            Get
                Return Name
            End Get
        End Property

        ''' <summary>Shows the control in a modal form titled FormCaption and returns its DialogResult.</summary>
        Public Function ShowDialogOnMdiChild(Optional ByVal pResizable As Boolean = True) As DialogResult
            Using frm As New Form
                frm.Text = FormCaption
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.FormBorderStyle = If(pResizable, FormBorderStyle.Sizable, FormBorderStyle.FixedDialog)
                frm.ClientSize = Size
                Dock = DockStyle.Fill
                frm.Controls.Add(Me)
                Dim ret As DialogResult = frm.ShowDialog()
                frm.Controls.Remove(Me)
                Return ret
            End Using
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            RaiseEvent KeyDwn(Me, New KeyEventArgs(keyData))
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

    End Class

End Namespace
