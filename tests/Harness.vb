' The test harness: one UI thread for every control, scripted answers to the modal dialogs, the
' test database, WAV files and reflection for the controls' Friend and Private members.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs test bodies on one dedicated STA thread, where every control lives.</summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private hung As Boolean

    ''' <summary>Runs body on the UI thread with the dialog script armed; rethrows its failure.</summary>
    Public Sub Run(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                Fixture.Init()
                uiThread = New Thread(Sub()
                                          For Each a As Action In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim err As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         Dialogs.Begin()
                         Dim logStart As Long = LogLength()
                         body()
                         Dialogs.Finish()
                         If LogLength() > logStart Then Throw New Xunit.Sdk.XunitException("The control logged an error: " & File.ReadAllText(clsErrorLog.LogFile).Substring(CInt(logStart)))
                     Catch ex As Exception
                         err = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         Dialogs.Halt()
                         done.Set()
                     End Try
                 End Sub)
        If hung Then Throw New TimeoutException("The UI thread hung in an earlier test.")
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then
            hung = True
            Throw New TimeoutException("The UI thread hung; dialogs seen: " & String.Join(" / ", Dialogs.Seen))
        End If
        If err IsNot Nothing Then err.Throw()
    End Sub

    Private Function LogLength() As Long
        Return If(File.Exists(clsErrorLog.LogFile), New FileInfo(clsErrorLog.LogFile).Length, 0)
    End Function

    ''' <summary>
    ''' Opens the control as the example does (ShowDialogOnMdiChild) and runs body once its form is
    ''' up; the form is closed afterwards if body left it open. Returns True when the control
    ''' closed its form itself.
    ''' </summary>
    Public Function Open(ByVal uc As components.ucUserControl, ByVal body As Action(Of Form)) As Boolean
        Dim closedItself As Boolean = False
        Dialogs.Answer(Sub(f)
                           body(f)
                           Application.DoEvents()
                           closedItself = Not f.Visible OrElse f.IsDisposed
                           If Not closedItself Then f.Close()
                       End Sub)
        Try
            uc.ShowDialogOnMdiChild()
        Finally
            Dim tmr As Object = Nothing
            Try
                tmr = Member(uc, "tmr")
            Catch
            End Try
            If TypeOf tmr Is Windows.Forms.Timer Then DirectCast(tmr, Windows.Forms.Timer).Stop()
            uc.GlobalEventsFire = False
            uc.Dispose()
        End Try
        Return closedItself
    End Function

    ''' <summary>A Friend or Private field or property of the object (WithEvents controls are properties).</summary>
    Public Function Member(ByVal obj As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
        Dim t As Type = obj.GetType
        Do While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(obj, Nothing)
            Dim fi As FieldInfo = t.GetField(name, flags Or BindingFlags.DeclaredOnly)
            If fi IsNot Nothing Then Return fi.GetValue(obj)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType.Name, name)
    End Function

    ''' <summary>Calls a Private or Protected method (a handler with no public path).</summary>
    Public Function [Call](ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = obj.GetType
        Do While t IsNot Nothing
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If m.Name = name AndAlso m.GetParameters.Length = args.Length Then
                    Try
                        Return m.Invoke(obj, args)
                    Catch ex As TargetInvocationException
                        ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                    End Try
                End If
            Next
            t = t.BaseType
        Loop
        Throw New MissingMethodException(obj.GetType.Name, name)
    End Function

    ''' <summary>Presses keys as the user would inside the control: through ucUserControl.ProcessCmdKey, which raises KeyDwn.</summary>
    Public Sub Key(ByVal uc As components.ucUserControl, ByVal keyData As Keys)
        Dim m As MethodInfo = GetType(components.ucUserControl).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(uc, New Object() {Message.Create(uc.Handle, &H100, CType(keyData And Keys.KeyCode, IntPtr), IntPtr.Zero), keyData})
        Application.DoEvents()
    End Sub

    ''' <summary>Types into a text box: key down, the character, key up for each one ("\n" is Enter).</summary>
    Public Sub TypeText(ByVal box As TextBoxBase, ByVal text As String)
        box.Focus()
        For Each c As Char In text
            Dim k As Keys = If(c = ControlChars.Lf, Keys.Enter, If(c = " "c, Keys.Space, CType(AscW(Char.ToUpperInvariant(c)), Keys)))
            [Call](box, "OnKeyDown", New KeyEventArgs(k))
            box.SelectedText = c.ToString
            [Call](box, "OnKeyUp", New KeyEventArgs(k))
        Next
    End Sub

    ''' <summary>Waits, with messages pumped (timers run), until cond holds or the time is up.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
        Do Until cond()
            If sw.ElapsedMilliseconds > ms Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function
End Module

''' <summary>
''' Answers the modal forms that open on the UI thread, in order, as the test scripted them. A
''' Windows Forms timer looks for the newest modal form not yet answered, records its text (title,
''' the message box text, every control's text) in Seen and runs the next scripted answer on it; a
''' form nobody scripted is recorded in Unexpected and closed, and the test fails.
''' </summary>
Public Class Dialogs
    Public Shared ReadOnly Seen As New List(Of String)
    Public Shared ReadOnly Unexpected As New List(Of String)
    Private Shared ReadOnly script As New Queue(Of Action(Of Form))
    Private Shared ReadOnly handled As New HashSet(Of Form)
    Private Shared ReadOnly errors As New List(Of Exception)
    Private Shared tmr As Windows.Forms.Timer

    ''' <summary>The next modal form that opens gets this answer.</summary>
    Public Shared Sub Answer(ByVal handler As Action(Of Form))
        script.Enqueue(handler)
    End Sub

    ''' <summary>The next modal form is answered with the button of this text (e.g. "Yes", "OK").</summary>
    Public Shared Sub Click(ByVal buttonText As String)
        Answer(Sub(f) Press(f, buttonText))
    End Sub

    ''' <summary>Clicks the button of the form whose text, without "&amp;", starts with buttonText.</summary>
    Public Shared Sub Press(ByVal f As Control, ByVal buttonText As String)
        For Each b As Button In Descendants(Of Button)(f)
            If b.Text.Replace("&", "").StartsWith(buttonText, StringComparison.OrdinalIgnoreCase) Then
                b.PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("No button """ & buttonText & """ in " & TextOf(f))
    End Sub

    Public Shared Function Descendants(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim lst As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then lst.Add(DirectCast(c, T))
            lst.AddRange(Descendants(Of T)(c))
        Next
        Return lst
    End Function

    ''' <summary>The form's title, its message box text (Mono draws it from a field) and its controls' texts.</summary>
    Public Shared Function TextOf(ByVal f As Control) As String
        Dim parts As New List(Of String) From {f.Text}
        Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi IsNot Nothing Then parts.Add(CStr(fi.GetValue(f)))
        For Each c As Control In Descendants(Of Control)(f)
            If TypeOf c Is Label OrElse TypeOf c Is TextBoxBase Then parts.Add(c.Text)
        Next
        Return String.Join(" | ", parts)
    End Function

    Public Shared ReadOnly Property Last() As String
        Get
            Return If(Seen.Count = 0, "", Seen(Seen.Count - 1))
        End Get
    End Property

    Friend Shared Sub Begin()
        Seen.Clear() : Unexpected.Clear() : script.Clear() : handled.Clear() : errors.Clear()
        Restart()
    End Sub

    ''' <summary>Fails the test for an answer that failed, a form nobody expected, or an expected one that never came.</summary>
    Friend Shared Sub Finish()
        If errors.Count > 0 Then ExceptionDispatchInfo.Capture(errors(0)).Throw()
        If Unexpected.Count > 0 Then Throw New Xunit.Sdk.XunitException("Unexpected dialog: " & String.Join(" / ", Unexpected))
        If script.Count > 0 Then Throw New Xunit.Sdk.XunitException(script.Count & " expected dialog(s) never opened; seen: " & String.Join(" / ", Seen))
    End Sub

    Friend Shared Sub Halt()
        If tmr IsNot Nothing Then tmr.Stop() : tmr.Dispose()
        tmr = Nothing
    End Sub

    ' A fresh timer each time: the one running an answer is busy until the answer returns, and
    ' the dialogs the answer opens need one that is not.
    Private Shared Sub Restart()
        Halt()
        tmr = New Windows.Forms.Timer With {.Interval = 60}
        AddHandler tmr.Tick, AddressOf OnTick
        tmr.Start()
    End Sub

    Private Shared Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Nothing
        Dim forms As New List(Of Form)
        For Each o As Form In Application.OpenForms
            forms.Add(o)
        Next
        For Each o As Form In forms
            If o.Modal AndAlso o.Visible AndAlso Not o.IsDisposed AndAlso Not handled.Contains(o) Then f = o
        Next
        If f Is Nothing Then Return
        handled.Add(f)
        If sender Is tmr Then Restart()
        Dim text As String = TextOf(f)
        Seen.Add(text)
        If script.Count = 0 Then
            Unexpected.Add(text)
            f.Close()
            Return
        End If
        Try
            script.Dequeue()(f)
        Catch ex As Exception
            errors.Add(ex)
            If Not f.IsDisposed AndAlso f.Visible Then f.Close()
        End Try
    End Sub
End Class

''' <summary>The test database, folders and files; each test starts from what it makes.</summary>
Public Module Fixture
    Public Const Root As String = "/tmp/zalravio-test/"
    Public ReadOnly AudioDir As String = Root & "audio/"
    Public ReadOnly SourceDir As String = Root & "source/"

    ''' <summary>Works on a copy of the INI named by ZALRAVIO_INI, since the pedal screen writes to it.</summary>
    Private iniText As String

    Friend Sub Init()
        ' xunit's runner moves to the test assembly's folder; the INI's relative dictionary paths
        ' are relative to the folder the run started in (run.sh: the repository root).
        Dim startDir As String = Environment.GetEnvironmentVariable("PWD")
        If Not String.IsNullOrEmpty(startDir) AndAlso Directory.Exists(startDir) Then Environment.CurrentDirectory = startDir
        Dim ini As String = Environment.GetEnvironmentVariable("ZALRAVIO_INI")
        If String.IsNullOrEmpty(ini) Then ini = "tests/zalravio.ini"
        iniText = File.ReadAllText(ini)
        Directory.CreateDirectory(Root)
        File.WriteAllText(Root & "zalravio.ini", iniText)
        Environment.SetEnvironmentVariable("ZALRAVIO_INI", Root & "zalravio.ini")
    End Sub

    ''' <summary>Empties the tables and audio folders, restores the INI, forgets the cached dictations, signs tuser in.</summary>
    Public Sub Reset()
        File.WriteAllText(Root & "zalravio.ini", iniText)
        Exec("TRUNCATE tblUsers, tblPatient, tblDictation, tblDictation_Session, tblPlaybackSettings, tblPedalAssignments, " &
             "tblNarrType, tblNarr_Form, tblStage, tblNarr_Plan, tblNarr_Plan_Detail, tblNarr_Plan_Detail_Archived RESTART IDENTITY")
        clsZalravio._ds = Nothing
        DllDeclarations.MyGlobals.Username = "tuser"
        For Each d As String In {AudioDir, SourceDir}
            If Directory.Exists(d) Then Directory.Delete(d, True)
            Directory.CreateDirectory(d)
        Next
    End Sub

    Public Sub Exec(ByVal sql As String)
        clsDataAccess.SQLExecCmd(clsDataAccess.enumDatabaseRef.main, sql)
    End Sub

    Public Function Rows(ByVal sql As String) As DataRowCollection
        Return clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.main, sql).Rows
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Dim r As DataRowCollection = Rows(sql)
        Return If(r.Count = 0, Nothing, r(0)(0))
    End Function

    ''' <summary>A WAV file of silence: 8 kHz, 8-bit mono, RIFF header and data chunk.</summary>
    Public Sub Wav(ByVal file As String, ByVal seconds As Integer)
        Dim n As Integer = seconds * 8000
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write("RIFF".ToCharArray) : w.Write(36 + n) : w.Write("WAVEfmt ".ToCharArray) : w.Write(16)
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray) : w.Write(n)
            w.Write(Enumerable.Repeat(CByte(128), n).ToArray)
        End Using
    End Sub

    ''' <summary>
    ''' Two users with dictations (tuser, asmith), two patients, two narrative types and forms, and
    ''' dictations 1-4: 1 tuser/Brown/CONSULT, 2 tuser/Green/PROGRESS, 3 asmith/Green/CONSULT,
    ''' 4 asmith/Brown/PROGRESS already transcribed. 1 and 3 make up narrative plan 1. Audio in the
    ''' source folder: d1.wav 20 s, d3.wav 12 s, d4.wav 8 s; d2.wav is missing.
    ''' </summary>
    Public Sub Seed()
        Reset()
        Exec("INSERT INTO tblUsers VALUES ('tuser','Tom','User'),('asmith','Anna','Smith'),('nobody','No','Body');" &
             "INSERT INTO tblPatient (strFirst,strLast,strSSN) VALUES ('Alice','Brown','111'),('Carl','Green','222');" &
             "INSERT INTO tblNarrType (strNarrType,strNarrTypeDesc) VALUES ('CONSULT','Consultation'),('PROGRESS','Progress Note');" &
             "INSERT INTO tblNarr_Form (lngNarrTypeID,strNarrForm) VALUES (1,'Consult Form'),(2,'Progress Form');" &
             "INSERT INTO tblDictation (strUserName,strForm,strNarrType,dteNarrDate,strPatSSN,strQuestion,strFile,strTypedIn,blnTranscribed) VALUES " &
             "('tuser','Consult Form','CONSULT','2024-03-01','111','Q1','d1.wav',NULL,0)," &
             "('tuser','Progress Form','PROGRESS','2024-03-02','222','Q2','d2.wav',NULL,0)," &
             "('asmith','Consult Form','CONSULT','2024-03-03','222','Q3','d3.wav',NULL,0)," &
             "('asmith','Progress Form','PROGRESS','2024-03-04','111','Q4','d4.wav','Done text.',1);" &
             "INSERT INTO tblStage (strStageStatus) VALUES ('A');" &
             "INSERT INTO tblNarr_Plan (lngNarrTypeID,lngFormID,lngStageID) VALUES (1,1,1);" &
             "INSERT INTO tblNarr_Plan_Detail VALUES (1,1,1),(1,3,1)")
        Wav(SourceDir & "d1.wav", 20)
        Wav(SourceDir & "d3.wav", 12)
        Wav(SourceDir & "d4.wav", 8)
    End Sub
End Module
