''' <summary>
''' Records a miscellaneous income receipt as a two-row debit/credit transaction. It also lists
''' saved receipts for a date range, reloads one for editing, reprinting or deletion, and prints a
''' receipt whose layout and paper size depend on the global temple_id. On save, btnsave_Click
''' validates the form, Save writes the transaction, its payee name and a "C" receipt number inside
''' one database transaction, and the user may then print. PrintReceipt loads the credit row into
''' the shared field out, and the PrintPage handler's layout methods read row 0 of it, so out must
''' be filled before any print or preview. lbltid holds the id of the loaded transaction and decides
''' whether the form is in SAVE or EDIT mode.
''' </summary>
Public Class Other_income
    ''' <summary>
    ''' Shared drawing helper used by every layout method except Receipt_Ixveto, which declares its
    ''' own local instance.
    ''' </summary>
    Dim prnt As New printClass
    Dim prn As New Printing.PrintDocument
    ''' <summary>
    ''' The credit row of the transaction being printed. PrintReceipt fills it and every layout
    ''' method reads out(0), so it must not be empty when a page is rendered.
    ''' </summary>
    Dim out As DataTable
    ''' <summary>
    ''' One PaperSize reused for every print. PrintReceipt overwrites its Height and Width
    ''' (hundredths of an inch) for each temple before assigning it to the document's page settings.
    ''' </summary>
    Dim psz As New Printing.PaperSize
    ''' <summary>
    ''' Sets up printing before the document is attached to the preview, then fills the last-receipt
    ''' label, the main-account combo and the grid, and focuses the payee name box.
    ''' </summary>
    Private Sub Other_income_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pages reach the printer through a bitmap; the preview swaps in its own controller.
        PrintDocument1.PrintController = New printClass.PagePrintController
        ' Mono's preview dialog has a ToolBar, not a ToolStrip, in that place.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
        ' Builds a replacement print button that reuses the toolbar's first image. Removing item 0
        ' and inserting this button sends the preview's print action through
        ' PrintPreview_PrintClick, which opens a print dialog first.
        Dim btnp As New ToolStripButton
        btnp.Image = DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
        btnp.ToolTipText = "Print"
        btnp.DisplayStyle = ToolStripItemDisplayStyle.Image
        AddHandler btnp.Click, AddressOf PrintPreview_PrintClick
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, DirectCast(btnp, System.Windows.Forms.ToolStripItem))
        Else
            ' On the other toolbar kind, the same swap is delegated to the printClass helper, with
            ' the same click handler.
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        PrintPreviewDialog1.Document = PrintDocument1

        ' With OriginAtMargins off, page coordinates start at the page's printable top-left, so
        ' the fixed x/y values in the layout methods are not shifted by the margins.
        PrintDocument1.OriginAtMargins = False
        Dim vzp As New class_vazhipadu
        lblrpt.Visible = True
        ' Must run after lblrpt is made visible, because it only sets the label text.
        updateLastRpt()
        fillMainAc()
        fillGrid()
        tbname.Select()
    End Sub
    ''' <summary>
    ''' Loads the income heads under the selected main account. It depends on cbmainac already
    ''' holding a value, so callers check that a main account is chosen first.
    ''' </summary>
    Private Sub Fillincome()
        Dim gen As New class_general
        Dim incomedt As DataTable = gen.GetAccCodes(CStr(cbmainac.SelectedValue))
        gen.fillCombo(cbincome, incomedt, "acc_name", "acc_code", 0)
    End Sub
    Private Sub fillMainAc()
        Dim gen As New class_general
        ' Only the main account codes in this comma-separated list are offered as income groups.
        Dim mdt As DataTable = gen.GetMainAccCodes("52, 21,13")
        gen.fillCombo(cbmainac, mdt, "main_name", "main_code", 0)
    End Sub
    ''' <summary>
    ''' Fills the payee combo with entities of type PAYEE and preselects entid. The default 0 is
    ''' passed straight to fillCombo, as the other combos do.
    ''' </summary>
    Private Sub fillpayee(Optional ByVal entid As Long = 0)
        Dim gen As New class_general
        Dim ent As New class_entity
        Dim payeedt As DataTable = ent.GetEntities(" and ett.type_name='PAYEE'")
        gen.fillCombo(cmb_payee, payeedt, "ent_name", "ent_id", entid)
    End Sub

    ''' <summary>
    ''' Each payment-mode handler shows or hides the reference box (lblx/tbtype) and the bank combo.
    ''' It relabels the reference to match the message validateEntries gives when that box is empty.
    ''' </summary>
    Private Sub rbupi_CheckedChanged(sender As Object, e As EventArgs) Handles rbupi.CheckedChanged
        If rbupi.Checked = True Then
            lblx.Visible = True
            lblx.Text = "Phone No."
            tbtype.Visible = True
            lbbank.Visible = True
            cbbank.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Cheque needs a number but no bank, and it also shows the button that switches the payee
    ''' between free text and the list.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheque.CheckedChanged
        If rbcheque.Checked = True Then
            lblx.Text = "Cheque No."
            lblx.Visible = True
            tbtype.Visible = True
            lbbank.Visible = False
            cbbank.Visible = False
            btn_payee.Visible = True
        End If
    End Sub

    Private Sub rbcard_CheckedChanged(sender As Object, e As EventArgs) Handles rbcard.CheckedChanged
        If rbcard.Checked = True Then
            lblx.Text = "Card No."
            lblx.Visible = True
            tbtype.Visible = True
            cbbank.Visible = True
            lbbank.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Cash needs no reference or bank, so all of those fields are hidden, and validateEntries
    ''' checks neither of them for cash.
    ''' </summary>
    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        If rbcash.Checked = True Then
            lblx.Visible = False
            tbtype.Visible = False
            lbbank.Visible = False
            cbbank.Visible = False
        End If
    End Sub

    Private Sub rbbank_CheckedChanged(sender As Object, e As EventArgs) Handles rbbank.CheckedChanged
        If rbbank.Checked = True Then
            lbbank.Visible = True
            cbbank.Visible = True
            lblx.Visible = True
            lblx.Text = "Ref."
            tbtype.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other mode handlers, this one applies its settings without testing
    ''' rbonline.Checked.
    ''' </summary>
    Private Sub rbonline_CheckedChanged(sender As Object, e As EventArgs) Handles rbonline.CheckedChanged
        cbbank.Visible = True
        lbbank.Visible = True
        lblx.Visible = True
        lblx.Text = "Ref."
        tbtype.Visible = True
    End Sub

    ''' <summary>
    ''' In SAVE mode, a form that still holds a loaded transaction (lbltid not empty and not "X") is
    ''' refused, so an old record is not saved again as a new one. In EDIT mode it goes on, and Save
    ''' passes lbltid on as old_tid.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        If btnsave.Text = "SAVE" Then
            If lbltid.Text <> "" And lbltid.Text <> "X" Then
                MsgBox("Please press clear button and re-try")
                Exit Sub
            End If
        End If
        If validateEntries() Then
            Dim tid As Integer
            ' Save returns the new transaction id after commit, or -1 after a rollback.
            tid = Save()
            If tid < 1 Then
                MsgBox("Error..")
                Exit Sub
            End If
            Dim ans As MsgBoxResult
            ans = MsgBox("Do you want to print receipt.?", MsgBoxStyle.YesNo)
            If ans = MsgBoxResult.No Then
                MsgBox("Success...")
            Else
                ' Printing reloads the saved transaction from the database through PrintReceipt
                ' rather than using the form values.
                PrintReceipt(tid)

            End If
            ' The order matters: the form is reset, the grid is refreshed so the new receipt
            ' appears, and the label shows the receipt number just issued.
            clear()
            fillGrid()
            updateLastRpt()
        End If
    End Sub

    ''' <summary>
    ''' Builds a class_trans with one debit row for where the money came in and one credit row for
    ''' the income head, both for the same amount. In each row the last field is the debit flag (1 =
    ''' debit, 0 = credit), the flag fillGrid and PrintReceipt later filter on. For example, cash
    ''' 500 gives ("101001","0",500,1) and (income code, payee id, 500, 0).
    ''' </summary>
    Private Function Save() As Integer
        Dim atrans As New class_trans
        atrans.t_type = 4
        atrans.t_date = dtincome.Text
        atrans.created_at = Now
        ' Val gives 0 for an empty or "X" lbltid, so a new entry passes 0 and an edit passes the
        ' loaded id to TransSave.
        atrans.old_tid = Val(lbltid.Text)
        atrans.description = tbdescri.Text
        ' Cash and cheque debit account 101001 with sub code "0". Bank, card, online and UPI debit
        ' 102001 with the chosen bank entity as sub code, which is how FillValuesForEdit later
        ' spots a bank receipt (main_code "102").
        If rbcash.Checked Then
            atrans.arrayTrans.Rows.Add("101001", "0",
                              Val(tbamt.Text), 1)

            atrans.pay_mod = payment_mode.cash
            atrans.pay_ref = "NA"
        ElseIf rbcheque.Checked Then
            atrans.arrayTrans.Rows.Add("101001", "0",
                              Val(tbamt.Text), 1)
            atrans.pay_mod = payment_mode.cheque
            atrans.pay_ref = tbtype.Text

        ElseIf rbbank.Checked Then
            atrans.arrayTrans.Rows.Add("102001", cbbank.SelectedValue,
                              Val(tbamt.Text), 1)
            atrans.pay_mod = payment_mode.bank
            atrans.pay_ref = tbtype.Text

        ElseIf rbcard.Checked Then
            atrans.arrayTrans.Rows.Add("102001", cbbank.SelectedValue,
                              Val(tbamt.Text), 1)
            atrans.pay_mod = payment_mode.card
            atrans.pay_ref = tbtype.Text

        ElseIf rbonline.Checked Then
            atrans.arrayTrans.Rows.Add("102001", cbbank.SelectedValue,
                              Val(tbamt.Text), 1)
            atrans.pay_mod = payment_mode.online
            atrans.pay_ref = tbtype.Text

        ElseIf rbupi.Checked Then
            atrans.arrayTrans.Rows.Add("102001", cbbank.SelectedValue,
                              Val(tbamt.Text), 1)

            atrans.pay_mod = payment_mode.upi
            atrans.pay_ref = tbtype.Text

        End If
        ' The payee goes on the credit row. With the list active it is the entity id and its
        ' display name; otherwise the id is "0" and the typed name is kept only in
        ' other_income_details.
        Dim ent_id As String = "0"
        Dim entname As String = ""
        If cmb_payee.Enabled = True Then
            ent_id = cmb_payee.SelectedValue
            entname = cmb_payee.Text
        Else
            ent_id = "0"
            entname = tbname.Text
        End If
        atrans.arrayTrans.Rows.Add(cbincome.SelectedValue, ent_id,
                              Val(tbamt.Text), 0)

        ' Every write from here to the commit is in one database transaction. Each failure rolls
        ' back and returns -1, so the transaction rows, the details row and the receipt number are
        ' never left half written.
        oDb.transbegin()
        If atrans.TransSave() = False Then
            oDb.transrollback()
            MsgBox("Error")
            Return -1
        End If
        ' atrans.t_id is set by TransSave. Single quotes in the name are doubled so the literal
        ' stays intact, and the N prefix marks it as a Unicode string.
        Dim str As String = "insert into other_income_details values(" & atrans.t_id & " ,N'" & Replace(entname, "'", "''") & "')"
        If oDb.execqry(str) < 0 Then
            oDb.transrollback()
            MsgBox("Error")
            Return -1
        End If
        Dim ntid As Long = atrans.t_id
        ' Issues a receipt of type "C" for the transaction, the same prefix the grid, the
        ' last-receipt label and the printed receipts show. A return of 0 means failure.
        If atrans.CreateReceipt(ntid, "C", 0) = 0 Then
            oDb.transrollback()
            Return -1
        End If
        oDb.transcommit()
        Return ntid

    End Function
    ''' <summary>
    ''' Gathers every problem into one message instead of stopping at the first. A bank
    ''' SelectedValue of 0 counts as no bank chosen. An empty amount gets both "Enter Amount" and
    ''' the numeric message, because IsNumeric("") is False. For example, amount "abc" with cash and
    ''' a description gives only the numeric message, clears the box and returns False.
    ''' </summary>
    Private Function validateEntries() As Boolean
        Dim msg As String = ""
        If rbbank.Checked Then
            If cbbank.SelectedValue = 0 Then
                msg = "Please Select Bank"
            End If
            If tbtype.Text = "" Then
                msg = msg & vbCrLf & "Please Fill Reference"
            End If
        End If
        If rbcard.Checked Then
            If cbbank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbtype.Text = "" Then
                msg = msg & vbCrLf & "Please Fill Card No."
            End If
        End If
        If rbcheque.Checked = True Then
            If tbtype.Text = "" Then
                msg = msg & vbCrLf & "Please Fill Cheque No."
            End If
        End If
        If rbonline.Checked Then
            If cbbank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbtype.Text = "" Then
                msg = msg & vbCrLf & "Please Fill Ref No."
            End If
        End If
        If rbupi.Checked Then
            If cbbank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbtype.Text = "" Then
                msg = msg & vbCrLf & "Please Fill Phone No."
            End If
        End If
        If tbdescri.Text = "" Then
            msg = msg & vbCrLf & "Please Enter Description"
        End If
        If tbamt.Text = "" Then
            msg = msg & vbCrLf & "Enter Amount"
        End If

        If IsNumeric(tbamt.Text) = False Then
            msg = msg & vbCrLf & "Amount Column Should be Numeric"
            ' The bad amount is cleared so the user must type it again before the next save.
            tbamt.Text = ""
        End If
        If msg <> "" Then
            MsgBox(msg)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills the bank combo from GetLiveEntities("2"), showing ent_name and using ent_id as the
    ''' value that Save stores as the debit row's sub code.
    ''' </summary>
    Private Sub Fillbank()
        Dim ent As New class_entity
        Dim bankdt As DataTable = ent.GetLiveEntities(CStr(2))
        Dim gen As New class_general
        gen.fillCombo(cbbank, bankdt, "ent_name", "ent_id", 0)

    End Sub

    ''' <summary>
    ''' The bank list is loaded on each click rather than at form load. This also replaces the
    ''' single-bank binding FillValuesForEdit sets when showing a saved receipt.
    ''' </summary>
    Private Sub cbbank_Click(sender As Object, e As EventArgs) Handles cbbank.Click
        Fillbank()
    End Sub

    Private Sub cbbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbank.SelectedIndexChanged

    End Sub

    Private Sub cbincome_Click(sender As Object, e As EventArgs) Handles cbincome.Click
        ' Heads are loaded only once a main account with a positive value is chosen, since
        ' Fillincome filters on that value.
        If cbmainac.SelectedValue > 0 Then
            Fillincome()
        End If
    End Sub

    Private Sub cbincome_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbincome.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each click reloads the main accounts. This also replaces the single-entry binding that
    ''' FillValuesForEdit puts in place.
    ''' </summary>
    Private Sub cbmainac_Click(sender As Object, e As EventArgs) Handles cbmainac.Click
        fillMainAc()
    End Sub

    Private Sub cbmainac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbmainac.SelectedIndexChanged
        ' The entry at index 0 does not load heads; any later selection refreshes cbincome for
        ' that group.
        If cbmainac.SelectedIndex > 0 Then
            Fillincome()
        End If
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub btnclear_Click(sender As Object, e As EventArgs) Handles btnclear.Click
        clear()
    End Sub
    ''' <summary>
    ''' Returns the form to new-entry state. Checking rbcash fires its handler, which hides the
    ''' reference and bank fields. Emptying lbltid and setting the button to SAVE is what lets
    ''' btnsave_Click accept a new receipt again. The payee list or free-text choice is left as it
    ''' is.
    ''' </summary>
    Private Sub clear()
        rbcash.Checked = True
        tbname.Text = ""
        tbamt.Text = ""
        tbdescri.Text = ""
        tbtype.Text = ""
        lbltid.Text = ""
        btnsave.Text = "SAVE"
        dtincome.Enabled = True
    End Sub

    ''' <summary>
    ''' Lists receipts dated between dtfrom and dtto, inclusive, with dates sent as yyyy-MM-dd. Only
    ''' debit rows (debit=1) are read, so each transaction appears once even though it has two rows.
    ''' Each grid row keeps the transaction id in the tid cell for CellClick.
    ''' </summary>
    Private Sub fillGrid()
        Dim ct As New class_trans
        gridOtherIncome.Rows.Clear()
        Dim griddt As DataTable = ct.GetOtherIncomeDetails(" and " _
                            & " t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") _
                            & "' and '" & Format(dtto.Value, "yyyy-MM-dd") _
                               & "' and debit=1")
        If griddt.Rows.Count = 0 Then Exit Sub
        Dim row As Integer
        For i As Integer = 0 To griddt.Rows.Count - 1
            row = gridOtherIncome.Rows.Add()
            gridOtherIncome.Rows(row).Cells("dt").Value = Format(griddt(i)("t_date"), "dd-MM-yyyy")
            ' The receipt number is shown with the same "C " prefix the printed receipts use, e.g.
            ' rpt_no 57 shows as "C 57".
            gridOtherIncome.Rows(row).Cells("rpt").Value = "C " & griddt(i)("rpt_no")
            gridOtherIncome.Rows(row).Cells("ent_name").Value = griddt(i)("payee")
            gridOtherIncome.Rows(row).Cells("amt").Value = griddt(i)("amount")
            gridOtherIncome.Rows(row).Cells("tid").Value = griddt(i)("t_id")
        Next
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        fillGrid()
    End Sub
    ''' <summary>
    ''' Shows the latest receipt number of type cmt_id &amp; "-C". For example, if cmt_id is 3 and
    ''' the last such receipt is 57, the label reads "3-C 57".
    ''' </summary>
    Private Sub updateLastRpt()
        Dim vz As New class_vazhipadu
        lblrpt.Text = cmt_id & "-C " & vz.GetLastUserReceipt(" and r_type='" & cmt_id & "-C" & "'")
    End Sub

    Private Sub gridOtherIncome_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridOtherIncome.CellClick
        If gridOtherIncome.Rows.Count = 0 Then Exit Sub
        ' Takes the id from the current row's tid cell, which fillGrid filled, and loads that
        ' transaction for editing or reprinting.
        Dim tid As Object = gridOtherIncome.CurrentRow.Cells("tid").Value
        FillValuesForEdit(tid)
    End Sub
    ''' <summary>
    ''' Fills the form from both rows of one transaction. Row 0 supplies the shared fields (id,
    ''' amount, description, payee, date). The loop then sorts the rows by side, and pay_mode
    ''' finally picks the exact payment radio. A card receipt, for example, has a debit row under
    ''' main 102, so the loop first checks rbbank, and then pay_mode switches to rbcard and restores
    ''' the card number.
    ''' </summary>
    Private Sub FillValuesForEdit(ByVal tid As Long)
        Dim ct As New class_trans
        Dim dt As DataTable = ct.GetOtherIncomeDetails(" and tm.t_id=" & tid)
        lbltid.Text = dt(0)("t_id")
        tbamt.Text = dt(0)("amount")
        tbdescri.Text = dt(0)("description")
        tbname.Text = dt(0)("payee")
        dtincome.Value = dt(0)("t_date")

        Dim dict1 As New Dictionary(Of String, String)
        Dim dict2 As New Dictionary(Of String, String)
        Dim dict3 As New Dictionary(Of String, String)
        Dim ent_id As Integer = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            ' On the credit row, the main account and income head combos are bound to one-entry
            ' dictionaries holding just the saved values, so they show correctly without reloading
            ' the full lists. The row's sub_code is the payee entity id (0 for a typed name).
            If dt(i)("debit") = 0 Then
                dict3.Add(dt(i)("main_code"), dt(i)("main_name"))
                cbmainac.DataSource = New BindingSource(dict3, Nothing)
                cbmainac.DisplayMember = "Value"
                cbmainac.ValueMember = "Key"
                dict1.Add(dt(i)("acc_code"), dt(i)("acc_name"))
                cbincome.DataSource = New BindingSource(dict1, Nothing)
                cbincome.DisplayMember = "Value"
                cbincome.ValueMember = "Key"
                ent_id = dt(i)("sub_code")
            ElseIf dt(i)("main_code") = "102" Then
                ' The old binding is removed before the bank combo is rebound to a dictionary
                ' holding only the saved bank.
                cbbank.DataSource = Nothing
                rbbank.Checked = True
                dict2.Add(dt(i)("sub_code"), dt(i)("ent_name"))
                cbbank.DataSource = New BindingSource(dict2, Nothing)
                cbbank.DisplayMember = "Value"
                cbbank.ValueMember = "Key"
            Else
                rbcash.Checked = True
            End If
        Next
        ' A saved entity id switches the payee to the list view with that entity preselected.
        ' Otherwise the free-text box is shown with the stored name.
        If ent_id > 0 Then
            tbname.Enabled = False
            tbname.Visible = False
            cmb_payee.Enabled = True
            cmb_payee.Visible = True
            fillpayee(ent_id)
        Else
            cmb_payee.Enabled = False
            cmb_payee.Visible = False
            tbname.Enabled = True
            tbname.Visible = True
            tbname.Text = dt(0)("payee")
        End If
        ' Cash is not listed because the loop has already checked rbcash for a non-bank debit row.
        ' Setting each radio fires its handler, which shows the matching reference field before
        ' tbtype is filled.
        If dt(0)("pay_mode") = payment_mode.cheque Then
            rbcheque.Checked = True
            tbtype.Text = dt(0)("pay_ref")
        ElseIf dt(0)("pay_mode") = payment_mode.bank Then
            rbbank.Checked = True
            tbtype.Text = dt(0)("pay_ref")
        ElseIf dt(0)("pay_mode") = payment_mode.card Then
            rbcard.Checked = True
            tbtype.Text = dt(0)("pay_ref")
        ElseIf dt(0)("pay_mode") = payment_mode.online Then
            rbonline.Checked = True
            tbtype.Text = dt(0)("pay_ref")
        ElseIf dt(0)("pay_mode") = payment_mode.upi Then
            rbupi.Checked = True
            tbtype.Text = dt(0)("pay_ref")
        End If
        ' A loaded record puts the form in EDIT mode and locks the date, so btnsave_Click passes
        ' the id as old_tid instead of refusing.
        If lbltid.Text <> "" Then
            btnsave.Text = "EDIT"
            dtincome.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Chooses the receipt layout by the global temple_id: 16, 4, 15, 19 and 20 have their own, and
    ''' every other id, including 12 and 17, gets GeneralReceipt. All layouts read the out table
    ''' PrintReceipt loaded.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If temple_id = 16 Then
            Receipt_Ixveto(e)
            Exit Sub
        End If
        If temple_id = 4 Then
            Receiptdralefen(e)
            Exit Sub
        End If
        If temple_id = 15 Then
            ReceiptBelvoro(e)
            Exit Sub
        End If
        If temple_id = 19 Then
            ReceiptPellador(e)
            Exit Sub
        End If
        If temple_id = 20 Then
            ReceiptTaltador(e)
            Exit Sub
        End If
        GeneralReceipt(e)
    End Sub
    ''' <summary>
    ''' Fixed-position layout for paper 600 wide and 400 tall. With lv starting at 110, the date
    ''' prints at y 100, the receipt number at 120, the payee, head and amount at 170, the
    ''' description at 220, and the payment mode at 290. The amount in words and the total sit at a
    ''' fixed y of 335 (v + 5), whatever lv has reached.
    ''' </summary>
    Private Sub Receipt_Ixveto(ByVal e As Object)
        Using g As Graphics = e.Graphics
            Dim prnt As New printClass
            Const h As Integer = 80
            Const v As Integer = 330
            Const M As Integer = 0
            Dim b As String = "bold"
            Dim r As String = "regular"
            Dim ar As String = "right"
            Dim al As String = "left"
            Dim t As String = "AnjaliOldLipi"
            Dim lv As Integer
            lv = 80 + 30
            Dim pmod As String = ""
            ' Builds the payment-mode line from pay_mode and pay_ref. It stays empty only when
            ' pay_mode matches none of the six modes, and then the mode line is skipped.
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            prnt.WriteString(g, M + 375, lv - 10, 100, 20,
                       t, 10, b, ar, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            prnt.WriteString(g, M + 400, lv + 10, 200, 20,
                       t, 10, b, al, "C :" & out(0)("rpt_no"), "black")
            lv = lv + 60
            prnt.WriteString(g, M + 20, lv, 250, 25,
                       t, 12, r, al, " Mr/Mrs " + out(0)("payee"), "black")
            prnt.WriteString(g, M + 235, lv, 225, 40,
                       t, 12, r, al, out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            prnt.WriteString(g, M + 380, lv, 100, 40,
                       t, 12, r, ar, out(0)("amount"), "black")
            prnt.WriteString(g, M + 50, lv + 50, 400, 120,
                       t, 12, r, al, out(0)("description"), "black")
            lv = lv + 120
            If pmod <> "" Then
                ' This call and the ones like it pass a number where the other calls pass a font
                ' name, so they use a different WriteString overload from the shared print class.
                prnt.WriteString(g, M + 20, lv, 150, 30,
                    12, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(g, M + 120, lv, 600, 30,
                        12, 10, "r", "left", pmod, "black")
                lv = lv + 40
            End If
            lv = lv + 40


            prnt.WriteString(g, M + 10, v + 5, 500, 30,
                    12, 10, "r", "left", "(Rupees" + AmountInWords(out(0)("amount"), Nothing, Nothing) + " only)", "black")
            prnt.WriteString(g, M + 380, v + 5, 100, 25,
                       t, 12, r, ar, out(0)("amount"), "black")
        End Using
    End Sub
    ''' <summary>
    ''' Layout for temple 4 on paper 800 by 400. Starting from v = 30, the receipt number and date
    ''' print at y 90, the underlined title at 120, the payee and head at 160, the description and
    ''' amount at 200, and the mode line at 250. The amount in words then prints at 330 when a mode
    ''' line was printed.
    ''' </summary>
    Private Sub Receiptdralefen(ByVal e As Object)
        Using g As Graphics = e.Graphics
            Dim f As String = "AnjaliOldlipi"
            Dim v As Integer = 30
            Dim h As Integer = 30
            Dim gen As New class_general
            Dim pmod As String = ""
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            Dim a As DataTable = out
            prnt.WriteString(g, h + 120, v + 60, 300, 30,
                       f, 10, "r", "left", "C " & out(0)("rpt_no"), "black")
            prnt.WriteString(g, h + 530, v + 60, 150, 30,
                       f, 10, "r", "left", Format(out(0)("t_date"), "dd-MM-yyyy"), "black")

            v = v + 90
            prnt.WriteString(g, 0, v, 500, 30,
                       f, 12, "r", "center", "Miscellaneous Receipt", "Blue")
            prnt.Drline(g, h + 100, v + 15, 350, v + 15)
            v = v + 40
            prnt.WriteString(g, h + 0, v, 200, 30,
                       f, 10, "r", "left", " Mr/Mrs " + out(0)("payee"), "black")
            prnt.WriteString(g, h + 200, v, 300, 30,
                       f, 10, "r", "left", out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            v = v + 20
            v = v + 20
            prnt.WriteString(g, h + 200, v, 300, 30,
                       f, 10, "r", "left", out(0)("description"), "black")
            prnt.WriteString(g, h + 530, v, 100, 30,
                       f, 10, "r", "right", out(0)("amount"), "black")
            v = v + 50
            If pmod <> "" Then
                prnt.WriteString(g, h + 0, v, 150, 30,
                    f, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(g, h + 100, v, 600, 30,
                        f, 10, "r", "left", pmod, "black")
                v = v + 40
            End If

            ' The amount in words and the total print only when temple_id is not 12, moved down 20
            ' more than the running position.
            If temple_id <> 12 Then
                v = v + 20
                prnt.WriteString(g, h + 0, v + 20, 450, 30,
                    f, 10, "r", "right", "(Rupees" + AmountInWords(out(0)("amount"), Nothing, Nothing) + " only)", "black")
                prnt.WriteString(g, h + 530, v + 18, 100, 30,
                    f, 10, "r", "right", out(0)("amount"), "black")

            End If
        End Using
    End Sub
    ''' <summary>
    ''' Layout for temple 15. It matches Receiptdralefen except that the receipt number and date
    ''' print at y 70, the amount column is at x 555, and the closing amount in words prints at the
    ''' running position (290 after a mode line) with the total 15 lower.
    ''' </summary>
    Private Sub ReceiptBelvoro(ByVal e As Object)
        Using graph As Graphics = e.Graphics
            Dim fonttype As String = "AnjaliOldlipi"
            Dim vs As Integer = 30
            Dim hr As Integer = 30
            Dim gen As New class_general
            Dim pmod As String = ""
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            Dim a As DataTable = out
            prnt.WriteString(graph, hr + 120, vs + 40, 300, 30,
                       fonttype, 10, "r", "left", "C " & out(0)("rpt_no"), "black")
            prnt.WriteString(graph, hr + 530, vs + 40, 150, 30,
                       fonttype, 10, "r", "left", Format(out(0)("t_date"), "dd-MM-yyyy"), "black")

            vs = vs + 90
            prnt.WriteString(graph, 0, vs, 500, 30,
                       fonttype, 12, "r", "center", "Miscellaneous Receipt", "Blue")
            prnt.Drline(graph, hr + 100, vs + 15, 350, vs + 15)
            vs = vs + 40
            prnt.WriteString(graph, hr + 0, vs, 200, 30,
                       fonttype, 10, "r", "left", " Mr/Mrs " + out(0)("payee"), "black")
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            vs = vs + 20
            vs = vs + 20
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("description"), "black")
            prnt.WriteString(graph, hr + 525, vs, 100, 30,
                       fonttype, 10, "r", "right", out(0)("amount"), "black")
            vs = vs + 50
            If pmod <> "" Then
                prnt.WriteString(graph, hr + 0, vs, 150, 30,
                    fonttype, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(graph, hr + 100, vs, 600, 30,
                        fonttype, 10, "r", "left", pmod, "black")
                vs = vs + 40
            End If

            If temple_id <> 12 Then
                vs = vs + 10
                prnt.WriteString(graph, hr + 0, vs - 10, 450, 30,
                    fonttype, 10, "r", "right", "(Rupees" + AmountInWords(out(0)("amount"), Nothing, Nothing) + " only)", "black")
                prnt.WriteString(graph, hr + 525, vs + 5, 100, 30,
                    fonttype, 10, "r", "right", out(0)("amount"), "black")
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Layout for temple 19. It matches ReceiptBelvoro except that the receipt number prints higher
    ''' than the date (y 40 against 70) and the closing total sits 20 below the amount in words.
    ''' </summary>
    Private Sub ReceiptPellador(ByVal e As Object)
        Using graph As Graphics = e.Graphics
            Dim fonttype As String = "AnjaliOldlipi"
            Dim vs As Integer = 30
            Dim hr As Integer = 30
            Dim gen As New class_general
            Dim pmod As String = ""
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            Dim a As DataTable = out
            prnt.WriteString(graph, hr + 120, vs + 10, 300, 30,
                       fonttype, 10, "r", "left", "C " & out(0)("rpt_no"), "black")

            prnt.WriteString(graph, hr + 530, vs + 40, 150, 30,
                       fonttype, 10, "r", "left", Format(out(0)("t_date"), "dd-MM-yyyy"), "black")
            vs = vs + 90
            prnt.WriteString(graph, 0, vs, 500, 30,
                       fonttype, 12, "r", "center", "Miscellaneous Receipt", "Blue")
            prnt.Drline(graph, hr + 100, vs + 15, 350, vs + 15)
            vs = vs + 40
            prnt.WriteString(graph, hr + 0, vs, 200, 30,
                       fonttype, 10, "r", "left", " Mr/Mrs " + out(0)("payee"), "black")
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            vs = vs + 20
            vs = vs + 20
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("description"), "black")
            prnt.WriteString(graph, hr + 525, vs, 100, 30,
                       fonttype, 10, "r", "right", out(0)("amount"), "black")
            vs = vs + 50
            If pmod <> "" Then
                prnt.WriteString(graph, hr + 0, vs, 150, 30,
                    fonttype, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(graph, hr + 100, vs, 600, 30,
                        fonttype, 10, "r", "left", pmod, "black")
                vs = vs + 40
            End If

            If temple_id <> 12 Then
                vs = vs + 10
                prnt.WriteString(graph, hr + 0, vs - 10, 450, 30,
                    fonttype, 10, "r", "right", "(Rupees" + AmountInWords(out(0)("amount"), Nothing, Nothing) + " only)", "black")
                prnt.WriteString(graph, hr + 525, vs + 10, 100, 30,
                    fonttype, 10, "r", "right", out(0)("amount"), "black")
            End If
        End Using
    End Sub
    Private Sub ReceiptTaltador(ByVal e As Object)
        Using graph As Graphics = e.Graphics
            Dim fonttype As String = "AnjaliOldlipi"
            Dim vs As Integer = 50
            Dim hr As Integer = 30
            Dim gen As New class_general
            Dim pmod As String = ""
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            Dim a As DataTable = out
            prnt.WriteString(graph, hr + 50, vs + 40, 300, 30,
                       fonttype, 10, "r", "left", "C " & out(0)("rpt_no"), "black")

            prnt.WriteString(graph, hr + 530, vs + 40, 150, 30,
                       fonttype, 10, "r", "left", Format(out(0)("t_date"), "dd-MM-yyyy"), "black")
            vs = vs + 90
            prnt.WriteString(graph, 0, vs, 500, 30,
                       fonttype, 12, "r", "center", "Miscellaneous Receipt", "Blue")
            prnt.Drline(graph, hr + 100, vs + 15, 350, vs + 15)
            vs = vs + 40
            prnt.WriteString(graph, hr + 0, vs, 200, 30,
                       fonttype, 10, "r", "left", " Mr/Mrs " + out(0)("payee"), "black")
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            vs = vs + 20
            vs = vs + 20
            prnt.WriteString(graph, hr + 200, vs, 300, 30,
                       fonttype, 10, "r", "left", out(0)("description"), "black")
            prnt.WriteString(graph, hr + 525, vs, 100, 30,
                       fonttype, 10, "r", "right", out(0)("amount"), "black")
            vs = vs + 50
            If pmod <> "" Then
                prnt.WriteString(graph, hr + 0, vs, 150, 30,
                    fonttype, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(graph, hr + 100, vs, 600, 30,
                        fonttype, 10, "r", "left", pmod, "black")
                vs = vs + 40
            End If

            If temple_id <> 12 Then
                vs = vs
                prnt.WriteString(graph, hr + 0, vs - 5, 450, 30,
                    fonttype, 10, "r", "right", "(Rupees" + AmountInWords(out(0)("amount"), Nothing, Nothing) + " only)", "black")
                prnt.WriteString(graph, hr + 525, vs - 5, 100, 30,
                    fonttype, 10, "r", "right", out(0)("amount"), "black")
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Default layout for any temple without its own, on 800 by 600 paper shown in preview. It
    ''' prints labelled lines (labels in blue, values in black) stacked about 20 apart. The amount
    ''' line combines figures and words, e.g. "Rs .500(Rupees… only)".
    ''' </summary>
    Private Sub GeneralReceipt(ByVal e As Object)
        Using graph As Graphics = e.Graphics
            Dim fonttype As String = "AnjaliOldlipi"
            Dim vs As Integer = 30
            Dim hr As Integer = 30
            Dim gen As New class_general
            Dim pmod As String = ""
            If out(0)("pay_mode") = payment_mode.card Then
                pmod = "By Card no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.bank Then
                pmod = "Through bank with ref No. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cheque Then
                pmod = "By cheque no. " + out(0)("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0)("pay_mode") = payment_mode.online Then
                pmod = "Through online ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.upi Then
                pmod = "Through UPI with ref no. " + out(0)("pay_ref")
            ElseIf out(0)("pay_mode") = payment_mode.cash Then
                pmod = " By cash"
            End If
            ' For temple 12 the heading and the signature block at the end are left out.
            If temple_id <> 12 Then
                prnt.Heading(graph, 0, vs, 750, 40, 13, "Blue", "")
            End If
            Dim a As DataTable = out
            vs = vs + 30
            prnt.WriteString(graph, 0, vs, 700, 30,
                       fonttype, 12, "r", "center", "Miscellaneous Receipt", "Blue")
            vs = vs + 20
            vs = vs + 20
            prnt.WriteString(graph, 250, vs, 300, 30,
                       fonttype, 10, "r", "right", "Receipt No : C " & out(0)("rpt_no"), "black")
            vs = vs + 20
            prnt.WriteString(graph, 250, vs, 300, 30,
                       fonttype, 10, "r", "right", "Date : " + Format(out(0)("t_date"), "dd-MM-yyyy"), "black")
            vs = vs + 30
            prnt.WriteString(graph, hr + 0, vs, 150, 30,
                       fonttype, 10, "r", "left", "Received from  :", "Blue")
            prnt.WriteString(graph, hr + 100, vs, 500, 30,
                       fonttype, 10, "r", "left", " Mr/Mrs " + out(0)("payee"), "black")
            vs = vs + 20
            prnt.WriteString(graph, hr + 0, vs, 150, 30,
                       fonttype, 10, "r", "left", "Account head: ", "Blue")
            prnt.WriteString(graph, hr + 100, vs, 500, 30,
                       fonttype, 10, "r", "left", out(0)("main_name") & "  - " & out(0)("acc_name"), "black")
            vs = vs + 20
            prnt.WriteString(graph, hr + 0, vs, 150, 30,
                       fonttype, 10, "r", "left", "Amount: ", "Blue")
            prnt.WriteString(graph, hr + 100, vs, 500, 30,
                       fonttype, 10, "r", "left", "Rs ." & out(0)("amount") & "(Rupees" & AmountInWords(out(0)("amount"), Nothing, Nothing) & " only)", "black")
            vs = vs + 20
            prnt.WriteString(graph, hr + 0, vs, 150, 30,
                        fonttype, 10, "r", "left", "On account of: ", "Blue")
            prnt.WriteString(graph, hr + 100, vs, 500, 30,
                       fonttype, 10, "r", "left", out(0)("acc_name") & " - " & out(0)("description"), "black")

            vs = vs + 30

            If pmod <> "" Then
                prnt.WriteString(graph, hr + 0, vs, 150, 30,
                    fonttype, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(graph, hr + 100, vs, 600, 30,
                        fonttype, 10, "r", "left", pmod, "black")
                vs = vs + 40
            End If
            ' The signature captions print after the mode line, so their height depends on whether
            ' a payment mode was printed.
            If temple_id <> 12 Then
                prnt.WriteString(graph, hr + 300, vs, 300, 30,
                    fonttype, 10, "r", "left", "Payment Received", "Blue")
                vs = vs + 30
                prnt.WriteString(graph, hr + 0, vs, 150, 30,
                    fonttype, 10, "r", "left", "Secretary", "Blue")


                prnt.WriteString(graph, hr + 300, vs, 300, 30,
                    fonttype, 10, "r", "left", "Treasurer", "Blue")
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Loads the credit row of transaction tid into out, then sizes the paper for the temple.
    ''' Temples 12, 16, 17, 4, 15, 19 and 20 print straight to the printer through the controller
    ''' set at form load. Every other temple opens the preview dialog, whose print button goes
    ''' through PrintPreview_PrintClick. For example, temple 4 gets 800 by 400 hundredths of an
    ''' inch, an 8 by 4 inch page.
    ''' </summary>
    Private Sub PrintReceipt(ByVal tid As Long)
        Dim pd As New Printing.PrintDocument
        Dim vzp As New class_vazhipadu
        Dim ct As New class_trans
        If tid < 1 Then
            MsgBox("Nothing to print")
            Exit Sub
        End If

        ' Only the debit=0 row is loaded, the credit row that carries the income head and payee
        ' entity the layouts print.
        out = ct.GetOtherIncomeDetails(" and debit=0 and tm.t_id=" & tid)
        If temple_id = 2 Then
            PrintPreviewDialog1.Document = PrintDocument1
            pd = PrintDocument1
        ElseIf temple_id = 3 Then
            PrintPreviewDialog1.Document = PrintDocument1
            pd = PrintDocument1
        Else
            PrintPreviewDialog1.Document = PrintDocument1
            pd = PrintDocument1
        End If
        pd = PrintDocument1
        If temple_id = 12 Then
            psz.Height = 400
            psz.Width = 700
            pd.DefaultPageSettings.PaperSize = psz
        ElseIf temple_id = 16 Then
            psz.Height = 400
            psz.Width = 600
            pd.DefaultPageSettings.PaperSize = psz

        ElseIf temple_id = 17 Then
            psz.Height = 400
            psz.Width = 600
            pd.DefaultPageSettings.PaperSize = psz
        ElseIf temple_id = 4 Then
            psz.Height = 400
            psz.Width = 800
            pd.DefaultPageSettings.PaperSize = psz
        ElseIf temple_id = 15 Then
            psz.Height = 400
            psz.Width = 800
            pd.DefaultPageSettings.PaperSize = psz
        ElseIf temple_id = 19 Then
            psz.Height = 400
            psz.Width = 800
            pd.DefaultPageSettings.PaperSize = psz
        ElseIf temple_id = 20 Then
            psz.Height = 400
            psz.Width = 800
            pd.DefaultPageSettings.PaperSize = psz
        Else
            psz.Height = 600
            psz.Width = 800
            pd.DefaultPageSettings.PaperSize = psz
        End If
        pd.DefaultPageSettings.Margins.Top = 0
        PrintPreviewDialog1.Document = PrintDocument1
        pd.DefaultPageSettings.Margins.Top = 0
        If temple_id = 12 Then
            pd.Print()
        ElseIf temple_id = 16 Then
            pd.Print()
        ElseIf temple_id = 17 Then
            pd.Print()
        ElseIf temple_id = 4 Then
            pd.Print()
        ElseIf temple_id = 15 Then
            pd.Print()
        ElseIf temple_id = 19 Then
            pd.Print()
        ElseIf temple_id = 20 Then
            pd.Print()
        Else
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Val turns an empty or "X" lbltid into 0, which PrintReceipt rejects with "Nothing to print".
    ''' </summary>
    Private Sub btnprnt_Click(sender As Object, e As EventArgs) Handles btnprnt.Click

        PrintReceipt(Val(lbltid.Text))

    End Sub
    ''' <summary>
    ''' Runs when the swapped-in preview print button is clicked. It lets the user pick a printer
    ''' and page range, then prints PrintDocument1 again from the same out table. Any printing error
    ''' is shown in a message box rather than thrown.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnedit_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Needs a loaded transaction and a confirmation. It then passes the id and a heading text to
    ''' the shared delete form and shows it without waiting, so this form's grid and fields are not
    ''' refreshed here.
    ''' </summary>
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        Dim ct As New class_trans
        If lbltid.Text = "X" OrElse lbltid.Text = "" Then
            MsgBox("Please select a transaction to delete")
            Exit Sub
        End If
        Dim ans As MsgBoxResult = MsgBox("Are you sure to delete this transaction..?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then Exit Sub
        delete.lblhead.Text = "ഈ രശീത് ഡിലീറ്റ് ചെയ്യണം എന്ന്  താങ്കൾക്ക് " & vbCrLf &
                "തീർച്ചയുണ്ടെങ്കിൽ അതിനുള്ള കാരണം രേഖപ്പെടുത്തുക"
        delete.txt_tid.Text = lbltid.Text
        delete.Show()
    End Sub

    ''' <summary>
    ''' The button's own caption records which payee input is active. Save decides between list and
    ''' free text from cmb_payee.Enabled, which this toggle sets along with the visibility of both
    ''' controls.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_payee.Click
        If btn_payee.Text = "Select From List" Then
            tbname.Visible = False
            cmb_payee.Visible = True
            cmb_payee.Enabled = True
            fillpayee()
            btn_payee.Text = "Remove List"
        Else
            tbname.Visible = True
            cmb_payee.Visible = False
            cmb_payee.Enabled = False
            btn_payee.Text = "Select From List"
        End If
    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load

    End Sub

    Private Sub gridOtherIncome_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridOtherIncome.CellContentClick

    End Sub

    Private Sub dtincome_ValueChanged(sender As Object, e As EventArgs) Handles dtincome.ValueChanged

    End Sub
End Class
