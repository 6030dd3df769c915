''' <summary>
''' Records the sale of an asset item from stock, and lists the recorded sales for a date range.
''' Loading the form fills the group and buyer lists and the sales list. Choosing a group loads its
''' asset heads, and choosing a head loads its stock rows into grid_asset. Clicking a stock row
''' copies its fields into the text boxes that Button1_Click checks and Save posts. Save builds
''' balanced transaction rows on a class_trans and sets the shared saved flag, which Button1_Click
''' reads before clearing the form. Clicking X in grid_show removes a sale by changing its status.
''' </summary>
Public Class asset_sales
    ''' <summary>
    ''' Every Save call sets this flag, and Button1_Click reads it straight after Save to decide
    ''' whether to clear the form and reload the list. It starts as False.
    ''' </summary>
    Private saved As Boolean
    Private Sub asset_sales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cls_account As New class_accounts
        ' The filter is passed as raw where-clause text, so only main codes from 111 to 119 appear
        ' as groups.
        Dim data_accmain As DataTable = cls_account.GetAccMain(" where main_code between 111 and 119 ")
        Dim cls_gen As New class_general
        ' Every selection handler here treats index 0 as no choice and acts only from index 1 up.
        cls_gen.fillcombobx(cmb_group, data_accmain, "acc_name", "main_code", 0)
        dt1.Format = DateTimePickerFormat.Custom
        dt1.CustomFormat = "dd-MM-yyyy"
        Fillbuyer()
        ' The sales list is first loaded with dt_from and dt_to at their starting values.
        FillGridShow()
    End Sub
    Private Sub Fillbuyer()
        Dim cls_entity As New class_entity
        ' Entities of kind 7 fill the buyer list, and Button1_Click rejects a buyer index below 1.
        Dim data_entity As DataTable = cls_entity.GetLiveEntities(7)
        Dim cls_gen As New class_general
        cls_gen.fillcombobx(cmb_buyer, data_entity, "ent_name", "ent_id", 0)
    End Sub
    Private Sub cmb_group_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_group.SelectedIndexChanged
        ' The handler only reads the index into a local, so it has no effect.
        Dim x = cmb_group.SelectedIndex
    End Sub

    Private Sub cmb_group_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_group.SelectedValueChanged
        ' Index 0 is skipped, so going back to the first entry leaves the asset list as it was.
        If cmb_group.SelectedIndex >= 1 Then
            Dim cls_accounts As New class_accounts
            ' The selected group's main code is joined straight into the where clause.
            Dim data_asset As DataTable = cls_accounts.GetAccHeads(" where main_code=" & cmb_group.SelectedValue)
            Dim cls_gen As New class_general
            cls_gen.fillcombobx(cmb_asset, data_asset, "acc_name", "acc_code", 0)
        End If

    End Sub

    Private Sub cmb_asset_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_asset.SelectedIndexChanged
    End Sub
    Private Sub cmb_asset_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_asset.SelectedValueChanged
        ' The fields are cleared before the index test, so any change wipes the earlier stock
        ' selection, even a return to index 0. Stale quantity and value therefore cannot reach
        ' Save.
        grid_asset.Rows.Clear()
        txt_aquired_id.Text = ""
        txt_acc_code.Text = ""
        txt_item.Text = ""
        txt_qty.Text = ""
        txt_value.Text = ""
        t_xt_unit.Text = ""
        txt_asset_id.Text = ""
        If cmb_asset.SelectedIndex >= 1 Then
            fillasset_grid()
        End If

    End Sub
    Private Sub fillasset_grid()

        Dim class_trans As New class_trans
        ' This filter starts with "and" rather than "where", unlike the account lookups.
        Dim data_assets As DataTable = class_trans.GetAssetItemsForSale(" and asset_code=" & cmb_asset.SelectedValue)
        ' With no stock rows the grid stays empty and the stock fields stay blank.
        If data_assets.Rows.Count = 0 Then
            MsgBox("No stock")
            Exit Sub
        End If
        ' Clearing first means a reload never leaves duplicate rows.
        grid_asset.Rows.Clear()
        For i = 0 To data_assets.Rows.Count - 1
            Dim row As Integer = grid_asset.Rows.Add()
            grid_asset.Rows(row).Cells("asset_id").Value = data_assets(i)("asset_id")
            grid_asset.Rows(row).Cells("aquired_id").Value = data_assets(i)("aquired_id")
            grid_asset.Rows(row).Cells("asset_name").Value = data_assets(i)("item")
            grid_asset.Rows(row).Cells("qty").Value = data_assets(i)("qty")
            grid_asset.Rows(row).Cells("unit").Value = data_assets(i)("unit")
            grid_asset.Rows(row).Cells("value").Value = data_assets(i)("value")
            grid_asset.Rows(row).Cells("asset_code").Value = data_assets(i)("asset_code")
        Next
    End Sub

    Private Sub grid_asset_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_asset.CellContentClick

    End Sub

    Private Sub grid_asset_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_asset.CellClick
        ' It reads CurrentRow rather than e.RowIndex, so clicking a header cell still copies
        ' whichever row is current.
        If grid_asset.Rows.Count <> 0 Then
            txt_aquired_id.Text = grid_asset.CurrentRow.Cells("aquired_id").Value
            txt_acc_code.Text = grid_asset.CurrentRow.Cells("asset_code").Value
            txt_item.Text = grid_asset.CurrentRow.Cells("asset_name").Value
            ' txt_qty and txt_value become the stock quantity and its total value, which Save
            ' divides to get the cost of one unit.
            txt_qty.Text = grid_asset.CurrentRow.Cells("qty").Value
            txt_value.Text = grid_asset.CurrentRow.Cells("value").Value
            t_xt_unit.Text = grid_asset.CurrentRow.Cells("unit").Value
            txt_asset_id.Text = grid_asset.CurrentRow.Cells("asset_id").Value
        End If
    End Sub

    Private Sub rad_bank_CheckedChanged(sender As Object, e As EventArgs) Handles rad_bank.CheckedChanged
        ' The bank label, reference and bank list show only while bank is checked. The list of
        ' kind-2 entities is reloaded each time bank is checked.
        If rad_bank.Checked Then
            lbl_bank.Enabled = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Enabled = True
            txt_ref.Enabled = True
            txt_ref.Visible = True

            cmb_bank.Visible = True
            cmb_bank.Enabled = True
            Dim cls_entity As New class_entity
            Dim cls_gen As New class_general
            Dim data_entity As DataTable = cls_entity.GetLiveEntities(2)
            cls_gen.fillcombobx(cmb_bank, data_entity, "ent_name", "ent_id", 0)
        Else
            lbl_bank.Enabled = False
            lbl_bank.Visible = False
            lbl_ref.Visible = False
            lbl_ref.Enabled = False
            txt_ref.Enabled = False
            txt_ref.Visible = False
            cmb_bank.Visible = False
            cmb_bank.Enabled = False
        End If
    End Sub

    Private Sub rad_cash_CheckedChanged(sender As Object, e As EventArgs) Handles rad_cash.CheckedChanged
        ' This tests rad_bank, so the bank controls follow the bank option whichever option
        ' changed.
        If rad_bank.Checked Then
            lbl_bank.Enabled = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Enabled = True
            txt_ref.Enabled = True
            txt_ref.Visible = True

            cmb_bank.Visible = True
            cmb_bank.Enabled = True
            Dim cls_entity As New class_entity
            Dim cls_gen As New class_general
            Dim data_entity As DataTable = cls_entity.GetLiveEntities(2)
            cls_gen.fillcombobx(cmb_bank, data_entity, "ent_name", "ent_id", 0)
        Else
            lbl_bank.Enabled = False
            lbl_bank.Visible = False
            lbl_ref.Visible = False
            lbl_ref.Enabled = False
            txt_ref.Enabled = False
            txt_ref.Visible = False
            cmb_bank.Visible = False
            cmb_bank.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each failed check adds a message, and all of them are shown together, so one click
        ' reports every problem.
        Dim msg As String = ""
        If txt_acc_code.Text = "" Or txt_aquired_id.Text = "" Then
            msg = "ഐറ്റം തിരഞ്ഞെടുത്തിട്ടില്ല" & vbNewLine
        End If
        ' Val gives 0 for text that is not a number, so such text counts as no quantity. A nonzero
        ' quantity is later used as the divisor in Save.
        If txt_s_qty.Text = "" Or Val(txt_s_qty.Text) = 0 Then
            msg = msg & "വില്പനക്കുള്ള അളവ് രേഖപ്പെദുത്തിയില്ല" & vbNewLine
        End If
        If txt_s_value.Text = "" Then
            msg = msg & "വില്പന വില രേഖപ്പെടുത്തിയില്ല" & vbNewLine
        End If
        If cmb_buyer.SelectedIndex < 1 Then
            msg = msg & "വാങ്ങുന്ന ആളെ തിരഞ്ഞെടുത്തില്ല" & vbNewLine
        End If
        If Not rad_bank.Checked And Not rad_cash.Checked Then
            msg = msg & "ബങ്ക്/ക്യാഷ് തിരഞ്ഞെടുത്തില്ല" & vbNewLine
        End If
        ' The sale quantity is checked against the stock copied from the grid; for example, stock
        ' 4 and sale 5 fails.
        If Val(txt_s_qty.Text) > Val(txt_qty.Text) Then
            msg = msg & "വില്പന അളവ് സ്റ്റോക്കിനെക്കാൾ കൂടുതൽ"
        End If
        If txt_descri.Text = "" Then
            msg = msg & "Add description"
        End If
        If rad_bank.Checked Then
            ' The bank is checked only when the bank option is chosen.
            If cmb_bank.SelectedValue = "0" Or cmb_bank.Text = "" Then
                msg = msg & "Select Bank" & vbNewLine
            End If
        End If
        If msg <> "" Then
            MsgBox(msg)
        Else
            ' The form is cleared and the list reloaded only when Save reported success.
            Save()
            If Not saved Then Exit Sub
            clear()
            FillGridShow()
        End If

    End Sub
    Private Sub Save()
        ' Val of an empty box is 0, so t_qty is nonzero only after a stock row has been picked.
        Dim t_qty As Double = Val(txt_qty.Text)
        Dim s_qty As Double = Val(txt_s_qty.Text)
        ' Both per-unit rates are kept unrounded. Gain or loss is the quantity sold times the
        ' difference of those rates, rounded to a whole number with the default banker's
        ' rounding, e.g. stock 4 worth 1000 gives 250 a unit, and selling 2 for 600 gives 300
        ' a unit, so profit is 2 * (300 - 250) = 100.
        Dim s_rate As Double = Val(txt_s_value.Text) / s_qty
        Dim r_rate As Double = Val(txt_value.Text) / t_qty
        Dim profit As Double = 0
        ' If the rates are equal, profit stays 0 and the plain branch below posts the sale
        ' with no gain or loss row.
        If s_rate.ToString <> r_rate.ToString Then  '+profit OTHEWISE -loss
            profit = Math.Round(s_qty * (s_rate - r_rate), 0)
        End If

        Dim cls_trans As New class_trans
        If txt_t_id.Text <> "" Then
            ' An old_tid is set only when txt_t_id has text; otherwise class_trans keeps its own
            ' value.
            cls_trans.old_tid = Val(txt_t_id.Text)
        End If
        ' The date goes to class_trans as year-month-day text.
        cls_trans.t_date = Format(dt1.Value, "yyyy-MM-dd")
        cls_trans.t_status = 11 'Saved
        cls_trans.t_type = 24  'ASSET SALE
        cls_trans.description = txt_descri.Text
        cls_trans.payee = cmb_buyer.Text

        Dim cash As String = ""
        Dim bank As String = ""
        ' Cash posts against account 101001 with an empty bank column. Bank posts against 102001
        ' with the chosen bank id, and its reference doubles as the cheque number.
        If rad_cash.Checked Then
            cash = "101001"
            cls_trans.pay_mod = payment_mode.cash
            cls_trans.pay_ref = ""
        ElseIf rad_bank.Checked Then
            cash = "102001"
            bank = cmb_bank.SelectedValue
            cls_trans.pay_mod = payment_mode.bank
            cls_trans.pay_ref = txt_ref.Text
            cls_trans.cheque_no = txt_ref.Text
            cls_trans.bank_id = cmb_bank.SelectedValue
        End If

        Dim asset As String = txt_acc_code.Text
        Dim asset_value As Double = 0
        ' In the profit case, stock of 4 worth 1000 with 2 sold for 600 gives profit 100. The cash
        ' row is 600 with flag 1, the asset row 500 and the gain row 100 with flag 0, so 600 = 500
        ' + 100. The asset row carries the cost removed, 2 * 250.
        If profit > 0 Then 'Profit
            Dim gain_code As String = "525001"
            asset_value = Val(txt_s_value.Text) - profit
            cls_trans.arrayTrans.Rows.Add(cash, bank, Val(txt_s_value.Text), 1)
            cls_trans.arrayTrans.Rows.Add(asset, cmb_buyer.SelectedValue, asset_value, 0)
            cls_trans.arrayTrans.Rows.Add(gain_code, cmb_buyer.SelectedValue, profit, 0)
        ElseIf profit < 0 Then
            Dim loss_code As String = "625001"
            asset_value = Val(txt_s_value.Text) + (profit * -1)
            cls_trans.arrayTrans.Rows.Add(cash, bank, Val(txt_s_value.Text), 1)
            cls_trans.arrayTrans.Rows.Add(loss_code, cmb_buyer.SelectedValue, (profit * -1), 1)
            cls_trans.arrayTrans.Rows.Add(asset, cmb_buyer.SelectedValue, asset_value, 0)
        Else
            asset_value = Val(txt_s_value.Text)
            cls_trans.arrayTrans.Rows.Add(cash, bank, Val(txt_s_value.Text), 1)
            cls_trans.arrayTrans.Rows.Add(asset, cmb_buyer.SelectedValue, Val(txt_s_value.Text), 0)
        End If
        ' One default row is added to arrayGoods. The goods details themselves go to SaveAssetSale
        ' as arguments.
        cls_trans.arrayGoods.Rows.Add()
        ' A return of 0 counts as failure; any other value sets saved to True. The cost removed,
        ' asset_value, is passed as the goods value.
        If cls_trans.SaveAssetSale(cmb_buyer.Text, dt1.Value, cmb_buyer.SelectedValue, txt_acc_code.Text, txt_item.Text, t_xt_unit.Text, txt_s_qty.Text, asset_value, txt_aquired_id.Text) = 0 Then
            saved = False
            MsgBox("Error")
        Else
            saved = True
            MsgBox("success")
        End If
    End Sub
    ''' <summary>
    ''' Buyer, payment option, reference and date are not reset, so they carry over to the next
    ''' sale.
    ''' </summary>
    Private Sub clear()
        txt_aquired_id.Text = ""
        txt_acc_code.Text = ""
        txt_item.Text = ""
        txt_qty.Text = ""
        txt_value.Text = ""
        t_xt_unit.Text = ""
        txt_asset_id.Text = ""
        txt_descri.Text = ""
        txt_s_qty.Text = ""
        txt_s_value.Text = ""
        grid_asset.Rows.Clear()
        cmb_asset.SelectedValue = 0
        cmb_bank.SelectedValue = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FillGridShow()
    End Sub
    Private Sub FillGridShow()
        ' Clearing first means a reload never leaves duplicate rows.
        grid_show.Rows.Clear()
        Dim cls_trans As New class_trans
        ' The range comes from dt_from and dt_to, and Button2 reloads the list after they change.
        Dim data_show As DataTable = cls_trans.GetAssetSale(dt_from.Value, dt_to.Value, "")
        If data_show.Rows.Count <> 0 Then
            For i = 0 To data_show.Rows.Count - 1
                Dim row As Integer = grid_show.Rows.Add
                grid_show.Rows(row).Cells("t_id").Value = data_show(i)("t_id")
                grid_show.Rows(row).Cells("ent_name").Value = data_show(i)("payee")
                grid_show.Rows(row).Cells("amt").Value = data_show(i)("amount")
                ' The literal X is the value that grid_show_CellClick matches to offer removal.
                grid_show.Rows(row).Cells("del").Value = "X"
            Next
        End If

    End Sub

    Private Sub grid_show_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_show.CellContentClick

    End Sub

    Private Sub grid_show_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_show.CellClick
        If grid_show.Rows.Count <> 0 Then
            ' Only a click on a cell holding "X" starts a removal. Object.Equals also copes with
            ' an empty cell whose value is Nothing.
            If Object.Equals(grid_show.CurrentCell.Value, "X") Then
                ' Any answer other than No goes ahead.
                If MsgBox("Do yoy want to remove this?", MsgBoxStyle.YesNo) <> vbNo Then
                    Dim t_id = grid_show.CurrentRow.Cells("t_id").Value
                    Dim cls_trans As New class_trans
                    ' The sale is not deleted; only its status changes to 91, and the list is
                    ' reloaded when that succeeds.
                    If cls_trans.UpadateTmasterStatus(t_id, 91) = False Then ' deleted
                        MsgBox("Error")
                    Else
                        MsgBox("Deleted")
                        FillGridShow()
                    End If
                End If
            End If
        End If
    End Sub
End Class
