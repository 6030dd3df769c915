''' <summary>
''' Records asset purchases as double-entry vouchers, and lets the user list, reload, edit and
''' delete them. Choosing an account group fills the asset-type combo, and choosing a type fills the
''' asset-name list and the unit. Add (or Enter in the amount box) checks the entry, appends a line
''' to grid_details and recomputes txt_tot. Save builds one debit row per grid line and one credit
''' row for the total, against a balancing account chosen by the payment radio. The shared old_tid
''' field and txt_tid decide whether class_trans stores a new voucher or an edit of the loaded one.
''' </summary>
Public Class Asset_purchase
    ''' <summary>
    ''' Handed to class_trans on every Save: -1 for a new voucher, or the loaded transaction id for
    ''' an edit, so it must be set before Save runs.
    ''' </summary>
    Dim old_tid = 0
    Private Sub fillcmbacc()
        Dim acc As New class_accounts
        Dim dict As New Dictionary(Of String, String)
        Dim acc_table As DataTable = acc.GetAccMainHeads(" where parent_code='11'")
        ' The integer 0 becomes the string key "0" in this Dictionary(Of String, String), which is
        ' why other code tests SelectedValue against "0" to detect the "Select" placeholder.
        dict.Add(0, "Select")
        For i = 0 To acc_table.Rows.Count - 1
            ' Dictionary.Add throws on a repeated key, so each main_code returned must be
            ' distinct.
            dict.Add(acc_table(i)("main_code"), acc_table(i)("acc_name"))
        Next

        ' A BindingSource over the dictionary exposes KeyValuePair items, so "Value" is the shown
        ' text and "Key" becomes SelectedValue.
        cmb_ac_name.DataSource = (New BindingSource(dict, Nothing))
        cmb_ac_name.DisplayMember = "Value"
        cmb_ac_name.ValueMember = "Key"
        ' Selecting the placeholder raises the change handler, which rebuilds the type combo as
        ' empty.
        cmb_ac_name.SelectedValue = "0"
    End Sub
    Private Sub Asset_purchase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selecting cash runs controlVisiblity and hides the bank fields; refreshTotal on the
        ' empty grid shows 0.
        fillSupplierCombo()
        rd_cash.Checked = True
        fillcmbacc()
        refreshTotal()
    End Sub

    Private Sub cmb_ac_name_SelectedIndexChanged(sender As Object, e As EventArgs)
        fillSubcmb()
        If cmb_ac_name.SelectedIndex > 0 Then
            fillItemcombo(cmb_ac_name.SelectedValue)
        End If
    End Sub

    Private Sub fillSubcmb()
        Dim dict As New Dictionary(Of Integer, String)
        ' Cleared before the guard so the type combo and unit never keep data from an earlier
        ' group.
        cmb_sub_name.DataSource = Nothing
        txt_unit.Text = ""
        Dim acc As New class_accounts

        If cmb_ac_name.SelectedIndex < 1 Then
            cmb_sub_name.DataSource = Nothing
            Exit Sub
        End If
        Dim acc_table As DataTable = acc.GetAccNames(" where main_code='" & cmb_ac_name.SelectedValue & "'")
        If acc_table.Rows.Count = 0 Then Exit Sub
        If acc_table.Rows.Count = 0 Then Exit Sub
        ' Placeholder at index 0; FillAssets, the unit lookup and FillGridDetails all treat index
        ' 0 as nothing chosen.
        dict.Add(0, "Select")
        For i = 0 To acc_table.Rows.Count - 1
            dict.Add(acc_table(i)("acc_code"), acc_table(i)("acc_name"))
        Next

        ' Binding selects the first item, raising SelectedValueChanged; FillAssets then runs, but
        ' the unit lookup is skipped at index 0.
        cmb_sub_name.DataSource = (New BindingSource(dict, Nothing))
        cmb_sub_name.DisplayMember = "Value"
        cmb_sub_name.ValueMember = "Key"

    End Sub
    Private Sub fillItemcombo(ac_code As String)

        Dim trans As New class_trans
        ' Names are appended without clearing cmb_asset first.
        Dim Amc_table As DataTable = trans.GetAsstNames(" where acc_code=" & ac_code)
        If Amc_table.Rows.Count = 0 Then Exit Sub
        For i = 0 To Amc_table.Rows.Count - 1
            cmb_asset.Items.Add(Amc_table(i)("item"))
        Next

    End Sub

    ''' <summary>
    ''' The handler wired to group changes only rebuilds the type combo; the asset list follows from
    ''' the type selection.
    ''' </summary>
    Private Sub cmb_ac_name_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmb_ac_name.SelectedIndexChanged
        fillSubcmb()

    End Sub
    Private Sub FillAssetNames()
        Dim trans As New class_trans
        If cmb_ac_name.SelectedIndex < 1 Then Exit Sub
        Dim Amc_table As DataTable = trans.GetAsstNames("where acc_code=" & cmb_ac_name.SelectedValue)
        If Amc_table.Rows.Count = 0 Then Exit Sub
        ' Items are cleared only after a non-empty result, so an empty result leaves the previous
        ' names in place.
        cmb_asset.Items.Clear()
        For i = 0 To Amc_table.Rows.Count - 1
            cmb_asset.Items.Add(Amc_table(i)("item"))
        Next

    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_amt.KeyPress
        ' Enter (character 13) adds the current line, the same as the Add button; other keys are
        ' never suppressed because e.Handled is not set.
        If Not Char.IsDigit(e.KeyChar) Then
            If e.KeyChar = Chr(13) Then
                FillGridDetails()
            End If
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles txt_amt.TextChanged

    End Sub
    Private Sub FillGridDetails()
        ' Every failing check is collected so one message box lists them all.
        msg = ""
        If cmb_ac_name.SelectedValue = "0" Then
            msg = "Asset group not selected"
        End If
        If cmb_sub_name.SelectedIndex < 1 Then msg = msg & vbNewLine & "Asset type not selected"
        If cmb_asset.Text = "" Then msg = msg & vbNewLine & "Enter asset name"
        ' IsNumeric accepts values such as "2.5" or "-1"; the text is stored in the grid as typed.
        If Not IsNumeric(txt_qty.Text) Then msg = msg & vbNewLine & "Enter valid quantity"
        If Not IsNumeric(txt_amt.Text) Then msg = msg & vbNewLine & "Enter valid value"
        If txt_item.Text = "" Then msg = msg & vbNewLine & "Enter item name"

        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim i As Integer = grid_details.Rows.Add()
        ' The group key and type key are kept on the line because Save posts each line to its
        ' sub_acc value.
        grid_details.Rows(i).Cells("acc_code").Value = cmb_ac_name.SelectedValue
        grid_details.Rows(i).Cells("asset_group").Value = cmb_ac_name.Text
        grid_details.Rows(i).Cells("sub_acc").Value = cmb_sub_name.SelectedValue
        grid_details.Rows(i).Cells("asset_type").Value = cmb_sub_name.Text
        grid_details.Rows(i).Cells("asset_name").Value = cmb_asset.Text
        grid_details.Rows(i).Cells("item").Value = txt_item.Text
        grid_details.Rows(i).Cells("unit").Value = txt_unit.Text
        grid_details.Rows(i).Cells("qty").Value = txt_qty.Text
        grid_details.Rows(i).Cells("amount").Value = txt_amt.Text
        ' The total is recomputed before clearEntries, which resets the selection chain for the
        ' next line.
        refreshTotal()
        clearEntries()

    End Sub


    Private Sub clearEntries()
        ' Rebinding the group combo selects "Select", which cascades to empty the type combo and
        ' unit.
        fillcmbacc()
        txt_amt.Text = ""
        txt_qty.Text = ""
        cmb_asset.Text = ""
        txt_item.Text = ""
    End Sub
    Private Sub refreshTotal()
        ' Amount cells hold text and are converted during addition: lines "1500" and "250.50" give
        ' 1750.5, and an empty grid gives 0.
        Dim tot As Double = 0

        For i = 0 To grid_details.Rows.Count - 1
            tot += grid_details.Rows(i).Cells("amount").Value
        Next
        ' Save posts this text as the credit amount, so it must be refreshed after every change to
        ' grid_details.
        txt_tot.Text = tot
    End Sub
    Private Sub fillSupplierCombo()
        Dim ent As New class_entity
        Dim dict As New Dictionary(Of Integer, String)
        cmb_supplier.DataSource = Nothing

        Dim g_table As DataTable = ent.GetLiveEntities(7)
        If g_table.Rows.Count = 0 Then Exit Sub
        ' Blank entry with key 0; ValidateValues treats a key below 1 as no supplier chosen for
        ' credit purchases.
        dict.Add(0, "")
        For i = 0 To g_table.Rows.Count - 1
            dict.Add(g_table(i)("ent_id"), g_table(i)("ent_name"))
        Next

        cmb_supplier.DataSource = (New BindingSource(dict, Nothing))
        cmb_supplier.DisplayMember = "Value"
        cmb_supplier.ValueMember = "Key"
        cmb_supplier.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' Every payment radio routes to controlVisiblity, which reads the current checked state, so
    ''' running it for both the cleared and the newly checked radio gives the same result.
    ''' </summary>
    Private Sub rd_credit_CheckedChanged(sender As Object, e As EventArgs) Handles rd_credit.CheckedChanged
        controlVisiblity()
    End Sub

    Private Sub rd_online_CheckedChanged(sender As Object, e As EventArgs) Handles rd_online.CheckedChanged
        controlVisiblity()
    End Sub

    Private Sub rd_bank_CheckedChanged(sender As Object, e As EventArgs) Handles rd_bank.CheckedChanged
        controlVisiblity()
    End Sub

    Private Sub rd_cash_CheckedChanged(sender As Object, e As EventArgs) Handles rd_cash.CheckedChanged
        controlVisiblity()
    End Sub

    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        FillGridDetails()
    End Sub
    Private Sub controlVisiblity()
        ' Bank and online both show the bank combo and the reference box, differing only in
        ' caption, and reload the bank list each time they are chosen.
        If rd_bank.Checked = True Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_cheque.Text = "Cheque No."
            lbl_cheque.Visible = True
            txt_cheque.Visible = True
            fillCmbBank()
        ElseIf rd_cash.Checked = True Then
            cmb_bank.Visible = False
            lbl_bank.Visible = False
            lbl_cheque.Visible = False
            txt_cheque.Visible = False
            lbl_bank.Text = ""
        ElseIf rd_online.Checked = True Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_bank.Text = "Bank"
            lbl_cheque.Text = "Transaction ID."
            lbl_cheque.Visible = True
            txt_cheque.Visible = True
            fillCmbBank()
        ElseIf rd_credit.Visible Then
            cmb_bank.Visible = False
            lbl_bank.Visible = False
            lbl_cheque.Visible = False
            txt_cheque.Visible = False
            lbl_bank.Text = ""
        End If
    End Sub
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click

        ' txt_tid is filled only when a voucher is loaded from the view grid; loaded vouchers go
        ' through the edit button instead.
        If txt_tid.Text <> "" Then
            MsgBox("Please click CLEAR and proceed")
            Exit Sub
        End If

        If Not ValidateValues() Then Exit Sub
        old_tid = -1
        ' A return of 0 from Save means failure; any other value counts as success.
        If Save() = 0 Then
            MsgBox("Error")
            Exit Sub
        End If
        MsgBox("Saved")
        clear()
    End Sub
    Private Function Save() As Long
        Dim trans As New class_trans
        trans.old_tid = old_tid
        trans.t_date = Format(dt_asset.Value, "yyyy-MM-dd")
        trans.t_status = global1.status.Originate
        trans.t_type = global1.ttype.Asset_Purchase
        trans.description = "Asset purchase"
        Dim bal_trans_code As String = ""
        Dim bal_sub_code As String = ""
        Dim bal_sub_id As Integer = 0

        ' The balancing code follows the payment mode. Bank and online share one code, with the
        ' selected bank as sub code. Credit uses the supplier key both as sub code and as
        ' bal_sub_id. Cash has no sub code.
        If rd_cash.Checked Then
            bal_trans_code = "101001"
            bal_sub_id = 0
            trans.pay_mod = global1.payment_mode.cash
            trans.pay_ref = ""

        ElseIf rd_bank.Checked Then
            bal_trans_code = "102001"
            bal_sub_code = cmb_bank.SelectedValue
            trans.pay_mod = global1.payment_mode.bank
            trans.pay_ref = txt_cheque.Text
            ' Val reads leading digits, so "00123A" gives 123 and a non-numeric reference gives 0.
            trans.cheque_no = Val(txt_cheque.Text)
            trans.bank_id = cmb_bank.SelectedValue
            bal_sub_id = 0

        ElseIf rd_online.Checked Then
            bal_trans_code = "102001"
            bal_sub_code = cmb_bank.SelectedValue
            trans.pay_mod = global1.payment_mode.online
            trans.pay_ref = txt_cheque.Text
            bal_sub_id = 0

        ElseIf rd_credit.Checked Then
            bal_trans_code = "201001"
            bal_sub_code = cmb_supplier.SelectedValue
            trans.pay_mod = global1.payment_mode.credit
            trans.pay_ref = ""
            bal_sub_id = cmb_supplier.SelectedValue

        End If

        ' Cleared first so only the lines now in grid_details are posted.
        trans.arrayTrans.Rows.Clear()
        For i = 0 To grid_details.Rows.Count - 1
            ' Each line is a debit with the sub_acc value as both account code and sub code;
            ' column order is code, sub code, amount, debit/credit flag.
            trans.arrayTrans.Rows.Add(grid_details.Rows(i).Cells("sub_acc").Value,
                                      grid_details.Rows(i).Cells("sub_acc").Value,
                                      grid_details.Rows(i).Cells("amount").Value, global1.drcr.dr)
        Next

        ' One credit of the grid total balances the debits: lines of 1000 and 500 give a credit of
        ' 1500.
        trans.arrayTrans.Rows.Add(bal_trans_code, bal_sub_code, txt_tot.Text, global1.drcr.cr)

        Return trans.SaveAssetPurchase(cmb_supplier.Text, dt_asset.Value, txt_invoice.Text, bal_sub_id)

    End Function
    Private Function ValidateValues() As Boolean
        Dim msg As String = ""

        If rd_credit.Checked Then
            ' For credit the supplier must come from the list (key 1 or more); other modes accept
            ' any typed supplier name.
            If cmb_supplier.SelectedValue < 1 Then msg = "Select supplier"
        Else
            If cmb_supplier.Text = "" Then msg = "Enter supplier"
        End If

        If rd_bank.Checked Then
            If txt_cheque.Text = "" Then msg = msg & vbNewLine & "Enter cheque No."
        End If

        If rd_online.Checked Then
            If txt_cheque.Text = "" Then msg = msg & vbNewLine & "Enter transaction ID."
        End If

        If txt_invoice.Text = "" Then msg = msg & vbNewLine & "Enter invoice no"

        If msg <> "" Then
            MsgBox(msg)
            Return False
        Else
            Return True
        End If

    End Function
    Private Sub clear()
        cmb_supplier.Text = 0
        ' Selecting key 0 moves the supplier combo back to its blank placeholder.
        cmb_supplier.SelectedValue = 0
        cmb_bank.SelectedValue = 0
        cmb_bank.SelectedText = ""

        rd_cash.Checked = True
        ' An empty txt_tid puts the form back into new-voucher mode for the save button.
        txt_tid.Text = ""
        rd_cash.Checked = True
        grid_details.Rows.Clear()

        clearEntries()

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FillGrid()
    End Sub
    ''' <summary>
    ''' The date range is inclusive at both ends. The grid is cleared first, so it is left empty
    ''' when nothing matches.
    ''' </summary>
    Private Sub FillGrid()
        Dim trans As New class_trans
        Dim v_table As DataTable = trans.GetAssetVouchers(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & " ' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "'")
        grid_diaplay.Rows.Clear()
        If v_table.Rows.Count = 0 Then Exit Sub
        For i = 0 To v_table.Rows.Count - 1
            Dim j As Integer = grid_diaplay.Rows.Add()
            grid_diaplay.Rows(j).Cells("t_id").Value = v_table(i)("t_id")
            grid_diaplay.Rows(j).Cells("supplier").Value = v_table(i)("payee_name")
            grid_diaplay.Rows(j).Cells("vr_date").Value = Format(v_table(i)("t_date"), "dd-MM-yyyy")
            grid_diaplay.Rows(j).Cells("supplier").Value = v_table(i)("payee_name")
            grid_diaplay.Rows(j).Cells("invoice_no").Value = v_table(i)("invoice_no")
            ' Shown as year, " / ", then number, so number 15 appears after the year part as "… /
            ' 15".
            grid_diaplay.Rows(j).Cells("vr_no").Value = v_table(i)("voucher_yr") + " / " + CStr(v_table(i)("voucher_no"))
            grid_diaplay.Rows(j).Cells("amt").Value = v_table(i)("value")


        Next


    End Sub

    Private Sub grid_diaplay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_diaplay.CellClick
        If grid_diaplay.CurrentRow Is Nothing Then Exit Sub
        ' The clicked row's t_id fetches every line of that voucher; header fields are read from
        ' the first returned row.
        Dim t_id = grid_diaplay.CurrentRow.Cells("t_id").Value
        Dim trans As New class_trans
        Dim p_table As DataTable = trans.GetAsstetPurchase(" and tm.t_id = " & t_id)
        If p_table.Rows.Count = 0 Then
            MsgBox("No transaction")
            Exit Sub
        End If
        grid_details.Rows.Clear()
        txt_invoice.Text = p_table(0)("invoice_no")
        dt_asset.Value = Format(p_table(0)("t_date"), "dd-MM-yyyy")
        txt_tid.Text = p_table(0)("t_id")
        grid_details.Rows.Clear()
        ' Checking the radio runs controlVisiblity, which fills the bank combo before its
        ' SelectedValue is restored here.
        If p_table(0)("pay_mode") = global1.payment_mode.bank Then
            rd_bank.Checked = True
            cmb_bank.SelectedValue = p_table(0)("sub_code")
            cmb_supplier.Text = p_table(0)("payee_name")
        ElseIf p_table(0)("pay_mode") = global1.payment_mode.cash Then
            rd_cash.Checked = True
            cmb_supplier.Text = p_table(0)("payee_name")
        ElseIf p_table(0)("pay_mode") = global1.payment_mode.online Then
            rd_online.Checked = True
            cmb_bank.SelectedValue = p_table(0)("sub_code")
            cmb_supplier.Text = p_table(0)("payee_name")
        ElseIf p_table(0)("pay_mode") = global1.payment_mode.credit Then
            rd_credit.Checked = True
            ' For credit the supplier is restored by key from sub_code rather than by name.
            cmb_supplier.SelectedValue = CInt(p_table(0)("sub_code"))
        End If

        For i = 0 To p_table.Rows.Count - 1
            Dim j As Integer = grid_details.Rows.Add()
            grid_details.Rows(j).Cells("acc_code").Value = p_table(i)("ac_code")
            grid_details.Rows(j).Cells("asset_group").Value = p_table(i)("main_name")
            grid_details.Rows(j).Cells("sub_acc").Value = p_table(i)("asset_code")
            grid_details.Rows(j).Cells("asset_type").Value = p_table(i)("acc_name")
            grid_details.Rows(j).Cells("asset_name").Value = p_table(i)("item")
            ' The stored item text fills both the asset name and item columns.
            grid_details.Rows(j).Cells("item").Value = p_table(i)("item")
            grid_details.Rows(j).Cells("unit").Value = p_table(i)("unit")
            grid_details.Rows(j).Cells("qty").Value = p_table(i)("qty")
            grid_details.Rows(j).Cells("amount").Value = p_table(i)("value")
        Next
        refreshTotal()
        ' Switches to the entry tab so the loaded voucher can be edited.
        TabPurchase.SelectedTab = tab_purchase
        tab_purchase.Show()
    End Sub

    Private Sub grid_diaplay_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_diaplay.CellContentClick

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txt_tid.Text = "" Then
            MsgBox("Select a transaction through View TAB to Edit")
            Exit Sub
        End If
        If (MsgBox("Are you sure to edit this....", MsgBoxStyle.YesNo)) = MsgBoxResult.No Then Exit Sub

        If Not ValidateValues() Then Exit Sub
        ' Setting old_tid to the loaded id tells class_trans to treat this save as an edit of that
        ' voucher.
        old_tid = txt_tid.Text
        If Save() = 0 Then
            MsgBox("Error")
            Exit Sub
        End If
        MsgBox("Saved")
        clear()
    End Sub

    Private Sub grid_details_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_details.CellContentClick
        ' Only a click in the line_remove cell removes a line; the total is recomputed after any
        ' content click.
        If grid_details.CurrentCell Is grid_details.CurrentRow.Cells("line_remove") Then
            grid_details.Rows.Remove(grid_details.CurrentRow)

        End If
        refreshTotal()
    End Sub

    Private Sub fillCmbBank()
        Dim ent As New class_entity
        Dim bank As DataTable = ent.GetLiveEntities(ent_type.bank)
        Dim gen As New class_general
        gen.fillCombo(cmb_bank, bank, "ent_name", "ent_id", 0)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If txt_tid.Text = "" Then
            MsgBox("Nothing to delete")
            Exit Sub
        End If

        If (MsgBox("Are you sure to delete this...", MsgBoxStyle.YesNo)) = MsgBoxResult.No Then Exit Sub
        Dim trans As New class_trans
        ' Deletion sets the master status to Delete instead of removing rows, then the view list
        ' is reloaded.
        If Not trans.UpadateTmasterStatus(txt_tid.Text, global1.status.Delete) Then
            MsgBox("Error")
            Exit Sub
        End If
        MsgBox("Deleted")
        FillGrid()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        clear()
    End Sub

    Private Sub cmb_sub_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_sub_name.SelectedIndexChanged
        FillAssets()

    End Sub

    Private Sub FillAssets()
        Dim trans As New class_trans
        cmb_asset.Items.Clear()
        cmb_asset.Text = ""

        ' Index 0 is the placeholder, and SelectedValue is Nothing while the combo is unbound.
        If cmb_sub_name.SelectedIndex = 0 Then Exit Sub
        If cmb_sub_name.SelectedValue Is Nothing Then Exit Sub

        ' Asset names are looked up by main_code equal to the selected type key.
        Dim a_table As DataTable = trans.GetAsstNames("where main_code='" & cmb_sub_name.SelectedValue.ToString & "'")
        If a_table.Rows.Count = 0 Then Exit Sub
        For i = 0 To a_table.Rows.Count - 1
            cmb_asset.Items.Add(a_table(i)("item"))
        Next
    End Sub



    Private Sub cmb_sub_name_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_sub_name.SelectedValueChanged
        ' This and the index handler both call FillAssets; it clears the list first, so repeated
        ' calls never duplicate names.
        FillAssets()
        If cmb_sub_name.SelectedIndex > 0 Then
            Dim trans As New class_trans
            ' The unit is fetched for the chosen type and later copied into each new line.
            txt_unit.Text = trans.GetAssetUnits(cmb_sub_name.SelectedValue)
        End If
    End Sub

    Private Sub cmb_asset_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_asset.SelectedIndexChanged

    End Sub

    Private Sub cmb_asset_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_asset.SelectedValueChanged

    End Sub
End Class
