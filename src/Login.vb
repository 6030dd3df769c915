Public Class Login
    ''' <summary>
    ''' Checks the name and password and sets the session globals of global1; False on a wrong
    ''' login. A user of several committees gets the one picked in cmb_cmt, else the first.
    ''' </summary>
    Public Function LogIn(ByVal name As String, ByVal pass As String) As Boolean
        Dim cu As New class_user
        Dim dt As DataTable = cu.GetUserForValidation(name, pass)
        If dt.Rows.Count = 0 Then
            Return False
        End If
        uid = dt(0)("user_id")
        usr_name = name
        If IsDBNull(dt(0)("cmt_id")) Then
            ' The super user may belong to no committee: it works in the first one.
            cmt_id = cu.GetCommittees()(0)("id")
        ElseIf dt.Rows.Count > 1 AndAlso cmb_cmt.Visible AndAlso dt.Select("cmt_id='" & Replace(cmb_cmt.SelectedValue, "'", "''") & "'").Length > 0 Then
            cmt_id = cmb_cmt.SelectedValue
        Else
            cmt_id = dt(0)("cmt_id")
        End If
        cmt = cu.GetCommitteeName(cmt_id)
        Dim cg As New class_general
        temple_id = cg.GetTempleDat()(0)("temple_id")
        Dim cm As New class_menu
        menus = cm.GetUserMenu(uid, cmt_id)
        utype = If(uid = 10001, 100, 0)
        paper_size = "A4"
        Return True
    End Function

    Private Sub btn_login_Click(sender As Object, e As EventArgs) Handles btn_login.Click
        If Trim(txt_user_name.Text) = "" Then
            MsgBox("Please Enter User Name")
            Exit Sub
        End If
        If txt_password.Text = "" Then
            MsgBox("Please Enter Password")
            Exit Sub
        End If
        Dim cu As New class_user
        Dim dt As DataTable = cu.GetUserForValidation(txt_user_name.Text, txt_password.Text)
        If dt.Rows.Count > 1 AndAlso Not cmb_cmt.Visible Then
            ' Several committees: the user picks one and logs in again.
            Dim cg As New class_general
            cg.fillCombo(cmb_cmt, cu.GetUserCommittees(dt(0)("user_id")), "cmt_name", "cmt_id")
            cmb_cmt.Visible = True
            lbl_cmt.Visible = True
            MsgBox("Select Committee")
            Exit Sub
        End If
        If cmb_cmt.Visible AndAlso cmb_cmt.SelectedValue = "0" Then
            MsgBox("Select Committee")
            Exit Sub
        End If
        If LogIn(txt_user_name.Text, txt_password.Text) Then
            cmb_cmt.Visible = False
            lbl_cmt.Visible = False
            Me.Hide()
            Main.Show()
        Else
            MsgBox("Invalid User Name or Password")
        End If
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
End Class
