''' <summary>
''' Records coupon collections from receipt book holders. A holder is picked either from the name
''' combo, which is filled on load with distinct active holders, or by typing a ten-digit mobile
''' number, and each route fills in the other field. Choosing a holder loads that holder's book
''' numbers, and choosing a book lists its open coupons in the grid along with the per-coupon value.
''' Entering payee names recomputes the total as filled rows times that value, and saving asks the
''' user to confirm the total.
''' </summary>
Public Class coupon_collection_reg
    Private Sub coupon_collection_reg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Makes the combo editable so typed text autocompletes against the loaded holder names.
        cmb_name.DropDownStyle = ComboBoxStyle.DropDown
        cmb_name.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb_name.AutoCompleteSource = AutoCompleteSource.ListItems
        dt_coll.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        dt_coll.CustomFormat = "dd-MM-yyyy"
        fillReceiptholder()

    End Sub
    Private Sub fillReceiptholder(Optional selectvalue As Int64 = 0)
        Dim rs As DataTable
        Dim cn As New class_entity
        Dim cn1 As New class_general
        ' The filter text is appended to the lookup query so only holders with status 1 are
        ' listed.
        rs = cn.GetDistinctCoupontHolders(" and ri.status=1")
        cn1.fillCombo(cmb_name, rs, "ent_name", "ent_id", 0)
    End Sub

    Private Sub txt_mob_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_mob.KeyUp
        Dim rs As DataTable
        Dim ge As New class_entity
        ' Cleared unless the box holds a full number, so coupons of a previous holder never stay listed.
        If Len(txt_mob.Text) <> 10 Then grid_coll.Rows.Clear()
        If Len(txt_mob.Text) = 10 Then
            ' Single quotes are doubled so the typed number stays inside the SQL literal.
            rs = ge.GetCouponHolders(" and ri.status=1 and mob='" & txt_mob.Text.Replace("'", "''") & "'")
            If rs.Rows.Count = 0 Then
                grid_coll.Rows.Clear()
                MsgBox("Not a receipt book holder")
                Return
            End If
            ' Returning here when the holder is already selected keeps that holder's grid from
            ' being cleared.
            If Convert.ToString(cmb_name.SelectedValue) = rs(0).Item("ent_id").ToString Then Return
            grid_coll.Rows.Clear()
            ' Setting the value raises SelectedValueChanged, which refills the mobile box and the
            ' book list.
            cmb_name.SelectedValue = rs(0).Item("ent_id").ToString
        ElseIf Len(txt_mob.Text) > 10 Then
            MsgBox("Please enter valid phone number")
        End If
    End Sub

    Private Sub txt_mob_TextChanged(sender As Object, e As EventArgs) Handles txt_mob.TextChanged
    End Sub
    Private Sub fillBookno(rs As DataTable, Optional selectedvalue As Int64 = 0)
        Dim cn As New class_general
        cn.fillCombo(cmb_book_no, rs, "bookno", "book_id", 0)
    End Sub
    Private Sub cmb_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_name.SelectedIndexChanged

    End Sub

    Private Sub cmb_name_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_name.SelectedValueChanged
        Dim rs As DataTable
        Dim cn As New class_entity
        grid_coll.Rows.Clear()
        ' Index 0 is treated as no holder being chosen, so the mobile box is emptied.
        If cmb_name.SelectedIndex = 0 Then
            txt_mob.Text = ""

        ElseIf cmb_name.SelectedValue = "" Then
            Return
        Else
            rs = cn.GetCouponHolders(" and ri.status=1 and ri.ent_id=" & (Val(cmb_name.SelectedValue)))
            If rs.Rows.Count > 0 Then
                ' When several rows match, the mobile number comes from the first one.
                txt_mob.Text = rs(0).Item("mob")
            End If
            ' The holder rows also serve as the book list, so each row's bookno and book_id become
            ' one book choice.
            fillBookno(rs)
        End If
    End Sub
    Private Sub FillCouponGrid()
        Dim rs As DataTable
        Dim cn As New class_trans
        Dim idx As Int32
        grid_coll.Rows.Clear()
        ' The cancellation column is shown only while the cancellation option is selected.
        If rad_cancellation.Checked = True Then
            grid_coll.Columns("can").Visible = True
        Else
            grid_coll.Columns("can").Visible = False
        End If
        ' Holder and book ids are joined into the filter as bare numbers, without quotes.
        If cmb_name.SelectedValue > 0 Then
            rs = cn.GetOpenCoupons(" and ri.ent_id=" & cmb_name.SelectedValue & " and ri.book_id=" & cmb_book_no.SelectedValue)
            If rs.Rows.Count = 0 Then
                MsgBox("No pending Receipts")
                Return
            End If
            For i As Int32 = 0 To rs.Rows.Count - 1
                idx = grid_coll.Rows.Add()
                grid_coll.Rows(idx).Cells("book_id").Value = rs(i).Item("book_id")
                grid_coll.Rows(idx).Cells("dm_id").Value = rs(i).Item("dm_id")
                grid_coll.Rows(idx).Cells("coupon_no").Value = rs(i).Item("coupon_no")
            Next

            ' Only the first open coupon's value is used, and it becomes the rate for the total.
            txt_value.Text = rs(0).Item("coupon_value")
        End If
    End Sub
    Private Sub cmb_book_no_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_book_no.SelectedValueChanged
        ' Index 0 is skipped, as in the holder combo, so no query runs for the leading item.
        If cmb_book_no.SelectedIndex > 0 Then
            FillCouponGrid()
        End If
    End Sub

    Private Sub cmb_book_no_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_book_no.SelectedIndexChanged

    End Sub

    Private Sub grid_coll_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_coll.CellContentClick

    End Sub

    Private Sub grid_coll_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grid_coll.CellEndEdit
        Dim cnt As Int32 = 0
        ' Only edits to the payee column trigger a recount.
        If e.ColumnIndex = grid_coll.Columns("payee").Index Then
            For i As Int32 = 0 To grid_coll.Rows.Count - 1
                ' The total is refreshed on every pass, so after the loop it holds the final
                ' count, e.g. 3 named payees at value 50 give 150.
                If grid_coll.Rows.Item(i).Cells("payee").Value <> "" Then cnt = cnt + 1
                txt_tot.Text = cnt * Val(txt_value.Text)
            Next
        End If

    End Sub

    Private Sub grid_coll_KeyUp(sender As Object, e As KeyEventArgs) Handles grid_coll.KeyUp
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        ' Shows the current total in a yes/no prompt.
        MsgBox("മൊത്തം രൂപ  " & txt_tot.Text & "   ശരിയാണോ.....", MsgBoxStyle.YesNo)
    End Sub
End Class
