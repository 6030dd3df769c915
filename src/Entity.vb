''' <summary>
''' Lists entities filtered by the entity types ticked in entity_type_grid, and lets the user add,
''' load, edit and delete one entity through class_entity. On load it fills the type grid, tries to
''' list entities and fills the state and district combos. Clicking a type's check cell flips its sl
''' value and reruns DisplayEntities, which turns the ticked type ids into an "in (...)" filter for
''' GetEntitiesDetails. Clicking an entity row copies its fields into the text boxes, picks its
''' state and district, and re-ticks its types. After that, txt_dm_id and txt_ent_id key the edit
''' and delete calls, and the add button refuses to run until Clear empties txt_dm_id.
''' </summary>
Public Class Entity
    Dim sum As Integer
    Private Sub Entity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' No dmid is passed, so no type row gets sl set here and the DisplayEntities call that
        ' follows finds nothing ticked and leaves the entity grid empty.
        Call DispalyEnitityTypes()
        Call DisplayEntities()
        Call ComboStates(cmb_state, 0)
        ' Fills the district combo at start, before any state is picked;
        ' cmb_state_SelectedIndexChanged refills it whenever the state changes.
        ComboDist(cmb_dist, "Kerala", 308)
    End Sub
    ''' <summary>
    ''' Rebuilds the type grid from all entity types. With a dmid above 0 it also reads that
    ''' entity's detail rows and sets sl to True on each type whose entity_types_id equals one of
    ''' their ent_type values. With the default 0, dt1 stays an empty table and no row is ticked.
    ''' The grid is cleared first, so earlier ticks are not kept.
    ''' </summary>
    Private Sub DispalyEnitityTypes(Optional dmid As Long = 0)
        Dim clsent As New class_entity
        Dim dt As New DataTable()
        Dim dt1 As New DataTable
        dt = clsent.GetEntityTypes()
        If dmid > 0 Then
            dt1 = clsent.GetEntityDetails(dmid)
        End If

        Dim rc As Integer
        entity_type_grid.Rows.Clear()
        For i1 As Integer = 0 To dt.Rows.Count - 1 Step 1
            rc = entity_type_grid.Rows.Add()
            If dt1.Rows.Count > 0 Then
                ' The inner loop stops at the first match. With types 1, 2 and 3 and detail rows
                ' whose ent_type values are 2 and 2, only the row for type 2 is ticked, and only
                ' once.
                For i2 As Integer = 0 To dt1.Rows.Count - 1 Step 1
                    If dt(i1)("entity_types_id") = dt1(i2)("ent_type") Then
                        entity_type_grid.Rows(rc).Cells("sl").Value = True
                        Exit For
                    End If
                Next
            End If
            entity_type_grid.Rows(rc).Cells("id").Value = dt(i1)("entity_types_id")
            entity_type_grid.Rows(rc).Cells("type").Value = dt(i1)("type_name")
        Next
    End Sub

    ''' <summary>
    ''' Name, mobile and address must be filled and at least one type row must have sl True. A
    ''' filled txt_dm_id means an entity is already loaded, so adding is refused at that point.
    ''' </summary>
    Private Sub btn_entity_add_Click(sender As Object, e As EventArgs) Handles btn_entity_add.Click
        Dim flag As Boolean
        If txt_ent_name.Text = "" Then
            MsgBox("Please Enter Name")
            Exit Sub
        End If
        If txt_dm_id.Text <> "" Then
            MsgBox("Please press Clear button and proceed")
            Exit Sub
        End If
        If txt_mob.Text = "" Then
            MsgBox("please Enter Phone Number")
            Exit Sub
        End If
        If txt_address.Text = "" Then
            MsgBox("please EnterAddress")
            Exit Sub
        End If
        flag = False
        For i As Integer = 0 To entity_type_grid.Rows.Count - 1 Step 1
            If entity_type_grid.Rows(i).Cells("sl").Value = True Then
                flag = True
                Exit For
            End If
        Next
        If flag = False Then
            MsgBox("Select Type.......")
            Exit Sub
        End If
        ' No type id is set on clsent here; only the text fields, the selected district and the
        ' current time are set before SaveEntities.
        Dim clsent As New class_entity
        clsent.dm_date = Now()
        clsent.ent_name = txt_ent_name.Text
        clsent.mob = txt_mob.Text
        clsent.address = txt_address.Text
        clsent.dm_type = 10001
        clsent.district_id = cmb_dist.SelectedValue
        clsent.email = txt_mail.Text
        clsent.post = txt_po.Text
        clsent.pin = txt_pin.Text
        ' The result is taken as the new dm_id, and only a value above 0 counts as saved. The list
        ' is refreshed whether or not the save succeeded.
        Dim dmid = clsent.SaveEntities()
        ' Name, address, mobile, e-mail, post office and PIN are reset. The ticks stay, so the
        ' refreshed list keeps the same filter.
        If dmid > 0 Then
            MsgBox("Saved.....")
            txt_ent_name.Text = ""
            txt_address.Text = ""
            txt_mob.Text = ""
            txt_mail.Text = ""
            txt_po.Text = ""
            txt_pin.Text = ""
        End If
        DisplayEntities()
    End Sub

    ''' <summary>
    ''' Each ticked type id is appended with a trailing comma: ids 2 and 5 give "2,5,", and Mid
    ''' drops the last character to give "2,5" for the "in (...)" filter. With nothing ticked, types
    ''' stays empty, no query runs and the cleared grid stays empty.
    ''' </summary>
    Private Sub DisplayEntities()
        Dim clsent As New class_entity
        Dim types As String = ""
        Dim rc As Integer
        Dim dt As DataTable
        entity_display_grid.Rows.Clear()
        If entity_type_grid.Rows.Count > 0 Then
            For i As Integer = 0 To entity_type_grid.Rows.Count - 1 Step 1
                If entity_type_grid.Rows(i).Cells("sl").Value Then
                    types = types & entity_type_grid.Rows(i).Cells("id").Value.ToString & ","
                End If
            Next
            If types <> "" Then
                types = Mid(types, 1, Len(types) - 1)
                dt = clsent.GetEntitiesDetails(" and ent_type in (" & types & ")")
                Dim status As String = ""
                If dt.Rows.Count > 0 Then
                    For i1 As Integer = 0 To dt.Rows.Count - 1 Step 1
                        rc = entity_display_grid.Rows.Add()
                        entity_display_grid.Rows(rc).Cells("ent_name").Value = dt(i1)("ent_name")
                        ' mob is copied only when it is not DBNull; otherwise its cell stays
                        ' empty.
                        If Not IsDBNull(dt(i1)("mob")) Then
                            entity_display_grid.Rows(rc).Cells("mob").Value = dt(i1)("mob")
                        End If
                        entity_display_grid.Rows(rc).Cells("ent_id").Value = dt(i1)("ent_id")
                        entity_display_grid.Rows(rc).Cells("address").Value = dt(i1)("address")
                        entity_display_grid.Rows(rc).Cells("dm_id").Value = dt(i1)("dm_id")
                        entity_display_grid.Rows(rc).Cells("e_type").Value = dt(i1)("type_name")
                        ' A status of 1 is shown as Live and 0 as Disabled.
                        If dt(i1)("status") = 1 Then
                            status = "Live"
                        Else
                            If dt(i1)("status") = 0 Then
                                status = "Disabled"
                            End If
                        End If
                        entity_display_grid.Rows(rc).Cells("status").Value = status
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only row 0 of GetEntityDetails is read, so that call must return at least one row for the
    ''' clicked dm_id. The final DispalyEnitityTypes call rebuilds the type grid with this entity's
    ''' types ticked, which replaces the user's filter ticks without reloading the entity list.
    ''' </summary>
    Private Sub entity_display_grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles entity_display_grid.CellClick
        If entity_display_grid.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim clsent As New class_entity
        Dim dt As DataTable
        dt = clsent.GetEntityDetails(entity_display_grid.CurrentRow.Cells("dm_id").Value)
        txt_ent_name.Text = dt(0)("ent_name")
        txt_mob.Text = dt(0)("mob").ToString()
        txt_address.Text = dt(0)("address").ToString()
        txt_dm_id.Text = dt(0)("dm_id")
        txt_ent_id.Text = dt(0)("ent_id")
        ' pin, post and e_mail may be DBNull. Each is then set to an empty box, so a value from
        ' the previously loaded entity does not remain.
        If Not IsDBNull(dt(0)("pin")) Then
            txt_pin.Text = dt(0)("pin")
        Else
            txt_pin.Text = ""
        End If
        If Not IsDBNull(dt(0)("post")) Then
            txt_po.Text = dt(0)("post")
        Else
            txt_po.Text = ""
        End If
        If Not IsDBNull(dt(0)("e_mail")) Then
            txt_mail.Text = dt(0)("e_mail")
        Else
            txt_mail.Text = ""
        End If
        If Not IsDBNull(dt(0)("dist_id")) Then
            Dim dt_dist As DataTable
            ' cmb_state is set first because a state change refills cmb_dist through
            ' cmb_state_SelectedIndexChanged. The district is then chosen from the refilled list.
            dt_dist = clsent.GetStateDetails(" where dist_id=" & dt(0)("dist_id"))
            If dt_dist.Rows.Count > 0 Then
                cmb_state.Text = dt_dist(0)("state_name")
                cmb_dist.SelectedValue = dt_dist(0)("dist_id")
            End If
        End If
        DispalyEnitityTypes(entity_display_grid.CurrentRow.Cells("dm_id").Value)
    End Sub

    ''' <summary>
    ''' Resets only these text boxes and the type ticks. The state and
    ''' district combos keep their values.
    ''' </summary>
    Private Sub clear()
        txt_address.Text = ""
        txt_mail.Text = ""
        txt_po.Text = ""
        txt_pin.Text = ""
        ' Emptying txt_dm_id lets btn_entity_add_Click save again. With txt_dm_id and txt_ent_id
        ' empty, edit and delete refuse to run until another entity row is clicked.
        txt_dm_id.Text = ""
        txt_ent_name.Text = ""
        txt_mob.Text = ""
        txt_ent_id.Text = ""
        For i2 As Integer = 0 To entity_type_grid.Rows.Count - 1 Step 1
            entity_type_grid.Rows(i2).Cells("sl").Value = False
        Next
    End Sub
    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        clear()
    End Sub

    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        Dim clsent As New class_entity
        ' Edit sends the loaded entity's fields, keyed by the loaded dm_id and ent_id.
        If txt_dm_id.Text = "" Then
            MsgBox("Please Select an Entity")
            Exit Sub
        End If
        clsent.ent_name = txt_ent_name.Text
        clsent.mob = txt_mob.Text
        clsent.address = txt_address.Text
        clsent.district_id = cmb_dist.SelectedValue
        clsent.email = txt_mail.Text
        clsent.post = txt_po.Text
        clsent.pin = txt_pin.Text
        clsent.old_dm_id = txt_dm_id.Text
        clsent.ent_id = txt_ent_id.Text
        ' Any non-zero result counts as success. clear then unticks every type, so the
        ' DisplayEntities call that follows shows an empty list.
        If clsent.EditEntity() <> 0 Then
            MsgBox("Edited....")
            clear()
            DisplayEntities()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'delete entity
        If txt_ent_id.Text = "" Then
            MsgBox("Select an Entity....")
            Exit Sub
        End If
        Dim opt As MsgBoxResult
        opt = MsgBox("You are trying to delete " & txt_ent_name.Text, vbYesNo)
        ' Only an explicit No cancels. Any other result of the Yes/No box goes ahead with the
        ' delete.
        If opt <> MsgBoxResult.No Then
            Dim clsent As New class_entity
            clsent.dm_type = 10003
            clsent.ent_id = txt_ent_id.Text
            clsent.old_dm_id = txt_dm_id.Text
            clsent.dm_date = Now()
            ' The result is used as a Boolean, and the fields are cleared only on success. The
            ' list is reloaded either way; after a successful delete, every type is unticked, so
            ' the list comes back empty.
            If clsent.DeleteEntity() Then
                MsgBox("Deleted...")
                clear()
            End If
            DisplayEntities()
        End If
    End Sub

    Private Sub cmb_state_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_state.SelectedIndexChanged
        ' Refills cmb_dist for the state named in cmb_state.Text, with the same 308 argument used
        ' at load.
        ComboDist(cmb_dist, cmb_state.Text, 308)
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub entity_display_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles entity_display_grid.CellContentClick

    End Sub

    Private Sub entity_type_grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles entity_type_grid.CellClick

    End Sub

    ''' <summary>
    ''' Toggles sl on the current row in code and then reloads the entity list, so each click on a
    ''' cell's content both flips the tick and reapplies the type filter.
    ''' </summary>
    Private Sub entity_type_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles entity_type_grid.CellContentClick
        If entity_type_grid.CurrentRow.Cells("sl").Value Then
            entity_type_grid.CurrentRow.Cells("sl").Value = False
        Else
            entity_type_grid.CurrentRow.Cells("sl").Value = True
        End If
        DisplayEntities()
    End Sub


    Private Sub cmb_dist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_dist.SelectedIndexChanged

    End Sub

    Private Sub entity_type_grid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles entity_type_grid.CellEndEdit

    End Sub

    Private Sub entity_type_grid_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles entity_type_grid.CellLeave

    End Sub

    Private Sub entity_type_grid_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles entity_type_grid.CellMouseUp

    End Sub

    Private Sub entity_type_grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles entity_type_grid.CellValueChanged

    End Sub
End Class
