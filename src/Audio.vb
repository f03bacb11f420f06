Imports System.IO
Imports System.Runtime.InteropServices
Imports Un4seen.Bass

Public Class Audio
    Dim m_MixerSynchProc As Un4seen.Bass.SYNCPROC
    Dim m_MixerSyncHandle As Integer = 0
    Public bPlaying As Boolean = False
    Public bInitialized As Boolean = False
    Public strm As Integer = 0 ' stream handle used to play the file
    Dim len As Long
    Private tLength As Single
    Public Status As String = ""


    Public Sub New(Handle As IntPtr)
        InitAudio(Handle)
    End Sub

    Public Sub ReInit(Handle As IntPtr)
        Bass.BASS_Free()
        InitAudio(Handle)
    End Sub

    Private Sub InitAudio(Handle As IntPtr)
        BassNet.Registration("registration@example.com", "YOUR_BASS_REGISTRATION_KEY")
        If Not Bass.BASS_Init(-1, 44100, 0, Handle) Then
            bInitialized = False
            MsgBox("Audio output failed to initialize!", , "Sound Engine Error")
        Else
            bInitialized = True
            ' Need to redeclare to make this work!
            m_MixerSynchProc = New SYNCPROC(AddressOf CurrentTrackEnded)
        End If
    End Sub

    Private Sub CurrentTrackEnded(ByVal MixerHandle As Integer, ByVal Channel As Integer, ByVal Data As Integer, ByVal User As System.IntPtr)

        bPlaying = False
    End Sub

    Public Function Play(FilePath As String, bFade As Boolean, Optional ClipPosition As Integer = 0, Optional key As String = "") As Boolean

        ' If something is playing, then just forget it!
        If bPlaying Then
            Return True
        End If
        'If File doesn't exist, then we should exit
        If Not System.IO.File.Exists(FilePath) Then
            ErrorMsg("File Missing! >" & FilePath & "<", "", False, False)
            Return False
        End If
        ' A track that played to its end is no longer playing, but its stream is still held.
        If strm <> 0 Then Bass.BASS_StreamFree(strm)
        strm = 0
        _AudioPath = FilePath.ToLower
        Try
            If _AudioPath.EndsWith(".mp3") Then
                strm = Bass.BASS_StreamCreateFile(_AudioPath, 0, 0, BASSFlag.BASS_DEFAULT)
            ElseIf _AudioPath.EndsWith(".mp3e") Or _AudioPath.EndsWith(".mp3eb") Then
                strm = Bass.BASS_StreamCreateFile(WriteEncrypted(_AudioPath, key), 0, 0, BASSFlag.BASS_DEFAULT)
            End If
            If strm = 0 Then
                Me.Status = "Play ERROR!"
                Dim errcode As Integer = Bass.BASS_ErrorGetCode
                ErrorMsg("Play Error! " & errcode & " in " & _AudioPath, "", False, False)
                Return False
            End If


            m_MixerSyncHandle = Bass.BASS_ChannelSetSync(strm, BASSSync.BASS_SYNC_END Or BASSSync.BASS_SYNC_MIXTIME, 0, m_MixerSynchProc, IntPtr.Zero)
            ' Get the length of the music file
            len = Bass.BASS_ChannelGetLength(strm, BASSMode.BASS_POS_BYTES)
            Me.tLength = Bass.BASS_ChannelBytes2Seconds(strm, len)

            'UPDATE FORM
            bPlaying = True
            Me.Status = "...Playing..."

            ' Fade To Start Postion!
            If ClipPosition > 0 Then
                DoJumpBySeconds(ClipPosition)
            End If

            If bFade Then
                ' start muted
                Bass.BASS_ChannelSetAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 0)
            End If

            ' and start playing
            Bass.BASS_ChannelPlay(strm, False)


            If bFade Then
                ' slide to full volume... it will reach it in 2 seconds (2000ms)
                Bass.BASS_ChannelSlideAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 1, 2000)
            End If

            Return True
        Catch ex As Exception
            ErrorMsg("Audio Error: " & _AudioPath & " " & ex.Message, ex.StackTrace, False, False)
            Return False
        End Try
    End Function

    Private Sub DoJumpBySeconds(ByVal value As Integer)
        ' update to changed position
        If Me.bPlaying Then
            ' convert seconds to bytes
            Dim pos As Long = Bass.BASS_ChannelSeconds2Bytes(strm, value)
            If (pos > -1) Then
                ' jump
                Bass.BASS_ChannelSetPosition(strm, pos)
            End If

            Bass.BASS_ChannelSetAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 0)
            Bass.BASS_ChannelSlideAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 1, 2000)
        End If


    End Sub

    Public Sub FadeOut()
        If bPlaying Then
            Bass.BASS_ChannelSlideAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 0, 3000)
        End If
    End Sub

    Public Sub StopHard()
        If bPlaying Then
            bPlaying = False
            Bass.BASS_ChannelStop(strm)
            Bass.BASS_StreamFree(strm)
        End If
    End Sub

    Public Sub StopSoft()
        If Me.bPlaying Then
            Bass.BASS_ChannelSlideAttribute(strm, BASSAttribute.BASS_ATTRIB_VOL, 0, 1000)
            System.Threading.Thread.Sleep(1000)
            Me.bPlaying = False
            Bass.BASS_ChannelStop(strm)
            Bass.BASS_StreamFree(strm)
        End If
    End Sub

    Public Sub Pause()
    End Sub


    Public Function StatusUpdate(ByRef percentage As Decimal) As String
        Dim Remainder As Single
        If Me.bPlaying = False Then
            Return ""
        Else

            Dim pos As Long = Bass.BASS_ChannelGetPosition(strm) ' position in bytes
            Dim seconds As Single = Bass.BASS_ChannelBytes2Seconds(strm, pos) ' the elapsed time length
            Remainder = Me.tLength - seconds
            percentage = CType(seconds, Decimal) / CType(Me.tLength, Decimal) * 100

            Return Utils.FixTimespan(tLength, "MMSS") & " (" & Utils.FixTimespan(seconds, "MMSS") & " / " & Utils.FixTimespan(Remainder, "MMSS") & ")"

        End If
    End Function

    Public Sub DoJumpByPercent(ByVal percent As Integer)

        ' update to changed position
        If Me.bPlaying Then
            Dim seconds As Integer = CInt(Me.tLength / 100 * percent)

            ' convert seconds to bytes
            Dim pos As Long = Bass.BASS_ChannelSeconds2Bytes(strm, seconds)
            If (pos > -1) Then
                ' jump
                Bass.BASS_ChannelSetPosition(strm, pos)
            End If
        End If
    End Sub

    Dim _AudioPath As String = Nothing
    Dim _Key As String = ""
    Dim _fs As Byte() = Nothing
    Dim _fs_position As Integer = 0
    Dim _filePath As String = Nothing
    Dim _myStreamCreateUser As New BASS_FILEPROCS(AddressOf MyFileProcUserClose, AddressOf MyFileProcUserLength, AddressOf MyFileProcUserRead, AddressOf MyFileProcUserSeek)

    Private Function WriteEncrypted(ByVal _filePath As String, key As String) As String

        Dim decryptedKey = SelvaLia.XMLUtil.Decrypt(key, "", Nothing)

        Dim fiDecrypted As FileInfo
        Dim path As String = TempFile.GetTempFile
        If _filePath.EndsWith(".mp3eb") Then
            _fs = XMLUtil.LoadBinary(_filePath, decryptedKey)
        Else
            _fs = XMLUtil.LoadByte(_filePath, decryptedKey)
        End If
        fiDecrypted = New FileInfo(path)

        Dim fsDec As FileStream
        fsDec = fiDecrypted.OpenWrite
        fsDec.Write(_fs, 0, _fs.Length)
        fsDec.Close()

        Return path

    End Function

    Public Function VerifyFile(ByVal _filePath As String, key As String) As Boolean

        Try
            Dim decryptedKey = SelvaLia.XMLUtil.Decrypt(key, "", Nothing)
            If _filePath.EndsWith(".mp3eb") Then
                _fs = XMLUtil.LoadBinary(_filePath, decryptedKey)
            Else
                _fs = XMLUtil.LoadByte(_filePath, decryptedKey)
            End If
            Return True
        Catch ex As Exception
            ErrorMsg("Download Error: " & _filePath & " " & ex.Message, ex.StackTrace, False, False)
            Return False
        End Try

    End Function

    Private Sub OpenNewFile()

        If _filePath Is Nothing Or _fs Is Nothing Or _filePath <> _AudioPath Then

            ' Close? old file if already open
            MyFileProcUserClose(Nothing)

            _filePath = _AudioPath

            If _filePath.EndsWith(".mp3eb") Then

                ' Read encrypted MP3 into byte array (copy to memory) and close file
                Dim decryptedKey = SelvaLia.XMLUtil.Decrypt(_Key, "", Nothing)
                _fs = XMLUtil.LoadBinary(_filePath, decryptedKey)

                Dim fi As FileInfo
                fi = New FileInfo(_filePath & ".mp3")
                Dim fs As System.IO.FileStream
                fs = fi.OpenWrite
                fs.Write(_fs, 0, _fs.Length)
                fs.Close()

            ElseIf _filePath.EndsWith(".mp3e") Then

                Dim decryptedKey = SelvaLia.XMLUtil.Decrypt(_Key, "", Nothing)
                _fs = XMLUtil.LoadByte(_filePath, decryptedKey)

            Else
                Dim fi As FileInfo
                fi = New FileInfo(_filePath)

                ' Read MP3 file into byte array (copy to memory) and close file
                Dim length As Long = fi.Length
                Dim buffer(CInt(length)) As Byte
                _fs = buffer
                Dim fs As FileStream = fi.OpenRead
                fs.Read(_fs, 0, CInt(length))

            End If

            _fs_position = 0

        End If


    End Sub

    Private Sub MyFileProcUserClose(ByVal user As IntPtr)

        If _fs Is Nothing Then Return


        _fs = Nothing

    End Sub

    Private Function MyFileProcUserLength(ByVal user As IntPtr) As Long

        OpenNewFile()

        If _fs Is Nothing Then Return 0

        Return _fs.Length

    End Function

    Private Function MyFileProcUserRead(ByVal buffer As IntPtr, ByVal length As Integer, ByVal user As IntPtr) As Integer

        OpenNewFile()

        If _fs Is Nothing Then Return 0

        Try


            If (_fs_position + length) > _fs.Length Then
                length = _fs.Length - _fs_position
            End If

            Marshal.Copy(_fs, _fs_position, buffer, length)

            _fs_position += length
            Return length
        Catch
            Return 0
        End Try

    End Function

    Private Function MyFileProcUserSeek(ByVal offset As Long, ByVal user As IntPtr) As Boolean
        OpenNewFile()

        If _fs Is Nothing Then Return False

        Try
            _fs_position = CInt(offset)
            Return True
        Catch
            Return False
        End Try

    End Function

End Class
