''' <summary>
''' Shows and edits the opening balances of one account, split by sub-account, using the transaction
''' id, date, account code and sub-account flag held in labels on the form. On load it fills the
''' grid from class_accounts.GetOpeningBalances, then shows or hides the entity picker and the bank
''' or asset fields by account code. Adding an amount saves it at once through class_trans.SaveOB
''' and then appends a grid row. The remove button deletes through ObDelete and drops the row only
''' when that succeeds. Every path follows one sign rule: a positive amount is a debit with flag 1,
''' and a negative amount is negated into a credit with flag 0.
''' </summary>
Public Class Ob_setup_Subaccounts

    Private Sub Ob_setup_Subaccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Each load puts the window at offset 10,10 with a size of 1000 by 700.
        Me.Location = New Point(10, 10)
        Me.Height = 700
        Me.Width = 1000

        ' The grid is filled only when the transaction id is positive, since only then are there
        ' saved balances to read.
        If lbl_tid.Text > 0 Then
            Dim obj_accounts = New class_accounts
            ' The date limits the query, and the two filter strings name the same account code
            ' under the column names a_code and acc_code.
            Dim dt As DataTable = obj_accounts.GetOpeningBalances(lbl_tdate.Text, " and a_code='" & lbl_acc_code.Text & "'", " and acc_code='" & lbl_acc_code.Text & "'")
            If dt.Rows.Count > 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Rows with a zero balance are skipped, so the grid lists only sub-accounts
                    ' that carry an amount.
                    If dt(i).Item("balance") <> 0 Then
                        Dim rowIndex As Integer = grid_sub_acc.Rows.Add
                        grid_sub_acc.Rows(rowIndex).Cells("tid").Value = dt(i).Item("t_id")
                        grid_sub_acc.Rows(rowIndex).Cells("sub_code").Value = dt(i).Item("sub_code")
                        grid_sub_acc.Rows(rowIndex).Cells("sub_name").Value = dt(i).Item("ent_name")
                        ' The sign picks the column, so both columns hold positive numbers: a
                        ' balance of 250 goes to debit as 250, and -250 goes to credit as 250.
                        If dt(i).Item("balance") > 0 Then
                            grid_sub_acc.Rows(rowIndex).Cells("sub_debit").Value = dt(i).Item("balance")

                        ElseIf dt(i).Item("balance") < 0 Then
                            grid_sub_acc.Rows(rowIndex).Cells("sub_credit").Value = dt(i).Item("balance") * -1

                        End If


                    End If
                Next

            End If
        End If
        ' This is the entity type passed to GetLiveEntities. It stays 0 when the code's prefix
        ' matches none of the branches below.
        Dim confType As Integer = 0
        '-------------check if sub acc allowed--------------------------------------------------------
        If Val(lbl_is_subacc.Text) = 0 Then
            lbl_name.Visible = False
            cmb_name.Visible = False

        Else
            lbl_name.Visible = True
            cmb_name.Visible = True
            Dim obj_entity = New class_entity
            ' The first three characters of the account code choose the entity type: "102" gives 2
            ' and "201" gives 7.
            If Mid(lbl_acc_code.Text, 1, 3) = "102" Then
                confType = 2
            ElseIf Mid(lbl_acc_code.Text, 1, 3) = "102" Then
                confType = 2
            ElseIf Mid(lbl_acc_code.Text, 1, 3) = "201" Then
                confType = 7
            End If

            Dim dt As DataTable = obj_entity.GetLiveEntities(confType)
            Dim obj_general = New class_general
            obj_general.fillcombobx(cmb_name, dt, "ent_name", "ent_id", 0)
        End If

        ' These two account codes show the maturity date (shown as dd-MM-yyyy), bank account and
        ' interest fields, and hide the asset fields.
        If lbl_acc_code.Text = "102002" Or lbl_acc_code.Text = "102003" Then
            lbl_mature.Visible = True
            dt_mature.Visible = True
            lbl_bankac.Visible = True
            txt_bankac.Visible = True
            dt_mature.Format = DateTimePickerFormat.Custom
            dt_mature.CustomFormat = "dd-MM-yyyy"
            lbl_int.Visible = True
            txt_int.Visible = True
            lbl_asset.Visible = False
            lbl_qty.Visible = False
            cmb_asstet.Visible = False
            txt_item.Visible = False
            txt_qty.Visible = False
            txt_unit.Visible = False
            lbl_name.Visible = False
        ElseIf Mid(lbl_acc_code.Text, 1, 3) > "111" And Mid(lbl_acc_code.Text, 1, 3) < "130" Then
            lbl_mature.Visible = False
            dt_mature.Visible = False
            lbl_bankac.Visible = False
            txt_bankac.Visible = False
            lbl_int.Visible = False
            txt_int.Visible = False
            lbl_asset.Visible = True
            lbl_qty.Visible = True
            cmb_asstet.Visible = True
            txt_item.Visible = True
            txt_qty.Visible = True
            txt_unit.Visible = True
            lbl_name.Visible = True
            ' FillcmbAssets takes an Integer, so the account code text is converted on this call.
            FillcmbAssets(lbl_acc_code.Text)
        Else

            lbl_mature.Visible = False
            dt_mature.Visible = False
            lbl_bankac.Visible = False
            txt_bankac.Visible = False
            lbl_int.Visible = False
            txt_int.Visible = False
            lbl_asset.Visible = False
            lbl_qty.Visible = False
            cmb_asstet.Visible = False
            txt_item.Visible = False
            txt_qty.Visible = False
            txt_unit.Visible = False
            lbl_name.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Loads the assets whose main_code equals the account code into cmb_asstet. When none match,
    ''' the combo is left as it was.
    ''' </summary>
    Private Sub FillcmbAssets(ByVal a_code As Integer)
        ' Add asset name in drop down
        Dim obj_trans = New class_trans
        Dim dt As DataTable = obj_trans.GetAsstNames("where main_code='" & a_code & "'")
        If dt.Rows.Count = 0 Then
        Else
            Dim obj_general = New class_general

            obj_general.fillCombo(cmb_asstet, dt, "item", "id", 0)
        End If
    End Sub

    ''' <summary>
    ''' Closes this form, asks Main to close its main forms, then opens Ob_setup.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Main.closeMainForms()
        Main.openfrm(Ob_setup)
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub grid_sub_acc_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub_acc.CellClick

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub_acc.CellContentClick
        ' Acts only when the clicked cell is the btn_rm cell of the current row. Clicks on other
        ' columns do nothing.
        If grid_sub_acc.CurrentCell Is grid_sub_acc.CurrentRow.Cells("btn_rm") Then
            Dim sub_code = grid_sub_acc.CurrentRow.Cells("sub_code").Value
            Dim obj_trans = New class_trans
            If lbl_acc_code.Text = "102002" Then
            Else

            End If
            ' The row stays in the grid if ObDelete reports failure, so only deleted entries
            ' disappear.
            If obj_trans.ObDelete(grid_sub_acc.CurrentRow.Cells("tid").Value, Val(lbl_acc_code.Text), sub_code, "") Then
                grid_sub_acc.Rows.Remove(grid_sub_acc.CurrentRow)

            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole opening entry from the grid. Each row becomes one line of account code,
    ''' sub_code, amount and flag (1 for debit, 0 for credit), and total tracks debit minus credit.
    ''' </summary>
    Private Sub btn_save_Click(sender As Object, e As EventArgs)
        Dim obj_trans = New class_trans
        obj_trans.t_date = lbl_tdate.Text
        obj_trans.t_status = 11
        obj_trans.description = "Ob setup"
        obj_trans.t_type = 1000
        Dim total As Double = 0
        For i As Integer = 0 To grid_sub_acc.Rows.Count - 1
            ' Debit is tested first, so a row with both amounts counts only its debit. Rows with
            ' debit 300 and credit 100 give a total of 200.
            If grid_sub_acc.Rows(i).Cells("sub_debit").Value > 0 Then
                obj_trans.arrayTrans.Rows.Add(lbl_acc_code.Text, grid_sub_acc.Rows(i).Cells("sub_code").Value, grid_sub_acc.Rows(i).Cells("sub_debit").Value, 1)
                total = total + grid_sub_acc.Rows(i).Cells("sub_debit").Value
            ElseIf grid_sub_acc.Rows(i).Cells("sub_credit").Value > 0 Then
                obj_trans.arrayTrans.Rows.Add(lbl_acc_code.Text, grid_sub_acc.Rows(i).Cells("sub_code").Value, grid_sub_acc.Rows(i).Cells("sub_credit").Value, 0)
                total = total - grid_sub_acc.Rows(i).Cells("sub_credit").Value
            End If
        Next
        ' When the transaction id is negative, a balancing line against "499001" carries the
        ' total, as a positive amount. The flag is 1 when the total is negative and 0 otherwise.
        If Val(lbl_tid.Text) < 0 Then
            If total < 0 Then
                obj_trans.arrayTrans.Rows.Add("499001", 0, total * -1, 1)
            Else
                obj_trans.arrayTrans.Rows.Add("499001", 0, total, 0)
            End If
        End If
        ' Even after the error message, Ob_setup is refreshed and this form closes.
        If Not obj_trans.UpdateOb(Val(lbl_tid.Text)) Then
            MsgBox("Error")
        End If
        Ob_setup.fillForm()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves one amount for the entity selected in cmb_name, using the same status, description and
    ''' type values as the grid save.
    ''' </summary>
    Private Sub Save()


        Dim obj_trans = New class_trans
        obj_trans.t_date = lbl_tdate.Text
        obj_trans.t_status = 11
        obj_trans.description = "Ob setup"
        obj_trans.t_type = 1000


        ' Val turns blank or non-numeric text into 0, so such input stops here before anything is
        ' written.
        If Val(txt_amt.Text) = 0 Then
            MsgBox("Please enter valid amount")
            Exit Sub
        End If

        If txt_amt.Text = "" Then
            MsgBox("Please enter  amount")
            Exit Sub
        End If


        Dim confType As Integer = 0
        Dim netamount As Double = 0
        ' Positive amounts are sent as they are with flag 1. Negative ones are negated with flag
        ' 0, so -75 is sent as 75 with 0.
        If Val(txt_amt.Text) > 0 Then
            confType = 1
            netamount = Val(txt_amt.Text)
        ElseIf Val(txt_amt.Text) < 0 Then
            confType = 0
            netamount = Val(txt_amt.Text) * -1
        End If
        If obj_trans.SaveOB(Val(Val(lbl_tid.Text)), Val(lbl_acc_code.Text), cmb_name.SelectedValue, netamount, confType) Then


        Else
            MsgBox("Error")

        End If
        Ob_setup.fillForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the typed amount immediately through SaveOB, then mirrors it as a new grid row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' add to grid

        Dim totAmt As Integer = 0
        If Not IsNumeric(txt_amt.Text) Then
            MsgBox("Please enter numeric value in amount column")
            Exit Sub
        End If
        Dim obj_trans = New class_trans
        Dim t_id As Double = Val(lbl_tid.Text)
        Dim a_code As Double = Val(lbl_acc_code.Text)
        Dim sub_code As Object = cmb_name.SelectedValue
        Dim amt As Double = Val(txt_amt.Text)
        Dim confType As Integer = 0
        ' Zero takes the else branch and is saved as 0 with flag 0. A value of -40 becomes 40 with
        ' flag 0.
        If amt > 0 Then
            confType = 1
        Else
            confType = 0
            amt = amt * -1
        End If
        obj_trans.t_type = 1000
        obj_trans.t_date = lbl_tdate.Text
        ' The interest box gives 0 through Val when it is blank.
        obj_trans.bank_int = Val(txt_int.Text)
        If obj_trans.SaveOB(t_id, a_code, sub_code, amt, confType) = True Then
            Dim rowIndex As Integer = grid_sub_acc.Rows.Add
            ' The row keeps the t_id that obj_trans holds after SaveOB, and removing the row later
            ' passes it to ObDelete.
            grid_sub_acc.Rows(rowIndex).Cells("tid").Value = obj_trans.t_id
            ' For an amount of 0 neither the debit nor the credit cell is filled.
            If Val(txt_amt.Text) > 0 Then
                grid_sub_acc.Rows(rowIndex).Cells("sub_debit").Value = txt_amt.Text
            ElseIf Val(txt_amt.Text) < 0 Then
                grid_sub_acc.Rows(rowIndex).Cells("sub_credit").Value = Val(txt_amt.Text) * -1
            End If
            totAmt = totAmt + Val(txt_amt.Text)
            ' Without sub-accounts the row gets sub_code 0 and the account's name. Otherwise it
            ' gets the combo's selected value and text.
            If lbl_is_subacc.Text = 0 Then
                grid_sub_acc.Rows(rowIndex).Cells("sub_code").Value = 0
                grid_sub_acc.Rows(rowIndex).Cells("sub_name").Value = lbl_acc_name.Text
            Else
                grid_sub_acc.Rows(rowIndex).Cells("sub_code").Value = cmb_name.SelectedValue
                grid_sub_acc.Rows(rowIndex).Cells("sub_name").Value = cmb_name.Text
            End If

        End If

    End Sub


    Private Sub lbl_acc_name_Click(sender As Object, e As EventArgs) Handles lbl_acc_name.Click

    End Sub

    Private Sub cmb_asstet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_asstet.SelectedIndexChanged

    End Sub

    Private Sub cmb_asstet_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_asstet.SelectedValueChanged
        ' A selection at index 0 makes no lookup.
        If cmb_asstet.SelectedIndex = 0 Then
            Exit Sub
        End If
        Dim obj_trans = New class_trans
        ' Looks up the chosen asset by id and copies its unit into txt_unit. Nothing changes when
        ' no row comes back.
        Dim dt As DataTable = obj_trans.GetAsstNames(" where id=" & cmb_asstet.SelectedValue)
        If dt.Rows.Count = 0 Then

        Else
            txt_unit.Text = dt(0).Item("unit")

        End If
    End Sub
End Class
