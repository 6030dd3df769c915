' Windows Forms screen for maintaining account heads under a chosen main head. Checking a category
' radio button loads its main heads into one grid, and clicking a main head loads that head's
' accounts into a second grid. All loading, saving, editing and deleting goes through
' class_general. lblcode holds the selected main head's code in ADD mode or an account's code in
' EDIT mode, and the caption of btnAdd is the mode flag that the save and delete handlers read.
Imports System.Windows.Forms

Public Class coa_updation

    Private Sub rad_expense_CheckedChanged(sender As Object, e As EventArgs) Handles rad_expense.CheckedChanged
        Call fillgrid_mainHeads()
    End Sub

    ''' <summary>
    ''' The category picks a parent_code range: asset below 20, income 51–60, expense 61–80. If no
    ''' radio button is checked, dt stays an empty table and the grid ends up empty. The labels and
    ''' the account grid are reset first, so no stale selection survives a category change.
    ''' </summary>
    Private Sub fillgrid_mainHeads()
        Dim obj As New class_general
        Dim dt As New DataTable
        lblmaname.Text = ""
        lblcode.Text = ""
        Me.grid_acc.Rows.Clear()


        If rad_asset.Checked = True Then
            dt = obj.GetMainHeads(" where parent_code<20")
        ElseIf rad_expense.Checked = True Then
            dt = obj.GetMainHeads(" where parent_code between 61 and 80")
        ElseIf rad_income.Checked = True Then
            dt = obj.GetMainHeads(" where parent_code between 51 and 60")
        End If
        grid_mainHeads.Rows.Clear()
        For i = 0 To dt.Rows.Count - 1
            Dim ri As Integer = grid_mainHeads.Rows.Add()
            grid_mainHeads.Rows(ri).Cells("main_code").Value = dt(i).Item("main_code")
            grid_mainHeads.Rows(ri).Cells("main_name").Value = dt(i).Item("main_name")
        Next
    End Sub

    Private Sub rad_income_CheckedChanged(sender As Object, e As EventArgs) Handles rad_income.CheckedChanged
        Call fillgrid_mainHeads()
    End Sub

    Private Sub rad_asset_CheckedChanged(sender As Object, e As EventArgs) Handles rad_asset.CheckedChanged
        Call fillgrid_mainHeads()
    End Sub

    Private Sub rad_personal_CheckedChanged(sender As Object, e As EventArgs)
        Call fillgrid_mainHeads()
    End Sub

    Private Sub grid_mainHeads_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_mainHeads.CellContentClick

        ' Clicking a main head puts the screen in ADD mode for new accounts under that head.
        lblmaname.Text = grid_mainHeads.CurrentRow.Cells("main_name").Value
        lblcode.Text = grid_mainHeads.CurrentRow.Cells("main_code").Value
        btnAdd.Text = "ADD"
        Call fill_acc_grid()

    End Sub
    Private Sub fill_acc_grid()
        Dim obj As New class_general
        Dim code As String
        Dim dt As New DataTable
        code = lblcode.Text
        dt = obj.GetAcc_Codes(code)
        grid_acc.Rows.Clear()
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                ' The grid was just cleared, so each added row's index equals i.
                grid_acc.Rows.Add()
                grid_acc.Rows(i).Cells("acc_code").Value = dt(i).Item("acc_code")
                grid_acc.Rows(i).Cells("acc_name").Value = dt(i).Item("acc_name")
            Next
        End If

    End Sub
    Private Sub coa_updation_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblmaname.Text = ""
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim ans As Integer
        msg = ""
        ' The messages are gathered into msg so that both missing inputs are reported in one box
        ' before anything is saved.
        If lblcode.Text = "" Then
            If btnAdd.Text = "ADD" Then
                msg = "Please Select main head...."
            Else
                msg = "Please Select acc head...."
            End If
        End If
        If Me.txtacc.Text = "" Then
            msg = msg & vbCrLf & " Please Enter Account Name"
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        Dim obj As New class_general
        If btnAdd.Text = "ADD" Then
            ' ADD creates an account under the main head in lblcode. EDIT renames the account
            ' whose code is in lblcode.
            msg = obj.SaveAcc(lblcode.Text, lblmaname.Text, txtacc.Text)
        Else
            ans = MsgBox("Are you sure to Edit this Entry ?", vbYesNo)
            If ans = vbNo Then Exit Sub
            msg = obj.updateAcc(lblcode.Text, txtacc.Text)
        End If


        txtacc.Text = ""
        ' EDIT mode had replaced lblcode with an account code. This puts the selected main head's
        ' code back so the next add goes under it.
        lblcode.Text = grid_mainHeads.CurrentRow.Cells("main_code").Value
        btnAdd.Text = "ADD"
        MsgBox(msg)
        Call fill_acc_grid()
    End Sub

    Private Sub grid_acc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_acc.CellContentClick
        btnAdd.Text = "EDIT"
        ' This overwrites the main head code with the account code, which is what the update and
        ' delete calls expect.
        lblcode.Text = grid_acc.CurrentRow.Cells("acc_code").Value
        txtacc.Text = grid_acc.CurrentRow.Cells("acc_name").Value
    End Sub

    ''' <summary>
    ''' This returns the screen to ADD mode. lblmaname and the radio selection are left unchanged.
    ''' </summary>
    Private Sub clear()
        lblcode.Text = ""
        txtacc.Text = ""
        btnAdd.Text = "ADD"
        grid_acc.Rows.Clear()
        grid_mainHeads.Rows.Clear()

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        Dim obj1 As New class_general
        ' Delete runs only in EDIT mode, meaning after an account row was clicked, so lblcode
        ' holds an account code and not a main head code.
        If lblcode.Text = "" Or btnAdd.Text <> "EDIT" Then
            MsgBox("Select an account code to delete")
            Exit Sub
        End If
        MsgBox(obj1.deleteAcc(lblcode.Text))
        Call clear()
        ' After clear empties both grids, the main heads are reloaded for the category that is
        ' still checked.
        Call fillgrid_mainHeads()
    End Sub
End Class
