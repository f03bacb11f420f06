' Dialog that shows every property key from a fresh Properties object in a grid, with the saved
' BingoProperties value where one exists and the default otherwise. OK writes the grid back and
' saves; Reset backs up, restores defaults and refills.
Imports System.Windows.Forms

Public Class frmProperties
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Grid edits must be copied into BingoProperties before Save persists them.
        save()
        BingoProperties.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Properties_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillGrid()
    End Sub

    Public Sub FillGrid()
        'fill the datagrid
        iGridDirect.Rows.Clear()
        ' A new Properties supplies all keys, descriptions and defaults, so keys absent from the
        ' saved settings still get a row.
        Dim props = New Properties
        For Each item In props.Items
            Dim row As TenTec.Windows.iGridLib.iGRow = iGridDirect.Rows.Add()

            row.Cells("Name").Value = item.Key
            ' The row key equals the property key, which lets save look up each Value cell.
            row.Key = item.Key
            row.Cells("Desc").Value = props.Descriptions(item.Key)
            row.Cells("Value").Value = item.Value
            If BingoProperties.Items.Keys.Contains(item.Key) Then
                row.Cells("Value").Value = BingoProperties.Item(item.Key)
            End If

        Next
    End Sub
    Private Sub save()
        For Each i In iGridDirect.Rows
            BingoProperties.Items.Item(i.key) = iGridDirect.Cells.Item(i.key, "Value").Value
        Next
    End Sub
    Private Sub bReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        If MsgBoxResult.Ok = MsgBox("Are you sure?  You will loose your current setting and they are not recoverable!", MsgBoxStyle.OkCancel, "Reset Properties") Then
            ' Backup runs before the settings object is replaced, so the current values are kept.
            BingoProperties.Backup()
            BingoProperties = New Properties
            BingoProperties.Save()
            FillGrid()
        End If
    End Sub
End Class
