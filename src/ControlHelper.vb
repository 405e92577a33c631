''' <summary>
''' Collects ID values from a DataGridView's rows: the first cell of each row, either joined with
''' commas or as an integer list, or a named column read from the DataView bound to the grid. All
''' three methods use the same rule. The selected rows are used whenever SelectedOnly is True or any
''' row is selected, so False reads every row only when nothing is selected. For example, with rows
''' holding 7 and 9 selected, GetIDs returns "7,9" whatever SelectedOnly is. The DataView method
''' treats grid row index i as view item i, so the grid's DataSource must be a DataView in the same
''' row order.
''' </summary>
Public Class ControlHelper
    Public Shared Function GetIDs(ByVal gv As DataGridView, Optional ByVal SelectedOnly As Boolean = True) As String
        Dim res As String = ""
        If SelectedOnly Or gv.SelectedRows.Count > 0 Then
            If gv.SelectedRows.Count = 0 Then
                Return ""
            End If
            res = gv.SelectedRows(0).Cells(0).Value
            For i As Integer = 1 To gv.SelectedRows.Count - 1
                res = res & "," & gv.SelectedRows(i).Cells(0).Value
            Next
        Else
            If gv.Rows.Count > 0 Then
                res = gv.Rows(0).Cells(0).Value
                For i As Integer = 1 To gv.Rows.Count - 1
                    ' The new-row placeholder of a grid that allows adding rows holds no ID.
                    If Not gv.Rows(i).IsNewRow Then res = res & "," & gv.Rows(i).Cells(0).Value
                Next
            End If
        End If

        Return res
    End Function
    Public Shared Function GetIDsToList(ByVal gv As DataGridView, Optional ByVal SelectedOnly As Boolean = True) As List(Of Integer)
        Dim list As New List(Of Integer)
        If SelectedOnly Or gv.SelectedRows.Count > 0 Then
            For i As Integer = 0 To gv.SelectedRows.Count - 1
                list.Add(gv.SelectedRows(i).Cells(0).Value)
            Next
        Else
            If gv.Rows.Count > 0 Then
                For i As Integer = 0 To gv.Rows.Count - 1
                    If Not gv.Rows(i).IsNewRow Then list.Add(gv.Rows(i).Cells(0).Value)
                Next

            End If
        End If

        Return list
    End Function
    Public Shared Function GetIDsFromDataviewToList(ByVal gv As DataGridView, ByVal IdFieldName As String, Optional ByVal SelectedOnly As Boolean = True) As List(Of Integer)

        Dim DVView As DataView = CType(gv.DataSource, DataView)
        Dim list As New List(Of Integer)
        If SelectedOnly Or gv.SelectedRows.Count > 0 Then
            For i As Integer = 0 To gv.SelectedRows.Count - 1
                list.Add(DVView.Item(gv.SelectedRows(i).Index()).Item(IdFieldName))
            Next
        Else
            If gv.Rows.Count > 0 Then
                For i As Integer = 0 To gv.Rows.Count - 1
                    If Not gv.Rows(i).IsNewRow Then list.Add(DVView.Item(i).Item(IdFieldName))
                Next

            End If
        End If

        Return list
    End Function
End Class
