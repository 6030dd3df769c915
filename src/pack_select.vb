''' <summary>
''' Lists the available packages and, when the user clicks one, copies that package's offerings into
''' the VazhipaduRpt form, then closes. On load, FillGridPack2 fills grid_pack with one row per
''' package (id, name, rate) from class_vazhipadu.GetPackages. The click handler fetches the chosen
''' package's offering rows with GetPack. It appends one row per offering to
''' VazhipaduRpt.vashipadu_grid, filling star, star id and name from that form's text boxes. It then
''' sets that form's pack rate and id boxes. Rows are appended, not replaced, so each selection adds
''' to whatever the grid already holds.
''' </summary>
Public Class pack_select

    ''' <summary>
    ''' Clearing the grid first means a repeat call rebuilds it instead of duplicating rows. The
    ''' cells are set by column name, so grid_pack must have pack_id, pack_name and pack_rate
    ''' columns.
    ''' </summary>
    Sub FillGridPack2()

        Dim dtPack As DataTable
        Dim oClsVazhipadu As New class_vazhipadu
        dtPack = oClsVazhipadu.GetPackages
        grid_pack.Rows.Clear()
        If dtPack.Rows.Count > 0 Then
            For i As Integer = 0 To dtPack.Rows.Count - 1 Step 1
                Dim rAdd As Integer
                rAdd = grid_pack.Rows.Add
                grid_pack.Rows(rAdd).Cells("pack_id").Value = dtPack.Rows(i).Item("pack_id")
                grid_pack.Rows(rAdd).Cells("pack_name").Value = dtPack.Rows(i).Item("pack_name")
                grid_pack.Rows(rAdd).Cells("pack_rate").Value = dtPack.Rows(i).Item("pack_rate")
            Next
        End If
    End Sub

    Private Sub pack_select_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FillGridPack2()
    End Sub

    Private Sub grid_pack_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_pack.CellClick
        ' A header click reports RowIndex -1, and returning here stops it from starting a lookup.
        If e.RowIndex < 0 Then Return
        Dim oClsVazhipadu As New class_vazhipadu()
        Dim dtVazh As DataTable
        dtVazh = oClsVazhipadu.GetPack(grid_pack.CurrentRow.Cells("pack_id").Value)
        For i As Integer = 0 To dtVazh.Rows.Count - 1 Step 1
            Dim AddRow As Integer
            AddRow = VazhipaduRpt.vashipadu_grid.Rows.Add
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("vazhipadu").Value = dtVazh(i).Item("offering_name")
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("star").Value = VazhipaduRpt.txtstar.Text
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("star_id").Value = VazhipaduRpt.txt_star_id.Text
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("ent_name").Value = VazhipaduRpt.txt_name.Text
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("off_code").Value = dtVazh(i).Item("off_code")
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("dev_code").Value = dtVazh(i).Item("dev_code")
            ' Each added offering starts with status 0 and a quantity of 1.
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("status").Value = 0
            VazhipaduRpt.vashipadu_grid.Rows(AddRow).Cells("qty").Value = 1
        Next
        ' Rate and id are read only from row 0, so GetPack must return at least one row for the
        ' chosen package.
        VazhipaduRpt.txt_pack_rate.Text = dtVazh(0).Item("pack_rate")
        VazhipaduRpt.txt_pack_id.Text = dtVazh(0).Item("pack_id")
        Me.Close()
    End Sub

    Private Sub grid_pack_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_pack.CellContentClick

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Me.Close()
    End Sub
End Class
