''' <summary>
''' Loads opening balances as of the current time and lists each account in grid_ob, with balances
''' below zero under credit and above zero under debit. Balances of account 499001 are not listed
''' one by one but summed into a single Surplus/Deficit row added last. The first row's t_id and
''' obdate are kept in labels, and a row click copies them, with that row's code, name and is_subacc
''' flag, onto Ob_setup_Subaccounts before showing it.
''' </summary>
Public Class Ob_setup
    Private Sub Ob_setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fillForm()
    End Sub
    Sub fillForm()
        Dim obj As New class_accounts
        Dim r As DataTable = obj.GetOpeningBalances(Now, "", "")
        If r.Rows.Count <> 0 Then
            lbl_ob_date.Text = "Opening balance as on " & r(0)("obdate")
            ' A null t_id is stored as -1.
            If IsDBNull(r(0)("t_id")) Then
                lbl_tid.Text = -1
            Else
                lbl_tid.Text = r(0)("t_id")
            End If

            lbl_tdate.Text = r(0)("obdate")
            grid_ob.Rows.Clear()
            Dim total As Double = 0
            For i As Integer = 0 To r.Rows.Count - 1
                If r(i)("acc_code") <> 499001 Then
                    Dim row_index As Integer = grid_ob.Rows.Add()
                    grid_ob.Rows.Item(row_index).Cells("acc_code").Value = r(i)("acc_code")
                    grid_ob.Rows.Item(row_index).Cells("acc_name").Value = r(i)("main_name") + " - " + r(i)("acc_name") + " - " + r(i)("ent_name")

                    ' A zero balance leaves both cells blank.
                    If r(i)("balance") < 0 Then
                        grid_ob.Rows.Item(row_index).Cells("credit").Value = FormatNumber(r(i)("balance") * -1, 2)
                    ElseIf r(i)("balance") > 0 Then
                        grid_ob.Rows.Item(row_index).Cells("debit").Value = FormatNumber(r(i)("balance"), 2)
                    End If
                    grid_ob.Rows.Item(row_index).Cells("is_subacc").Value = r(i)("is_subacc")
                Else
                    total += r(i)("balance")
                End If
            Next
            ' This row gets no is_subacc value, so clicking it copies an empty value.
            Dim ro As Integer = grid_ob.Rows.Add()
            grid_ob.Rows.Item(ro).Cells("acc_code").Value = "499001"
            grid_ob.Rows.Item(ro).Cells("acc_name").Value = "Surplus/Deficit"

            ' A total of exactly zero falls to the credit branch and shows 0.00; a total of -250
            ' shows 250.00 as credit.
            If total > 0 Then
                grid_ob.Rows.Item(ro).Cells("debit").Value = FormatNumber(total, 2)
            Else
                grid_ob.Rows.Item(ro).Cells("credit").Value = FormatNumber(total * -1, 2)
            End If
        End If
    End Sub

    Private Sub grid_ob_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_ob.CellContentClick

    End Sub

    Private Sub grid_ob_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_ob.CellClick
        grid_ob.CurrentRow.Selected = True
        Ob_setup_Subaccounts.lbl_acc_code.Text = grid_ob.CurrentRow.Cells("acc_code").Value
        Ob_setup_Subaccounts.lbl_acc_name.Text = grid_ob.CurrentRow.Cells("acc_name").Value
        Ob_setup_Subaccounts.lbl_is_subacc.Text = grid_ob.CurrentRow.Cells("is_subacc").Value
        Ob_setup_Subaccounts.lbl_tid.Text = lbl_tid.Text
        Ob_setup_Subaccounts.lbl_tdate.Text = lbl_tdate.Text
        Ob_setup_Subaccounts.Show()
    End Sub
End Class
