''' <summary>
''' Windows form with two modes, picked by the rad_reg and rad_issue radio buttons, for registering
''' coupon books and issuing them to customers. Registration saves a batch of books through class_dm
''' and lists the registered books in grid_coupon_reg for a chosen date range. Issuing loads the
''' unissued books of one coupon value into grid_coupon_issue. It then resolves or creates the
''' customer entity from the mobile number and name, and saves each ticked book. After every save or
''' delete, the affected grids are reloaded from class_dm so that they match the stored status.
''' </summary>
Public Class coupon_reg
    ''' <summary>
    ''' Setting rad_reg.Checked here raises rad_reg_CheckedChanged when it was unchecked, so the
    ''' registration panel, next batch number and register grid load as part of form load.
    ''' </summary>
    Private Sub coupon_reg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt_coupon_reg.Format = DateTimePickerFormat.Custom
        dt_coupon_reg.CustomFormat = "dd-MM-yyyy"
        dt_reg_from.Format = DateTimePickerFormat.Custom
        dt_reg_from.CustomFormat = "dd-MM-yyyy"
        dt_reg_to.Format = DateTimePickerFormat.Custom
        dt_reg_to.CustomFormat = "dd-MM-yyyy"
        rad_reg.Checked = True
    End Sub

    ''' <summary>
    ''' Only rad_reg's event is wired here, so the issue branch runs when checking rad_issue clears
    ''' rad_reg. Each branch shows and enables one panel and hides and disables the other, then
    ''' loads that panel's data.
    ''' </summary>
    Private Sub rad_reg_CheckedChanged(sender As Object, e As EventArgs) Handles rad_reg.CheckedChanged
        Dim obj_dm As New class_dm
        If rad_reg.Checked = True Then
            panel_coupon_reg.Enabled = True
            panel_coupon_reg.Visible = True
            panel_issue.Enabled = False
            panel_issue.Visible = False
            txt_batch.Text = obj_dm.GetNextCouponBatch
            Fillgrid()
        ElseIf rad_issue.Checked = True Then
            panel_coupon_reg.Enabled = False
            panel_coupon_reg.Visible = False
            panel_issue.Enabled = True
            panel_issue.Visible = True
            FillIssueValues()
        End If
    End Sub


    ''' <summary>
    ''' Every missing field is collected into one message, so the user sees all gaps at once before
    ''' anything is saved.
    ''' </summary>
    Private Sub btn_coupen_save_Click(sender As Object, e As EventArgs) Handles btn_coupen_save.Click
        Dim str_error As String = ""
        If txt_batch.Text = "" Then str_error += "Enter Batch No. " & vbNewLine
        If txt_book_nos.Text = "" Then str_error += "Enter starting Book No.. " & vbNewLine
        If txt_book_count.Text = "" Then str_error += "Enter Book count. " & vbNewLine
        If txt_rpt_start.Text = "" Then str_error += "Enter Starting Coupon  No. " & vbNewLine
        If txt_leaf_count.Text = "" Then str_error += "Enter Leaf per Book. " & vbNewLine
        If txt_value.Text = "" Then str_error += "Enter Value of Coupon. " & vbNewLine
        If str_error <> "" Then
            MsgBox(str_error)
            Exit Sub
        End If
        Dim obj_dm As New class_dm
        obj_dm.dm_date = dt_coupon_reg.Value
        obj_dm.dm_type = global1.dm_types.Dm_coupon_regn
        ' Val reads only the leading number of each text box, so "5x" is saved as 5 and text with
        ' no leading digits as 0; the empty checks above do not reject such input.
        If obj_dm.SaveCouponBookReg(Val(txt_batch.Text), Val(txt_book_nos.Text), Val(txt_book_count.Text), Val(txt_rpt_start.Text), Val(txt_leaf_count.Text), Val(txt_value.Text)) = True Then
            MsgBox("Added...")
        Else
            MsgBox("Error...")
        End If
        ' The form is refreshed whether the save succeeded or not, so a new batch number is
        ' fetched and the register grid is reloaded after each attempt.
        FillValues()
    End Sub
    ''' <summary>
    ''' Resets the registration inputs after a save and takes the next batch number from class_dm;
    ''' txt_value is left as it was.
    ''' </summary>
    Private Sub FillValues()
        Dim obj_dm As New class_dm
        Dim batch As Integer = obj_dm.GetNextCouponBatch
        txt_batch.Text = batch
        txt_book_nos.Text = ""
        txt_rpt_start.Text = ""
        txt_book_nos.Text = ""
        txt_leaf_count.Text = ""
        txt_book_count.Text = ""
        Fillgrid()
    End Sub

    ''' <summary>
    ''' The grid is cleared before the query, so a date range with no matches leaves it empty rather
    ''' than showing stale rows.
    ''' </summary>
    Private Sub Fillgrid()
        grid_coupon_reg.Rows.Clear()
        Dim obj_dm As New class_dm
        ' The pickers display dd-MM-yyyy, but the filter is built from their Value in yyyy-MM-dd
        ' form and appended to the query as an extra "and" clause, with both ends of the range
        ' included by between.
        Dim dt As DataTable = obj_dm.GetCouponBookRegDetails(" and dm_date between '" & Format(dt_reg_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_reg_to.Value, "yyyy-MM-dd") & "'")
        If dt.Rows.Count = 0 Then Exit Sub
        For i As Integer = 0 To dt.Rows.Count - 1
            With grid_coupon_reg
                Dim rowindex As Integer = .Rows.Add
                .Rows(rowindex).Cells("dm_id").Value = dt(i)("dm_id")
                .Rows(rowindex).Cells("batch_id").Value = dt(i)("batch_id")
                .Rows(rowindex).Cells("book_no").Value = dt(i)("book_no")
                .Rows(rowindex).Cells("coupon_start").Value = dt(i)("coupon_start")
                .Rows(rowindex).Cells("count").Value = dt(i)("coupon_count")
                .Rows(rowindex).Cells("value").Value = dt(i)("coupon_value")
                ' A status of 1 shows as Active and is the only case that gets a Delete link; 91
                ' shows as Deleted, and any other value is shown as Issued.
                If dt(i)("status") = 1 Then
                    grid_coupon_reg.Rows(i).Cells("status").Style.ForeColor = Color.Green
                    .Rows(rowindex).Cells("status").Value = "Active"
                    .Rows(rowindex).Cells("del").Value = "Delete"
                ElseIf dt(i)("status") = 91 Then
                    grid_coupon_reg.Rows(i).Cells("status").Style.ForeColor = Color.Red
                    .Rows(rowindex).Cells("status").Value = "Deleted"
                    .Rows(rowindex).Cells("del").Value = ""
                Else
                    grid_coupon_reg.Rows(i).Cells("status").Style.ForeColor = Color.Maroon
                    .Rows(rowindex).Cells("status").Value = "Issued"
                    .Rows(rowindex).Cells("del").Value = ""
                End If
            End With
        Next

    End Sub

    Private Sub btn_show_Click(sender As Object, e As EventArgs) Handles btn_show.Click
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Only a cell whose text is "Delete" starts a delete, after a yes/no confirmation where No
    ''' exits. The grid is reloaded on every click, so a deleted book reappears with its new status.
    ''' </summary>
    Private Sub grid_coupon_reg_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_coupon_reg.CellContentClick
        If grid_coupon_reg.CurrentCell.Value.ToString = "Delete" Then
            If MsgBox("ഡിലീറ്റ്‌ ചെയ്യണം എന്ന് ഉറപ്പാണോ...?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Dim obj_dm As New class_dm
            If obj_dm.DeleteCouponBook(grid_coupon_reg.CurrentRow.Cells("dm_id").Value) = True Then
                MsgBox("Deleted..")
            Else
                MsgBox("Error...")
            End If
        End If
        Fillgrid()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles rad_issue.CheckedChanged


    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
    End Sub

    ''' <summary>
    ''' Sets the issue-list date formats, then fills the value combo before loading the issued-books
    ''' grid for the current range.
    ''' </summary>
    Private Sub FillIssueValues()
        dt_issue_from.Format = DateTimePickerFormat.Custom
        dt_issue_to.Format = DateTimePickerFormat.Custom
        dt_issue_from.CustomFormat = "dd-MM-yyyy"
        dt_issue_to.CustomFormat = "dd-MM-yyyy"
        FillComboValues()


        FillGridCouponIssue()
    End Sub

    Private Sub FillComboValues()
        Dim obj_dm As New class_dm
        dt_issue.Format = DateTimePickerFormat.Custom
        dt_issue.CustomFormat = "dd-MM-yyyy"
        Dim dt_value As DataTable = obj_dm.GetCouponValues("")
        If dt_value.Rows.Count = 0 Then Exit Sub
        Dim obj_general As New class_general
        ' The combo's display text and value both come from coupon_value, so SelectedValue is the
        ' coupon value that FillGridIssue filters on.
        obj_general.fillCombo(cmb_value, dt_value, "coupon_value", "coupon_value", 0)
    End Sub

    ''' <summary>
    ''' The name and address are cleared on every key release, so they only stay filled while the
    ''' text is exactly 10 characters long and a matching entity exists.
    ''' </summary>
    Private Sub txt_mob_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_mob.KeyUp
        txt_name.Text = ""
        txt_address.Text = ""
        If Len(txt_mob.Text) = 10 Then FillDetails()
    End Sub

    Private Sub txt_mob_TextChanged(sender As Object, e As EventArgs) Handles txt_mob.TextChanged

    End Sub
    ''' <summary>
    ''' Single quotes in the mobile number are doubled before it goes into the where clause; only
    ''' the first matching row is used.
    ''' </summary>
    Private Sub FillDetails()
        Dim obj_user As New class_user
        Dim obj_general As New class_general
        Dim dt As DataTable = obj_user.GetEntites(" where mob='" & txt_mob.Text.Replace("'", "''") & "'")
        If dt.Rows.Count = 0 Then Exit Sub
        txt_name.Text = dt(0)("ent_name")
        txt_address.Text = dt(0)("address")
    End Sub

    ''' <summary>
    ''' Lists only books of the chosen value whose status is New_issue or Re_issue. A value of 0 or
    ''' less leaves the grid as it is; when nothing matches, the grid is cleared and a message
    ''' naming the value is shown.
    ''' </summary>
    Private Sub FillGridIssue()
        Dim obj_dm As New class_dm
        If cmb_value.SelectedValue > 0 Then
            Dim dt As DataTable = obj_dm.GetCoupons(" and coupon_value=" & cmb_value.SelectedValue & " and cr.status in(" & Rpt_book_status.New_issue & "," & Rpt_book_status.Re_issue & ")")
            grid_coupon_issue.Rows.Clear()
            If dt.Rows.Count = 0 Then
                MsgBox(cmb_value.Text & "  രൂപ നിരക്കിലുള്ള കൂപ്പൺ ബാക്കിയില്ല")
                Exit Sub
            End If
            Dim str_remark As String = ""
            With grid_coupon_issue
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim rowindex As Integer = .Rows.Add
                    .Rows(rowindex).Cells("book_id").Value = dt(i)("dm_id")
                    .Rows(rowindex).Cells("issue_batch").Value = dt(i)("batch_id")
                    .Rows(rowindex).Cells("issue_book_no").Value = dt(i)("book_no")
                    .Rows(rowindex).Cells("issue_no_start").Value = dt(i)("coupon_start")
                    .Rows(rowindex).Cells("issue_count").Value = dt(i)("coupon_count")
                    ' The raw status is kept in a grid cell because btn_issue_save_Click passes it
                    ' back to CouponBookIssueSave.
                    .Rows(rowindex).Cells("issue_status").Value = dt(i)("status")
                    If dt(i)("status") = Rpt_book_status.New_issue Then
                        str_remark = "New"
                        .Rows(i).Cells("remark").Style.ForeColor = Color.Green
                    ElseIf dt(i)("status") = Rpt_book_status.Re_issue Then
                        str_remark = "Re issue"
                        .Rows(i).Cells("remark").Style.ForeColor = Color.Maroon
                    ElseIf dt(i)("status") = Rpt_book_status.Returnd_book Then
                        str_remark = "Returned"
                        .Rows(i).Cells("remark").Style.ForeColor = Color.Brown
                    End If
                    .Rows(i).Cells("remark").Value = str_remark
                Next
            End With
        End If
    End Sub

    Private Sub cmb_value_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_value.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Index 0 is skipped, so the combo's first entry never loads books.
    ''' </summary>
    Private Sub cmb_value_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_value.SelectedValueChanged
        If cmb_value.SelectedIndex > 0 Then FillGridIssue()
    End Sub

    Private Sub btn_issue_save_Click(sender As Object, e As EventArgs) Handles btn_issue_save.Click
        Dim str_error As String = ""
        If txt_mob.Text = "" Then str_error += "Enter Mobile Number" & vbNewLine
        If txt_name.Text = "" Then str_error += "Enter Name" & vbNewLine
        If str_error <> "" Then
            MsgBox(str_error)
            Exit Sub
        End If
        ' A customer is matched on both mobile and name. If no match exists, a new customer entity
        ' is created with zero district, pin and post and the email "nil", and its returned id is
        ' used.
        Dim int_ent_id As Integer = 0
        Dim obj_ent As New class_entity
        Dim dt As DataTable = obj_ent.GetEntities(" and mob='" & txt_mob.Text.Replace("'", "''") & "' and ent_name='" & txt_name.Text.Replace("'", "''") & "'")
        If dt.Rows.Count = 0 Then
            obj_ent.dm_date = dt_issue.Value
            obj_ent.ent_name = txt_name.Text
            obj_ent.mob = txt_mob.Text
            obj_ent.address = txt_address.Text
            obj_ent.dm_type = global1.dm_types.Dm_general
            obj_ent.entity_type_id = global1.entities.Entity_Customer
            obj_ent.address = txt_address.Text
            obj_ent.district_id = 0
            obj_ent.pin = 0
            obj_ent.post = 0
            obj_ent.email = "nil"
            int_ent_id = obj_ent.SaveEntities
            If int_ent_id = 0 Then
                MsgBox("Error")
                Exit Sub
            End If
        Else
            int_ent_id = dt(0)("ent_id")
        End If
        ' This second check covers an existing entity whose stored ent_id is 0.
        If int_ent_id = 0 Then
            MsgBox("Error...")
            Exit Sub
        End If
        Dim obj_dm As New class_dm
        obj_dm.dm_date = dt_issue.Value
        obj_dm.dm_type = Dm_types.Dm_coupon_issue
        ' Only rows whose issue_select cell is True are saved, each with the entity id found above
        ' and the date from dt_issue.
        For i As Integer = 0 To grid_coupon_issue.Rows.Count - 1

            If grid_coupon_issue.Rows(i).Cells("issue_select").Value = True Then
                ' The loop stops at the first failed save. Books saved on earlier rows are not
                ' undone here, but the grids are refreshed on that path.
                If obj_dm.CouponBookIssueSave(grid_coupon_issue.Rows(i).Cells("book_id").Value, int_ent_id, grid_coupon_issue.Rows(i).Cells("issue_no_start").Value, grid_coupon_issue.Rows(i).Cells("issue_count").Value, grid_coupon_issue.Rows(i).Cells("issue_status").Value) = False Then
                    MsgBox("Error...")
                    FillGridIssue()
                    FillGridCouponIssue()
                    Exit Sub
                End If
            End If
        Next
        FillGridIssue()
        FillGridCouponIssue()
        MsgBox("Issued....")
    End Sub

    ''' <summary>
    ''' Rebuilds the issued-books list for the issue date range, numbering the rows from 1 in the sl
    ''' column.
    ''' </summary>
    Private Sub FillGridCouponIssue()
        Dim obj_dm As New class_dm
        Dim obj_ent As New class_entity
        grid_issue.Rows.Clear()
        Dim str_ent As String = ""
        Dim st As String = Format(dt_issue_from.Value, "yyyy-MM-dd")
        Dim en As String = Format(dt_issue_to.Value, "yyyy-MM-dd")
        Dim dt As DataTable = obj_dm.GetCouponBooksIssued(" and dm_date between '" & st & "' and '" & en & "'")
        If dt.Rows.Count = 0 Then Exit Sub
        For i As Integer = 0 To dt.Rows.Count - 1
            With grid_issue
                Dim rowindex = .Rows.Add
                ' GetEntName is called once per row to show the customer's name instead of the
                ' stored ent_id.
                str_ent = obj_ent.GetEntName(dt(i)("ent_id"))
                .Rows(rowindex).Cells("sl").Value = i + 1
                .Rows(rowindex).Cells("issue_dm_id").Value = dt(i)("dm_id")
                .Rows(rowindex).Cells("issue_book_id").Value = dt(i)("book_id")
                .Rows(rowindex).Cells("ent_name").Value = str_ent
                .Rows(rowindex).Cells("issue_batch_id").Value = dt(i)("batch_id")
                .Rows(rowindex).Cells("issue_bookno").Value = dt(i)("book_no")
                .Rows(rowindex).Cells("issue_coupon_start").Value = dt(i)("coupon_start")
                .Rows(rowindex).Cells("issue_leaves").Value = dt(i)("coupon_count")
                .Rows(rowindex).Cells("leaf_value").Value = dt(i)("coupon_value")
                ' A Delete link is offered only when issued_count is 0 for that issue.
                If dt(i)("issued_count") = 0 Then
                    .Rows(rowindex).Cells("issue_del").Value = "Delete"
                Else
                    .Rows(rowindex).Cells("issue_del").Value = ""
                End If
            End With
        Next
    End Sub

    Private Sub btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        FillGridCouponIssue()
    End Sub

    ''' <summary>
    ''' Unlike the register grid, both issue grids are reloaded only after a delete attempt, not on
    ''' every click.
    ''' </summary>
    Private Sub grid_issue_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_issue.CellContentClick
        If grid_issue.CurrentCell.Value.ToString = "Delete" Then
            If MsgBox("ഡിലീറ്റ്‌ ചെയ്യണം എന്ന് ഉറപ്പാണോ...?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Dim obj_dm As New class_dm
            ' The issue record and the book id are both passed, so DeleteIssuedCouponBook gets
            ' both records that the issue links.
            If obj_dm.DeleteIssuedCouponBook(grid_issue.CurrentRow.Cells("issue_dm_id").Value, grid_issue.CurrentRow.Cells("issue_book_id").Value) = True Then
                MsgBox("Deleted...")
            Else
                MsgBox("Error")
            End If
            FillGridIssue()
            FillGridCouponIssue()
        End If
    End Sub


End Class
