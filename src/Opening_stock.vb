''' <summary>
''' Shows and saves material opening stock dated at the account start date. On load and after each
''' save, fillgrid copies class_trans opening-stock rows into grid_cl_stock and keeps the
''' transaction id in txt_t_id. Saving sends that grid and id back with fixed type and status codes.
''' </summary>
Public Class Opening_stock

    Private Sub Opening_stock_Load(sender As Object, e As EventArgs) Handles Me.Load
        lbl_dt.Text = GetAccountStartDate()
        fillgrid()
    End Sub
    Private Sub fillgrid()
        Dim c As New class_trans
        Dim dt As DataTable = c.GetObStock(GetAccountStartDate)

        ' With no rows returned, the grid and txt_t_id keep their earlier contents.
        If dt.Rows.Count > 0 Then

            grid_cl_stock.Rows.Clear()

            For i = 0 To dt.Rows.Count - 1
                Dim newrow As Integer = grid_cl_stock.Rows.Add()

                grid_cl_stock.Rows(newrow).Cells("sl").Value = i + 1
                grid_cl_stock.Rows(newrow).Cells("mat_id").Value = dt(i)("item_id")
                grid_cl_stock.Rows(newrow).Cells("unit").Value = dt(i)("unit")
                grid_cl_stock.Rows(newrow).Cells("mat_name").Value = dt(i)("item_name")

                ' A null quantity is shown as 0.
                If IsDBNull(dt(i)("qty")) Then
                    grid_cl_stock.Rows(newrow).Cells("qty").Value = 0
                Else
                    grid_cl_stock.Rows(newrow).Cells("qty").Value = dt(i)("qty")
                End If

            Next
            ' The transaction id comes from the first row only; -1 stands in when it is null.
            If Not IsDBNull(dt(0)("t_id")) Then
                txt_t_id.Text = dt(0)("t_id")
            Else
                txt_t_id.Text = -1
            End If

        End If

    End Sub


    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim c As New class_trans

        ' Val gives 0 for empty or non-numeric text.
        Dim t_id As Double = Val(txt_t_id.Text)
        c.t_date = Format(GetAccountStartDate(), "yyyy-MM-dd")
        c.t_type = 1000 '// openimg stock t_type
        c.t_status = 11 ' openimg stock
        ' Only a result above zero counts as saved.
        If c.SaveMaterialOpeningStock(grid_cl_stock, t_id) > 0 Then
            MsgBox("Saved....")
        Else
            MsgBox("Error.....")
        End If
        ' The grid reloads even after a failed save.
        fillgrid()
    End Sub
End Class
