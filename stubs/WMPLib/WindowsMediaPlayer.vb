' Stand-in for Windows Media Player (WMPLib, reached through COM), which these machines lack.
' It plays nothing aloud but keeps the player's state: the loaded file, its duration and bit
' rate read from the file (MPEG audio through NLayer and NAudio.Core, WAV through NAudio.Core),
' the status, and a position that runs with the clock while playing. It holds only the members
' that Form1 calls.
Imports NAudio.Wave
Imports NLayer

Public Class WindowsMediaPlayer
    Public controls As New Controls
    Public settings As New Settings
    Public network As New Network(Me)
    Private mURL As String = ""

    Public Property URL() As String
        Get
            Return mURL
        End Get
        Set(ByVal value As String)
            controls.stop()
            mURL = value
            controls.currentItem = New Media(value)
        End Set
    End Property

    Public ReadOnly Property status() As String
        Get
            Return controls.status
        End Get
    End Property

    Public Sub close()
        URL = ""
    End Sub
End Class

Public Class WindowsMediaPlayerClass
    Inherits WindowsMediaPlayer
End Class

Public Class Settings
    Public volume As Integer = 50
    Public mute As Boolean
End Class

Public Class Network
    Private player As WindowsMediaPlayer

    Friend Sub New(ByVal player As WindowsMediaPlayer)
        Me.player = player
    End Sub

    ' Bits per second of the loaded file.
    Public ReadOnly Property bitRate() As Integer
        Get
            Return player.controls.currentItem.bitRate
        End Get
    End Property
End Class

Public Class Controls
    Public currentItem As New Media("")
    Private startPosition As Double
    Private startTime As DateTime
    Private rate As Double
    Private state As String = "Ready"

    ' Seconds into the track: it runs with the clock at the current rate and stays within the
    ' track.
    Public Property currentPosition() As Double
        Get
            Dim p As Double = startPosition + (DateTime.Now - startTime).TotalSeconds * rate
            Return Math.Max(0, Math.Min(currentItem.duration, p))
        End Get
        Set(ByVal value As Double)
            startPosition = value
            startTime = DateTime.Now
        End Set
    End Property

    Public ReadOnly Property currentPositionString() As String
        Get
            Return Media.Format(currentPosition)
        End Get
    End Property

    Friend ReadOnly Property status() As String
        Get
            If rate > 0 AndAlso currentPosition >= currentItem.duration Then Return "Stopped"
            Return state
        End Get
    End Property

    Public Sub play()
        If currentItem.duration = 0 Then Exit Sub
        If currentPosition >= currentItem.duration Then currentPosition = 0
        Run(1, "Playing")
    End Sub

    Public Sub pause()
        If rate <> 0 Then Run(0, "Paused")
    End Sub

    Public Sub [stop]()
        currentPosition = 0
        Run(0, "Stopped")
    End Sub

    Public Sub fastForward()
        Run(5, "Fast forward")
    End Sub

    Public Sub fastReverse()
        Run(-5, "Fast reverse")
    End Sub

    Private Sub Run(ByVal newRate As Double, ByVal newState As String)
        currentPosition = currentPosition
        rate = newRate
        state = newState
    End Sub
End Class

Public Class Media
    Public ReadOnly duration As Double
    Friend ReadOnly bitRate As Integer

    ' Reads the duration and bit rate from the file; a file it can't read has duration 0.
    Friend Sub New(ByVal url As String)
        Try
            Select Case LCase(Path.GetExtension(url))
                Case ".mp3", ".mp2"
                    Using mpeg As New MpegFile(url)
                        duration = mpeg.Duration.TotalSeconds
                    End Using
                    Using stream As FileStream = File.OpenRead(url)
                        bitRate = Mp3Frame.LoadFromStream(stream).BitRate
                    End Using
                Case ".wav"
                    Using wave As New WaveFileReader(url)
                        duration = wave.TotalTime.TotalSeconds
                        bitRate = wave.WaveFormat.AverageBytesPerSecond * 8
                    End Using
            End Select
        Catch
            duration = 0
        End Try
    End Sub

    Public ReadOnly Property durationString() As String
        Get
            Return Format(duration)
        End Get
    End Property

    Friend Shared Function Format(ByVal seconds As Double) As String
        Return TimeSpan.FromSeconds(Math.Floor(seconds)).ToString("mm\:ss")
    End Function
End Class
