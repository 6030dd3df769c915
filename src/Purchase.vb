' Records stock purchases: the user builds item lines (item, unit, quantity, amount) in grid_mat,
' picks cash, bank cheque or credit, and Save posts the grid total through class_trans as two
' ledger rows. The payment radio buttons drive UpadateVisiblity, which shows the matching
' supplier, bank and cheque fields and reloads their combos. Saved purchases in the dtfrom–dtto
' range are listed in grid_mat_trans, and clicking one loads it through fillDataForEdit and puts
' its id in txtTid. A filled txtTid moves the form from the new-save path (Button1) to the edit
' (Button4) and delete (Button6) paths. The saved flag and the msg string pass results from Save
' and validateValues back to the button handlers.
Imports System.Math

Public Class Purchase
    ''' <summary>
    ''' Set on every Save call and True only when StockPurcahseSave returned a positive value;
    ''' Button1 and Button4 read it straight after Save to decide whether to clear the form.
    ''' </summary>
    Private saved As Boolean
    ''' <summary>
    ''' Rebinds cmbItem to every material from GetMaterialsDetails with an empty filter, keyed by
    ''' item_id and showing item_name. DataSource is set to Nothing before Items.Clear because a
    ''' data-bound ComboBox does not allow its Items to be changed directly.
    ''' </summary>
    Private Sub itemCombofill()

        Dim trns As New class_trans
        Dim tt As New DataGridViewComboBoxColumn

        Dim dic As New Dictionary(Of String, String)
        Dim btable As DataTable

        btable = trns.GetMaterialsDetails("")
        cmbItem.DataSource = Nothing
        cmbItem.Items.Clear()


        ' The "0" key marks "nothing chosen"; FindUnit and txtQty_KeyDown test SelectedValue
        ' against it.
        dic.Add("0", "Select---")
        For i As Integer = 0 To btable.Rows.Count - 1
            dic.Add(btable(i)("item_id"), btable(i)("item_name"))
        Next


        ' A BindingSource over the dictionary exposes KeyValuePair entries, so "Value" is the
        ' shown name and "Key" is the string id returned by SelectedValue.
        cmbItem.DataSource = New BindingSource(dic, Nothing)
        cmbItem.DisplayMember = "Value"
        cmbItem.ValueMember = "Key"
        btable.Dispose()

    End Sub


    Private Sub Purchase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When this changes the checked state, radcash_CheckedChanged runs UpadateVisiblity, so
        ' the cash layout is in place before the grids load.
        radcash.Checked = True

        itemCombofill()
        FillGrillMatTrans()

    End Sub

    Private Sub grid_mat_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_mat.CellContentClick
        ' The "rm" column works as a remove button. Clicks in other cells leave the rows alone,
        ' but the total and serial numbers are recomputed either way.
        If grid_mat.CurrentCell Is grid_mat.CurrentRow.Cells("rm") Then
            grid_mat.Rows.Remove(grid_mat.CurrentRow)
        End If
        RefreshTotal()
    End Sub
    Private Sub grid_mat_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_mat.CellLeave

    End Sub
    Private Sub radcash_CheckedChanged(sender As Object, e As EventArgs) Handles radcash.CheckedChanged


        UpadateVisiblity()


    End Sub
    ''' <summary>
    ''' Sets the field layout for the checked mode. Cash uses free-text supplier only; bank adds a
    ''' bank combo filled from entity code 2 plus a cheque number; credit swaps the free-text
    ''' supplier for a combo filled from entity code 7. Switching modes changes two radio buttons,
    ''' so two CheckedChanged handlers each call this.
    ''' </summary>
    Private Sub UpadateVisiblity()
        Dim ents As New class_entity


        If radcash.Checked Then

            lblsupplier.Visible = True
            txtsupplier.Visible = True
            lblbank.Visible = False
            cmbbank.Visible = False
            cmbsupplier.Visible = False
            lblcheque.Visible = False
            txtCequeNo.Visible = False

        ElseIf radbank.Checked Then

            lblsupplier.Visible = True
            txtsupplier.Visible = True
            lblbank.Visible = True
            cmbbank.Visible = True
            lblbank.Visible = True
            lblcheque.Visible = True
            txtCequeNo.Visible = True

            cmbsupplier.Visible = False

            Dim tbl As DataTable = ents.GetLiveEntities(2)
            Dim gnl As New class_general
            gnl.fillCombo(cmbbank, tbl, "ent_name", "ent_id", 0)


        ElseIf radcredit.Checked Then
            lblsupplier.Visible = True
            txtsupplier.Visible = False
            lblbank.Visible = False
            cmbbank.Visible = False
            cmbsupplier.Visible = True
            lblcheque.Visible = False
            txtCequeNo.Visible = False
            Dim tbl As DataTable = ents.GetLiveEntities(7)
            Dim gnl As New class_general
            gnl.fillCombo(cmbsupplier, tbl, "ent_name", "ent_id", 0)
        End If

    End Sub
    Private Sub radbank_CheckedChanged(sender As Object, e As EventArgs) Handles radbank.CheckedChanged
        UpadateVisiblity()


    End Sub

    Private Sub radcredit_CheckedChanged(sender As Object, e As EventArgs) Handles radcredit.CheckedChanged
        UpadateVisiblity()
    End Sub
    ''' <summary>
    ''' Saves a new purchase. A filled txtTid means an existing transaction is loaded, so this
    ''' refuses until Clear empties it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If txtTid.Text <> "" Then

            MsgBox("Please press CLEAR button and proceed")
            Exit Sub
        End If

        If txtInvoice.Text = "" Then

            MsgBox("Enter invoice number")
            Exit Sub
        End If

        ' validateValues appends to msg, so it is emptied first or older messages would be shown
        ' again.
        msg = ""
        msg = validateValues()
        If msg <> "" Then
            MsgBox(msg)
            msg = ""
            Exit Sub
        End If

        Save()
        ' On failure the form is kept so the user can retry. On success it is cleared and the list
        ' is reloaded to show the new purchase.
        If Not saved Then Exit Sub
        Deepclear()
        FillGrillMatTrans()

    End Sub
    ''' <summary>
    ''' Appends one vbCrLf-prefixed line per missing field for the checked mode and returns the
    ''' result, which is "" when nothing is missing. For example, bank mode with no supplier and no
    ''' cheque returns vbCrLf &amp; "Enter Supplier Name " &amp; vbCrLf &amp; "Enter Cheque Number".
    ''' The total check relies on RefreshTotal blanking txtTotal when the grid is empty.
    ''' </summary>
    Private Function validateValues() As String

        If radcash.Checked = True AndAlso txtsupplier.Text = "" Then

            msg = msg & vbCrLf & "Enter Supplier Name "

        End If

        If radbank.Checked = True Then
            If txtsupplier.Text = "" Then
                msg = msg & vbCrLf & "Enter Supplier Name "

            End If
            If cmbbank.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Enter Bank Name "

            End If
            If txtCequeNo.Text = "" Then
                msg = msg & vbCrLf & "Enter Cheque Number"

            End If

        End If
        If radcredit.Checked = True Then
            If cmbsupplier.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Enter Supplier Name "

            End If

        End If
        If txtTotal.Text = "" Then
            msg = msg & vbCrLf & "Nothing To save"
        End If


        Return msg
    End Function

    ''' <summary>
    ''' Builds the transaction header and two ledger rows that both carry the grid total. The first
    ''' row is always account "620001" with flag 1. The second uses the mode's account with flag 0:
    ''' cash "101001" with "0", bank "102001" with the chosen bank id, credit "201001" with the
    ''' chosen supplier id.
    ''' </summary>
    Private Sub Save()
        Dim trns As New class_trans
        Dim debit_acc As String = ""
        Dim credit_acc As String = ""
        Dim pay_mode As String = ""
        Dim supplier_name As String = ""
        Dim cheque_no As String = "NA"

        If radcash.Checked = True Then
            debit_acc = "101001"
            credit_acc = "0"
            pay_mode = 1
            supplier_name = txtsupplier.Text

        ElseIf radbank.Checked = True Then

            debit_acc = "102001"
            credit_acc = cmbbank.SelectedValue
            pay_mode = 2
            supplier_name = txtsupplier.Text
            cheque_no = txtCequeNo.Text

        Else

            debit_acc = "201001"
            pay_mode = 7
            credit_acc = cmbsupplier.SelectedValue
            supplier_name = cmbsupplier.Text


        End If
        ' Button1 refuses a filled txtTid, so only the edit path reaches this with an id, and
        ' old_tid carries the loaded transaction.
        If txtTid.Text <> "" Then
            trns.old_tid = Val(txtTid.Text)
        End If

        trns.t_date = Format(dtpurchase.Value, "yyyy-MM-dd")
        trns.t_type = 20
        trns.description = "Purchases"
        ' Val reads the leading number of the text, so a total of "550.5" gives 550.5 on both
        ' rows.
        trns.arrayTrans.Rows.Add("620001", "0", Val(txtTotal.Text), 1)
        trns.arrayTrans.Rows.Add(debit_acc, credit_acc, Val(txtTotal.Text), 0)
        trns.pay_ref = cheque_no
        trns.pay_mod = pay_mode

        ' credit_acc is passed again here beside the supplier name and invoice; any positive
        ' return counts as success.
        If trns.StockPurcahseSave(credit_acc, supplier_name, txtInvoice.Text) > 0 Then

            saved = True
            MsgBox("Success")
        Else
            saved = False
            MsgBox("Error")
        End If
    End Sub
    ''' <summary>
    ''' Looks up the unit of the selected item with an item_id filter and reads "unit" from the
    ''' first returned row. Index 0, the placeholder, returns "". Quotes in the id are doubled
    ''' before it goes into the filter text.
    ''' </summary>
    Private Function FindUnit() As String

        Dim trns As New class_trans
        Dim unt As String = ""
        If cmbItem.SelectedIndex > 0 Then
            If cmbItem.SelectedValue = "0" Then
                Return ""
            End If

            unt = trns.GetMaterialsDetails(" and item_id='" & Replace(CStr(cmbItem.SelectedValue), "'", "''") & " '")(0)("unit")
        End If
        Return unt
    End Function

    ''' <summary>
    ''' This also fires when itemCombofill rebinds the combo, so the unit box follows each reset.
    ''' </summary>
    Private Sub cmbItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItem.SelectedIndexChanged
        txtUnit.Text = FindUnit()

    End Sub

    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles txtQty.GotFocus

    End Sub


    ''' <summary>
    ''' Checked on every key press, so quantity cannot be entered while the placeholder is selected.
    ''' </summary>
    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        If cmbItem.SelectedValue = "0" Then
            MsgBox("Select Item")
            txtQty.Text = ""
        End If
    End Sub

    Private Sub txtQty_TextChanged(sender As Object, e As EventArgs) Handles txtQty.TextChanged

    End Sub

    ''' <summary>
    ''' The quantity check runs before the Enter check, so any key here with an empty quantity
    ''' blanks the amount. Enter adds the line and returns focus to the item combo for the next one.
    ''' </summary>
    Private Sub txtAmt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmt.KeyDown

        If txtQty.Text = "" Then
            MsgBox("Enter Quantity")
            txtAmt.Text = ""

            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then

            FillGrid()
            cmbItem.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Appends a line from the entry controls, storing qty and amt as entered text. sl_no is set to
    ''' Rows.Count here, but RefreshTotal renumbers every row right after. Then clear resets the
    ''' entry fields.
    ''' </summary>
    Private Sub FillGrid()
        Dim rowindx = grid_mat.Rows.Add()
        grid_mat.Rows(rowindx).Cells("sl_no").Value = grid_mat.Rows.Count
        grid_mat.Rows(rowindx).Cells("item_name").Value = cmbItem.Text
        grid_mat.Rows(rowindx).Cells("item_id").Value = cmbItem.SelectedValue

        grid_mat.Rows(rowindx).Cells("unit").Value = txtUnit.Text

        grid_mat.Rows(rowindx).Cells("qty").Value = txtQty.Text
        grid_mat.Rows(rowindx).Cells("amt").Value = txtAmt.Text


        RefreshTotal()
        clear()

    End Sub

    Private Sub txtAmt_TextChanged(sender As Object, e As EventArgs) Handles txtAmt.TextChanged

    End Sub

    ''' <summary>
    ''' Resets only the line-entry controls. Rebinding the items puts the combo back on the
    ''' placeholder.
    ''' </summary>
    Private Sub clear()

        txtAmt.Text = ""
        txtQty.Text = ""
        txtUnit.Text = ""
        itemCombofill()
    End Sub
    ''' <summary>
    ''' Also clears the header fields and lines. Emptying txtTid leaves edit mode, and checking cash
    ''' restores the cash layout.
    ''' </summary>
    Private Sub Deepclear()

        clear()
        txtCequeNo.Text = ""
        txtInvoice.Text = ""
        txtQty.Text = ""
        txtsupplier.Text = ""
        txtTid.Text = ""
        grid_mat.Rows.Clear()
        RefreshTotal()
        radcash.Checked = True

    End Sub

    ''' <summary>
    ''' Adds a line like Enter in the amount box, but only when an amount is present and without the
    ''' quantity check.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If txtAmt.Text <> "" Then
            FillGrid()

        End If

    End Sub
    ''' <summary>
    ''' Sums the amt cells through implicit conversion and renumbers sl_no from 1 in display order.
    ''' For example, amounts "200" and "350.5" give 550.5, and removing the middle of three rows
    ''' renumbers the last one as 2. An empty grid blanks the total.
    ''' </summary>
    Private Sub RefreshTotal()
        If grid_mat.Rows.Count = 0 Then
            txtTotal.Text = ""
            Exit Sub
        End If

        Dim sum As Double = 0

        For i As Integer = 0 To grid_mat.Rows.Count - 1

            sum += grid_mat.Rows(i).Cells("amt").Value
            grid_mat.Rows(i).Cells("sl_no").Value = i + 1
        Next
        txtTotal.Text = sum

    End Sub
    ''' <summary>
    ''' Lists purchases of type 20, the type Save writes, whose dates fall between dtfrom and dtto
    ''' inclusive, filtered to debit=1 rows. A DBNull supplier leaves its cell empty. The t_id cell
    ''' is read back by the click handler.
    ''' </summary>
    Private Sub FillGrillMatTrans()

        Dim trns As New class_trans
        Dim grd As DataGridView
        Dim tblTrans As DataTable

        tblTrans = trns.GetStockPurchase(" and t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and '" & Format(dtto.Value, "yyyy-MM-dd") & "' and    debit=1 and t_type=" & 20)

        grd = grid_mat_trans
        grd.Rows.Clear()
        For i As Integer = 0 To tblTrans.Rows.Count - 1
            Dim ro As Integer = grd.Rows().Add()
            grd.Rows(ro).Cells("dt").Value = tblTrans(i)("t_date")
            grd.Rows(ro).Cells("invoice").Value = tblTrans(i)("invoice_no")
            If Not IsDBNull(tblTrans(i)("supplier")) Then
                grd.Rows(ro).Cells("supplier").Value = tblTrans(i)("supplier")
            End If
            grd.Rows(ro).Cells("amount").Value = tblTrans(i)("amount")
            grd.Rows(ro).Cells("t_id").Value = tblTrans(i)("t_id")
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        FillGrillMatTrans()

    End Sub

    Private Sub grid_mat_trans_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_mat_trans.CellContentClick
        Dim txt As Object
        ' The Object value is converted implicitly to the Long parameter of fillDataForEdit.
        txt = grid_mat_trans.CurrentRow.Cells("t_id").Value
        fillDataForEdit(txt)
        ' fillDataForEdit fills the grid without totaling it, so the total is computed here.
        RefreshTotal()

    End Sub
    ''' <summary>
    ''' Rows come back ordered debit descending, so row 0 supplies the date and pay_mode and row 1
    ''' supplies the entity, invoice, supplier and cheque details. Checking the radio button first
    ''' runs UpadateVisiblity. The combo is then rebound to a single entry holding the stored bank
    ''' or supplier, so that entry is the one shown.
    ''' </summary>
    Private Sub fillDataForEdit(tid As Long)
        Dim trns As New class_trans
        Dim grd As DataGridView
        Dim tblTrans As DataTable
        Dim tblTMs As DataTable

        tblTMs = trns.GetStockPurchase(" and tm.t_id=" & tid & " order by debit desc")
        dtpurchase.Text = Format(tblTMs(0)("t_date"), "dd-MM-yyyy")
        If tblTMs(0)("pay_mode") = global1.payment_mode.bank Then
            radbank.Checked = True
            Dim BankDic As New Dictionary(Of String, String)
            ' Bank details are filled only when row 1 has an entity name.
            If Not IsDBNull(tblTMs(1)("ent_name")) Then
                BankDic.Add(tblTMs(1)("ent_id"), tblTMs(1)("ent_name"))
                cmbbank.DataSource = New BindingSource(BankDic, Nothing)
                cmbbank.DisplayMember = "Value"
                cmbbank.ValueMember = "Key"
                txtCequeNo.Text = tblTMs(1)("pay_ref")
                txtsupplier.Text = tblTMs(1)("supplier")
                txtInvoice.Text = tblTMs(1)("invoice_no")
            End If
        ElseIf tblTMs(0)("pay_mode") = global1.payment_mode.credit Then
            radcredit.Checked = True
            Dim ddd As New Dictionary(Of String, String)
            Dim supplierDic As New Dictionary(Of String, String)

            supplierDic.Add(tblTMs(1)("ent_id"), tblTMs(1)("ent_name"))
            cmbsupplier.DataSource = New BindingSource(supplierDic, Nothing)
            cmbsupplier.DisplayMember = "Value"
            cmbsupplier.ValueMember = "Key"
            txtInvoice.Text = tblTMs(1)("invoice_no")

        ElseIf tblTMs(0)("pay_mode") = global1.payment_mode.cash Then
            radcash.Checked = True
            txtsupplier.Text = tblTMs(1)("supplier")
            txtInvoice.Text = tblTMs(1)("invoice_no")

        End If

        ' txtTid is set here, which puts the form into edit mode. The line grid is replaced only
        ' when item rows exist; otherwise the earlier lines stay.
        tblTrans = trns.GetStockTransValues(tid)
        txtTid.Text = tid
        If tblTrans.Rows.Count > 0 Then
            grid_mat.Rows.Clear()
            For i As Integer = 0 To tblTrans.Rows.Count - 1
                Dim ro As Integer = grid_mat.Rows.Add()
                grid_mat.Rows(ro).Cells("sl_no").Value = i + 1
                grid_mat.Rows(ro).Cells("item_name").Value = tblTrans(i)("item_name")
                grid_mat.Rows(ro).Cells("item_id").Value = tblTrans(i)("item_id")
                grid_mat.Rows(ro).Cells("unit").Value = tblTrans(i)("unit")
                grid_mat.Rows(ro).Cells("qty").Value = tblTrans(i)("qty")
                grid_mat.Rows(ro).Cells("amt").Value = tblTrans(i)("amt")

            Next

        End If

    End Sub

    ''' <summary>
    ''' Clicking reloads the full supplier list, replacing the single entry set by fillDataForEdit.
    ''' </summary>
    Private Sub cmbsupplier_Click(sender As Object, e As EventArgs) Handles cmbsupplier.Click
        Dim tbl As DataTable
        Dim gnl As New Brivaria.class_general
        Dim supp As New Brivaria.class_entity

        tbl = supp.GetLiveEntities(7)
        gnl.fillCombo(cmbsupplier, tbl, "ent_name", "ent_id", 0)
    End Sub

    Private Sub cmbsupplier_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsupplier.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking reloads the full bank list (entity code 2), replacing any single loaded entry.
    ''' </summary>
    Private Sub cmbbank_Click(sender As Object, e As EventArgs) Handles cmbbank.Click
        Dim tbl As DataTable
        Dim supp As New Brivaria.class_entity

        tbl = supp.GetLiveEntities(2)
        Dim gnl As New Brivaria.class_general
        gnl.fillCombo(cmbbank, tbl, "ent_name", "ent_id", 0)
    End Sub

    Private Sub cmbbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbank.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Recomputes the total whenever a cell's state changes, so edited amounts are totaled before
    ''' Save reads txtTotal.
    ''' </summary>
    Private Sub grid_mat_CellStateChanged(sender As Object, e As DataGridViewCellStateChangedEventArgs) Handles grid_mat.CellStateChanged
        RefreshTotal()


    End Sub

    ''' <summary>
    ''' Edits the loaded transaction after confirmation, using the same validation and Save as a new
    ''' purchase. Save then passes old_tid because txtTid is filled.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If txtTid.Text = "" Then

            MsgBox("Nothing to Edit")
            Exit Sub
        End If

        If MsgBox("Are you sure to  EDIT this transaction...?", vbYesNo) = vbNo Then
            Exit Sub
        End If


        msg = validateValues()
        If msg <> "" Then
            MsgBox(msg)
            msg = ""
            Exit Sub
        End If

        Save()
        If Not saved Then Exit Sub
        Deepclear()
        FillGrillMatTrans()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Deepclear()
    End Sub

    ''' <summary>
    ''' Deletes by passing the loaded id and status code 91 to UpadateTmasterStatus. The list is
    ''' reloaded and the form cleared only when that call succeeds.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If txtTid.Text = "" Then
            MsgBox("Nothing to delete.....")
            Exit Sub
        End If
        If MsgBox("are you sure to delete this transaction....?", vbYesNo) = vbNo Then
            Exit Sub
        End If
        Dim trans As New class_trans
        If trans.UpadateTmasterStatus(Val(txtTid.Text), 91) Then
            MsgBox("Deleted ")
            FillGrillMatTrans()
            Deepclear()
        Else
            MsgBox("Error")
        End If

    End Sub



End Class
