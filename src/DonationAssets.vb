' Data-entry form that records donations of assets, lists past donations and prints a receipt for
' each one. Donor, asset group, asset type and item pickers are filled in a cascade: choosing a
' group reloads the types, and choosing a type reloads the item names and the unit. Typing a donor
' name looks up that donor's contact details. Lines are collected in grid_don_asset and saved
' under a single transaction. Clicking a listed donation loads it back into the entry tab and
' fills txt_tid, which blocks Save and lets Delete and Print act on it.
Imports System.Drawing.Printing


Public Class DonationAssets

    ''' <summary>
    ''' Rebuilds the asset group picker from accounts whose parent_code is '11'. Key 0 "Select"
    ''' comes first, so a SelectedIndex of 0 or a SelectedValue of 0 means no group is chosen.
    ''' Dictionary.Add throws if two rows share a main_code or a main_code is 0.
    ''' </summary>
    Private Sub filldoncmbacc()
        Dim oAcc As New class_accounts

        Dim main As New Dictionary(Of Integer, String) 'for main head
        Dim assetTb = oAcc.GetAccMainHeads(" where parent_code='11'")
        ' Unbinding first empties the item list. While it is empty, the SelectedValueChanged
        ' handler skips filldonSubcmb.
        cmb_don_ac_name.DataSource = Nothing
        main.Add(0, "Select")

        For i As Integer = 0 To assetTb.Rows.Count - 1
            main.Add(assetTb(i)("main_code"), assetTb(i)("acc_name"))
        Next

        ' DisplayMember and ValueMember name the Key and Value properties of KeyValuePair, so the
        ' picker shows acc_name and returns main_code.
        cmb_don_ac_name.DataSource = New BindingSource(main, Nothing)
        cmb_don_ac_name.DisplayMember = "Value"
        cmb_don_ac_name.ValueMember = "Key"
    End Sub
    'ASSET DONATION
    Private Sub DonationAssets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Donors are filled first, then asset groups, then states and districts. 308 is the
        ' district argument that clearEntitiydetails also restores.
        fillNameCombo()
        filldoncmbacc()
        ComboStates(cmb_don_state, 0)
        ComboDist(cmb_don_dist, cmb_don_state.SelectedText, 308)
        ' Pages reach the printer through a bitmap; the preview swaps in its own controller.
        PrintDocument1.PrintController = New printClass.PagePrintController
        ' Mono's preview (a ToolBar, not a ToolStrip) does not print from its own button.
        If Not TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, Sub(s, ev) PrintDocument1.Print())
        End If
    End Sub
    ''' <summary>
    ''' Reloads the asset type picker for the chosen group. The type list and the unit box are
    ''' emptied first, so if the group is "Select" or has no accounts, both stay empty.
    ''' </summary>
    Private Sub filldonSubcmb()
        Dim sub_accs As New Dictionary(Of Integer, String)
        cmb_assetType.DataSource = Nothing
        txt_unit.Text = ""
        Dim assetTb As DataTable
        Dim oAcc As New class_accounts
        If cmb_don_ac_name.SelectedIndex < 1 Then
            cmb_assetType.DataSource = Nothing
            Exit Sub
        End If
        Dim sl_m = cmb_don_ac_name.SelectedValue
        If Not sl_m Is Nothing Then
            ' SelectedValue is the group's main_code key from the dictionary bound in
            ' filldoncmbacc.
            assetTb = oAcc.GetAccNames(" where main_code='" & sl_m & "'")

            If assetTb.Rows.Count = 0 Then
                Exit Sub
            End If

            If assetTb.Rows.Count = 0 Then
            Else
                ' As with groups, key 0 "Select" heads the list. Setting SelectedValue to 0 below
                ' leaves the form with no type chosen, so no unit is looked up yet.
                sub_accs.Add(0, "Select")
                For i As Integer = 0 To assetTb.Rows.Count - 1
                    sub_accs.Add(assetTb(i)("acc_code"), assetTb(i)("acc_name"))
                Next
            End If
            cmb_assetType.DataSource = New BindingSource(sub_accs, Nothing)
            cmb_assetType.DisplayMember = "Value"
            cmb_assetType.ValueMember = "Key"
            cmb_assetType.SelectedValue = 0

        End If


    End Sub
    ''' <summary>
    ''' Clicking the group picker rebinds it from the database, which resets the chosen group to
    ''' "Select".
    ''' </summary>
    Private Sub cmb_don_ac_name_Click(sender As Object, e As EventArgs) Handles cmb_don_ac_name.Click
        filldoncmbacc()
    End Sub
    Private Sub cmb_don_ac_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_don_ac_name.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Loads free-text suggestions of item names for the chosen asset type. The list is cleared
    ''' before the query, so a type with no items leaves the list empty. The list is filled through
    ''' Items rather than DataSource, so the user can still type a name that is not in it.
    ''' </summary>
    Private Sub FillDonAssetNames()
        Dim ob As New class_trans()
        Dim dtassetnames As DataTable
        If (cmb_don_ac_name.SelectedIndex = 0) Then Exit Sub
        If Not cmb_assetType.SelectedValue Is Nothing Then
            Me.cmb_don_items.Items.Clear()
            cmb_don_items.Text = ""
            dtassetnames = ob.GetAsstNames("where main_code='" & cmb_assetType.SelectedValue.ToString & "'")
            If dtassetnames.Rows.Count = 0 Then Exit Sub
            For i As Integer = 0 To dtassetnames.Rows.Count - 1
                Me.cmb_don_items.Items.Add(dtassetnames(i)("item"))
            Next
        End If
    End Sub
    'Donor
    Private Sub fillNameCombo(Optional entid As Integer = 0)
        Dim ob As New class_entity()
        Dim tb_entities As DataTable
        Dim sl_entities As New Dictionary(Of Integer, String)
        cmb_don_name.DataSource = Nothing
        tb_entities = ob.GetLiveFullEntities()
        If tb_entities.Rows.Count = 0 Then Exit Sub
        sl_entities.Add(0, "Select")
        For i As Integer = 0 To tb_entities.Rows.Count - 1
            sl_entities.Add(tb_entities(i)("ent_id"), tb_entities(i)("ent_name"))
        Next
        cmb_don_name.DataSource = New BindingSource(sl_entities, Nothing)
        cmb_don_name.DisplayMember = "Value"
        cmb_don_name.ValueMember = "Key"
        cmb_don_name.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Fills the contact fields from the first entity whose name exactly matches the typed text.
    ''' Quotes are doubled so that names containing an apostrophe still match. If nothing matches,
    ''' no field is touched. Only mobile is blanked beforehand, so address, post and pin keep
    ''' earlier text when the stored value is DBNull.
    ''' </summary>
    Private Sub fillentdetails()
        Dim ent_obj As New class_entity
        Dim dm_obj As New class_dm
        Dim tb_ent, tb_dist As DataTable
        If cmb_don_name.Text = "" Then Exit Sub
        tb_ent = ent_obj.GetEntitiesDetails(" and ent_name='" & Replace(cmb_don_name.Text, "'", "''") & "'")
        If tb_ent.Rows.Count = 0 Then Exit Sub
        txt_don_mob.Text = ""
        If Not IsDBNull(tb_ent(0)("mob")) Then
            txt_don_mob.Text = tb_ent(0)("mob")
        End If
        If Not IsDBNull(tb_ent(0)("address")) Then
            txt_don_address.Text = tb_ent(0)("address")
        End If
        If Not IsDBNull(tb_ent(0)("post")) Then
            txt_don_post.Text = tb_ent(0)("post")
        End If
        If Not IsDBNull(tb_ent(0)("pin")) Then
            txt_don_pin.Text = tb_ent(0)("pin")
        End If
        If Not IsDBNull(tb_ent(0)("dist_id")) Then
            ' The state is set before the district. Setting it raises the state picker's
            ' SelectedIndexChanged, which reloads the districts through ComboDist, so the dist_id
            ' can then be selected from the reloaded list.
            tb_dist = ent_obj.GetStateDetails(" where dist_id=" & tb_ent(0)("dist_id"))
            If tb_dist.Rows.Count > 0 Then
                cmb_don_state.Text = tb_dist(0)("state_name")
                cmb_don_dist.SelectedValue = tb_dist(0)("dist_id")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each keystroke wipes the details, and KeyUp then looks them up again. The fields therefore
    ''' show data only while the text exactly matches a stored name.
    ''' </summary>
    Private Sub cmb_don_name_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmb_don_name.KeyPress
        clearEntitiydetails()
    End Sub

    Private Sub cmb_don_name_KeyUp(sender As Object, e As KeyEventArgs) Handles cmb_don_name.KeyUp
        clearEntitiydetails()
        fillentdetails()
    End Sub
    ''' <summary>
    ''' Leave and LostFocus both fire when focus moves away, so the lookup runs twice. Either one
    ''' alone would refresh the details for a name picked from the list with the mouse.
    ''' </summary>
    Private Sub cmb_don_name_Leave(sender As Object, e As EventArgs) Handles cmb_don_name.Leave
        fillentdetails()
    End Sub

    Private Sub cmb_don_name_LostFocus(sender As Object, e As EventArgs) Handles cmb_don_name.LostFocus
        fillentdetails()
    End Sub

    Private Sub cmb_don_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_don_name.SelectedIndexChanged
    End Sub

    Private Sub cmb_don_name_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_don_name.SelectionChangeCommitted
    End Sub

    Private Sub cmb_don_name_TextChanged(sender As Object, e As EventArgs) Handles cmb_don_name.TextChanged
    End Sub

    Private Sub cmb_don_state_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_don_state.SelectedIndexChanged
        ComboDist(cmb_don_dist, cmb_don_state.Text, 308)
    End Sub

    Private Sub cmb_don_state_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_don_state.SelectedValueChanged
    End Sub

    ''' <summary>
    ''' Restores the state picker through ComboStates with 0 and sets the district back to 308, the
    ''' same values used on Load.
    ''' </summary>
    Private Sub clearEntitiydetails()
        txt_don_address.Text = ""
        txt_don_mob.Text = ""
        txt_don_post.Text = ""
        txt_don_pin.Text = ""
        ComboStates(cmb_don_state, 0)
        cmb_don_dist.SelectedValue = 308
    End Sub

    ''' <summary>
    ''' Entering the address box repeats the donor lookup, so details appear before the user types
    ''' an address.
    ''' </summary>
    Private Sub txt_don_address_GotFocus(sender As Object, e As EventArgs) Handles txt_don_address.GotFocus
        fillentdetails()
    End Sub

    Private Sub txt_don_address_TextChanged(sender As Object, e As EventArgs) Handles txt_don_address.TextChanged
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fillGridDon()
    End Sub
    ''' <summary>
    ''' Checks all required fields at once and shows a single combined message. Each later message
    ''' starts with a line break, so the first line is blank when the group check passes. A unit of
    ''' "Unit" is rejected the same way as an empty unit.
    ''' </summary>
    Private Sub fillGridDon()
        msg = ""
        If cmb_don_ac_name.SelectedValue = "0" Then
            msg = "Asset group not selected"
        End If
        If cmb_don_items.Text = "" Then
            msg = msg & vbCrLf & "Enter asset name"
        End If
        If IsNumeric(txt_qty.Text) = False Then
            msg = msg & vbCrLf & "Enter valid quantity"
        End If
        If txt_unit.Text = "Unit" Or txt_unit.Text = "" Then
            msg = msg & vbCrLf & "Enter valid unit"
        End If
        If txt_item.Text = "" Then
            msg = msg & vbCrLf & "Enter Item Name"
        End If


        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        Dim k As Integer

        ' acc_code and sub_acc both take the asset type's acc_code. gridassetdon_CellClick fills
        ' them the same way when it reloads a saved donation.
        k = grid_don_asset.Rows.Add()
        grid_don_asset.Rows(k).Cells("acc_code").Value = cmb_assetType.SelectedValue
        grid_don_asset.Rows(k).Cells("asset_group").Value = cmb_don_ac_name.Text
        grid_don_asset.Rows(k).Cells("sub_acc").Value = cmb_assetType.SelectedValue
        grid_don_asset.Rows(k).Cells("asset_type").Value = cmb_assetType.Text
        grid_don_asset.Rows(k).Cells("asset_name").Value = cmb_don_items.Text
        grid_don_asset.Rows(k).Cells("item").Value = txt_item.Text
        grid_don_asset.Rows(k).Cells("unit").Value = txt_unit.Text
        grid_don_asset.Rows(k).Cells("qty").Value = txt_qty.Text
        ' clean resets the item fields but keeps the donor, so several lines can be added for the
        ' same donor.
        clean()
    End Sub
    Private Sub grid_don_asset_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_don_asset.CellClick

    End Sub

    Private Sub grid_don_asset_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_don_asset.CellContentClick
        ' Only a click on the line_remove cell deletes the row. Clicks in other cells leave the
        ' grid unchanged.
        If grid_don_asset.CurrentCell Is grid_don_asset.CurrentRow.Cells("line_remove") Then
            grid_don_asset.Rows.Remove(grid_don_asset.CurrentRow)
        End If
    End Sub
    ''' <summary>
    ''' Resetting the group picker triggers filldonSubcmb through SelectedValueChanged, and it is
    ''' also called directly. fillentdetails then reloads the donor's contact fields from the
    ''' database.
    ''' </summary>
    Private Sub clean()

        filldoncmbacc()
        filldonSubcmb()
        fillentdetails()
        cmb_don_items.Text = ""
        txt_qty.Text = ""
        txt_unit.Text = ""
        txt_item.Text = ""
    End Sub
    ''' <summary>
    ''' Full reset. Blanking txt_tid returns the form to new-entry mode, and SelectedValue 0 puts
    ''' the donor back on "Select".
    ''' </summary>
    Private Sub Clear()
        clean()
        txt_tid.Text = ""
        cmb_don_name.SelectedValue = 0
        txt_don_address.Text = ""
        txt_don_mob.Text = ""
        txt_don_pin.Text = ""
        txt_don_post.Text = ""
        grid_don_asset.Rows.Clear()
    End Sub
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click

        ' A non-empty txt_tid means a saved donation was loaded by gridassetdon_CellClick. Saving
        ' again is refused until Clear empties it.
        If txt_tid.Text <> "" Then
            MsgBox("Please click CLEAR button and proceed")
            Exit Sub
        End If

        If grid_don_asset.Rows.Count = 0 Then
            MsgBox("Nothing to save")
            Exit Sub
        End If

        ' The transaction opens before the donor is resolved. Both failure paths below roll it
        ' back before returning.
        oDb.transbegin()
        Dim ent_id As Integer = 0
        ' SelectedValue 0 means the name was typed rather than picked from the list, so
        ' validateEntity either creates the donor or rejects the name.
        If cmb_don_name.SelectedValue = 0 Then
            ent_id = validateEntity()
        Else
            ent_id = cmb_don_name.SelectedValue
        End If
        If ent_id = 0 Then
            oDb.transrollback()
            Exit Sub
        End If

        Dim tid As Long
        Dim ob As New class_trans
        ob.t_type = 7
        ob.t_date = Format(dt_don.Value, "yyyy-MM-dd")
        ob.pay_ref = "Assets"
        ' The result is the new transaction id. 0 is treated as failure and rolls the transaction
        ' back.
        tid = ob.TransAssetDonationSave("A", ent_id)

        If tid = 0 Then
            oDb.transrollback()
            MsgBox("Error")
            Exit Sub
        End If
        oDb.transcommit()

        ' The receipt is printed from the committed rows, which PrintReceipt reloads by tid,
        ' before the form is cleared.
        PrintReceipt(tid)
        Clear()
    End Sub

    ''' <summary>
    ''' Returns an entity id, or 0 after showing a message. Name, address and mobile are all
    ''' required. A typed name that already exists is rejected with "Please select from list" unless
    ''' the picker's value equals that entity's id. Save calls this only when the value is 0, so
    ''' from Save any existing name is rejected; for example, retyping a stored donor's name returns
    ''' 0. A new name is saved as entity type 6, with district 0 when no district is chosen.
    ''' </summary>
    Private Function validateEntity() As Integer
        Dim ob As New class_trans()
        msg = ""
        If cmb_don_name.Text = "" Then
            msg = "Enter Name"
        End If
        If txt_don_address.Text = "" Then
            msg = msg & vbCrLf & "Please enter address"
        End If
        If txt_don_mob.Text = "" Then
            msg = msg & vbCrLf & " Please enter mobile number"
        End If
        If msg <> "" Then
            MsgBox(msg)
            validateEntity = 0
        Else
            Dim entobj As New class_entity
            Dim ent_id_u As Integer
            Dim tb_ent As DataTable
            tb_ent = entobj.GetEntities(" and ent_name='" & Replace(cmb_don_name.Text, "'", "''") & "'")
            'add new entity
            If tb_ent.Rows.Count > 0 Then
                If cmb_don_name.SelectedValue > 0 Then
                    If cmb_don_name.SelectedValue = tb_ent(0)("ent_id") Then
                        validateEntity = tb_ent(0)("ent_id")
                    Else
                        MsgBox("Please select from list")
                        validateEntity = 0
                    End If
                Else
                    MsgBox("Please select from list")
                    validateEntity = 0
                End If
            Else
                entobj.ent_name = cmb_don_name.Text
                entobj.address = txt_don_address.Text
                entobj.mob = txt_don_mob.Text
                If cmb_don_dist.SelectedValue > 0 Then
                    entobj.district_id = cmb_don_dist.SelectedValue
                Else
                    entobj.district_id = 0
                End If

                If txt_don_post.Text <> "" Then
                    entobj.post = txt_don_post.Text
                Else
                    entobj.post = ""
                End If
                If txt_don_pin.Text <> "" Then
                    entobj.pin = txt_don_pin.Text
                Else
                    entobj.pin = ""
                End If
                entobj.entity_type_id = 6 'Devotee
                entobj.email = ""
                ent_id_u = entobj.SaveEntities()
                If ent_id_u = 0 Then
                    validateEntity = 0
                Else
                    validateEntity = ent_id_u
                End If
            End If
        End If

    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim obj As New class_trans

        Dim tb As DataTable
        ' BETWEEN takes the two dates formatted as yyyy-MM-dd, so the range includes both ends.
        ' The grid is cleared before the "No Data" check, so an empty result leaves it empty.
        tb = obj.GetAssetDonations(" and t_date between ' " & Format(dt_from.Value, "yyyy-MM-dd") & "' and ' " & Format(dt_to.Value, "yyyy-MM-dd") & "'")
        gridassetdon.Rows.Clear()
        If tb.Rows.Count = 0 Then
            MsgBox("No Data")
            Exit Sub
        End If
        For i As Integer = 0 To tb.Rows.Count - 1
            Dim k As Integer = gridassetdon.Rows.Add()
            ' sl is a 1-based serial for display. t_id is kept in the tid cell so that a click can
            ' load the donation.
            gridassetdon.Rows(k).Cells("sl").Value = i + 1
            gridassetdon.Rows(k).Cells("rpt_no").Value = tb(i)("rpt_no")
            gridassetdon.Rows(k).Cells("dt").Value = Format(tb(i)("t_date"), "dd-MM-yyyy")
            gridassetdon.Rows(k).Cells("devotee").Value = tb(i)("ent_name")
            gridassetdon.Rows(k).Cells("asset_grp").Value = tb(i)("main_name")
            gridassetdon.Rows(k).Cells("a_name").Value = tb(i)("item")
            gridassetdon.Rows(k).Cells("tid").Value = tb(i)("t_id")
            gridassetdon.Rows(k).Cells("quantity").Value = tb(i)("qty")
            gridassetdon.Rows(k).Cells("unt").Value = tb(i)("unit")
        Next
        ' After listing, the donor picker is moved to the first row's donor.
        cmb_don_name.SelectedValue = tb(0)("ent_id")
    End Sub

    ''' <summary>
    ''' Re-queries the clicked donation by its t_id. Donor details come from the first row, and
    ''' every row becomes one line in grid_don_asset. Setting txt_tid switches the form to edit
    ''' mode: Save refuses and Delete and Print use this id. The view then switches to the entry
    ''' tab.
    ''' </summary>
    Private Sub gridassetdon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridassetdon.CellClick
        Dim tid As Object
        tid = gridassetdon.CurrentRow.Cells("tid").Value
        Dim tb As DataTable = New class_trans().GetAssetDonations(" and tm.t_id=" & tid)
        Dim ent_id As Object
        ent_id = tb(0)("ent_id")
        cmb_don_name.SelectedValue = ent_id
        If Not IsDBNull(tb(0)("address")) Then
            txt_don_address.Text = tb(0)("address")
        End If
        If Not IsDBNull(tb(0)("mob")) Then
            txt_don_mob.Text = tb(0)("mob")
        End If
        If Not IsDBNull(tb(0)("pin")) Then
            txt_don_pin.Text = tb(0)("pin")
        End If
        If Not IsDBNull(tb(0)("post")) Then
            txt_don_post.Text = tb(0)("post")
        End If
        If Not IsDBNull(tb(0)("dist_id")) Then
            cmb_don_dist.SelectedValue = tb(0)("dist_id")
        End If

        grid_don_asset.Rows.Clear()
        For i As Integer = 0 To tb.Rows.Count - 1
            Dim k As Integer = grid_don_asset.Rows.Add()
            grid_don_asset.Rows(k).Cells("acc_code").Value = tb(i)("acc_code")
            grid_don_asset.Rows(k).Cells("sub_acc").Value = tb(i)("acc_code")
            grid_don_asset.Rows(k).Cells("asset_group").Value = tb(i)("main_name")
            grid_don_asset.Rows(k).Cells("asset_type").Value = tb(i)("acc_name")
            grid_don_asset.Rows(k).Cells("asset_name").Value = tb(i)("item")
            grid_don_asset.Rows(k).Cells("unit").Value = tb(i)("unit")
            grid_don_asset.Rows(k).Cells("qty").Value = tb(i)("qty")
        Next
        cmb_don_name.SelectedValue = tb(0)("ent_id")
        txt_tid.Text = tb(0)("t_id")
        tabdonview.SelectedTab = tab_don
        tab_don.Show()

    End Sub

    Private Sub gridassetdon_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridassetdon.CellContentClick
    End Sub

    ''' <summary>
    ''' Deletes the loaded donation after a Yes/No confirmation. The form is cleared whether or not
    ''' TransDelete reports success.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click 'Delete Donation
        If txt_tid.Text = "" Then

            MsgBox("Nothing to delete")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete this transaction?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim ob As New class_trans
        If ob.TransDelete(txt_tid.Text, 91) = False Then
            MsgBox("Error")
        Else
            MsgBox("Deleted")
        End If

        Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Both SelectedIndexChanged and TextChanged on the type picker reload the item suggestions, so
    ''' they are refilled when a type is picked or its text changes.
    ''' </summary>
    Private Sub cmb_assetType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_assetType.SelectedIndexChanged

        FillDonAssetNames()
    End Sub

    Private Sub cmb_don_items_Click(sender As Object, e As EventArgs) Handles cmb_don_items.Click

    End Sub

    Private Sub cmb_don_items_DropDown(sender As Object, e As EventArgs) Handles cmb_don_items.DropDown

    End Sub

    Private Sub cmb_don_items_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_don_items.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Index 0 is "Select", so the unit is looked up only for a real asset type, and the unit box
    ''' is filled from that type.
    ''' </summary>
    Private Sub cmb_assetType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_assetType.SelectedValueChanged

        If cmb_assetType.SelectedIndex > 0 Then
            Dim ob As New class_trans
            txt_unit.Text = ob.GetAssetUnits(cmb_assetType.SelectedValue)
        End If

    End Sub

    Private Sub cmb_assetType_TextChanged(sender As Object, e As EventArgs) Handles cmb_assetType.TextChanged

        FillDonAssetNames()
    End Sub

    ''' <summary>
    ''' Loads the donation's rows into out, which both page layouts read. out must be filled before
    ''' printing starts. The local pd is replaced by PrintDocument1, so the paper size applies to
    ''' the document that the preview and the PrintPage handler use.
    ''' </summary>
    Private Sub PrintReceipt(tid As Long)
        Dim pd As New PrintDocument
        Dim obT As New class_trans
        out = obT.GetAssetDonations(" and tm.t_id=" & tid)


        PrintPreviewDialog1.Document = PrintDocument1
        pd = PrintDocument1
        ' PaperSize measures in hundredths of an inch, so the receipt is 6.75 by 4 inches. psz is
        ' a shared field changed in place on each print.
        psz.Height = 400
        psz.Width = 675
        pd.DefaultPageSettings.PaperSize = psz

        pd.DefaultPageSettings.Margins.Top = 0

        ' The same temple_id test as the PrintPage handler decides whether to print straight away
        ' or show the preview first.
        If temple_id = 20 Then
            pd.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The same temple_id test picks the layout. Print_donation_Taltador also draws a closing
        ' footer line.
        If temple_id = 20 Then
            Print_donation_Taltador(e)
            Exit Sub
        End If
        Print_donation(e)
    End Sub

    ''' <summary>
    ''' Lays out the receipt with running y offset w, drawing each line at w - 30. The receipt
    ''' number and date go at y 90, DONATION at 130, the donor at 180, and items from 230 down in
    ''' steps of 30. After n items the footer is drawn at 280 + 30n, which is 340 for two items.
    ''' </summary>
    Private Sub Print_donation_Taltador(e)
        Using g As Graphics = e.Graphics
            Dim Stringprint As New printClass

            Dim fontbold As String = "bold"
            Dim fontreg As String = "regular"
            Dim strLeft As String = "left"
            Dim fontName As String = "AnjaliOldLipi"
            Dim w, w1 As Integer
            w = 90
            w1 = 30
            w = w + 30

            ' The receipt number is cmt_id, then "-D:", then rpt_no. The date sits at x 550 on the
            ' same line.
            Stringprint.WriteString(g, w1 + 150, w - 30, 200, 20, fontName, 12, fontbold, strLeft, cmt_id & "-D:" & out(0)("rpt_no"), "black")
            Stringprint.WriteString(g, w1 + 520, w - 30, 100, 25, fontName, 12, fontreg, strLeft, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            w = w + 40
            Stringprint.WriteString(g, w1 + 20, w - 30, 300, 25, fontName, 15, fontbold, strLeft, "DONATION", "black")
            w = w + 50
            Stringprint.WriteString(g, w1 + 20, w - 30, 500, 25, fontName, 15, fontbold, strLeft, "Received from " + out(0)("ent_name"), "black")
            w = w + 50
            For i As Integer = 0 To out.Rows.Count - 1
                Stringprint.WriteString(g, w1 + 20, w - 30, 300, 25, fontName, 15, fontbold, strLeft, out(i)("acc_name"), "black")
                ' Each item line combines item, qty and unit joined by " - ". The two numeric
                ' columns go through CStr so that + joins them as strings.
                Stringprint.WriteString(g, w1 + 300, w - 30, 300, 25, fontName, 15, fontbold, strLeft, out(i)("item") + " - " + CStr(out(i)("qty")) + " - " + CStr(out(i)("unit")), "black")
                w = w + 30
            Next
            w = w + 50
            Stringprint.WriteString(g, w1 + 20, w - 30, 600, 25, fontName, 12, fontbold, strLeft, "(ഈ രശീതിയുടെ സാധുത ലോഹത്തിൻ്റെ ശുദ്ധതക്ക് വിധേയം)", "black")

        End Using
    End Sub

    ''' <summary>
    ''' Same positions and fonts as Print_donation_Taltador, but it stops after the item lines
    ''' without a footer.
    ''' </summary>
    Private Sub Print_donation(e)
        Using g As Graphics = e.Graphics
            Dim Stringprint As New printClass

            Dim fontbold As String = "bold"
            Dim fontreg As String = "regular"
            Dim strLeft As String = "left"
            Dim fontName As String = "AnjaliOldLipi"
            Dim w, w1 As Integer
            w = 90
            w1 = 30
            w = w + 30

            Stringprint.WriteString(g, w1 + 150, w - 30, 200, 20, fontName, 12, fontbold, strLeft, cmt_id & "-D:" & out(0)("rpt_no"), "black")
            Stringprint.WriteString(g, w1 + 520, w - 30, 100, 25, fontName, 12, fontreg, strLeft, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            w = w + 40
            Stringprint.WriteString(g, w1 + 20, w - 30, 300, 25, fontName, 15, fontbold, strLeft, "DONATION", "black")
            w = w + 50
            Stringprint.WriteString(g, w1 + 20, w - 30, 500, 25, fontName, 15, fontbold, strLeft, "Received from " + out(0)("ent_name"), "black")
            w = w + 50
            For i As Integer = 0 To out.Rows.Count - 1
                Stringprint.WriteString(g, w1 + 20, w - 30, 300, 25, fontName, 15, fontbold, strLeft, out(i)("acc_name"), "black")
                Stringprint.WriteString(g, w1 + 300, w - 30, 300, 25, fontName, 15, fontbold, strLeft, out(i)("item") + " - " + CStr(out(i)("qty")) + " - " + CStr(out(i)("unit")), "black")
                w = w + 30
            Next
        End Using
    End Sub

    Dim prn As New System.Drawing.Printing.PrintDocument()
    Dim psz As New System.Drawing.Printing.PaperSize
    ''' <summary>
    ''' Rows of the donation being printed. PrintReceipt fills it, and the PrintPage layouts read it
    ''' by row.
    ''' </summary>
    Dim out As New DataTable ' for printing

    ''' <summary>
    ''' Skipped while the picker is unbound during filldoncmbacc. Once items exist, each change of
    ''' group reloads the asset types.
    ''' </summary>
    Private Sub cmb_don_ac_name_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_don_ac_name.SelectedValueChanged
        If cmb_don_ac_name.Items.Count > 0 Then
            filldonSubcmb()
        End If
    End Sub

    ''' <summary>
    ''' Reprints the loaded donation. txt_tid's text is converted to the Long that PrintReceipt
    ''' expects, and the form is then cleared.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If txt_tid.Text = "" Then
            MsgBox("Nothing to print")
            Exit Sub
        End If
        PrintReceipt(txt_tid.Text)
        Clear()
    End Sub
End Class
