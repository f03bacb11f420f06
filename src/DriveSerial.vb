' Reads a drive's volume serial number through the Windows kernel32 GetVolumeInformation call and
' returns it as a non-negative decimal string. GetVolumeSerial passes the root path straight to
' the call with two 256-character buffers and several ByRef outputs, then uses only the serial.
Imports System.Text
Imports System.Runtime.InteropServices

Friend Module DriveSerial
    ''' <summary>
    ''' The serial comes back through a ByRef Int32, so a serial whose top bit is set arrives as a
    ''' negative number.
    ''' </summary>
    Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformation" (ByVal _
lpRootPathName As String, ByVal lpVolumeName As System.Text.StringBuilder, ByVal _
nVolumeNameSize As Int32, ByRef lpVolumeSerialNumber As Int32, ByRef _
lpMaximumComponentLength As Int32, ByRef lpFileSystemFlags As fsflags, ByVal _
lpFileSystemName As System.Text.StringBuilder, ByVal nFileSystemNameSize As Int32) As _
Int32

    Declare Function GetLastError Lib "kernel32" Alias "GetLastError" () As Int32

    Public Function GetVolumeSerial(ByVal str As String) As String
        Dim lpMaximumComponentLength As Integer
        Dim lpFileSystemFlags As fsflags
        Dim lpVolumeName, lpFileSystemName As System.Text.StringBuilder
        Dim nVolumeNameSize, nFileSystemNameSize As Integer
        Dim retval As Boolean
        Dim hostdrive As Integer
        Dim serial As Int32
        ' The same size is passed as the buffer capacity and as the size argument, so the call is
        ' told how much room each StringBuilder has.
        nVolumeNameSize = 256 'String buffer size for volume name
        lpVolumeName = New StringBuilder(nVolumeNameSize)
        nFileSystemNameSize = 256 'String buffer size for file system name
        lpFileSystemName = New StringBuilder(nFileSystemNameSize)
        retval = GetVolumeInformation(str, lpVolumeName, nVolumeNameSize, serial, _
        lpMaximumComponentLength, lpFileSystemFlags, lpFileSystemName, _
        nFileSystemNameSize) <> 0
        ' Math.Abs turns negative serials positive, so serials -5 and 5 both yield "5"; a serial
        ' equal to Int32.MinValue makes Math.Abs throw an OverflowException.
        hostdrive = Math.Abs(serial)
        Return hostdrive.ToString
    End Function

    ''' <summary>
    ''' Flags lets these bits combine with Or, the form in which the call writes them into
    ''' lpFileSystemFlags.
    ''' </summary>
    <Flags()> _
    Public Enum fsflags As Integer
        FILE_NAMED_STREAMS = &H40000
        FILE_READ_ONLY_VOLUME = &H80000
        FILE_SUPPORTS_OBJECT_IDS = &H10000
        FILE_SUPPORTS_REPARSE_POINTS = &H80
        FILE_SUPPORTS_SPARSE_FILES = &H40
        FILE_VOLUME_QUOTAS = &H20
        FS_CASE_IS_PRESERVED = &H2
        FS_CASE_SENSITIVE = &H1
        FS_FILE_COMPRESSION = &H10
        FS_FILE_ENCRYPTION = &H20000
        FS_PERSISTENT_ACLS = &H8
        FS_UNICODE_STORED_ON_DISK = &H4
        FS_VOL_IS_COMPRESSED = &H8000
    End Enum
End Module
