''' <summary>
''' A Windows Forms screen that maintains a three-level asset chart: asset groups (main heads whose
''' parent_code is 11 to 19), asset types under a group, and sub-assets with a unit under a type.
''' Clicking a row in one grid loads the next grid down, and the chosen group and type codes are
''' kept in labels. The save and reload calls read those labels. A code text box that is filled
''' marks edit mode, and the matching Add button refuses to run until that box is cleared.
''' </summary>
Public Class Assets
    ''' <summary>
    ''' Blanking the group labels makes Button4 refuse to run until a group row is clicked.
    ''' ComboUnits loads the unit choices into cmb_unit.
    ''' </summary>
    Private Sub Assets_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillAssets()
        lbl_acc.Text = ""
        lbl_name.Text = ""
        ComboUnits(cmb_unit)
    End Sub

    Private Sub FillAssets()
        Dim acc As New class_accounts
        ' The string is passed in as a WHERE clause. Both bounds are strict, so only parent_code
        ' values 11 through 19 are listed.
        Dim dt = acc.GetAccMain(" where parent_code>10 and parent_code<20")
        With grid_main_assets
            ' The grid is cleared first so that a reload after a save or edit does not append
            ' duplicate rows.
            .Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                Dim id = grid_main_assets.Rows.Add
                .Rows(id).Cells("acc_code").Value = dt(i).Item("main_code")
                .Rows(id).Cells("asset_name").Value = dt(i).Item("acc_name")
            Next
        End With
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A filled txt_code means an existing group was picked from the grid. Adding is refused so
        ' that an edit is not saved as a new group.
        If txt_code.Text <> "" Then
            MsgBox("Please click Clear button and retry")
            Exit Sub
        End If
        Dim acc As New class_accounts
        If acc.SaveMainHeads(txt_asset.Text) Then
            MsgBox("Success")
            FillAssets()
            Clear()
        End If
    End Sub

    Private Sub grid_main_assets_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_main_assets.CellClick
        grid_main_assets.CurrentRow.Selected = True
        txt_code.Text = grid_main_assets.CurrentRow.Cells("acc_code").Value
        txt_asset.Text = grid_main_assets.CurrentRow.Cells("asset_name").Value
        ' The labels keep the selected group after Clear empties the text boxes. Adding and
        ' reloading asset types read these labels.
        lbl_acc.Text = grid_main_assets.CurrentRow.Cells("acc_code").Value
        lbl_name.Text = grid_main_assets.CurrentRow.Cells("asset_name").Value

        ' clear2 drops the previous group's type selection and sub-asset rows before the types of
        ' the new group are loaded.
        clear2()
        FillAssetTypes()
    End Sub

    ''' <summary>
    ''' lbl_acc and lbl_name are left unchanged here, so the selected group still applies when
    ''' adding asset types.
    ''' </summary>
    Private Sub Clear()
        txt_asset.Text = ""
        txt_code.Text = ""
        clear2()
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Editing needs both a name and a code that came from a grid selection.
        If txt_asset.Text = "" Then
            MsgBox("Enter Asset group")
            Exit Sub
        ElseIf txt_code.Text = "" Then
            MsgBox("Select an item from the grid and edit")
            Exit Sub
        End If
        Dim acc As New class_accounts
        If acc.UpdateMainHead(txt_code.Text, txt_asset.Text) Then
            MsgBox("Edited")
            FillAssets()
            Clear()
        End If
    End Sub

    Private Sub grid_main_assets_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_main_assets.CellContentClick

    End Sub
    ''' <summary>
    ''' With no argument, the code comes from the group grid's current row. Button4 and Button5 pass
    ''' lbl_acc instead. If no rows are returned, grid_asset stays empty.
    ''' </summary>
    Private Sub FillAssetTypes(Optional ByVal code As String = "")
        grid_asset.Rows.Clear()
        If code = "" Then code = grid_main_assets.CurrentRow.Cells("acc_code").Value
        Dim acc As New class_accounts
        Dim dt = acc.GetAssetNames(code)
        If dt.Rows.Count = 0 Then Exit Sub
        With grid_asset
            For i = 0 To dt.Rows.Count - 1
                Dim id = .Rows.Add
                .Rows(id).Cells("code").Value = dt(i)("acc_code")
                .Rows(id).Cells("main_code").Value = dt(i)("main_code")
                .Rows(id).Cells("asset").Value = dt(i)("acc_name")
            Next
        End With
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim genc As New class_general
        ' A filled txt_main_code means an existing type is selected, so adding is refused.
        If txt_main_code.Text <> "" Then
            MsgBox("Press Clear Button and try")
            Exit Sub
        ElseIf lbl_acc.Text = "" Then
            MsgBox("Select Asset Group")
            Exit Sub
        End If
        ' The group code and name come from the labels. Whatever SaveAcc returns is shown to the
        ' user as the message.
        MsgBox(genc.SaveAcc(lbl_acc.Text, lbl_name.Text, txt_acc_name.Text))
        txt_acc_name.Text = ""
        FillAssetTypes(lbl_acc.Text)
    End Sub


    Private Sub txt_main_code_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub grid_asset_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_asset.CellClick
        grid_asset.CurrentRow.Selected = True
        txt_acc_name.Text = grid_asset.CurrentRow.Cells("asset").Value
        ' txt_main_code holds the type code for editing. lbl_asset_code holds the same code as the
        ' parent used when adding and listing sub-assets.
        txt_main_code.Text = grid_asset.CurrentRow.Cells("code").Value
        lbl_asset_code.Text = grid_asset.CurrentRow.Cells("code").Value
        FillAssetGrid(lbl_asset_code.Text)

        lbl_asset_name.Text = grid_asset.CurrentRow.Cells("asset").Value
    End Sub
    Private Sub FillAssetGrid(ByVal code As String)
        Dim acc As New class_accounts
        grid_sub_assets.Rows.Clear()

        Dim mainCode As Long
        ' Empty or non-numeric text leaves the sub-asset grid empty and runs no query. For
        ' example, "1203" becomes " where main_code= 1203".
        If Not Long.TryParse(code, mainCode) Then Exit Sub
        Dim dt = acc.GetAssets(" where main_code= " + mainCode.ToString(System.Globalization.CultureInfo.InvariantCulture))
        If dt.Rows.Count = 0 Then Exit Sub
        With grid_sub_assets
            For i = 0 To dt.Rows.Count - 1
                Dim id = .Rows.Add
                .Rows(id).Cells("sub_code").Value = dt(i)("id")
                .Rows(id).Cells("sub_name").Value = dt(i)("asset_name")
                .Rows(id).Cells("unit").Value = dt(i)("unit")
            Next
        End With
    End Sub
    ''' <summary>
    ''' This resets the type level and the sub-asset grid. The sub-asset edit boxes are reset by
    ''' clear3 instead.
    ''' </summary>
    Private Sub clear2()
        txt_acc_name.Text = ""
        txt_main_code.Text = ""
        lbl_asset_code.Text = ""
        lbl_asset_name.Text = ""
        grid_sub_assets.Rows.Clear()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        clear2()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim genc As New class_general
        If txt_main_code.Text = "" Then
            MsgBox("Please Select Asset type to Edit")
            Exit Sub
        ElseIf txt_acc_name.Text = "" Then
            MsgBox("Please Enter Asset type to Edit")
            Exit Sub
        ElseIf MsgBox("Your trying to edit account code " + txt_main_code.Text, MsgBoxStyle.OkCancel) <> MsgBoxResult.Cancel Then
            MsgBox(genc.updateAcc(txt_main_code.Text, txt_acc_name.Text))
            ' The reload reads the group held in lbl_acc.
            FillAssetTypes(lbl_acc.Text)
            clear2()
        End If
    End Sub

    Private Sub grid_asset_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_asset.CellContentClick

    End Sub

    Private Sub grid_sub_assets_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub_assets.CellClick
        grid_sub_assets.CurrentRow.Selected = True
        ' A filled txt_asset_id marks sub-asset edit mode, which makes Button7 refuse to add.
        txt_asset_id.Text = grid_sub_assets.CurrentRow.Cells("sub_code").Value
        txt_sub_asset.Text = grid_sub_assets.CurrentRow.Cells("sub_name").Value
    End Sub

    Private Sub grid_sub_assets_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub_assets.CellContentClick

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If txt_asset_id.Text <> "" Then
            MsgBox("Press Clear and proceed")
            Exit Sub
        ElseIf lbl_asset_code.Text = "" Then
            MsgBox("select Asset type and proceed")
            Exit Sub
        ElseIf cmb_unit.Text = "Unit" Then
            MsgBox("select Unit")
            Exit Sub
        End If
        Dim acc As New class_accounts
        If Not acc.SaveAssetCodes(lbl_asset_code.Text, txt_sub_asset.Text, cmb_unit.Text) Then
            MsgBox("Error")
        Else
            MsgBox("Added")
        End If
        ' The grid is reloaded and the inputs are cleared whether the save succeeded or not.
        FillAssetGrid(lbl_asset_code.Text)
        clear3()
    End Sub
    Private Sub clear3()
        txt_sub_asset.Text = ""
        txt_asset_id.Text = ""
        cmb_unit.SelectedValue = 0
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        clear3()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If txt_asset_id.Text = "" Then
            MsgBox("Please select an item to edit")
            Exit Sub
        ElseIf cmb_unit.Text = "Unit" Then
            MsgBox("Please select unit")
            Exit Sub
        ElseIf MsgBox("You are going to edit Code No." + txt_asset_id.Text, MsgBoxStyle.OkCancel) <> MsgBoxResult.Cancel Then
            Dim acc As New class_accounts
            ' On failure the method exits early, so the inputs stay in place for a retry.
            If Not acc.UpdateAssetName(txt_asset_id.Text, txt_sub_asset.Text, cmb_unit.Text) Then
                MsgBox("Error")
                Exit Sub
            End If
            MsgBox("Edited")
            clear3()
            ' The list is reloaded under the type kept in lbl_asset_code. That label is unaffected
            ' by clear3.
            FillAssetGrid(lbl_asset_code.Text)
        End If
    End Sub

End Class
