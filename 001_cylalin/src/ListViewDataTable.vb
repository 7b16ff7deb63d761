Option Strict Off
Option Explicit On
Imports System.Data
Module ListViewDataTable
    Public Function GetListViewAll(ByVal ListViewData As ListView) As DataTable

        Dim DT As New DataTable
        Dim RowIndex As Integer   'This variable helps us to keep track of the row being processed
        Dim ColumnIndex As Integer   'This variable helps us to keep track of the column being processed

        RowIndex = 0

        ColumnIndex = 0

        'Adding rows to our datatable
        For RowIndex = 0 To ListViewData.Items.Count - 1
            DT.Rows.Add()
        Next RowIndex


        'Adding columns to our datatable
        For ColumnIndex = 0 To ListViewData.Columns.Count - 1
            ' Columns get default names Column1, Column2 and so on and hold strings. Rows added
            ' above still receive each new column, left empty until filled below.
            DT.Columns.Add()
        Next ColumnIndex


        'Retrieving items from the ListView for each subitems and adding them to the datatable
        For RowIndex = 0 To ListViewData.Items.Count - 1
            For ColumnIndex = 0 To ListViewData.Columns.Count - 1
                ' Every item needs at least as many subitems as the view has columns, or the
                ' subitem lookup throws. Subitem 0 is the item's own text.
                DT.Rows(RowIndex)(ColumnIndex) = ListViewData.Items(RowIndex).SubItems(ColumnIndex).Text & ""
            Next
        Next RowIndex

        ' With no items, the table still has one column per list column and zero rows.
        Return DT
    End Function
    Public Function GetListViewSelected(ByVal ListViewData As ListView) As DataTable

        Dim DT As New DataTable
        Dim RowIndex As Integer   'This variable helps us to keep track of the row being processed
        Dim ColumnIndex As Integer   'This variable helps us to keep track of the column being processed

        RowIndex = 0

        ColumnIndex = 0

        'Adding rows to our datatable
        For RowIndex = 0 To ListViewData.SelectedItems.Count - 1
            DT.Rows.Add()
        Next RowIndex


        'Adding columns to our datatable
        For ColumnIndex = 0 To ListViewData.Columns.Count - 1
            DT.Columns.Add()
        Next ColumnIndex


        'Retrieving items from the ListView for each subitems and adding them to the datatable
        For RowIndex = 0 To ListViewData.SelectedItems.Count - 1
            For ColumnIndex = 0 To ListViewData.Columns.Count - 1
                DT.Rows(RowIndex)(ColumnIndex) = ListViewData.SelectedItems(RowIndex).SubItems(ColumnIndex).Text & ""
            Next
        Next RowIndex

        Return DT
    End Function
End Module
