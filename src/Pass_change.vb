Public Class Pass_change
    Private Sub btn_change_Click(sender As Object, e As EventArgs) Handles btn_change.Click
        If tbcurpass.Text = "" Then
            MsgBox("Please Enter Current Password")
            Exit Sub
        End If
        If tbnewpass.Text = "" Then
            MsgBox("Please Enter New Password")
            Exit Sub
        End If
        ' UpdatePass reads the new password from tbnewpass and tells a wrong current one itself.
        Dim cu As New class_user
        If cu.UpdatePass(tbcurpass.Text) Then
            MsgBox("Password Changed.....")
            tbcurpass.Text = ""
            tbnewpass.Text = ""
        End If
    End Sub
End Class
