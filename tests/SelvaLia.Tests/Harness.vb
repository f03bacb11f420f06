Imports System.Runtime.CompilerServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's state as frmOne_Load does (settings loaded under the working folder) and
''' closes the dialogs a test opens: every modal form is answered after a short while.
''' </summary>
Public Module Harness
    Private Closer As Timer

    Public Sub Start()
        If BingoProperties IsNot Nothing Then Return
        For Each folder In {"data1", "games", "xml", "art", "index", "log", "music"}
            IO.Directory.CreateDirectory("C:\BrilaLin\bingo\" & folder)
        Next
        BingoProperties = New Properties().Load()
        BingoProperties.Items("OldMachineID") = BingoProperties.MachineID
    End Sub

    ''' <summary>
    ''' While the action runs, each modal form found is closed with the given result.
    ''' </summary>
    Public Sub AnswerDialogs(action As Action, Optional result As DialogResult = DialogResult.Cancel)
        Closer = New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If f.Modal Then
                                            f.DialogResult = result
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Try
            action()
        Finally
            Closer.Stop()
        End Try
    End Sub
End Module
