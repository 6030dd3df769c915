Public Class Bank_remit
    ''' <summary>
    ''' Set only by Save; btsave_Click reads it to decide whether to clear the form and reload the
    ''' grid, so a failed save leaves the user's input in place.
    ''' </summary>
    Private saved As Boolean


    ''' <summary>
    ''' Binds cbbank to the live entities of kind "2", shown by ent_name and keyed by ent_id, sets
    ''' the dd-MM-yyyy display formats, then loads the grid.
    ''' </summary>
    Private Sub Bank_remit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ds As DataTable
        Dim bob As class_general
        bob = New class_general
        Dim ent As class_entity
        ent = New class_entity
        Dim trns As class_trans
        trns = New class_trans
        'get all banks
        ds = ent.GetLiveEntities(CStr(2))

        bob.fillCombo(cbbank, ds, "ent_name", "ent_id", 0)

        dtremit.CustomFormat = "dd-MM-yyyy"
        dt_maturity.Format = DateTimePickerFormat.Custom
        dt_maturity.CustomFormat = "dd-MM-yyyy"
        fillGrid()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles tbamount.TextChanged

    End Sub

    ''' <summary>
    ''' In cheque mode the amount is read-only because cbcheque_SelectedIndexChanged fills it from
    ''' the chosen cheque, and the cheque list is reloaded each time this mode is entered.
    ''' </summary>
    Private Sub rbcheque_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheque.CheckedChanged
        If rbcheque.Checked = True Then
            lbcheque.Visible = True
            cbcheque.Visible = True
            tbamount.ReadOnly = True
            fillCheque()
        Else
            lbcheque.Visible = False
            cbcheque.Visible = False
            tbamount.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbcheque_CheckedChanged, so the cheque controls and the amount lock stay consistent
    ''' whichever of the two radios fires.
    ''' </summary>
    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        If rbcash.Checked = True Then
            lbcheque.Visible = False
            cbcheque.Visible = False
            tbamount.ReadOnly = False
        Else
            lbcheque.Visible = True
            cbcheque.Visible = True
            tbamount.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' A non-empty tbtid means a stored transaction was loaded from the grid, so saving is refused
    ''' until Clear empties it.
    ''' </summary>
    Private Sub btsave_Click(sender As Object, e As EventArgs) Handles btsave.Click
        If tbtid.Text <> "" Then
            MsgBox("Please Click Clear Button ans proceed")
            Exit Sub
        End If
        Dim message As String
        message = ""
        ' Each failed check adds a line to the message, and a single box lists every problem
        ' before anything is saved.
        If tbamount.Text = "" Then
            message = "Please Enter Amount"
        ElseIf Not IsNumeric(tbamount.Text) Then
            message = "Please Enter a numeric Amount"
        End If
        If tbdescri.Text = "" Then
            message = message & vbNewLine & "Enter description..."
        End If
        ' The literal placeholder text counts as no bank selected.
        If cbbank.Text = "Select......." Then
            message = message & vbNewLine & "Select Bank..."
        End If
        If message <> "" Then
            MsgBox((message))
            Exit Sub
        Else
            Save()
            If Not saved Then Exit Sub
            clear()
            fillGrid()
            Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Builds a two-row transaction and stores it through SaveBankRemittance. For example, a fixed
    ''' deposit of 5000 adds ("102002", bank id, 5000, 1) and ("101001", "0", 5000, 0) with t_type
    ''' 53 and ac_type "f".
    ''' </summary>
    Private Sub Save()
        Dim trans As class_trans
        trans = New class_trans

        trans.t_date = dtremit.Text
        trans.created_at = Now
        trans.description = tbdescri.Text
        Dim ac_type As String
        ac_type = ""
        If tbtid.Text <> "" Then
            trans.old_tid = Val(tbtid.Text)
        End If

        Dim ac_no As String
        ac_no = ""
        ' If none of the three account radios is checked, no flag-1 row is added and t_type is
        ' never assigned.
        If rbsavings.Checked = True Then
            ac_type = "s"
            ' CDbl is safe here only because btsave_Click has already checked that the amount is
            ' numeric.
            trans.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, CDbl(tbamount.Text), 1)
            trans.t_type = 51

        ElseIf rbfixed.Checked = True Then
            trans.arrayTrans.Rows.Add("102002", cbbank.SelectedValue, CDbl(tbamount.Text), 1)
            trans.t_type = 53
            ac_type = "f"
            ac_no = txt_ac.Text
        ElseIf rbrec.Checked = True Then
            ac_no = txt_ac.Text
            trans.t_type = 54
            trans.arrayTrans.Rows.Add("102003", cbbank.SelectedValue, CDbl(tbamount.Text), 1)
            ac_type = "r"
        End If

        ' The second leg carries the same amount with flag 0, so it matches the flag-1 row above.
        trans.arrayTrans.Rows.Add("101001", "0", CDbl(tbamount.Text), 0)
        ' The cheque id is the t_id value bound by fillCheque, and cash remittances pass 0.
        Dim cheque_id As Integer = 0
        If rbcheque.Checked Then
            cheque_id = cbcheque.SelectedValue
        Else
            cheque_id = 0
        End If

        ' The maturity date is always sent as yyyy-MM-dd, even for savings where that picker is
        ' hidden. The result sets the saved flag that btsave_Click checks.
        If trans.SaveBankRemittance(cbbank.SelectedValue, ac_no, Format(dt_maturity.Value, "yyyy-MM-dd"), ac_type, cheque_id, 0) = True Then
            saved = True
            MsgBox("Success....")
        Else
            saved = False
            MsgBox("Error.....")
        End If

        fillGrid()

    End Sub

    Private Sub cbcheque_Click(sender As Object, e As EventArgs) Handles cbcheque.Click
        fillCheque()
    End Sub

    ''' <summary>
    ''' Fills the amount only in cheque mode, only for an index above 0 and only when the looked-up
    ''' amount is positive, so otherwise the existing text stays.
    ''' </summary>
    Private Sub cbcheque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcheque.SelectedIndexChanged
        Dim trns As class_trans
        trns = New class_trans
        Dim amount As Double
        If rbcheque.Checked = True Then
            If cbcheque.SelectedIndex > 0 Then
                amount = trns.GetChequeAmount(cbcheque.SelectedValue)
                If amount > 0 Then
                    tbamount.Text = amount
                End If
            End If
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Loads unadjusted receipts for argument 4, showing pay_ref and keyed by t_id. DataSource is
    ''' cleared first, so an empty result leaves no stale cheques in the list.
    ''' </summary>
    Private Sub fillCheque()
        Dim chequesR As DataTable
        Dim tra As class_trans
        tra = New class_trans
        Dim bob As class_general
        bob = New class_general
        chequesR = tra.GetUnadjustedReceipts(4)
        cbcheque.DataSource = Nothing
        If chequesR.Rows.Count > 0 Then
            bob.fillcombobx(cbcheque, chequesR, "pay_ref", "t_id", 0)
        End If

    End Sub
    ''' <summary>
    ''' Checking rbcash fires its handler, which hides the cheque controls and unlocks the amount.
    ''' Emptying tbtid allows saving again. Bank, account type and account number are kept.
    ''' </summary>
    Sub clear()
        tbamount.Text = ""
        tbdescri.Text = ""
        tbtid.Text = ""
        rbcash.Checked = True
        fillCheque()
    End Sub

    Private Sub cbcheque_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbcheque.SelectedValueChanged

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the dtdepfrom to dtdepoto range, with a filter string that limits
    ''' t_type to 51, 53 and 54. It maps a_code 102001, 102002 and 102003 to SB / CA, FD and REC.
    ''' </summary>
    Private Sub fillGrid()
        Dim remi As DataTable
        Dim trans As class_trans
        trans = New class_trans
        gvremit.Rows.Clear()

        Dim tra_type As String
        tra_type = " and t_type in(" & CStr(51) & "," & CStr(53) & "," & CStr(54) & ")"
        remi = trans.GetBankRemitans(Format(dtdepfrom.Value, "yyyy-MM-dd"), Format(dtdepoto.Value, "yyyy-MM-dd"), 0, tra_type)
        ' Declared outside the loop, so a row whose a_code matches none of the three keeps the
        ' previous row's label, or an empty label on the first row.
        Dim ac_type As String
        ac_type = ""
        For i As Integer = 0 To remi.Rows.Count - 1
            Dim row As Integer
            row = gvremit.Rows.Add

            gvremit.Rows(row).Cells("sl").Value = i + 1
            gvremit.Rows(row).Cells("amount").Value = remi(i)("amount")
            If remi(i)("a_code") = "102001" Then
                ac_type = "SB / CA"
            ElseIf remi(i)("a_code") = "102002" Then
                ac_type = "FD"
            ElseIf remi(i)("a_code") = "102003" Then
                ac_type = "REC"
            End If
            gvremit.Rows(row).Cells("type").Value = ac_type
            gvremit.Rows(row).Cells("bank").Value = remi(i)("ent_name")
            gvremit.Rows(row).Cells("tid").Value = remi(i)("t_id")
            gvremit.Rows(row).Cells("dt_remit").Value = Format(remi(i)("t_date"), "dd-MM-yyyy")
        Next

    End Sub


    ''' <summary>
    ''' The grid range comes from dtdepfrom and dtdepoto, so this reload does not depend on
    ''' dtremit's own value.
    ''' </summary>
    Private Sub dtremit_ValueChanged(sender As Object, e As EventArgs) Handles dtremit.ValueChanged
        fillGrid()
    End Sub

    ''' <summary>
    ''' Loads the clicked row's transaction by its tid, passing the " and debit=1" filter, and
    ''' copies it into the form for viewing or deleting.
    ''' </summary>
    Private Sub gvremit_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvremit.CellClick
        Dim remi As DataTable
        Dim debit As Dictionary(Of String, String)
        Dim trans As class_trans
        trans = New class_trans
        remi = trans.GetRemitTransaction(gvremit.CurrentRow.Cells("tid").Value, " and debit=1")

        For i As Integer = 0 To remi.Rows.Count - 1


            If IsDBNull(remi(i)("pay_mode")) = False Then
                If remi(i)("pay_mode") = global1.payment_mode.cheque Then
                    rbcheque.Checked = True
                Else
                    rbcash.Checked = True
                End If
            End If

            ' The flag-1 row rebinds cbbank to a single-entry dictionary holding only this
            ' transaction's bank until cbbank_Click reloads the full list. The account type is
            ' taken from row 0's a_code.
            If remi(i)("debit") = 1 Then
                debit = New Dictionary(Of String, String)
                debit.Add(remi(i)("sub_code"), remi(i)("ent_name"))
                cbbank.DataSource = New BindingSource(debit, Nothing)
                cbbank.DisplayMember = "Value"
                cbbank.ValueMember = "Key"
                If remi(0)("a_code") = "102001" Then
                    rbsavings.Checked = True
                ElseIf remi(0)("a_code") = "102002" Then
                    rbfixed.Checked = True
                ElseIf remi(0)("a_code") = "102003" Then
                    rbrec.Checked = True
                End If
                ' Skips the cheque binding below, which applies only to rows whose debit value is
                ' not 1.
                Continue For

            End If
            If IsDBNull(remi(i)("pay_mode")) = False Then
                ' Binds cbcheque to just this row's receipt, with rpt_id as the value and pay_ref
                ' as the text.
                If remi(i)("pay_mode") = global1.payment_mode.cheque Then

                    Dim credit As Dictionary(Of String, String)
                    credit = New Dictionary(Of String, String)
                    credit.Add(remi(i)("rpt_id"), remi(i)("pay_ref"))
                    cbcheque.DataSource = New BindingSource(credit, Nothing)
                    cbcheque.DisplayMember = "Value"
                    cbcheque.ValueMember = "Key"

                End If
            End If


        Next
        tbamount.Text = remi(0)("amount")
        tbdescri.Text = remi(0)("description")
        ' A filled tbtid makes btsave_Click refuse and gives btdelete_Click its target.
        tbtid.Text = remi(0)("tid")
        ' Setting dtremit fires dtremit_ValueChanged, which reloads the grid.
        dtremit.Value = remi(0)("t_date")
        ' Account number and tenure are filled only when ac_no is not null, so the text boxes keep
        ' any earlier values otherwise.
        If IsDBNull(remi(0)("ac_no")) = False Then
            txt_ac.Text = remi(0)("ac_no")
            txt_tenure.Text = remi(0)("months")
        End If


    End Sub

    Private Sub gvremit_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvremit.CellContentClick

    End Sub

    ''' <summary>
    ''' Reloading here replaces the single-bank binding left by gvremit_CellClick with every live
    ''' entity of kind "2".
    ''' </summary>
    Private Sub cbbank_Click(sender As Object, e As EventArgs) Handles cbbank.Click
        Dim bob As class_general
        bob = New class_general
        Dim ent As class_entity
        ent = New class_entity
        Dim ds As DataTable
        ds = ent.GetLiveEntities(CStr(2))
        bob.fillCombo(cbbank, ds, "ent_name", "ent_id", 0)
    End Sub

    Private Sub cbbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbank.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Deletes the loaded transaction by tbtid, then clears the form and reloads the grid whatever
    ''' the result.
    ''' </summary>
    Private Sub btdelete_Click(sender As Object, e As EventArgs) Handles btdelete.Click
        If tbtid.Text = "" Then
            MsgBox("Select a transaction and try again....")
            Exit Sub
        Else
            Dim trans As class_trans
            trans = New class_trans

            If trans.DeleteRemittance(Val(tbtid.Text)) = False Then
                MsgBox("Error.....")
            Else
                MsgBox("Success....")
            End If
            clear()
            fillGrid()
            Refresh()

        End If
    End Sub

    Private Sub btclear_Click(sender As Object, e As EventArgs) Handles btclear.Click
        clear()
        fillGrid()

    End Sub

    Private Sub btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        fillGrid()
    End Sub

    ''' <summary>
    ''' Each account radio calls visiblility. A switch fires both the unchecking and the checking
    ''' handler, and the final state follows whichever radio is checked.
    ''' </summary>
    Private Sub rbfixed_CheckedChanged(sender As Object, e As EventArgs) Handles rbfixed.CheckedChanged

        visiblility()
    End Sub
    ''' <summary>
    ''' Fixed deposits show the account number and maturity date, recurring shows the account number
    ''' and tenure, and savings hides all of them. With no radio checked, nothing changes.
    ''' </summary>
    Private Sub visiblility()
        If rbfixed.Checked = True Then
            lbl_ac.Visible = True
            lbl_tenure.Visible = True
            txt_ac.Visible = True
            txt_tenure.Visible = False
            dt_maturity.Visible = True

        ElseIf rbsavings.Checked = True Then
            lbl_ac.Visible = False
            lbl_tenure.Visible = False
            txt_ac.Visible = False
            txt_tenure.Visible = False
            dt_maturity.Visible = False
        ElseIf rbrec.Checked = True Then
            lbl_ac.Visible = True
            lbl_tenure.Visible = True
            txt_ac.Visible = True
            txt_tenure.Visible = True
            dt_maturity.Visible = False
        End If
    End Sub

    Private Sub rbsavings_CheckedChanged(sender As Object, e As EventArgs) Handles rbsavings.CheckedChanged
        visiblility()
    End Sub

    Private Sub rbrec_CheckedChanged(sender As Object, e As EventArgs) Handles rbrec.CheckedChanged
        visiblility()
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub
End Class
