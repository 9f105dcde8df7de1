' Stand-in for the Windows Media Player ActiveX control (AxWMPLib / WMPLib): a plain Control with
' only the members the screens call. It plays no sound. Setting URL reads the WAV file's header to
' get the duration; while playing, the position moves with the clock times settings.rate, and a
' Windows Forms timer raises MediaEnded (8) and then Stopped (1) when the end is reached, on the
' UI thread.

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
    End Enum

    ''' <summary>
    ''' player.settings: volume 0 to 100, rate (1 is normal speed) and autoStart.
    ''' </summary>
    Public Class WMPSettings
        Private m_player As AxWMPLib.AxWindowsMediaPlayer
        Private m_volume As Integer = 50
        Private m_autoStart As Boolean = True

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            m_player = player
        End Sub

        ' Values outside 0..100 are clamped.
        Public Property volume() As Integer
            Get
                Return m_volume
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                If value > 100 Then value = 100
                m_volume = value
            End Set
        End Property

        ' A rate of 0 or less is ignored.
        Public Property rate() As Double
            Get
                Return m_player.GetRate()
            End Get
            Set(ByVal value As Double)
                If value > 0 Then m_player.SetRate(value)
            End Set
        End Property

        ' When True, setting URL starts playing the loaded file.
        Public Property autoStart() As Boolean
            Get
                Return m_autoStart
            End Get
            Set(ByVal value As Boolean)
                m_autoStart = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' player.Ctlcontrols: play, pause, stop and the position in seconds.
    ''' </summary>
    Public Class WMPControls
        Private m_player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            m_player = player
        End Sub

        Public Sub play()
            m_player.DoPlay()
        End Sub

        Public Sub pause()
            m_player.DoPause()
        End Sub

        Public Sub [stop]()
            m_player.DoStop()
        End Sub

        ' Seconds from the start; setting it clamps to 0..duration.
        Public Property currentPosition() As Double
            Get
                Return m_player.GetPosition()
            End Get
            Set(ByVal value As Double)
                m_player.SetPosition(value)
            End Set
        End Property

        ' The position as "mm:ss".
        Public ReadOnly Property currentPositionString() As String
            Get
                Return WMPMedia.FormatTime(m_player.GetPosition())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' player.currentMedia: the loaded file's length.
    ''' </summary>
    Public Class WMPMedia
        Private m_duration As Double
        Private m_sourceURL As String

        Friend Sub New(ByVal sourceURL As String, ByVal duration As Double)
            m_sourceURL = sourceURL
            m_duration = duration
        End Sub

        ' Seconds.
        Public ReadOnly Property duration() As Double
            Get
                Return m_duration
            End Get
        End Property

        ' The duration as "mm:ss".
        Public ReadOnly Property durationString() As String
            Get
                Return FormatTime(m_duration)
            End Get
        End Property

        Public ReadOnly Property sourceURL() As String
            Get
                Return m_sourceURL
            End Get
        End Property

        ' Whole seconds as "mm:ss", e.g. 65.7 gives "01:05"; minutes go past 59 for long files.
        Friend Shared Function FormatTime(ByVal seconds As Double) As String
            If Double.IsNaN(seconds) OrElse seconds < 0 Then seconds = 0
            Dim total As Long = CLng(Math.Floor(seconds))
            Return (total \ 60).ToString("00") & ":" & (total Mod 60).ToString("00")
        End Function
    End Class

End Namespace

Namespace AxWMPLib

    ''' <summary>
    ''' The argument of PlayStateChange: newState holds a WMPLib.WMPPlayState value.
    ''' </summary>
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent)

        Private m_settings As WMPLib.WMPSettings
        Private m_controls As WMPLib.WMPControls
        Private m_media As WMPLib.WMPMedia
        Private m_url As String = ""
        Private m_state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private m_rate As Double = 1

        ' While playing, the position is m_basePosition plus the clock time since m_clock was
        ' restarted, times the rate.
        Private m_basePosition As Double = 0
        Private m_clock As New System.Diagnostics.Stopwatch
        Private WithEvents m_timer As Timer

        Public Sub New()
            m_settings = New WMPLib.WMPSettings(Me)
            m_controls = New WMPLib.WMPControls(Me)
            m_timer = New Timer
            m_timer.Interval = 50
        End Sub

        Public ReadOnly Property settings() As WMPLib.WMPSettings
            Get
                Return m_settings
            End Get
        End Property

        Public ReadOnly Property Ctlcontrols() As WMPLib.WMPControls
            Get
                Return m_controls
            End Get
        End Property

        ' Nothing when no file is loaded.
        Public ReadOnly Property currentMedia() As WMPLib.WMPMedia
            Get
                Return m_media
            End Get
        End Property

        Public ReadOnly Property playState() As WMPLib.WMPPlayState
            Get
                Return m_state
            End Get
        End Property

        ''' <summary>
        ''' Setting it stops playback and loads the file: position 0, state Ready (Undefined when
        ''' nothing could be loaded). With settings.autoStart it then plays.
        ''' </summary>
        Public Property URL() As String
            Get
                Return m_url
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                m_url = value
                m_timer.Stop()
                m_clock.Reset()
                m_basePosition = 0
                m_media = LoadMedia(value)
                If m_media Is Nothing Then
                    ChangeState(WMPLib.WMPPlayState.wmppsUndefined)
                Else
                    ChangeState(WMPLib.WMPPlayState.wmppsReady)
                    If m_settings.autoStart Then DoPlay()
                End If
            End Set
        End Property

        Public Property enableContextMenu As Boolean = True

        ' Kept only because the designer assigns it (usually Nothing); it is not used.
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

#Region " Playback (called by WMPLib.WMPControls and WMPLib.WMPSettings) "

        Friend Sub DoPlay()
            If m_media Is Nothing Then Exit Sub
            If m_state = WMPLib.WMPPlayState.wmppsPlaying Then Exit Sub
            m_clock.Reset()
            m_clock.Start()
            ChangeState(WMPLib.WMPPlayState.wmppsPlaying)
            ' The handler may have changed the state again.
            If m_state = WMPLib.WMPPlayState.wmppsPlaying Then m_timer.Start()
        End Sub

        ' Only playback can be paused.
        Friend Sub DoPause()
            If m_state <> WMPLib.WMPPlayState.wmppsPlaying Then Exit Sub
            FreezePosition()
            m_timer.Stop()
            ChangeState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub DoStop()
            If m_media Is Nothing Then Exit Sub
            m_timer.Stop()
            m_clock.Reset()
            m_basePosition = 0
            ChangeState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Friend Function GetPosition() As Double
            If m_media Is Nothing Then Return 0
            Dim pos As Double = m_basePosition
            If m_state = WMPLib.WMPPlayState.wmppsPlaying Then
                pos += m_clock.Elapsed.TotalSeconds * m_rate
            End If
            If pos > m_media.duration Then pos = m_media.duration
            If pos < 0 Then pos = 0
            Return pos
        End Function

        Friend Sub SetPosition(ByVal value As Double)
            If m_media Is Nothing Then Exit Sub
            If Double.IsNaN(value) OrElse value < 0 Then value = 0
            If value > m_media.duration Then value = m_media.duration
            m_basePosition = value
            If m_state = WMPLib.WMPPlayState.wmppsPlaying Then
                m_clock.Reset()
                m_clock.Start()
            End If
        End Sub

        Friend Function GetRate() As Double
            Return m_rate
        End Function

        ' The time played so far keeps the old rate.
        Friend Sub SetRate(ByVal value As Double)
            If value = m_rate Then Exit Sub
            If m_state = WMPLib.WMPPlayState.wmppsPlaying Then
                FreezePosition()
                m_clock.Start()
            End If
            m_rate = value
        End Sub

        ' Folds the clock time into m_basePosition and resets the clock.
        Private Sub FreezePosition()
            m_basePosition = GetPosition()
            m_clock.Reset()
        End Sub

        Private Sub ChangeState(ByVal newState As WMPLib.WMPPlayState)
            If newState = m_state Then Exit Sub
            m_state = newState
            RaiseEvent PlayStateChange(Me, New AxWMPLib._WMPOCXEvents_PlayStateChangeEvent(CInt(newState)))
        End Sub

        ' Runs on the UI thread while playing: at the end, MediaEnded (8) then Stopped (1).
        Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
            If m_state <> WMPLib.WMPPlayState.wmppsPlaying OrElse m_media Is Nothing Then
                m_timer.Stop()
                Exit Sub
            End If
            If GetPosition() < m_media.duration Then Exit Sub

            m_timer.Stop()
            m_clock.Reset()
            m_basePosition = m_media.duration
            ChangeState(WMPLib.WMPPlayState.wmppsMediaEnded)
            ' The handler may have reloaded the file or started playing again; only a player left
            ' idle goes on to Stopped.
            If m_state <> WMPLib.WMPPlayState.wmppsPlaying AndAlso m_state <> WMPLib.WMPPlayState.wmppsPaused Then
                m_clock.Reset()
                m_basePosition = 0
                ChangeState(WMPLib.WMPPlayState.wmppsStopped)
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Reads the WAV header: duration = data chunk size / fmt byte rate. Returns Nothing for an
        ''' empty name, a missing file or a file that is not a readable WAV.
        ''' </summary>
        Private Shared Function LoadMedia(ByVal url As String) As WMPLib.WMPMedia
            If url = "" Then Return Nothing
            Dim path As String = url
            If Not IO.File.Exists(path) Then
                path = url.Replace("\", IO.Path.DirectorySeparatorChar)
                If Not IO.File.Exists(path) Then Return Nothing
            End If
            Try
                Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Using br As New IO.BinaryReader(fs)
                        If fs.Length < 12 Then Return Nothing
                        If ReadId(br) <> "RIFF" Then Return Nothing
                        br.ReadUInt32()
                        If ReadId(br) <> "WAVE" Then Return Nothing

                        Dim byteRate As Long = 0
                        Dim dataSize As Long = -1
                        Do While fs.Position + 8 <= fs.Length
                            Dim id As String = ReadId(br)
                            Dim size As Long = br.ReadUInt32()
                            Dim start As Long = fs.Position
                            If id = "fmt " Then
                                If size < 12 Then Return Nothing
                                br.ReadUInt16()   ' format
                                br.ReadUInt16()   ' channels
                                br.ReadUInt32()   ' sample rate
                                byteRate = br.ReadUInt32()
                            ElseIf id = "data" Then
                                ' A size past the end of the file (e.g. an unfinished recording) is
                                ' cut to what the file holds.
                                dataSize = Math.Min(size, fs.Length - start)
                                Exit Do
                            End If
                            ' Chunks are padded to an even size.
                            Dim nextPos As Long = start + size + (size Mod 2)
                            If nextPos > fs.Length Then Exit Do
                            fs.Position = nextPos
                        Loop

                        If byteRate <= 0 OrElse dataSize < 0 Then Return Nothing
                        Return New WMPLib.WMPMedia(url, dataSize / byteRate)
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' A four-letter chunk name, read as ASCII bytes.
        Private Shared Function ReadId(ByVal br As IO.BinaryReader) As String
            Return System.Text.Encoding.ASCII.GetString(br.ReadBytes(4))
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso m_timer IsNot Nothing Then
                m_timer.Stop()
                m_timer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
