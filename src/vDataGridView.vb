''' <summary>
''' A DataGridView subclass with a fixed look: no borders, no row headers, a white background and
''' full-row selection. Users cannot add, delete or resize rows. These values are set in
''' OnCreateControl after the base call, so they overwrite whatever was set for the same properties
''' at design time.
''' </summary>
Public Class vDataGridView
    Inherits DataGridView




    Private Sub vDataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Me.CellPainting

    End Sub

    Private Sub vDataGridView_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        Me.BorderStyle = Windows.Forms.BorderStyle.None
        Me.RowHeadersVisible = False
        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToResizeRows = False
        Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.BackgroundColor = Color.White
        Me.CellBorderStyle = DataGridViewCellBorderStyle.None

    End Sub

End Class
