' Stand-in for the program's cloud service (games.example WebService and tracks.example tracks):
' the encrypted track files. A .mp3e is the program's own text format, "IVBase64,CipherBase64",
' made with the program's XMLUtil. Each track's key and IV come from its ID, version and the
' data's KeySalt, so the same track always gives the same bytes and the same key.
Imports System.Collections.Generic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class TrackFiles
    Private ReadOnly Data As DataFolder
    Private ReadOnly Cache As New Dictionary(Of String, Byte())

    Public Sub New(data As DataFolder)
        Me.Data = data
    End Sub

    Private Function Derive(purpose As String, t As TrackData) As String
        Using sha As SHA256 = SHA256.Create()
            Dim h = sha.ComputeHash(Encoding.UTF8.GetBytes(Data.Tracks.KeySalt & "|" & purpose & "|" & t.ID & "-" & t.Version))
            Dim b(15) As Byte
            Array.Copy(h, b, 16)
            Return Convert.ToBase64String(b)
        End Using
    End Function

    ''' <summary>The key the track file is encrypted with (Base64).</summary>
    Public Function FileKey(t As TrackData) As String
        Return Derive("key", t)
    End Function

    ''' <summary>
    ''' The Key a game carries for the track: the file key encrypted the way the program's Audio
    ''' decrypts it, XMLUtil.Decrypt(key, "", Nothing).
    ''' </summary>
    Public Function GameKey(t As TrackData) As String
        Return XMLUtil.Encrypt(FileKey(t), "", Nothing)
    End Function

    ''' <summary>The .mp3e bytes of the track, or Nothing for an unknown track.</summary>
    Public Function FileBytes(id As Integer, version As Integer) As Byte()
        Dim t = Data.FindTrack(id, version)
        If t Is Nothing Then Return Nothing
        Dim name As String = id & "-" & version
        SyncLock Cache
            If Not Cache.ContainsKey(name) Then
                Dim iv As String = Derive("iv", t)
                Using mp3 As FileStream = File.OpenRead(Data.AudioPath(t.Audio))
                    Cache(name) = Encoding.ASCII.GetBytes(iv & "," & XMLUtil.Encrypt(mp3, FileKey(t), iv))
                End Using
            End If
            Return Cache(name)
        End SyncLock
    End Function
End Class
