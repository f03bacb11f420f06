' Stand-in for Un4seen Bass.NET: decodes MP3 with NLayer and has no sound device.
' A "playing" channel only follows the clock; no sound is made. Only the members SelvaLia uses are here.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

Namespace Un4seen.Bass

    Public Enum BASSInit
        BASS_DEVICE_DEFAULT = 0
    End Enum

    Public Enum BASSError
        BASS_OK = 0
        BASS_ERROR_FILEOPEN = 2
        BASS_ERROR_HANDLE = 5
        BASS_ERROR_POSITION = 7
        BASS_ERROR_INIT = 8
        BASS_ERROR_ILLTYPE = 19
        BASS_ERROR_FILEFORM = 41
    End Enum

    <Flags>
    Public Enum BASSFlag
        BASS_DEFAULT = 0
    End Enum

    <Flags>
    Public Enum BASSSync
        BASS_SYNC_END = 2
        BASS_SYNC_MIXTIME = &H40000000
    End Enum

    Public Enum BASSMode
        BASS_POS_BYTES = 0
    End Enum

    Public Enum BASSAttribute
        BASS_ATTRIB_VOL = 2
    End Enum

    Public Delegate Sub SYNCPROC(ByVal handle As Integer, ByVal channel As Integer, ByVal data As Integer, ByVal user As IntPtr)
    Public Delegate Sub FILECLOSEPROC(ByVal user As IntPtr)
    Public Delegate Function FILELENPROC(ByVal user As IntPtr) As Long
    Public Delegate Function FILEREADPROC(ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr) As Integer
    Public Delegate Function FILESEEKPROC(ByVal offset As Long, ByVal user As IntPtr) As Boolean

    ''' <summary>User file callbacks. Kept only so the program can construct it; nothing here calls them.</summary>
    Public Class BASS_FILEPROCS
        Private ReadOnly _close As FILECLOSEPROC
        Private ReadOnly _length As FILELENPROC
        Private ReadOnly _read As FILEREADPROC
        Private ReadOnly _seek As FILESEEKPROC

        Public Sub New(ByVal closeCallback As FILECLOSEPROC, ByVal lengthCallback As FILELENPROC,
                       ByVal readCallback As FILEREADPROC, ByVal seekCallback As FILESEEKPROC)
            _close = closeCallback
            _length = lengthCallback
            _read = readCallback
            _seek = seekCallback
        End Sub
    End Class

    Public NotInheritable Class BassNet
        Private Sub New()
        End Sub

        ''' <summary>Accepts no key: does nothing.</summary>
        Public Shared Sub Registration(ByVal eMail As String, ByVal registrationKey As String)
        End Sub
    End Class

    Public NotInheritable Class Bass

        Private Class Channel
            Public Handle As Integer
            Public Rate As Integer
            Public Channels As Integer
            Public Length As Long          ' bytes of 16-bit samples
            Public StartPos As Long        ' position when last started, stopped or set
            Public StartTick As Long       ' Stopwatch timestamp of StartPos while playing
            Public Playing As Boolean
            Public EndTimer As Timer
            Public VolFrom As Single = 1
            Public VolTo As Single = 1
            Public SlideTick As Long
            Public SlideMs As Integer
            Public Syncs As New List(Of KeyValuePair(Of Integer, SyncEntry))

            Public ReadOnly Property BytesPerSecond As Double
                Get
                    Return CDbl(Rate) * Channels * 2
                End Get
            End Property

            Public Function Position() As Long
                If Not Playing Then Return StartPos
                Dim secs As Double = (Stopwatch.GetTimestamp() - StartTick) / CDbl(Stopwatch.Frequency)
                Dim block As Integer = Channels * 2
                Dim pos As Long = StartPos + CLng(Math.Floor(secs * Rate)) * block
                Return Math.Min(pos, Length)
            End Function
        End Class

        Private Class SyncEntry
            Public Proc As SYNCPROC
            Public User As IntPtr
        End Class

        Private Shared ReadOnly Gate As New Object()
        Private Shared ReadOnly Channels As New Dictionary(Of Integer, Channel)
        Private Shared _nextHandle As Integer = &H10000
        Private Shared _nextSync As Integer = 1
        Private Shared _initialized As Boolean

        <ThreadStatic> Private Shared _error As BASSError

        Private Sub New()
        End Sub

        Private Shared Function Fail(ByVal code As BASSError) As Boolean
            _error = code
            Return False
        End Function

        Private Shared Function Ok() As Boolean
            _error = BASSError.BASS_OK
            Return True
        End Function

        ' Must be called with Gate held.
        Private Shared Function Find(ByVal handle As Integer) As Channel
            Dim ch As Channel = Nothing
            If Channels.TryGetValue(handle, ch) Then
                _error = BASSError.BASS_OK
                Return ch
            End If
            _error = BASSError.BASS_ERROR_HANDLE
            Return Nothing
        End Function

        Public Shared Function BASS_Init(ByVal device As Integer, ByVal freq As Integer, ByVal flags As BASSInit, ByVal win As IntPtr) As Boolean
            ' device, freq, flags and win are ignored and no output device is opened; a second
            ' call also succeeds here, whereas BASS fails it with BASS_ERROR_ALREADY until
            ' BASS_Free is called.
            SyncLock Gate
                _initialized = True
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_Free() As Boolean
            SyncLock Gate
                For Each ch As Channel In Channels.Values
                    ch.Playing = False
                    If ch.EndTimer IsNot Nothing Then ch.EndTimer.Dispose()
                Next
                Channels.Clear()
                _initialized = False
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_ErrorGetCode() As BASSError
            Return _error
        End Function

        ''' <summary>Decodes the file with NLayer to check it and get its length. offset and length are ignored.</summary>
        Public Shared Function BASS_StreamCreateFile(ByVal file As String, ByVal offset As Long, ByVal length As Long, ByVal flags As BASSFlag) As Integer
            SyncLock Gate
                If Not _initialized Then
                    Fail(BASSError.BASS_ERROR_INIT)
                    Return 0
                End If
            End SyncLock

            Dim fs As FileStream
            Try
                fs = New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
            Catch ex As Exception
                Fail(BASSError.BASS_ERROR_FILEOPEN)
                Return 0
            End Try

            Dim ch As New Channel()
            Try
                Using fs
                    Dim audioBytes As Long = fs.Length - Id3v2Size(fs)
                    fs.Position = 0
                    Using mp As New NLayer.MpegFile(fs)
                        ch.Rate = mp.SampleRate
                        ch.Channels = mp.Channels
                        ' Only MPEG audio in mono or stereo at 8000 to 48000 Hz opens here; BASS
                        ' itself also opens WAV, AIFF and Ogg Vorbis files, which this stub
                        ' reports as BASS_ERROR_FILEFORM.
                        If ch.Rate < 8000 OrElse ch.Rate > 48000 OrElse ch.Channels < 1 OrElse ch.Channels > 2 Then
                            Fail(BASSError.BASS_ERROR_FILEFORM)
                            Return 0
                        End If
                        ' NLayer finds "frames" in random data too, so require that the first frames
                        ' decode fully and that the frames account for the file's bytes at a possible bitrate.
                        Dim samples As Long = mp.Length \ (4 * ch.Channels)
                        Dim buf(4607) As Single
                        Dim wanted As Integer = CInt(Math.Min(buf.Length, samples * ch.Channels))
                        Dim maxBytesPerSec As Integer = If(ch.Rate >= 32000, 56000, 32000)
                        ' Trailing data after the frames counts toward audioBytes, so an MP3 with
                        ' a large non-audio tail, which BASS can still play, fails here: 10 s of
                        ' 44100 Hz audio allows at most 10 × 56000 × 1.1 + 1024 = 617024 bytes
                        ' after any ID3v2 tag.
                        If samples <= 0 OrElse mp.ReadSamples(buf, 0, wanted) < wanted OrElse
                           audioBytes > samples / ch.Rate * maxBytesPerSec * 1.1 + 1024 Then
                            Fail(BASSError.BASS_ERROR_FILEFORM)
                            Return 0
                        End If
                        ch.Length = samples * ch.Channels * 2
                    End Using
                End Using
            Catch ex As Exception
                Fail(BASSError.BASS_ERROR_FILEFORM)
                Return 0
            End Try

            SyncLock Gate
                _nextHandle += 1
                ch.Handle = _nextHandle
                Channels(ch.Handle) = ch
            End SyncLock
            Ok()
            Return ch.Handle
        End Function

        ' Size of a leading ID3v2 tag (which may hold pictures), or 0.
        Private Shared Function Id3v2Size(ByVal fs As FileStream) As Long
            Dim h(9) As Byte
            fs.Position = 0
            If fs.Read(h, 0, 10) < 10 OrElse h(0) <> AscW("I"c) OrElse h(1) <> AscW("D"c) OrElse h(2) <> AscW("3"c) Then Return 0
            Dim size As Long = ((h(6) And &H7F) << 21) Or ((h(7) And &H7F) << 14) Or ((h(8) And &H7F) << 7) Or (h(9) And &H7F)
            Return 10 + size + If((h(5) And &H10) <> 0, 10, 0)
        End Function

        Public Shared Function BASS_StreamFree(ByVal handle As Integer) As Boolean
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return False
                ch.Playing = False
                If ch.EndTimer IsNot Nothing Then ch.EndTimer.Dispose()
                Channels.Remove(handle)
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_ChannelSetSync(ByVal handle As Integer, ByVal type As BASSSync, ByVal param As Long, ByVal proc As SYNCPROC, ByVal user As IntPtr) As Integer
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return 0
                ' Only END syncs ever fire here; others are accepted and stay silent.
                If (type And BASSSync.BASS_SYNC_END) = BASSSync.BASS_SYNC_END Then
                    Dim entry As New SyncEntry()
                    entry.Proc = proc
                    entry.User = user
                    ch.Syncs.Add(New KeyValuePair(Of Integer, SyncEntry)(_nextSync, entry))
                End If
                _nextSync += 1
                Ok()
                Return _nextSync - 1
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelPlay(ByVal handle As Integer, ByVal restart As Boolean) As Boolean
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return False
                If ch.Playing AndAlso Not restart Then Return Ok()
                If restart OrElse ch.Position() >= ch.Length Then ch.StartPos = 0 Else ch.StartPos = ch.Position()
                ch.Playing = True
                ch.StartTick = Stopwatch.GetTimestamp()
                ScheduleEnd(ch)
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_ChannelStop(ByVal handle As Integer) As Boolean
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return False
                ch.StartPos = ch.Position()
                ch.Playing = False
                If ch.EndTimer IsNot Nothing Then ch.EndTimer.Change(Timeout.Infinite, Timeout.Infinite)
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_ChannelGetLength(ByVal handle As Integer, ByVal mode As BASSMode) As Long
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return -1
                Return ch.Length
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelGetPosition(ByVal handle As Integer) As Long
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return -1
                Return ch.Position()
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSetPosition(ByVal handle As Integer, ByVal pos As Long) As Boolean
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return False
                If pos < 0 OrElse pos >= ch.Length Then Return Fail(BASSError.BASS_ERROR_POSITION)
                Dim block As Integer = ch.Channels * 2
                ch.StartPos = pos - pos Mod block
                ch.StartTick = Stopwatch.GetTimestamp()
                If ch.Playing Then ScheduleEnd(ch)
            End SyncLock
            Return Ok()
        End Function

        Public Shared Function BASS_ChannelBytes2Seconds(ByVal handle As Integer, ByVal pos As Long) As Double
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return -1
                Return pos / ch.BytesPerSecond
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSeconds2Bytes(ByVal handle As Integer, ByVal pos As Double) As Long
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return -1
                Return CLng(Math.Floor(pos * ch.Rate)) * ch.Channels * 2
            End SyncLock
        End Function

        Public Shared Function BASS_ChannelSetAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single) As Boolean
            Return Slide(handle, attrib, value, 0)
        End Function

        Public Shared Function BASS_ChannelSlideAttribute(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single, ByVal time As Integer) As Boolean
            Return Slide(handle, attrib, value, time)
        End Function

        ' Volume goes linearly from its current value to value over time ms; it is worked out from the clock.
        Private Shared Function Slide(ByVal handle As Integer, ByVal attrib As BASSAttribute, ByVal value As Single, ByVal time As Integer) As Boolean
            SyncLock Gate
                Dim ch As Channel = Find(handle)
                If ch Is Nothing Then Return False
                If attrib <> BASSAttribute.BASS_ATTRIB_VOL Then Return Fail(BASSError.BASS_ERROR_ILLTYPE)
                Dim now As Long = Stopwatch.GetTimestamp()
                ch.VolFrom = Volume(ch, now)
                ch.VolTo = value
                ch.SlideTick = now
                ch.SlideMs = Math.Max(time, 0)
            End SyncLock
            Return Ok()
        End Function

        Private Shared Function Volume(ByVal ch As Channel, ByVal now As Long) As Single
            Dim ms As Double = (now - ch.SlideTick) * 1000.0 / Stopwatch.Frequency
            If ch.SlideMs <= 0 OrElse ms >= ch.SlideMs Then Return ch.VolTo
            Return CSng(ch.VolFrom + (ch.VolTo - ch.VolFrom) * ms / ch.SlideMs)
        End Function

        ' Must be called with Gate held and ch playing.
        Private Shared Sub ScheduleEnd(ByVal ch As Channel)
            Dim ms As Double = (ch.Length - ch.Position()) / ch.BytesPerSecond * 1000.0
            Dim due As Integer = CInt(Math.Min(Math.Ceiling(ms) + 1, Integer.MaxValue - 1))
            If ch.EndTimer Is Nothing Then
                Dim target As Channel = ch
                ch.EndTimer = New Timer(Sub(state) OnEndTimer(target), Nothing, due, Timeout.Infinite)
            Else
                ch.EndTimer.Change(due, Timeout.Infinite)
            End If
        End Sub

        Private Shared Sub OnEndTimer(ByVal ch As Channel)
            Dim fire As List(Of KeyValuePair(Of Integer, SyncEntry))
            SyncLock Gate
                If Not ch.Playing OrElse Not Channels.ContainsKey(ch.Handle) Then Return
                If ch.Position() < ch.Length Then
                    ScheduleEnd(ch)
                    Return
                End If
                ch.StartPos = ch.Length
                ch.Playing = False
                fire = New List(Of KeyValuePair(Of Integer, SyncEntry))(ch.Syncs)
            End SyncLock
            For Each s As KeyValuePair(Of Integer, SyncEntry) In fire
                If s.Value.Proc IsNot Nothing Then s.Value.Proc(s.Key, ch.Handle, 0, s.Value.User)
            Next
        End Sub

    End Class

End Namespace
