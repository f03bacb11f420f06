''' <summary>
''' The win patterns of WinsType; frmRoundOptions tags its win options with these names.
''' </summary>
Public Enum WinTypes
    OneLine
    TwoLines
    Checkerboard
    FullHouse
    Frame
    Corner
    LetterT
    LetterH
    LetterI
    LetterU
    LetterV
    Cross
    Pyramid
End Enum

Public Enum MessageMethods
    Email
    SMS
    ErrorA
End Enum

''' <summary>
''' Where a clip starts: the track's hook (ClipPosition), a random point, or the start.
''' </summary>
Public Enum ClipPlayStartType
    Hook
    Random
    Start
End Enum
