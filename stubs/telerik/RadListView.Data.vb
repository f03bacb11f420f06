' Stand-in for Telerik UI for WinForms, built on WinForms controls: data binding of a RadListView.
Imports System.Data

Namespace Telerik.WinControls.UI

    Partial Public Class RadListView

        ''' <summary>DataSource or DataMember changed: take the columns and rows of the new table.</summary>
        Private Sub Bind()
            If myView IsNot Nothing Then RemoveHandler myView.ListChanged, AddressOf DataChanged
            myView = BoundView()
            If myView IsNot Nothing Then
                AddHandler myView.ListChanged, AddressOf DataChanged
                BeginUpdate()
                myColumns.Clear()
                For Each column As DataColumn In myView.Table.Columns
                    myColumns.Add(column.ColumnName)
                Next
                EndUpdate()
            End If
            FillFromData()
        End Sub

        Private Function BoundView() As DataView
            Dim table As DataTable = Nothing
            If TypeOf myDataSource Is DataView Then Return DirectCast(myDataSource, DataView)
            If TypeOf myDataSource Is DataTable Then table = DirectCast(myDataSource, DataTable)
            If TypeOf myDataSource Is DataSet Then
                Dim data As DataSet = DirectCast(myDataSource, DataSet)
                If myDataMember <> "" AndAlso data.Tables.Contains(myDataMember) Then table = data.Tables(myDataMember)
            End If
            Return If(table Is Nothing, Nothing, table.DefaultView)
        End Function

        Private Sub DataChanged(sender As Object, e As ComponentModel.ListChangedEventArgs)
            FillFromData()
        End Sub

        ''' <summary>Makes one item per row of the bound view; its Text is the row's first value.</summary>
        Private Sub FillFromData()
            BeginUpdate()
            myBinding = True
            myItems.Clear()
            If myView IsNot Nothing Then
                For Each row As DataRowView In myView
                    Dim item As New ListViewDataItem()
                    item.Row = row
                    If myView.Table.Columns.Count > 0 Then item.Text = Convert.ToString(row(0))
                    myItems.Add(item)
                Next
            End If
            myBinding = False
            EndUpdate()
        End Sub

    End Class

End Namespace
