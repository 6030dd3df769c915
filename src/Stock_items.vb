''' <summary>
''' Maintains stock materials and, per offering, the materials and quantities it uses, in a form
''' whose two modes are switched by radio buttons. In material mode a new item is saved in one
''' transaction as a class_dm record plus an offering_materials row, and clicking a grid row loads
''' it for viewing or soft deletion. In offering mode the user picks a devatha, lists its live
''' offerings with Button2, selects one to load its saved materials into grid_mat_to, moves
''' materials between grid_mat_from and grid_mat_to, and saves the quantities as a new
''' class_vazhipadu record with off_mat rows. The labels lbl_off_id, lbl_off_name and lbl_dm_id
''' carry the chosen offering and its saved record between handlers, so each mode switch blanks
''' them. Direct SQL goes through the shared oDb object, with transbegin, transrollback and
''' transcommit bracketing the multi-step writes.
''' </summary>
Public Class Stock_items
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Both branches clear the three offering labels and grid_mat_to, so no offering selection
    ''' survives a mode change in either direction.
    ''' </summary>
    Private Sub rad_mat_CheckedChanged(sender As Object, e As EventArgs) Handles rad_mat.CheckedChanged
        If rad_mat.Checked = True Then
            pnl_mat.Visible = True
            grid_mat_items.Visible = True
            ShowMeasuringUnit(cmb_unit)
            pnl_off.Visible = False
            pnl_off_mat.Visible = False
            lbl_dm_id.Text = ""
            lbl_off_id.Text = ""
            lbl_off_name.Text = ""
            grid_mat_to.Rows.Clear()
        Else
            pnl_off.Visible = True
            pnl_mat.Visible = False
            grid_mat_items.Visible = False
            pnl_off_mat.Visible = True
            lbl_dm_id.Text = ""
            lbl_off_id.Text = ""
            lbl_off_name.Text = ""
            grid_mat_to.Rows.Clear()
            ' Entering offering mode reloads the full live materials list as the source grid and
            ' refills the devatha combo, discarding any moves not yet saved.
            fillMatGridFrom()
            FillCmbDevatha()
        End If
    End Sub

    Private Sub rad_off_mat_CheckedChanged(sender As Object, e As EventArgs) Handles rad_off_mat.CheckedChanged
        If rad_off_mat.Checked = True Then
            pnl_mat.Visible = False
            grid_mat_items.Visible = False
            pnl_off.Visible = True
            pnl_off_mat.Visible = True
            grid_mat_to.Rows.Clear()
            lbl_dm_id.Text = ""
            lbl_off_id.Text = ""
            lbl_off_name.Text = ""
            fillMatGridFrom()
            FillCmbDevatha()
        Else
            pnl_mat.Visible = False
            ShowMeasuringUnit(cmb_unit)
            pnl_off.Visible = False
            pnl_off_mat.Visible = False
            grid_mat_to.Rows.Clear()
            lbl_dm_id.Text = ""
            lbl_off_id.Text = ""
            lbl_off_name.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Only inserts: a non-empty txt_id means a saved item was loaded by a grid click, so adding is
    ''' refused until Clear empties it. Validation and saving run only in material mode; otherwise
    ''' the click does nothing past this check.
    ''' </summary>
    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        If txt_id.Text <> "" Then
            MsgBox("Please click Clear button and try again", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each missing field appends its own line, so one message lists every problem; a blank
        ' name and a blank maximum give two lines.
        Dim str_err As String = ""
        If rad_mat.Checked = True Then
            If txt_item.Text = "" Then
                str_err &= vbNewLine & "Enter Item Name"
            End If
            ' SelectedValue 0 counts as no unit chosen, the same value Clear sets.
            If cmb_unit.SelectedValue = 0 Then
                str_err &= vbNewLine & "Select Unit"
            End If
            If txt_mini.Text = "" Then
                str_err &= vbNewLine & "Enter Minimum Quantity"
            End If
            If txt_max.Text = "" Then
                str_err &= vbNewLine & "Enter Maximum Quantity"
            End If
            If txt_reo.Text = "" Then
                str_err &= vbNewLine & "Enter Re Order quantity"
            End If
            If str_err <> "" Then
                MsgBox(str_err)
                Exit Sub
            Else
                SaveMat()
                fillgridmaterials()
                Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one material as two rows in one transaction: a class_dm record dated today, whose
    ''' dm_id then keys the offering_materials row. On either failure the transaction is rolled back
    ''' and the method just returns, so btn_add still refreshes the grid and clears the fields
    ''' afterwards.
    ''' </summary>
    Private Sub SaveMat()
        Dim oDm As New class_dm
        oDm.dm_date = Format(Now, "yyyy-MM-dd")
        oDm.dm_status = 11
        oDm.dm_type = 10010
        oDb.transbegin()
        If Not oDm.DmSave Then
            oDb.transrollback()
            MsgBox("Error")
            Exit Sub
        End If
        Dim dm_id As Integer = oDm.dm_id
        ' item_id is computed inside the insert as the current maximum plus one, or 1 on an empty
        ' table; with items 1 to 7 the new item gets 8. Quantities pass through Val, so "12abc" is
        ' stored as 12 and "abc" as 0, and quotes in the unit text are doubled.
        Dim str As String = "insert into offering_materials (dm_id,item_id,item_name,min_qty,max_qty,reo_qty,unit) values (" & dm_id & ",(select coalesce(max(item_id),0)+1  from offering_materials),N'" & FormatString(txt_item.Text) & "'," & Val(txt_mini.Text) & "," & Val(txt_max.Text) & "," & Val(txt_reo.Text) & ",'" & Replace(cmb_unit.Text, "'", "''") & "')"
        ' A result below zero from execqry is treated as failure here.
        If oDb.execqry(str) < 0 Then
            oDb.transrollback()
            MsgBox("Error...")
            Exit Sub
        End If
        oDb.transcommit()
    End Sub

    ''' <summary>
    ''' Rebuilds grid_mat_items from live items only, numbering sl_no from 1 in query order; items
    ''' set to is_live=0 by a delete drop out.
    ''' </summary>
    Private Sub fillgridmaterials()
        Dim str As String = "select * from offering_materials where is_live=1"
        Dim dt As DataTable = oDb.selectdata(str)
        grid_mat_items.Rows.Clear()
        If dt.Rows.Count > 0 Then
            For a As Integer = 0 To dt.Rows.Count - 1
                Dim n As Integer = grid_mat_items.Rows.Add()
                grid_mat_items.Rows(n).Cells("sl_no").Value = a + 1
                grid_mat_items.Rows(n).Cells("item_id").Value = dt(a).Item("item_id")
                grid_mat_items.Rows(n).Cells("item_name").Value = dt(a).Item("item_name")
            Next
        End If
    End Sub


    Private Sub Stock_items_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fillgridmaterials()
    End Sub

    ''' <summary>
    ''' Empties the item fields; blanking txt_id is what lets btn_add insert again after an item was
    ''' loaded.
    ''' </summary>
    Private Sub Clear()
        txt_item.Text = ""
        txt_max.Text = ""
        txt_mini.Text = ""
        txt_reo.Text = ""
        cmb_unit.SelectedValue = 0
        txt_id.Text = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Clear()
    End Sub

    Private Sub grid_mat_items_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_mat_items.CellContentClick

    End Sub
    ''' <summary>
    ''' The item is taken from the grid's current row rather than from the clicked cell's index.
    ''' </summary>
    Private Sub grid_mat_items_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grid_mat_items.CellMouseClick
        Dim id = grid_mat_items.CurrentRow.Cells("item_id").Value
        filldetailsforEdit(id)
    End Sub
    ''' <summary>
    ''' Loads one item by item_id into the edit fields; txt_id receives the row's dm_id, not
    ''' item_id, and that is the value btn_add checks and btndelete deletes by. With no matching row
    ''' the fields keep their previous contents.
    ''' </summary>
    Private Sub filldetailsforEdit(ByVal id As Integer)
        Dim str As String = "select * from offering_materials where item_id=" & id
        Dim dt As DataTable = oDb.selectdata(str)
        If dt.Rows.Count > 0 Then
            txt_item.Text = dt(0).Item("item_name")
            txt_max.Text = dt(0).Item("max_qty")
            txt_mini.Text = dt(0).Item("min_qty")
            txt_reo.Text = dt(0).Item("reo_qty")
            txt_id.Text = dt(0).Item("dm_id")
            cmb_unit.Text = dt(0).Item("unit")
        End If
    End Sub


    ''' <summary>
    ''' Soft delete in one transaction: the class_dm record named by txt_id gets status 91 and every
    ''' offering_materials row with that dm_id gets is_live=0, so the item leaves both this grid and
    ''' the source grid of offering mode.
    ''' </summary>
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        If txt_id.Text = "" Then
            MsgBox("Nothing to delete", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Are you sure to delete this item?..", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim oDm As New class_dm
        oDb.transbegin()
        If Not oDm.UpdateDmStatus(Val(txt_id.Text), 91) Then
            oDb.transrollback()
            MsgBox("Error....", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str As String = "update offering_materials set is_live=0 where dm_id=" & Val(txt_id.Text)
        If oDb.execqry(str) < 0 Then
            oDb.transrollback()
            MsgBox("Error....", MsgBoxStyle.Critical)
            Exit Sub
        End If
        oDb.transcommit()
        MsgBox("Deleted")
        fillgridmaterials()
        Clear()

    End Sub

    ''' <summary>
    ''' Filters live offerings by the chosen devatha through an extra clause passed to
    ''' GetLiveOfferings; with the prompt entry selected the clause becomes dev_id=0.
    ''' </summary>
    Private Sub fillGridOff()
        Dim oOff As New class_vazhipadu
        Dim dt As DataTable = oOff.GetLiveOfferings(" and dev_id=" & cmb_devatha.SelectedValue)
        ' Rows are written by index a, so the list is emptied first.
        grid_off.Rows.Clear()
        If dt.Rows.Count > 0 Then
            For a As Integer = 0 To dt.Rows.Count - 1
                grid_off.Rows.Add()
                grid_off.Rows(a).Cells("code").Value = dt(a).Item("offering_code")
                grid_off.Rows(a).Cells("id").Value = dt(a).Item("offering_id")
                grid_off.Rows(a).Cells("off_name").Value = dt(a).Item("offering_name")
            Next
        End If
    End Sub

    ''' <summary>
    ''' This handler and the CellContentClick one run the same steps and give the same result.
    ''' lbl_dm_id is blanked before fillGridMatTo so it is set again only if the offering has saved
    ''' materials.
    ''' </summary>
    Private Sub grid_off_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_off.CellClick
        lbl_off_name.Text = grid_off.CurrentRow.Cells("off_name").Value
        lbl_off_id.Text = grid_off.CurrentRow.Cells("id").Value
        lbl_dm_id.Text = ""
        fillGridMatTo(Val(lbl_off_id.Text))
    End Sub

    Private Sub grid_off_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_off.CellContentClick
        lbl_off_name.Text = grid_off.CurrentRow.Cells("off_name").Value
        lbl_off_id.Text = grid_off.CurrentRow.Cells("id").Value
        lbl_dm_id.Text = ""
        fillGridMatTo(Val(lbl_off_id.Text))
    End Sub

    ''' <summary>
    ''' Lists every live material with its unit; rows are written by index a after the grid is
    ''' emptied.
    ''' </summary>
    Private Sub fillMatGridFrom()
        Dim str As String = "select * from offering_materials where is_live=1"
        Dim dt As DataTable = oDb.selectdata(str)
        grid_mat_from.Rows.Clear()
        For a As Integer = 0 To dt.Rows.Count - 1
            grid_mat_from.Rows.Add()
            grid_mat_from.Rows(a).Cells("mat_id").Value = dt(a).Item("item_id")
            grid_mat_from.Rows(a).Cells("mat_name").Value = dt(a).Item("item_name")
            grid_mat_from.Rows(a).Cells("mat_unit").Value = dt(a).Item("unit")
        Next
    End Sub

    ''' <summary>
    ''' Builds the combo from a dictionary keyed by dev_id with key 0 first as the prompt.
    ''' DataSource is set to Nothing before Items.Clear because a bound combo's items cannot be
    ''' cleared, and a dev_id repeated in the result would make dict.Add throw.
    ''' </summary>
    Private Sub FillCmbDevatha()
        Dim oOff As New class_vazhipadu
        Dim dt As DataTable = oOff.GetDevathas("")
        Dim dict As New Dictionary(Of Integer, String)
        cmb_devatha.DataSource = Nothing
        cmb_devatha.Items.Clear()
        dict.Add("0", "Select devatha")
        For a As Integer = 0 To dt.Rows.Count - 1
            dict.Add(dt(a).Item("dev_id"), dt(a).Item("dev_name"))
        Next
        cmb_devatha.DataSource = New BindingSource(dict, Nothing)
        cmb_devatha.DisplayMember = "Value"
        cmb_devatha.ValueMember = "Key"
        dt.Dispose()
    End Sub

    Private Sub cmb_devatha_Click(sender As Object, e As EventArgs) Handles cmb_devatha.Click
        ' Offerings of the previously chosen deity are removed as soon as the list is opened.
        grid_off.Rows.Clear()
        lbl_off_id.Text = ""
        lbl_off_name.Text = ""
    End Sub

    ''' <summary>
    ''' Changing devatha only empties the offering grid; Button2 must be clicked to list the new
    ''' devatha's offerings.
    ''' </summary>
    Private Sub cmb_devatha_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_devatha.SelectedIndexChanged
        grid_off.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Lists offerings for the selected devatha and resets the offering selection, the target grid
    ''' and the full source list, so unsaved moves are discarded.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        fillGridOff()
        lbl_off_id.Text = ""
        lbl_off_name.Text = ""
        grid_mat_to.Rows.Clear()
        fillMatGridFrom()
        lbl_dm_id.Text = ""
    End Sub

    ''' <summary>
    ''' Moves each selected source row to grid_mat_to, copying name, unit and id. The loop walks a
    ''' ToList copy of the rows so that removing from grid_mat_from inside it does not break the
    ''' enumeration.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If lbl_off_id.Text = "." Then
            MsgBox("Select offerings")
            Exit Sub
        End If
        Dim n As Integer = 0
        Dim m As Integer = 0
        Dim Row As New DataGridViewRow
        For Each Row In grid_mat_from.Rows.Cast(Of DataGridViewRow).ToList
            If Row.Selected Then
                m = grid_mat_to.Rows.Add()
                grid_mat_to.Rows(m).Cells("m_name").Value = Row.Cells("mat_name").Value
                grid_mat_to.Rows(m).Cells("unit").Value = Row.Cells("mat_unit").Value
                grid_mat_to.Rows(m).Cells("m_id").Value = Row.Cells("mat_id").Value
                grid_mat_from.Rows.Remove(Row)
            End If
            n += 1
        Next
    End Sub

    ''' <summary>
    ''' Reverse of Button3: selected target rows return to the source grid with the same three
    ''' values, and any qty typed on them is dropped.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If lbl_off_id.Text = "." Then
            MsgBox("Select offerings")
            Exit Sub
        End If
        Dim n As Integer = 0
        Dim m As Integer = 0
        Dim Row As New DataGridViewRow
        For Each Row In grid_mat_to.Rows.Cast(Of DataGridViewRow).ToList
            If Row.Selected Then
                m = grid_mat_from.Rows.Add()
                grid_mat_from.Rows(m).Cells("mat_name").Value = Row.Cells("m_name").Value
                grid_mat_from.Rows(m).Cells("mat_unit").Value = Row.Cells("unit").Value
                grid_mat_from.Rows(m).Cells("mat_id").Value = Row.Cells("m_id").Value
                grid_mat_to.Rows.Remove(Row)
            End If
            n += 1
        Next
    End Sub

    ''' <summary>
    ''' Saves the target grid as the offering's material list. A non-zero lbl_dm_id means a saved
    ''' list was loaded, so confirmation is asked and that id is passed as old_dm_id on the new
    ''' record.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Val(lbl_dm_id.Text) > 0 Then
            If MsgBox("You are trying to edit this entries...! Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' The form and SHOW blank the offering as "." and "" alike.
        If Val(lbl_off_id.Text) = 0 Then
            MsgBox("Select Offeings..")
            Exit Sub
        End If
        ' b becomes True as soon as any row has a non-zero qty, so one filled row is enough;
        ' quantities 0, 5 and empty pass, while all zero or empty fail.
        Dim b As Boolean = True
        If grid_mat_to.Rows.Count = 0 Then
            MsgBox("Select Materials")
            Exit Sub
        Else
            For n As Integer = 0 To grid_mat_to.Rows.Count - 1
                If IsDBNull(grid_mat_to.Rows(n).Cells("qty").Value) Then
                    b = False
                Else
                    If grid_mat_to.Rows(n).Cells("qty").Value = 0 Then
                        b = False
                    Else
                        b = True
                        Exit For
                    End If
                End If
            Next
        End If
        If b = False Then
            MsgBox("Enter valid quantity")
            Exit Sub
        End If
        Dim oDm As New class_vazhipadu
        oDm.dm_type = 10013
        oDm.old_dm_id = Val(lbl_dm_id.Text)
        oDm.dm_date = Now
        oDb.transbegin()
        If Not oDm.DmSave() Then
            oDb.transrollback()
            MsgBox("Error..")
            Exit Sub
        End If
        Dim dm_id As Integer = oDm.dm_id
        ' Only rows with non-zero qty are written, each with the new dm_id, the offering id and an
        ' id of current maximum plus one. Here a result below 1 counts as failure, so an insert
        ' affecting no rows also rolls back everything.
        For m As Integer = 0 To grid_mat_to.Rows.Count - 1
            If grid_mat_to.Rows(m).Cells("qty").Value <> 0 Then
                Dim str = "insert into off_mat (dm_id,off_id,mat_id,qty,id) values (" & dm_id & "," & Val(lbl_off_id.Text) & ",  " & grid_mat_to.Rows(m).Cells("m_id").Value & "," & grid_mat_to.Rows(m).Cells("qty").Value & ",(select coalesce(max(id),0)+1 from off_mat))"
                If oDb.execqry(str) < 1 Then
                    oDb.transrollback()
                    MsgBox("Error...")
                    Exit Sub
                End If
            End If
        Next
        oDb.transcommit()
        ' Keeping the new dm_id makes a repeated save ask for confirmation and gives Button6 a
        ' record to delete.
        lbl_dm_id.Text = dm_id
        MsgBox("Saved....")
    End Sub
    ''' <summary>
    ''' Loads the offering's saved materials and quantities into grid_mat_to and takes lbl_dm_id
    ''' from the first row; unit is not filled here, unlike rows moved in by Button3. With no rows
    ''' the grid stays empty and lbl_dm_id keeps what the caller set.
    ''' </summary>
    Private Sub fillGridMatTo(ByVal Offid As Integer)
        Dim oOff As New class_vazhipadu
        Dim dt As DataTable = oOff.GetOffMaterials(" and off_id=" & Offid)
        grid_mat_to.Rows.Clear()
        If dt.Rows.Count > 0 Then
            For a As Integer = 0 To dt.Rows.Count - 1
                Dim n As Integer = grid_mat_to.Rows.Add()
                grid_mat_to.Rows(n).Cells("m_id").Value = dt(a).Item("mat_id")
                grid_mat_to.Rows(n).Cells("m_name").Value = dt(a).Item("item_name")
                grid_mat_to.Rows(n).Cells("qty").Value = dt(a).Item("qty")
            Next
        End If
        If dt.Rows.Count > 0 Then
            lbl_dm_id.Text = dt(0).Item("dm_id")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded list by giving its record status 91 through class_vazhipadu, outside any
    ''' transaction and without writing off_mat directly; the grid and lbl_dm_id are then refilled
    ''' from whatever GetOffMaterials still returns.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If lbl_dm_id.Text = "" Then
            MsgBox("Nothing to delete...")
            Exit Sub
        End If
        If MsgBox("You are deleting the materila details of " & lbl_off_name.Text & " ! are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim oVaz As New class_vazhipadu
        If Not oVaz.UpdateDmStatus(Val(lbl_dm_id.Text), 91) Then
            MsgBox("Error...")
            Exit Sub
        End If
        lbl_dm_id.Text = ""
        fillGridMatTo(Val(lbl_off_id.Text))
        MsgBox("Deleted....")
    End Sub
End Class
