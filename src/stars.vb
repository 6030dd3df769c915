''' <summary>
''' Shows the stars from class_vazhipadu in a grid for picking one. Pressing Enter copies the chosen
''' star's name and id into VazhipaduRpt's text boxes, moves focus to txt_devatha and closes.
''' Loading first empties VazhipaduRpt's star name.
''' </summary>
Public Class stars
    Private Sub stars_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the name is cleared here; txt_star_id keeps any earlier value until a new star is
        ' picked.
        VazhipaduRpt.txtstar.Text = ""
        Dim cls As New class_vazhipadu
        Dim dt As DataTable = cls.GetStars
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim position As Integer = grid_stars.Rows.Add()
            grid_stars.Rows(position).Cells("star_names").Value = dt(i)("s_name")
            grid_stars.Rows(position).Cells("star_id").Value = dt(i)("id")
        Next
        ' Adds a blank row after the stars.
        grid_stars.Rows.Add()
    End Sub

    Private Sub grid_stars_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_stars.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            SelectStar()
            VazhipaduRpt.txt_devatha.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub SelectStar()
        ' Any existing row's index is below the row count, so the index always drops by one. For
        ' example, a current row of 3 reads row 2.
        Dim position As Integer = grid_stars.CurrentRow.Index
        If position < grid_stars.Rows.Count Then
            position = position - 1
        End If
        VazhipaduRpt.txtstar.Text = grid_stars.Item("star_names", position).Value
        VazhipaduRpt.txt_star_id.Text = grid_stars.Item("star_id", position).Value
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub grid_stars_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_stars.CellContentClick

    End Sub
End Class
