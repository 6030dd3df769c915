''' <summary>
''' Records cash withdrawals from a bank and handles fixed-deposit closures, with the radio buttons
''' switching the form between a savings mode and a fixed-deposit mode. In savings mode,
''' btsave_Click validates the inputs and calls Save, which builds a two-row entry in
''' class_trans.arrayTrans and persists it. fillGrid then reloads the withdrawal list for the chosen
''' date range and account type. Clicking a listed withdrawal loads it back into the inputs and sets
''' tbtid, which blocks a new save until clear runs and gives btdelete its target. In fixed-deposit
''' mode, grid_fd lists the selected bank's deposits, and the interest, total and TDS boxes
''' recompute one another on key-up. The withdraw and renew buttons hand the values to fd_renew with
''' a mode string.
''' </summary>
Public Class bank_withdraw

    ''' <summary>
    ''' Holds the result of the last Save call. btsave_Click reads it right after Save to decide
    ''' between resetting the form and leaving the inputs for correction.
    ''' </summary>
    Private saved As Boolean

    Private Sub bank_withdraw_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Reloads the list each time the form gains focus, so it reflects changes made while
        ' another form was active.
        fillGrid()
    End Sub

    Private Sub bank_withdraw_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim g As New class_general
        Dim de As New class_entity
        Dim tr As New class_trans
        ' cbbank shows ent_name and carries ent_id as SelectedValue, which Save, GetChNo, FillFD
        ' and Showwidrawform all read.
        Dim dt As DataTable = de.GetLiveEntities(2)
        g.fillCombo(cbbank, dt, "ent_name", "ent_id", 0)
        fillGrid()
        ' If savings was not already checked, this fires rbsavings_CheckedChanged, which runs
        ' panelVisiblity to show the savings panels and reload the grid.
        rbsavings.Checked = True
    End Sub

    Private Sub Save()
        Dim trns As New class_trans
        ' t_date takes the picker's displayed text, so its format follows the control's display
        ' format.
        trns.t_date = dtwithdraw.Text
        trns.created_at = Now
        trns.description = tbdescri.Text
        If tbtid.Text <> "" Then
            ' Val gives 0 for text that is not numeric.
            trns.old_tid = Val(tbtid.Text)
        End If

        ' The cash row and the bank row carry the same amount, so the entry balances.
        ' gvwithdrw_CellClick later finds the bank from the row whose debit is 0. btsave_Click
        ' checks that the amount is numeric before calling Save.
        trns.arrayTrans.Rows.Add("101001", "0", CDbl(tbamount.Text), 1)
        ' The checked account type picks both the transaction type and the account code of the
        ' bank row: savings gives 52 with 102001, fixed gives 55 with 102002, and recurring gives
        ' 56 with 102003. The bank row carries the selected bank id in its second column, where
        ' the cash row has "0".
        If rbsavings.Checked = True Then
            trns.t_type = 52
            trns.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, CDbl(tbamount.Text), 0)
        ElseIf rbfixed.Checked = True Then
            trns.t_type = 55
            trns.arrayTrans.Rows.Add("102002", cbbank.SelectedValue, CDbl(tbamount.Text), 0)
        ElseIf rbrec.Checked = True Then
            trns.t_type = 56
            trns.arrayTrans.Rows.Add("102003", cbbank.SelectedValue, CDbl(tbamount.Text), 0)
        End If
        ' Its Boolean result sets saved, which btsave_Click checks before resetting anything.
        If trns.SaveBankWithdrawal(txt_chk_no.Text, cbbank.SelectedValue) = True Then
            saved = True
            MsgBox("Success....")
        Else
            saved = False
            MsgBox("Error.....")
        End If
        ' The grid is reloaded whether or not the save succeeded.
        fillGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds gvwithdrw from GetBankRemitans for the dtdepfrom to dtdepoto range, both formatted
    ''' as yyyy-MM-dd and filtered by the type and account code of the checked radio button. Any
    ''' state other than savings or fixed, including rbrec, takes the type-56 branch. Each row keeps
    ''' t_id in its tid cell, which gvwithdrw_CellClick reads.
    ''' </summary>
    Public Sub fillGrid()
        Dim trn As New class_trans
        ' Clearing first keeps repeated calls from appending the same rows again.
        gvwithdrw.Rows.Clear()
        Dim dt As New DataTable

        If rbsavings.Checked = True Then
            dt = trn.GetBankRemitans(Format(dtdepfrom.Value, "yyyy-MM-dd"), Format(dtdepoto.Value, "yyyy-MM-dd"), 52, " and a_code =102001")
        ElseIf rbfixed.Checked = True Then
            dt = trn.GetBankRemitans(Format(dtdepfrom.Value, "yyyy-MM-dd"), Format(dtdepoto.Value, "yyyy-MM-dd"), 55, " and a_code =102002")
        Else
            dt = trn.GetBankRemitans(Format(dtdepfrom.Value, "yyyy-MM-dd"), Format(dtdepoto.Value, "yyyy-MM-dd"), 56, " and a_code =102003")
        End If

        ' cat is declared outside the loop, so a row matching none of the three codes shows the
        ' previous row's label, or an empty one if it is the first row.
        Dim cat As String = ""
        For i = 0 To dt.Rows.Count - 1
            Dim rn As Integer = gvwithdrw.Rows.Add
            ' sl is a running 1-based number, so the third result row shows 3.
            gvwithdrw.Rows(rn).Cells("sl").Value = i + 1
            gvwithdrw.Rows(rn).Cells("amount").Value = dt(i)("amount")
            If dt(i)("a_code") = "102001" Then
                cat = "SB / CA"
            ElseIf dt(i)("a_code") = "102002" Then
                cat = "FD"
            ElseIf dt(i)("a_code") = "102003" Then
                cat = "REC"
            End If
            gvwithdrw.Rows(rn).Cells("type").Value = cat
            gvwithdrw.Rows(rn).Cells("bank").Value = dt(i)("ent_name")
            gvwithdrw.Rows(rn).Cells("tid").Value = dt(i)("t_id")
            ' Only fixed-deposit rows get the Delete label, and gvwithdrw_CellClick deletes only
            ' when that cell reads Delete.
            If rbfixed.Checked = True Then
                gvwithdrw.Rows(rn).Cells("del").Value = "Delete"
            Else
                gvwithdrw.Rows(rn).Cells("del").Value = ""
            End If
        Next
    End Sub

    Private Sub btsave_Click(sender As Object, e As EventArgs) Handles btsave.Click
        ' A filled tbtid means an existing withdrawal is loaded in the inputs, and the user must
        ' clear it before saving a new one.
        If tbtid.Text <> "" Then
            MsgBox("Please Click Clear Button and proceed")
            Exit Sub
        End If
        Dim msg As String = ""


        ' Only savings withdrawals are saved here, and fixed and recurring each stop with a
        ' message before validation.
        If rbfixed.Checked = True Then
            MsgBox("FD Withdrawal Not available Now")
            Exit Sub
        End If

        If rbrec.Checked = True Then
            MsgBox("RD Withdrawal Not available Now")
            Exit Sub
        End If

        ' Validation gathers every problem into one message instead of stopping at the first. The
        ' numeric check also guards the CDbl calls in Save.
        If Not IsNumeric(tbamount.Text) Then
            msg = "Please Enter Amount"
        End If

        If tbdescri.Text = "" Then
            msg = msg & vbNewLine & "Enter description..."
        End If

        ' The bank check compares the displayed text with a literal placeholder, not the selected
        ' value.
        If cbbank.Text = "Select......." Then
            msg = msg & vbNewLine & "Select Bank..."
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Save()
        ' On failure the inputs stay so the user can retry. On success the cheque number is
        ' refreshed for the same bank before clear resets the bank.
        If Not saved Then Exit Sub
        GetChNo()
        clear()
        fillGrid()
        Me.Refresh()
    End Sub

    Sub clear()
        tbamount.Text = ""
        tbdescri.Text = ""
        tbtid.Text = ""
        dtwithdraw.Value = Now
        ' When this changes the value, it fires cbbank_SelectedValueChanged, so GetChNo and FillFD
        ' run again.
        cbbank.SelectedValue = "0"
    End Sub

    Private Sub btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        fillGrid()
    End Sub

    Private Sub cbbank_Click(sender As Object, e As EventArgs) Handles cbbank.Click

    End Sub

    Private Sub cbbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbank.SelectedIndexChanged

    End Sub

    Private Sub cbbank_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbbank.SelectedValueChanged
        ' Each bank change refreshes the next cheque number and the deposit list.
        GetChNo()
        FillFD()
    End Sub
    Private Sub GetChNo()
        Dim tr As New class_trans
        Dim no As Integer = 0
        ' A cheque number is requested only for a nonzero bank id; otherwise the box shows 0.
        If Val(cbbank.SelectedValue.ToString) <> 0 Then
            no = tr.GetChequeNO(cbbank.SelectedValue)
        End If

        txt_chk_no.Text = no
    End Sub

    Private Sub gvwithdrw_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvwithdrw.CellClick
        Dim tran As New class_trans
        ' Header clicks give RowIndex -1 and are ignored.
        If e.RowIndex < 0 OrElse gvwithdrw.CurrentRow Is Nothing Then Exit Sub
        ' In savings mode a click loads the withdrawal into the inputs. In fixed mode it offers to
        ' delete the withdrawal on that row.
        If rbsavings.Checked = True Then
            Dim dtx As New DataTable
            dtx = tran.GetRemitTransaction(gvwithdrw.CurrentRow.Cells("tid").Value, "")
            If dtx.Rows.Count = 0 Then Exit Sub
            For i = 0 To dtx.Rows.Count - 1
                ' A row with debit 0 is the bank row, and it supplies the bank and the account
                ' type. Setting cbbank.SelectedValue also fires cbbank_SelectedValueChanged.
                If dtx(i)("debit") = 0 Then
                    cbbank.SelectedValue = dtx(i)("sub_code")
                    If dtx(i)("a_code") = "102001" Then
                        rbsavings.Checked = True
                    ElseIf dtx(i)("a_code") = "102002" Then
                        rbfixed.Checked = True
                    ElseIf dtx(i)("a_code") = "102003" Then
                        rbrec.Checked = True

                    End If
                End If

            Next
            ' These fields are set after the loop because changing a radio button runs
            ' panelVisiblity, which clears tbtid.
            tbamount.Text = dtx(0)("amount")
            tbdescri.Text = dtx(0)("description")
            tbtid.Text = dtx(0)("tid")
            dtwithdraw.Value = dtx(0)("t_date")
        ElseIf rbfixed.Checked = True Then
            If gvwithdrw.CurrentRow.Cells("del").Value = "Delete" Then
                ' A No answer exits here, before the lists are reloaded below.
                If MsgBox("താങ്കൾ  ഈ ട്രാൻസാക്ഷൻ റദ്ദാക്കൻ പോവുകയാണ", MsgBoxStyle.YesNo) = MsgBoxResult.[No] Then Exit Sub
                If tran.DeleteFDWithdrawal(gvwithdrw.CurrentRow.Cells("tid").Value) = False Then
                    MsgBox("Error....")
                Else
                    MsgBox("Deleted")
                End If
            End If
        End If

        ' Both lists are reloaded after every click that gets this far.
        fillGrid()
        FillFD()
    End Sub
    Private Sub gvwithdrw_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvwithdrw.CellContentClick

    End Sub

    Private Sub btdelete_Click(sender As Object, e As EventArgs) Handles btdelete.Click
        ' Deletion targets whatever id tbtid holds, which gvwithdrw_CellClick fills.
        If tbtid.Text = "" Then
            MsgBox("Select a transaction and try again....")
            Exit Sub
        End If
        Dim tr As New class_trans
        If tr.DeleteWithdrawal(Val(tbtid.Text)) = False Then
            MsgBox("Error.....")
        Else
            MsgBox("Success....")
        End If
        ' The form is reset whether or not the delete succeeded.
        clear()
        fillGrid()
        Me.Refresh()
    End Sub

    Private Sub btclear_Click(sender As Object, e As EventArgs) Handles btclear.Click
        clear()
    End Sub

    ''' <summary>
    ''' Moving between savings and fixed unchecks one button and checks the other, so panelVisiblity
    ''' runs twice. Choosing rbrec runs it once, through the button being unchecked.
    ''' </summary>
    Private Sub rbsavings_CheckedChanged(sender As Object, e As EventArgs) Handles rbsavings.CheckedChanged
        panelVisiblity()
    End Sub
    Private Sub rbfixed_CheckedChanged(sender As Object, e As EventArgs) Handles rbfixed.CheckedChanged
        panelVisiblity()
    End Sub

    ''' <summary>
    ''' Clears the FD inputs and tbtid so no selection carries over between modes. With neither
    ''' savings nor fixed checked, no branch runs: the fields are cleared, the grid reloads and the
    ''' panels keep their last layout.
    ''' </summary>
    Private Sub panelVisiblity()
        txt_fd_no.Text = ""
        txt_principal.Text = ""
        txt_int.Text = ""
        tbtid.Text = ""
        txt_tot.Text = ""
        If rbsavings.Checked = True Then
            panel_fd.Visible = False
            panel_fd.Enabled = False

            panel_sb.Visible = True
            panel_sb.Enabled = True


            panel_descri.Visible = True
            panel_descri.Enabled = True

            panel_btn_sb.Visible = True
            panel_btn_sb.Enabled = True

            panel_btn_fd.Visible = False
            panel_btn_fd.Enabled = False
            ' The description panel's Y is the button panel's Y minus both heights. For example,
            ' with the button panel at Y 400 and height 40 and a description height of 60, the
            ' description sits at Y 300 and ends 40 above the buttons.
            panel_descri.Location = New Point(panel_btn_sb.Location.X, panel_btn_sb.Location.Y - (panel_btn_sb.Height + panel_descri.Height))
        ElseIf rbfixed.Checked = True Then
            panel_descri.Enabled = False
            panel_descri.Visible = False

            panel_sb.Visible = False
            panel_sb.Enabled = False


            panel_fd.Visible = True
            panel_fd.Enabled = True
            panel_btn_sb.Visible = False
            panel_btn_sb.Enabled = False

            panel_btn_fd.Visible = True
            panel_btn_fd.Enabled = True
            ' The FD buttons take the savings button panel's position, so both modes use the same
            ' spot.
            panel_btn_fd.Location = New Point(panel_btn_sb.Location.X, panel_btn_sb.Location.Y)

            FillFD()
        End If
        fillGrid()
    End Sub
    ''' <summary>
    ''' Lists deposits whose encashed_id is 0 for the selected bank. cbbank index 0 counts as no
    ''' bank and leaves the list empty.
    ''' </summary>
    Sub FillFD()
        grid_fd.Rows.Clear()
        Dim trn As New class_trans
        If cbbank.SelectedIndex = 0 Then Exit Sub
        ' The filter is appended as text, and Val turns a non-numeric bank value into 0.
        Dim dtfd As DataTable = trn.GetFD(" and encashed_id=0 and bank_id=" & Val(CStr(cbbank.SelectedValue)))
        If dtfd.Rows.Count = 0 Then Exit Sub

        For i = 0 To dtfd.Rows.Count - 1
            Dim rn As Integer = grid_fd.Rows.Add
            grid_fd.Rows(rn).Cells("sl_no").Value = i + 1
            grid_fd.Rows(rn).Cells("ac_no").Value = dtfd(i)("ac_no")
            grid_fd.Rows(rn).Cells("amt").Value = dtfd(i)("amt")
            grid_fd.Rows(rn).Cells("t_id").Value = dtfd(i)("t_id")
            ' Rows maturing today or earlier turn coral and later ones white.
            If dtfd(i)("maturity") <= Format(Now, "yyyy-MM-dd") Then
                grid_fd.Rows(rn).DefaultCellStyle.BackColor = Color.Coral
            Else
                grid_fd.Rows(rn).DefaultCellStyle.BackColor = Color.White
            End If
            grid_fd.Rows(rn).Cells("maturity").Value = Format(dtfd(i)("maturity"), "dd-MM-yyyy")
        Next
    End Sub

    Private Sub txt_int_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_int.KeyUp
        ' Both guards need a deposit picked from grid_fd, which fills txt_fd_no and txt_principal.
        ' Otherwise the amount boxes are wiped.
        If txt_fd_no.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            txt_principal.Text = ""
            txt_int.Text = ""
            txt_tot.Text = ""
            Exit Sub
        End If
        If txt_principal.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            txt_principal.Text = ""
            txt_int.Text = ""
            txt_tot.Text = ""
            Exit Sub
        End If
        ' The total is principal plus interest minus TDS, so 10000 + 750 - 75 gives 10675. Val
        ' makes empty boxes count as 0.
        txt_tot.Text = Val(txt_principal.Text) + Val(txt_int.Text) - Val(txt_tds.Text)
    End Sub

    Private Sub txt_int_TextChanged(sender As Object, e As EventArgs) Handles txt_int.TextChanged

    End Sub

    Private Sub txt_principal_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_principal.KeyUp
    End Sub

    Private Sub grid_fd_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_fd.CellClick
        If grid_fd.Rows.Count = 0 Then Exit Sub

        grid_fd.CurrentRow.Selected = True
        ' The deposit's t_id goes into tbtid, which the withdraw and renew buttons require.
        ' Interest and total are cleared so they must be entered for the new deposit.
        Dim tid As Object = grid_fd.CurrentRow.Cells("t_id").Value
        tbtid.Text = tid
        txt_fd_no.Text = grid_fd.CurrentRow.Cells("ac_no").Value
        txt_principal.Text = grid_fd.CurrentRow.Cells("amt").Value
        txt_int.Text = ""
        txt_tot.Text = ""
    End Sub
    Private Sub grid_fd_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_fd.CellContentClick

    End Sub

    Private Sub txt_tot_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_tot.KeyUp
        ' These guards match txt_int_KeyUp, but this handler derives interest from a typed total
        ' instead.
        If txt_fd_no.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            txt_principal.Text = ""
            txt_int.Text = ""
            txt_tot.Text = ""
            Exit Sub
        End If
        If txt_principal.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            txt_principal.Text = ""
            txt_int.Text = ""
            txt_tot.Text = ""
            Exit Sub
        End If
        ' Interest is total minus principal, with TDS added back. Example: 10675 - 10000 + 75
        ' gives 750.
        txt_int.Text = Val(txt_tot.Text) - Val(txt_principal.Text) + Val(txt_tds.Text)
    End Sub

    Private Sub txt_tot_TextChanged(sender As Object, e As EventArgs) Handles txt_tot.TextChanged

    End Sub

    Private Sub btn_withdraw_Click(sender As Object, e As EventArgs) Handles btn_withdraw.Click
        ' All three FD buttons need a bank (index 0 counts as none), a deposit in tbtid and a
        ' total. They differ only in the mode written to fd_renew.txt_mod.
        If cbbank.SelectedIndex = 0 Then
            MsgBox("ബാങ്ക്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If tbtid.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If txt_tot.Text = "" Then
            MsgBox("പലിശ, ആകെ തുക എന്നിവ ചേർക്കുക")
            Exit Sub
        End If
        ' The mode is written before Showwidrawform so it is in place when fd_renew appears.
        fd_renew.txt_mod.Text = "withdrawal"
        Showwidrawform()

    End Sub
    ''' <summary>
    ''' Copies the bank name and id, account number, amounts, TDS, date and deposit tid into
    ''' fd_renew. Show opens it without blocking, and this form's Activated reloads the list when it
    ''' regains focus.
    ''' </summary>
    Private Sub Showwidrawform()
        fd_renew.lbl_bank.Text = cbbank.Text
        fd_renew.txt_ac_no.Text = txt_fd_no.Text
        fd_renew.txt_princi.Text = txt_principal.Text
        fd_renew.txt_int.Text = txt_int.Text
        fd_renew.txt_tot.Text = txt_tot.Text
        fd_renew.dt_withdraw.Value = dtwithdraw.Value
        fd_renew.txt_tid.Text = tbtid.Text
        fd_renew.txt_bank_id.Text = cbbank.SelectedValue
        fd_renew.txt_it.Text = txt_tds.Text
        fd_renew.Show()
    End Sub

    Private Sub btn_renew_interest_Click(sender As Object, e As EventArgs) Handles btn_renew_interest.Click
        If cbbank.SelectedIndex = 0 Then
            MsgBox("ബാങ്ക്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If tbtid.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If txt_tot.Text = "" Then
            MsgBox("പലിശ, ആകെ തുക എന്നിവ ചേർക്കുക")
            Exit Sub
        End If
        fd_renew.txt_mod.Text = "renew_with_interest"
        Showwidrawform()

    End Sub

    Private Sub btn_renew_Click(sender As Object, e As EventArgs) Handles btn_renew.Click
        If cbbank.SelectedIndex = 0 Then
            MsgBox("ബാങ്ക്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If tbtid.Text = "" Then
            MsgBox("താഴെ കാണുന്ന ലിസ്റ്റിൽ നിന്നും ഡെപൊസിറ്റ്‌ തിരഞ്ഞെടുക്കുക")
            Exit Sub
        End If
        If txt_tot.Text = "" Then
            MsgBox("പലിശ, ആകെ തുക എന്നിവ ചേർക്കുക")
            Exit Sub
        End If
        fd_renew.txt_mod.Text = "renew_without_interest"
        Showwidrawform()
    End Sub

    Private Sub txt_tds_TextChanged(sender As Object, e As EventArgs) Handles txt_tds.TextChanged

    End Sub

    Private Sub txt_tds_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_tds.KeyUp
        ' Recomputes the total as in txt_int_KeyUp, but without the deposit guard.
        txt_tot.Text = Val(txt_principal.Text) + Val(txt_int.Text) - Val(txt_tds.Text)
    End Sub
End Class
