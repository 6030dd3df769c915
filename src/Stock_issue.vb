''' <summary>
''' Loads stock details for a chosen date into stock_grid and saves the grid as a material issue.
''' The date picker drives both the lookup and the save. Button1 fills the grid and puts an issue id
''' in txt_tid. Changing the date empties the grid, so the user must reload before saving. Saving
''' hands the grid and that id to class_trans, then reloads the grid whether or not the save worked.
''' </summary>
Public Class Stock_issue
    Private Sub Stock_issue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        stock_dt.Format = DateTimePickerFormat.Custom
        stock_dt.CustomFormat = "dd-MM-yyyy"
        stock_dt.Value = Now()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch and numbers the rows from 1, so three data rows get sl 1, 2
    ''' and 3.
    ''' </summary>
    Private Sub fillgrid()
        Dim dt As DataTable
        Dim c_id As Long
        Dim cls As New class_trans
        c_id = cls.GetStockIssueId(stock_dt.Value)
        dt = cls.GetStockDetailsForIssue(stock_dt.Value)
        Dim i As Integer
        stock_grid.Rows.Clear()
        ' The save handler reads this id back, so it must match the date the grid was filled for.
        txt_tid.Text = c_id

        For i = 0 To dt.Rows.Count - 1
            Dim position As Integer = stock_grid.Rows.Add()
            stock_grid.Rows(position).Cells("sl").Value = i + 1
            stock_grid.Rows(position).Cells("mat_id").Value = dt(i)("item_id")
            stock_grid.Rows(position).Cells("mat_name").Value = dt(i)("item_name")
            stock_grid.Rows(position).Cells("unit").Value = dt(i)("unit")
            stock_grid.Rows(position).Cells("ob").Value = dt(i)("stock")
            stock_grid.Rows(position).Cells("issue").Value = dt(i)("issue")
        Next
    End Sub

    Private Sub stock_dt_ValueChanged(sender As Object, e As EventArgs) Handles stock_dt.ValueChanged
        ' Stops rows for one date from being saved under another.
        stock_grid.Rows.Clear()
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        ' The stored date uses yyyy-MM-dd, while the picker shows dd-MM-yyyy.
        Dim cls As New class_trans With {
        .t_date = Format(stock_dt.Value, "yyyy-MM-dd"),
        .t_type = 9,
        .t_status = 11
    }
        Dim id As Long
        ' Val gives 0 for empty or non-numeric text.
        id = cls.SaveMaterialIssue(stock_grid, Val(txt_tid.Text))
        If id > 0 Then
            MsgBox("Success....")
        Else
            MsgBox("Error....")
        End If
        fillgrid()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fillgrid()
    End Sub

    Private Sub stock_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles stock_grid.CellContentClick
    End Sub
End Class
