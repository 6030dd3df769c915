Public Class Devatha
    Private Sub Devatha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cls As New class_vazhipadu
        Dim dt As DataTable = cls.GetDevathas
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim position As Integer = grid_devatha.Rows.Add()
            grid_devatha.Rows(position).Cells("devatha_names").Value = dt(i)("dev_name")
            grid_devatha.Rows(position).Cells("devatha_id").Value = dt(i)("dev_id")
        Next
        ' Trailing empty row gives Enter on the last deity a row to move down to, as in stars.
        grid_devatha.Rows.Add()
    End Sub

    Private Sub grid_devatha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_devatha.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            SelectDevatha()
            VazhipaduRpt.txt_vazhipadu.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub SelectDevatha()
        ' Return has already moved the grid down one row, so the row above is the chosen deity.
        Dim position As Integer = grid_devatha.CurrentRow.Index
        If position < grid_devatha.Rows.Count Then
            position = position - 1
        End If
        VazhipaduRpt.txt_devatha.Text = grid_devatha.Item("devatha_names", position).Value
        VazhipaduRpt.txt_dev_code.Text = grid_devatha.Item("devatha_id", position).Value
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
