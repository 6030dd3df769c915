''' <summary>
''' Shows the offerings in the package that is selected on package_creation and lets the user retire
''' that package. On load the form moves to the screen's top-left corner. It fetches the package's
''' rows with GetPack, puts the name and id from the first row into labels, and lists each offering.
''' Button1 sets is_live to 0 for the id in lblid, keeping the record, then refreshes
''' package_creation's grid and closes.
''' </summary>
Public Class package_view
    Private Sub package_view_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Dim oClsVazhipadu As New class_vazhipadu
        Dim dtOff As DataTable
        ' Needs package_creation to have a current row in grid_pack when this form loads.
        dtOff = oClsVazhipadu.GetPack(package_creation.grid_pack.CurrentRow.Cells("pack_id").Value)
        lblpack.Text = dtOff(0).Item("pack_name")
        lblid.Text = dtOff(0).Item("pack_id")
        For j As Integer = 0 To dtOff.Rows.Count - 1 Step 1
            Dim rowAdd As Integer
            rowAdd = grid_pack_veiw.Rows.Add
            grid_pack_veiw.Rows(rowAdd).Cells("off_code").Value = dtOff(j).Item("off_code")
            grid_pack_veiw.Rows(rowAdd).Cells("devatha").Value = dtOff(j).Item("dev_name")
            grid_pack_veiw.Rows(rowAdd).Cells("off_name").Value = dtOff(j).Item("offering_name")
            grid_pack_veiw.Rows(rowAdd).Cells("pack_id").Value = dtOff(j).Item("pack_id")
            grid_pack_veiw.Rows(rowAdd).Cells("dev_code").Value = dtOff(j).Item("dev_code")
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlDel As String
        ' Val takes the leading number from the label text; text with no number gives 0.
        sqlDel = "update package_master set is_live=0 where pack_id=" & Val(lblid.Text)
        ' Only a negative result from execqry counts as failure; zero or more counts as success.
        If oDb.execqry(sqlDel) < 0 Then
            MsgBox("Deletion Failed")
            Exit Sub
        End If
        MsgBox("Deleted....")
        package_creation.FillGridPack()
        Me.Close()
    End Sub
End Class
