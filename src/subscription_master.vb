''' <summary>
''' Records subscription entries and lists them in a grid, where each row carries a Delete link. On
''' load, the date picker is limited to today onward, the combo is filled from accounts with
''' main_code 524, and then the grid is loaded. Saving and deleting both reload the grid so that it
''' matches the stored rows.
''' </summary>
Public Class subscription_master

    Private Sub subscription_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt_sub.Format = DateTimePickerFormat.Custom
        dt_sub.CustomFormat = "dd-MM-yyyy"
        ' Now includes the current time, so any earlier day cannot be picked.
        dt_sub.MinDate = Now
        FillSubscription()
        Fillgrid()
    End Sub
    Sub FillSubscription()
        Dim dt_sub As DataTable
        Dim cls_acc = New class_accounts
        Dim cls_gen = New class_general
        dt_sub = cls_acc.GetAccNames(" where main_code=524")
        cls_gen.fillCombo(cmb_sub, dt_sub, "acc_name", "acc_code", 0)
    End Sub
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim msg As String = ""
        ' A selected value of "0" counts as no subscription chosen.
        If cmb_sub.SelectedValue = "0" Then
            msg = "Select Subscription" & vbNewLine
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        Else
            ' Save can return early with nothing stored, but the grid is still reloaded.
            Save()
            Fillgrid()
        End If
    End Sub
    Private Sub Save()
        Dim cls_dm As class_dm = New class_dm
        cls_dm.dm_date = Now
        cls_dm.dm_type = 10016
        Dim fre_type As String = ""

        ' Frequency is stored as a single letter, and with no option checked nothing is saved.
        If rad_month.Checked = True Then
            fre_type = "M"
        ElseIf rad_one.Checked = True Then
            fre_type = "O"
        ElseIf rad_year.Checked = True Then
            fre_type = "Y"
        Else
            MsgBox("Select Frequency")
            Exit Sub
        End If
        ' Val reads the leading number and ignores the rest, so "12.5x" saves 12.5 and "abc" saves
        ' 0.
        If (cls_dm.SaveSubscriptionMaster(dt_sub.Value, CInt(cmb_sub.SelectedValue), Val(txt_amt.Text), fre_type)) = False Then
            MsgBox("Error....")
            Exit Sub
        Else
            MsgBox("Success....")
        End If
    End Sub
    Private Sub Fillgrid()
        ' The grid is cleared first so that a reload does not duplicate rows.
        grid_sub.Rows.Clear()
        Dim cls_dm As class_dm = New class_dm
        Dim dt_grid As DataTable
        dt_grid = cls_dm.GetSubscriptionMaster("")
        If dt_grid.Rows.Count = 0 Then Exit Sub

        For i = 0 To dt_grid.Rows.Count - 1
            Dim intRow As Integer
            intRow = grid_sub.Rows.Add()
            grid_sub.Rows(intRow).Cells("dm_id").Value = dt_grid(i).Item("dm_id")
            grid_sub.Rows(intRow).Cells("dt_from").Value = Format(dt_grid(i).Item("start_date"), "dd-MM-yyyy")
            grid_sub.Rows(intRow).Cells("item").Value = dt_grid(i).Item("acc_name")
            grid_sub.Rows(intRow).Cells("amt").Value = dt_grid(i).Item("amount")
            grid_sub.Rows(intRow).Cells("type").Value = dt_grid(i).Item("Frequency")
            grid_sub.Rows(intRow).Cells("del").Value = "Delete"
        Next
    End Sub
    Private Sub grid_sub_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub.CellClick
        ' This fires for every cell click but acts only when the clicked cell holds exactly
        ' "Delete", which is the del column text.
        If grid_sub.CurrentCell IsNot Nothing AndAlso Object.Equals(grid_sub.CurrentCell.Value, "Delete") Then
            Dim cls_dm As class_dm = New class_dm
            ' This passes the row's dm_id with status 91 to UpdateDmStatus instead of removing the
            ' row directly, and the grid is reloaded only on success.
            If (cls_dm.UpdateDmStatus(CLng(grid_sub.CurrentRow.Cells("dm_id").Value), 91)) = False Then
                MsgBox("Error......")
                Exit Sub
            Else
                MsgBox("Success....")
                Fillgrid()
            End If
        End If
    End Sub

    Private Sub grid_sub_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub.CellContentClick

    End Sub
End Class
