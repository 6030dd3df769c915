''' <summary>
''' A Windows Forms screen that manages users in four modes, chosen by radio buttons: creating a
''' login for an entity, allotting menus for a user and committee, resetting a password, and
''' assigning an entity to a committee. Each radio's CheckedChanged handler changes which controls
''' are visible, refills cmb_employee with entity ids or user ids, and relabels Button1.
''' Button1_Click then branches on the checked radio and calls class_user or class_menu.
''' cmb_employee and cmb_cmt are shared state: the employee choice refills the committee list. In
''' menu mode, a change in either combo reloads menu_grid, and tb_old_dm_id carries an existing
''' allotment's dm_id to the allocate action.
''' </summary>
Public Class user
    Private Sub user_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cc As New class_general
        Dim ce As New class_entity
        ' Setting rad_user.Checked below raises rad_user_CheckedChanged if the state changes, and
        ' that handler refills this same combo from the same source.
        cc.fillcombobx(cmb_employee, ce.GetLiveEntities("1,5"), "ent_name", "ent_id", 0)
        rad_user.Checked = True
    End Sub

    Private Sub cmb_employee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_employee.SelectedIndexChanged

        ' The grid reloads only in menu mode with a committee value present; the committee list
        ' itself is refilled by cmb_employee_SelectedValueChanged.
        If cmb_cmt.SelectedValue <> "" AndAlso rad_menu.Checked = True Then
            FillGridMenu()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If rad_user.Checked = True Then
            ' In user mode the combo holds ent_id values, so the login is attached to an entity
            ' rather than to an existing user.
            Dim ent_id As String = cmb_employee.SelectedValue.ToString
            Dim uu As New class_user With {.usr_name = txt_user_name.Text, .pass = txt_password.Text, .dm_date = Now, .dm_type = 10004, .dm_status = 11}
            ' The text boxes are cleared only on success, so a failed save keeps what was typed.
            If uu.SaveUser(ent_id) = True Then
                MsgBox("Success.....")
                txt_password.Text = ""
                txt_user_name.Text = ""
            Else
                MsgBox("Failed....")

            End If
        ElseIf rad_menu.Checked Then
            ' Unless both an employee value and a committee value other than 0 are selected,
            ' nothing happens and no message is shown.
            If cmb_employee.SelectedValue <> 0 Then
                If cmb_cmt.SelectedValue <> "0" Then
                    Dim mm As New class_menu
                    ' FillGridMenu set this box to the dm_id of the first existing allotment for
                    ' the selected user and committee. When it is blank, old_dm_id keeps
                    ' class_menu's default.
                    If tb_old_dm_id.Text <> "" Then
                        mm.old_dm_id = Val(tb_old_dm_id.Text)
                    End If
                    mm.dm_date = Now
                    mm.dm_type = 10007
                    mm.dm_status = 11
                    ' The combo holds user_id values in menu mode, so the allotment is keyed by
                    ' user id and committee id.
                    If mm.AllotMenu(cmb_employee.SelectedValue, cmb_cmt.SelectedValue) = True Then
                        MsgBox("Success...")
                    Else
                        MsgBox("Error....")
                    End If
                End If
            End If
        ElseIf rad_pass.Checked Then
            '999999x 100000
            Dim randomBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
                rng.GetBytes(randomBytes)
            End Using
            ' The four bytes are read as one UInt32, reduced modulo 999999, then offset by 100000.
            ' For example, 2,000,000 Mod 999,999 = 2, and 2 + 100,000 = 100,002.
            Dim ran As Integer = CInt(BitConverter.ToUInt32(randomBytes, 0) Mod 999999UI) + 100000
            Dim u As New class_user

            ' The new password appears in txt_password only when ResetPass reports success. The
            ' reset handler made that box read-only, so the value can be copied but not edited; on
            ' failure nothing is shown.
            If u.ResetPass(cmb_employee.SelectedValue, ran.ToString) Then
                label_pass.Visible = True
                label_pass.Text = "New Password"
                txt_password.Visible = True
                txt_password.Enabled = True
                txt_password.Text = ran.ToString
            End If

        ElseIf rad_com.Checked Then
            Dim uu As New class_user With {.dm_date = Now, .dm_type = 10014, .dm_status = 11}
            If uu.SaveUserCommitteee(cmb_employee.SelectedValue, cmb_cmt.SelectedValue) = True Then
                MsgBox("Saved...")
            Else
                MsgBox("Error...")
            End If
            ' The assignment grid is refreshed whether or not the save succeeded.
            FillGridCmt()
        End If
    End Sub


    ''' <summary>
    ''' This handler also runs when rad_user is unchecked, and it has no Checked test. So it applies
    ''' the user-mode layout and refills the combo even when the form is leaving user mode.
    ''' </summary>
    Private Sub rad_user_CheckedChanged(sender As Object, e As EventArgs) Handles rad_user.CheckedChanged

        Dim cc As New class_general
        Dim ce As New class_entity
        menu_grid.Visible = False
        label_user_name.Visible = True
        txt_user_name.Visible = True
        label_pass.Visible = True
        txt_password.Visible = True
        txt_password.ReadOnly = False
        label_user.Text = "Select Employee"
        cmb_cmt.Visible = False
        label_pass.Text = "Enter Password"
        Me.Button1.Text = "Add"
        cc.fillcombobx(Me.cmb_employee, ce.GetLiveEntities("1,5"), "ent_name", "ent_id", 0)
    End Sub

    Private Sub rad_user_Click(sender As Object, e As EventArgs) Handles rad_user.Click

    End Sub

    ''' <summary>
    ''' This handler runs on both check and uncheck. It picks a branch by whichever radio is checked
    ''' at that moment, so leaving menu mode runs one of the other branches here as well.
    ''' </summary>
    Private Sub rad_menu_CheckedChanged(sender As Object, e As EventArgs) Handles rad_menu.CheckedChanged
        Dim cc As New class_general
        Dim ce As New class_entity
        If rad_menu.Checked = True Then
            menu_grid.Visible = True
            label_user_name.Visible = True
            label_user_name.Text = "Committee"
            txt_user_name.Visible = False
            label_pass.Visible = False
            label_user.Text = "Select User"
            txt_password.Visible = False

            ' The value member here is user_id, not ent_id, which is what AllotMenu and
            ' GetUserMenu expect.
            cc.fillcombobx(Me.cmb_employee, ce.GetLiveUsers, "ent_name", "user_id", 0)
            Me.Button1.Text = "Allocate"
            cmb_cmt.Visible = True

            grid_cmt.Visible = False
            FillGridMenu()
        ElseIf rad_user.Checked = True Then
            menu_grid.Visible = False
            label_user_name.Visible = True
            txt_user_name.Visible = True
            label_pass.Visible = True
            txt_password.Visible = True

            label_user.Text = "Select User"

            Me.Button1.Text = "Add"
            cmb_cmt.Visible = False
            cc.fillcombobx(Me.cmb_employee, ce.GetLiveEntities(1), "ent_name", "ent_id", 0)
        ElseIf rad_pass.Checked = True Then
            cc.fillcombobx(Me.cmb_employee, ce.GetLiveUsers, "ent_name", "user_id", 0)
            label_user_name.Visible = True


            txt_user_name.Visible = False
            label_pass.Visible = False
            menu_grid.Visible = False
            cmb_cmt.Visible = False
        ElseIf rad_com.Checked = True Then
            cc.fillcombobx(Me.cmb_employee, ce.GetLiveEntities(1), "ent_name", "ent_id", 0)
            cmb_cmt.Visible = True
            label_user_name.Visible = True
            label_user_name.Text = "Committee"
            Me.Button1.Text = "Allocate"
            fillcmtcombo(0)
        End If
    End Sub

    ''' <summary>
    ''' The grid lists every menu and ticks those already allotted to the selected user and
    ''' committee. Each menu row is compared against every allotted row by mnu_id.
    ''' </summary>
    Private Sub FillGridMenu()

        Dim ww2 As New class_menu
        Dim dt As DataTable = ww2.GetMenus
        Dim dt_menu_allocated As New DataTable
        ' The box is cleared first so that a dm_id from an earlier selection is never reused for a
        ' different pair.
        tb_old_dm_id.Text = ""
        If cmb_employee.SelectedValue > 0 Then
            ' Allotments are looked up only when a committee beyond the first combo entry is
            ' chosen; otherwise every row stays unticked.
            If cmb_cmt.SelectedIndex > 0 Then
                dt_menu_allocated = ww2.GetUserMenu(cmb_employee.SelectedValue, cmb_cmt.SelectedValue)
                If dt_menu_allocated.Rows.Count > 0 Then
                    tb_old_dm_id.Text = dt_menu_allocated(0)("dm_id")
                Else
                    tb_old_dm_id.Text = ""
                End If
            End If

        End If
        ' Rows are rebuilt from scratch on each call, so ticks the user made without saving are
        ' lost.
        menu_grid.Rows.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim ii As Integer = menu_grid.Rows.Add
            If dt_menu_allocated.Rows.Count > 0 Then
                For ii2 As Integer = 0 To dt_menu_allocated.Rows.Count - 1
                    If dt_menu_allocated.Rows(ii2)("mnu_id") = dt(i)("mnu_id") Then
                        menu_grid.Rows(ii).Cells("selection").Value = True
                    End If
                Next
            End If
            menu_grid.Rows(ii).Cells("mnu_id").Value = dt(i)("mnu_id")
            menu_grid.Rows(ii).Cells("main_menu").Value = dt(i)("main_menu")
            menu_grid.Rows(ii).Cells("sub_menu").Value = dt(i)("mnu_name")
        Next
    End Sub

    ''' <summary>
    ''' Reset mode lists user ids. txt_password is hidden and made read-only until a reset succeeds
    ''' and shows the generated value.
    ''' </summary>
    Private Sub rad_pass_CheckedChanged(sender As Object, e As EventArgs) Handles rad_pass.CheckedChanged
        Dim cc As New class_general
        Dim ce As New class_entity
        cc.fillcombobx(Me.cmb_employee, ce.GetLiveUsers, "ent_name", "user_id", 0)
        grid_cmt.Visible = False
        label_user_name.Visible = True


        txt_user_name.Visible = False
        label_pass.Visible = False
        label_user.Visible = True
        label_user_name.Visible = False
        menu_grid.Visible = False
        label_pass.Visible = False
        txt_password.Visible = False
        txt_password.ReadOnly = True
        txt_user_name.Visible = False

        cmb_cmt.Visible = False
        Me.Button1.Text = "Reset"
    End Sub

    ''' <summary>
    ''' Menu mode lists only the committees of the given user; every other mode lists all committees
    ''' and ignores usrid.
    ''' </summary>
    Private Sub fillcmtcombo(Optional usrid As Integer = 0)
        Dim g As New class_general
        Dim ww2 As New class_user
        Dim dt As New DataTable
        If rad_menu.Checked = True Then
            dt = ww2.GetUserCommittees(usrid)
        Else
            dt = ww2.GetCommitee
        End If
        ' This uses fillCombo, not fillcombobx as the other combos do.
        g.fillCombo(cmb_cmt, dt, "cmt_name", "id", 0)
    End Sub

    Private Sub rd_com_CheckedChanged(sender As Object, e As EventArgs) Handles rad_com.CheckedChanged
        If rad_com.Checked = True Then
            label_pass.Text = ""
            label_user.Visible = True
            label_user_name.Visible = True
            Button1.Text = "Allocate"
            label_user_name.Text = "Committee"
            txt_password.Visible = False
            txt_user_name.Visible = False
            cmb_cmt.Visible = True
            menu_grid.Visible = False
            grid_cmt.Visible = True
            ' Committee allocation takes an entity id; leaving reset mode leaves user ids here.
            Call New class_general().fillcombobx(cmb_employee, New class_entity().GetLiveEntities("1,5"), "ent_name", "ent_id", 0)
            fillcmtcombo()
            FillGridCmt()
        Else
            label_user_name.Text = "User Name"
            cmb_cmt.Visible = False
        End If
    End Sub

    Private Sub cmb_cmt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_cmt.SelectedIndexChanged

        ' The menu grid reloads only when an employee is selected and menu mode is active.
        If cmb_employee.SelectedValue > 0 Then
            If rad_menu.Checked Then
                FillGridMenu()
            End If
        End If
    End Sub

    Private Sub cmb_employee_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_employee.SelectedValueChanged
        ' Index 0 is skipped. Any other choice refills cmb_cmt, which resets its selection and can
        ' in turn raise cmb_cmt_SelectedIndexChanged.
        If cmb_employee.SelectedIndex > 0 Then
            fillcmtcombo(cmb_employee.SelectedValue)
        End If
    End Sub

    Private Sub FillGridCmt()
        Dim ww2 As New class_user
        ' Each assignment row is copied into grid_cmt with its dm_id, entity and committee ids;
        ' ent_name fills the user_name column.
        Dim dt As DataTable = ww2.GetUserCommittee("")
        grid_cmt.Rows.Clear()
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim ii As Integer = grid_cmt.Rows.Add
                grid_cmt.Rows(ii).Cells("dm_id").Value = dt(i)("dm_id")
                grid_cmt.Rows(ii).Cells("user_name").Value = dt(i)("ent_name")
                grid_cmt.Rows(ii).Cells("cmt_name").Value = dt(i)("cmt_name")
                grid_cmt.Rows(ii).Cells("cmt_id").Value = dt(i)("id")
                grid_cmt.Rows(ii).Cells("ent_id").Value = dt(i)("ent_id")
            Next
        End If
    End Sub

    Private Sub grid_cmt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_cmt.CellClick
        Dim cccc As DataGridViewCell = grid_cmt.CurrentRow.Cells("dm_id")
        ' Clicking any cell of a row selects that row's committee in cmb_cmt by its id.
        cmb_cmt.SelectedValue = grid_cmt.CurrentRow.Cells("cmt_id").Value

    End Sub

    Private Sub grid_cmt_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_cmt.CellContentClick

    End Sub
End Class
