''' <summary>
''' Registers works against an asset account and lists registered works for a date range, with the
''' option to delete one. The main-head, account and asset combos cascade: each selection reloads
''' the next list, and the chosen work type decides whether a contractor is needed. Saving runs
''' validateEntries first, then Save writes a chart-of-accounts row if needed, a dm record and a
''' work_reg row inside one database transaction on the shared oDb. FillGrid rebuilds the grid from
''' the From/To pickers after loading, on Button2, and after every grid click.
''' </summary>
Public Class works_creation
    Private Sub works_creation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim oAcc As New class_accounts
        ' The main-head list is limited to a single main_code value, so the cascade always starts
        ' from that head.
        Dim dtMainHead As DataTable = oAcc.GetAccMainHeads(" where main_code in(118)")
        Dim oGen As New class_general
        oGen.fillCombo(cmb_main_head, dtMainHead, "acc_name", "main_code", 0)



        Dim dtworks As DataTable = oAcc.GetWorkTypes()
        oGen.fillCombo(cmb_work_type, dtworks, "type", "type_id", 0)


        Dim oEnt As New class_entity
        ' Only entities of one entity type are offered as contractors.
        Dim dtEntity As DataTable = oEnt.GetEntities(" and ett.entity_types_id=9")

        oGen.fillCombo(cmb_contractor, dtEntity, "ent_name", "ent_id", 0)

        ' The pickers show dates as day-month-year, but FillGrid and Save format their values as
        ' yyyy-MM-dd for the queries.
        dt_work_reg.Format = DateTimePickerFormat.Custom
        dt_work_reg.CustomFormat = "dd-MM-yyyy"

        dt_from.Format = DateTimePickerFormat.Custom
        dt_from.CustomFormat = "dd-MM-yyyy"

        dt_to.Format = DateTimePickerFormat.Custom
        dt_to.CustomFormat = "dd-MM-yyyy"

        ' The first grid load uses the pickers' starting values as the date range.
        FillGrid()

    End Sub

    Private Sub fillWorkType()

    End Sub

    Private Sub cmb_acc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_acc.SelectedIndexChanged

    End Sub

    Private Sub cmb_main_head_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_main_head.SelectedIndexChanged

    End Sub

    Private Sub cmb_main_head_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_main_head.SelectedValueChanged
        ' Index 0 is skipped, so resetting the combo to its first entry, as clear does, does not
        ' reload the account list.
        If cmb_main_head.SelectedIndex <> 0 Then
            Dim oAcc As New class_accounts
            Dim dtAcc As DataTable = oAcc.GetAccHeads(" where main_code=" & cmb_main_head.SelectedValue)
            Dim oGen As New class_general
            oGen.fillCombo(cmb_acc, dtAcc, "acc_name", "acc_code", 0)
        End If
    End Sub

    Private Sub cmb_acc_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_acc.SelectedValueChanged
        If cmb_acc.SelectedIndex > 0 Then
            Dim oAcc As New class_accounts
            Dim oGen As New class_general
            ' The selected account code is matched against the assets' main_code column.
            Dim dtAssets As DataTable = oAcc.GetAssets(" where main_code=" & cmb_acc.SelectedValue)
            oGen.fillCombo(cmb_assets, dtAssets, "asset_name", "id", 0)

        End If
    End Sub


    Private Sub cmb_work_type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_work_type.SelectedIndexChanged

    End Sub

    Private Sub cmb_work_type_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_work_type.SelectedValueChanged

        ' Type value 1 disables the contractor and resets it to "0". A value above 1 enables it,
        ' and validateEntries then requires one.
        If cmb_work_type.SelectedIndex <> 0 Then
            If cmb_work_type.SelectedValue > 1 Then
                cmb_contractor.Enabled = True
            Else
                cmb_contractor.Enabled = False
                cmb_contractor.SelectedValue = "0"
            End If
        End If

    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        ' An empty string means every check passed. Otherwise the collected messages are shown and
        ' nothing is saved.
        Dim sVal As String = validateEntries()
        If sVal <> "" Then
            MsgBox(sVal)
        Else
            Save()
        End If


    End Sub
    Private Function validateEntries() As String
        Dim sVal As String = ""
        If cmb_main_head.SelectedValue = "0" Then
            sVal += "Select Main Head"
        End If

        If cmb_acc.SelectedValue = "0" Then
            sVal += vbNewLine & "Select Account Head"
        End If
        If cmb_assets.SelectedValue = "0" Then
            sVal += vbNewLine & "Select Asset"
        End If

        If txt_work_name.Text = "" Then
            sVal += vbNewLine & "Enter Work Name"
        End If
        ' The contractor is checked only for work types above 1, matching when
        ' cmb_work_type_SelectedValueChanged enables that combo.
        If cmb_work_type.SelectedValue > 1 Then
            If cmb_contractor.SelectedValue = "0" Then
                sVal += vbNewLine & "Select Contractor"
            End If
        End If


        Return sVal
    End Function
    Private Sub Save()

        Dim oTrans As New class_trans
        Dim sAccCode As String = ""
        ' The work-in-progress code drops the first two characters of the account code and puts
        ' "14" in front. For example, "1205" gives "05", then "1405".
        sAccCode = Mid(cmb_acc.SelectedValue, 3, 10)
        sAccCode = "14" + sAccCode
        ' The transaction begins before the chart-of-accounts check, so each failure path below
        ' must roll back before it exits.
        oDb.transbegin()

        Dim sQry As String = "select * from coa where acc_code='" & sAccCode & "'"
        Dim dtAcc As DataTable = oDb.selectdata(sQry)
        If dtAcc.Rows.Count = 0 Then
            ' The new row is inserted only when the code does not exist yet. Its main_code is the
            ' first three characters, so "1405" gives 140. Quotes in the account name are doubled
            ' to keep the SQL literal intact.
            Dim sSql As String = "insert into coa (parent_code,main_code,main_name,acc_code,acc_name,is_subacc) values  (14," & CInt(Mid(sAccCode, 1, 3)) & ",'Work in Progress', " & CInt(sAccCode) & ",'Work in Progress " & Replace(cmb_acc.Text, "'", "''") & "',0)"
            If oDb.execqry(sSql) < 1 Then
                oDb.transrollback()
                MsgBox("Error...")
                Exit Sub
            End If
        End If

        Dim objdm As New class_dm

        objdm.dm_date = Format(dt_work_reg.Value, "yyyy-MM-dd")
        ' dm_id starts at -1, and the value read from objdm.dm_id after DmSave becomes the
        ' work_reg foreign key.
        objdm.dm_id = -1
        objdm.dm_type = 10021
        If objdm.DmSave = False Then
            oDb.transrollback()
            MsgBox("Error...")
            Exit Sub
        End If

        Dim dmid As Integer = objdm.dm_id
        Dim sQryInst As Object
        ' work_id is computed inside the insert as the current maximum plus one, starting at 1 on
        ' an empty table. The contractor is "0" when the work type disabled that combo.
        sQryInst = "insert into work_reg(dm_id,asset_acc_code,wip_acc_code,asset_id,work_id,work_name,work_type,contractor,amt) values  (" & dmid & "," & cmb_acc.SelectedValue & "," & CInt(sAccCode) & ", " & cmb_assets.SelectedValue & ",(select coalesce(max(work_id),0)+1 from work_reg), " & " N'" & Replace(txt_work_name.Text, "'", "''") & "'," & cmb_work_type.SelectedValue & "," & cmb_contractor.SelectedValue & "," & Val(txt_amt.Text) & ")"

        If oDb.execqry(sQryInst) < 1 Then
            oDb.transrollback()
            MsgBox("Error..")
            Exit Sub
        End If
        ' The transaction is committed only after both inserts and the dm save have succeeded.
        oDb.transcommit()
        MsgBox("Saved...")
        clear()

    End Sub
    Private Sub clear()
        dt_work_reg.Value = Now
        cmb_main_head.SelectedValue = "0"
        cmb_acc.SelectedValue = "0"
        cmb_assets.SelectedValue = "0"
        cmb_contractor.SelectedValue = "0"
        cmb_work_type.SelectedValue = "0"
        ' The contractor stays disabled until a work type above 1 is picked again.
        cmb_contractor.Enabled = False
        txt_amt.Text = ""
        txt_work_name.Text = ""

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        clear()
    End Sub
    Private Sub FillGrid()

        Dim oDm As New class_dm
        Dim dtWorks As DataTable = oDm.GetWorks(" and dm_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "'")

        ' The grid is cleared before reading rows, so an empty result leaves it blank instead of
        ' showing stale rows.
        grid_works.Rows.Clear()
        If dtWorks.Rows.Count = 0 Then
            Exit Sub
        End If

        For i = 0 To dtWorks.Rows.Count - 1
            Dim row As Integer = grid_works.Rows.Add()
            grid_works.Rows.Item(row).Cells("dm_id").Value = dtWorks(i)("dm_id")
            grid_works.Rows.Item(row).Cells("work_id").Value = dtWorks(i)("work_id")
            grid_works.Rows.Item(row).Cells("work_name").Value = dtWorks(i)("work_name")
            ' Works without a contractor come back with a null ent_name and are shown as an empty
            ' cell.
            If IsDBNull(dtWorks(i)("ent_name")) = False Then
                grid_works.Rows.Item(row).Cells("contractor").Value = dtWorks(i)("ent_name")
            Else
                grid_works.Rows.Item(row).Cells("contractor").Value = ""

            End If

            grid_works.Rows.Item(row).Cells("amt").Value = dtWorks(i)("amt")
            ' The literal "Delete" text is what grid_works_CellClick looks for to start a
            ' deletion.
            grid_works.Rows.Item(row).Cells("del").Value = "Delete"

        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FillGrid()
    End Sub

    Private Sub grid_works_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_works.CellClick
        ' Any cell whose value equals "Delete" triggers the prompt, and answering No exits before
        ' the refresh below.
        If grid_works.CurrentCell IsNot Nothing AndAlso Object.Equals(grid_works.CurrentCell.Value, "Delete") Then
            If MsgBox("താങ്കൾ  ഈ ട്രാൻസാക്ഷൻ റദ്ദാക്കൻ പോവുകയാണ", vbYesNo) = vbNo Then
                Exit Sub
            End If
            Dim objDM As New class_dm
            ' The dm_id is read from the current row's hidden-value cell and converted through
            ' Val, so a missing value becomes 0.
            If objDM.DeleteWorks(CLng(Val(grid_works.CurrentRow.Cells("dm_id").Value))) = False Then
                MsgBox("Error....")
            Else
                MsgBox("Success...")
            End If

        End If

        ' The grid is reloaded after every click that reaches here, not only after a deletion.
        FillGrid()

    End Sub

    Private Sub grid_works_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_works.CellContentClick

    End Sub
End Class
