''' <summary>
''' Handles the withdrawal or renewal of a fixed deposit, with the mode taken from the text in
''' txt_mod. Load arranges the panels for that mode, pre-computes the amounts and fills the bank
''' list. The save button validates the input and calls SaveWithdrwals, which posts up to three sets
''' of rows inside one database transaction. Only when that succeeds is bank_withdraw cleared and
''' refilled, and the form closed.
''' </summary>
Public Class fd_renew
    ''' <summary>
    ''' Reset to False at the start of SaveWithdrwals and set True only after commit, so
    ''' btn_save_Click_1 can tell whether to refresh bank_withdraw and close.
    ''' </summary>
    Private saveOk As Boolean = False
    Private Sub btn_close_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub fd_renew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(10, 10)
        dt_withdraw.Format = DateTimePickerFormat.Custom
        dt_withdraw.CustomFormat = "dd-MM-yyyy"
        dt_fd_renew.Format = DateTimePickerFormat.Custom
        dt_fd_renew.CustomFormat = "dd-MM-yyyy"
        ' txt_mod must be filled before Load runs. "withdrawal" shows only the withdraw panel,
        ' "renew_without_interest" shows both panels, and any other text shows only the renew
        ' panel.
        If txt_mod.Text = "withdrawal" Then
            panel_withdraw.Visible = True : panel_withdraw.Enabled = True
            panel_renew.Enabled = False : panel_renew.Visible = False
            rd_cash.Checked = True
            txt_int_rate.Visible = False
            lbl_amt.Text = "Total Amount"
        ElseIf txt_mod.Text = "renew_without_interest" Then
            panel_withdraw.Visible = True : panel_withdraw.Enabled = True
            panel_renew.Enabled = True : panel_renew.Visible = True
            rd_cash.Checked = True
            txt_int_rate.Visible = True
            lbl_amt.Text = "Interest Amount"
        Else
            panel_withdraw.Visible = False : panel_withdraw.Enabled = False
            panel_renew.Enabled = True : panel_renew.Visible = True
            txt_int_rate.Visible = True
            ' With the withdraw panel hidden, the renew panel takes its place so no empty gap is
            ' left.
            panel_renew.Location = New Point(panel_withdraw.Location.X, panel_withdraw.Location.Y)
        End If
        If txt_mod.Text = "renew_with_interest" Then
            txt_fd_no.Text = txt_ac_no.Text
            ' The renewed amount is principal plus interest minus txt_it. For example, 10000 + 500
            ' - 50 gives 10450. CDbl throws if txt_princi is empty or not numeric, while Val would
            ' return 0.
            txt_amt.Text = Val(CDbl(txt_princi.Text) + Val(txt_int.Text) - Val(txt_it.Text))
        ElseIf txt_mod.Text = "renew_without_interest" Then
            txt_fd_no.Text = txt_ac_no.Text
            txt_amt.Text = Val(txt_princi.Text)
            txt_tot.Text = Val(txt_int.Text)
        End If
        Dim oEnt = New class_entity, oGen = New class_general
        Dim oDtab_bank_group = oEnt.GetLiveEntities(2)
        ' Bank entities from GetLiveEntities(2) show ent_name and carry ent_id, which later
        ' arrives in the bank rows as cmb_bank.SelectedValue.
        oGen.fillCombo(cmb_bank, oDtab_bank_group, "ent_name", "ent_id", 0)
    End Sub

    Private Sub rd_bank_CheckedChanged(sender As Object, e As EventArgs) Handles rd_bank.CheckedChanged

    End Sub
    Private Sub Display()
        If txt_mod.Text = "withdraw" Then
            panel_withdraw.Enabled = True
            panel_withdraw.Visible = True
        End If
    End Sub

    Private Sub dt_withdraw_ValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Three posting steps share one transaction. Any step returning failure rolls everything back
    ''' and leaves saveOk False.
    ''' </summary>
    Private Sub SaveWithdrwals()
        saveOk = False
        Dim oTran = New class_trans()
        oDb.transbegin()

        oTran.bank_id = Val(txt_bank_id.Text)
        oTran.t_date = dt_withdraw.Value

        oTran.t_type = 55
        Dim tid As Double = Val(txt_tid.Text)
        'For principal amount
        oTran.t_type = 55

        If rd_bank.Checked Then
            oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(txt_princi.Text), 1)
        ElseIf rd_cash.Checked Then
            oTran.arrayTrans.Rows.Add("101001", "0", Val(txt_princi.Text), 1)
        Else
            ' This branch matches rd_bank, so any state other than cash posts against the selected
            ' bank.
            oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(txt_princi.Text), 1)
        End If
        ' The flag-0 row against the deposit's own bank id carries the same principal as the
        ' flag-1 row above it.
        oTran.arrayTrans.Rows.Add("102002", CInt(txt_bank_id.Text), Val(txt_princi.Text), 0)

        If oTran.FDWithdrawalSave(tid) = 0 Then
            oDb.transrollback()
            MsgBox("Error")
            Exit Sub
        End If
        oTran.arrayTrans.Rows.Clear()
        ' t_id is reset to -1 before each later step so that step does not reuse an earlier
        ' transaction id.
        oTran.t_id = -1
        ' Example: interest 500 and txt_it 50 give a 450 row to bank or cash and a 50 row to
        ' "623001", both flagged 1, against a 500 row flagged 0.
        If Val(txt_int.Text) > 0 Then
            If rd_bank.Checked Then
                oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(txt_int.Text) - Val(txt_it.Text), 1)
            ElseIf rd_cash.Checked Then
                oTran.arrayTrans.Rows.Add("101001", "0", Val(txt_int.Text) - Val(txt_it.Text), 1)
            Else
                oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(txt_int.Text) - Val(txt_it.Text), 1)
            End If
            If Val(txt_it.Text) > 0 Then
                oTran.arrayTrans.Rows.Add("623001", "0", Val(txt_it.Text), 1)
            End If

            oTran.arrayTrans.Rows.Add("523002", CInt(txt_bank_id.Text), Val(txt_int.Text), 0)
        End If
        ' This runs whether or not interest rows were added above.
        If oTran.FDInterestSave(tid) = 0 Then
            oDb.transrollback()
            MsgBox("Error")
            Exit Sub
        End If
        ' The renewal step, with t_type 53, runs for both renew modes.
        If txt_mod.Text <> "withdrawal" Then
            oTran.arrayTrans.Rows.Clear()
            oTran.t_id = -1
            oTran.t_type = 53
            If txt_mod.Text = "renew_without_interest" Then
                oTran.arrayTrans.Rows.Add("102002", CInt(txt_bank_id.Text), Val(txt_princi.Text), 1)
                If rd_cash.Checked Then
                    oTran.arrayTrans.Rows.Add("101001", 0, Val(txt_princi.Text), 0)
                Else
                    oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(txt_princi.Text), 0)
                End If
            ElseIf txt_mod.Text = "renew_with_interest" Then
                ' The same principal + interest - txt_it total that Load placed in txt_amt.
                oTran.arrayTrans.Rows.Add("102002", CInt(txt_bank_id.Text), Val(txt_princi.Text) + Val(txt_int.Text) - Val(txt_it.Text), 1)
                If rd_cash.Checked Then
                    oTran.arrayTrans.Rows.Add("101001", 0, Val(txt_princi.Text) + Val(txt_int.Text) - Val(txt_it.Text), 0)
                Else
                    oTran.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(txt_princi.Text) + Val(txt_int.Text) - Val(txt_it.Text), 0)
                End If
            End If
            If Not oTran.FDRenewalSave(Val(txt_tid.Text), Val(txt_bank_id.Text), txt_fd_no.Text, dt_fd_renew.Value, txt_ac_no.Text, Val(txt_it.Text), Val(txt_int_rate.Text)) Then
                oDb.transrollback()
                MsgBox("Error....")
                Exit Sub
            End If
        End If
        ' The commit happens only after every required step has returned success.
        oDb.transcommit()
        saveOk = True
        MsgBox("Success....")

    End Sub

    Private Sub rd_cash_CheckedChanged(sender As Object, e As EventArgs) Handles rd_cash.CheckedChanged
        If rd_cash.Checked Then
            ' With cash chosen the bank list is hidden and disabled, because cash rows use "0"
            ' instead of SelectedValue.
            cmb_bank.Visible = False
            cmb_bank.Enabled = False
        Else
            cmb_bank.Visible = True
            cmb_bank.Enabled = True
        End If
    End Sub

    Private Sub btn_save_Click_1(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim msg As String = ""
        ' The deposit number and interest rate are required only for renewals, and all the
        ' messages are shown together.
        If txt_mod.Text <> "withdrawal" Then
            If txt_fd_no.Text = "" Then
                msg &= "ഡെപ്പോസിറ്റ്" & ChrW(&H200C) & " നമ്പർ ഇല്ല" & vbNewLine
            End If
            If txt_int_rate.Text = "" Then
                msg &= "പലിശ നിരക്ക് ഇല്ല" & vbNewLine
            End If
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        ' After a successful save the deposit list on bank_withdraw is cleared and refilled.
        SaveWithdrwals()
        If Not saveOk Then
            Exit Sub
        End If
        ' These fields belong to the bank_withdraw form. They are cleared and its lists refilled
        ' only after a committed save.
        bank_withdraw.txt_fd_no.Text = ""
        bank_withdraw.txt_int.Text = ""
        bank_withdraw.txt_principal.Text = ""
        bank_withdraw.tbtid.Text = ""
        bank_withdraw.txt_tot.Text = ""
        bank_withdraw.fillGrid()
        bank_withdraw.FillFD()
        Me.Close()
    End Sub

    Private Sub btn_close_Click_1(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
End Class
