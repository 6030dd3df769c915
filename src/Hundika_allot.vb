' Records which holder is allotted each hundika code in a year, and lets an existing allotment be
' moved to another holder. The date picker drives the rest of the form: Refreshhundinumber builds
' the next code for the picker's year, and fillgridallot lists that year's allotments. Saving
' checks the name and phone, then finds or creates the holder through SaveHundiholder, and writes
' the allotment between transbegin and either commit or rollback. txt_dmid is the mode flag. It is
' empty for a new allotment and holds the loaded dm_id after a grid click, which the edit button
' needs.
Imports System.Drawing.Printing

Public Class Hundika_allot
    Dim prnt As New printClass
    Dim prn As New PrintDocument
    Dim out, out2 As DataTable
    Dim psz As New PaperSize
    Dim doc As String = ""
    Private Sub Hundika_allot_Load(sender As Object, e As EventArgs) Handles Me.Load
        NewIssueContros(True)

    End Sub
    ''' <summary>
    ''' Builds the code as the year, a dash, then the next number. For example, if the year is Y and
    ''' GetNextHundiNum returns 7, the code is "Y-7".
    ''' </summary>
    Private Sub Refreshhundinumber()


        Dim ocl As New class_dm
        Dim safron_year As String = Format(dt_allot.Value, "yyyy")
        txt_code.Text = safron_year & "-" & ocl.GetNextHundiNum(safron_year).ToString
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click


        ' A filled txt_dmid means an existing allotment is loaded from the grid. Saving now would
        ' create a second allotment, so the user must clear first.
        If txt_dmid.Text <> "" Then
            MsgBox("Please press clear button and re- enter")
            Exit Sub

        End If
        msg = ""
        ' An empty name and a "Select..." placeholder both give the same message. The second check
        ' replaces the text rather than adding to it.
        If Mid(cmb_name.Text, 1, 6) = "Select" Then
            msg = "Please enter Name"
        End If
        If cmb_name.Text = "" Then
            msg = "Please enter Name"

        End If

        ' ElseIf stops after the first phone failure, so at most one phone message appears. Ten
        ' characters are needed, all of them digits. Val must also be at least 1, so "0000000000"
        ' fails.
        If txt_phone.Text = "" Then
            msg = msg & vbCrLf & "Please enter Phone number"
        ElseIf Len(txt_phone.Text) <> 10 Then
            msg = msg & vbCrLf & "Please enter a valid phone number"

        ElseIf Val(txt_phone.Text) < 1 Or Not (txt_phone.Text Like "##########") Then

            msg = msg & vbCrLf & "Please enter a valid phone number"
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim holder_id As Integer = 0

        ' Both the holder step and the allotment step report failure as 0. Either failure rolls
        ' back before any commit.
        oDb.transbegin()
        holder_id = SaveHundiholder()
        If holder_id = 0 Then
            MsgBox("Error ")
            oDb.transrollback()
            Exit Sub
        End If


        Dim ocl As New class_dm
        ocl.dm_id = -1
        ocl.dm_type = d_type.Hundi_allot

        ocl.dm_date = dt_allot.Value
        Dim slid As Long = ocl.SaveExternalHundiAllot(holder_id, dt_allot.Value)

        If slid = 0 Then
            oDb.transrollback()
            MsgBox("Error")
        Else
            oDb.transcommit()
            fillgridallot()
            Refreshhundinumber()
            MsgBox("Saved")
        End If
        ' Runs on both the success path and the failure path, after the transaction has ended.
        clearAllotcontrols()


    End Sub
    ''' <summary>
    ''' Returns the holder's ent_id, or 0 on failure. It searches for an entity with the same phone
    ''' and name, doubling single quotes so they stay inside the SQL literals. If there is no match,
    ''' it creates a new holder-type entity from the form fields.
    ''' </summary>
    Private Function SaveHundiholder() As Integer
        Dim oc As New class_entity


        Dim t As Integer = 0


        Dim de As DataTable = oc.GetEntities(" and mob='" & Replace(txt_phone.Text, "'", "''") & "' and ent_name='" & Replace(cmb_name.Text, "'", "''") & "'")
        If de.Rows.Count = 0 Then
            oc.dm_date = Now
            oc.ent_name = cmb_name.Text
            oc.mob = txt_phone.Text
            oc.address = txt_address.Text
            oc.dm_type = d_type.Entity_Add
            oc.entity_type_id = entity_type.dm_holder
            oc.address = txt_address.Text
            oc.district_id = cmb_dist.SelectedValue
            oc.pin = txt_pin.Text
            oc.post = txt_post.Text

            oc.email = txt_email.Text
            t = oc.SaveEntities
            If t = 0 Then

                MsgBox("Error")
                Return 0
            End If

        Else
            ' When editing, txt_old_ent_id holds the current holder, so picking the same person
            ' again returns 0 and stops the edit. For a new save the box is empty, Val gives 0,
            ' and any matched entity is reused.
            If Val(txt_old_ent_id.Text) = de(0)("ent_id") Then

                MsgBox("No change in holder...")
                Return 0
            Else
                t = de(0)("ent_id")
            End If


        End If


        Return t

    End Function
    Private Sub fillgridallot()
        Dim ocm As New class_dm
        ' Shows only rows for the picker's year whose booked_t_id is 0.
        Dim dtg As DataTable = ocm.GetExternalHundiAllotDetails(" and year_id=" & Format(dt_allot.Value, "yyyy") & " and booked_t_id=0")

        With grid_hundi_allot
            ' Clearing first means an empty result leaves an empty grid. The sl column numbers the
            ' rows from 1. The dm_id cell is what CellClick reads.
            .Rows.Clear()

            If dtg.Rows.Count = 0 Then

            Else


                For i = 0 To dtg.Rows.Count - 1
                    Dim slid As Integer
                    slid = .Rows.Add()

                    .Rows(slid).Cells("sl").Value = i + 1
                    .Rows(slid).Cells("ent_name").Value = dtg(i)("ent_name")
                    .Rows(slid).Cells("hundi_code").Value = dtg(i)("hundi_code")
                    .Rows(slid).Cells("mob").Value = dtg(i)("mob")
                    .Rows(slid).Cells("dm_id").Value = dtg(i)("dm_id")
                Next

            End If
        End With
    End Sub
    Private Sub Refreshvisibility()

    End Sub
    ''' <summary>
    ''' Called once with True at load. Besides setting visibility, it sets the date format, fills
    ''' the state and district combos, and builds the first code and grid.
    ''' </summary>
    Private Sub NewIssueContros(t As Boolean)
        grid_hundi_allot.Visible = t
        txt_code.Visible = t
        txt_phone.Visible = t
        cmb_name.Visible = t

        btn_save.Visible = t
        lbl_mob.Visible = t
        lbl_name.Visible = t
        lbl_num.Visible = t
        lbl_dist.Visible = t
        lbl_email.Visible = t
        lbl_pin.Visible = t
        lbl_state.Visible = t
        txt_address.Visible = t

        txt_pin.Visible = t
        txt_post.Visible = t
        dt_allot.Format = DateTimePickerFormat.Custom
        dt_allot.CustomFormat = "dd-MM-yyyy"


        Dim oc9 As New class_general
        Dim ocu As New class_entity
        ocu.GetLiveEntities(entity_type.dm_holder)

        cmb_dist.Visible = t
        cmb_dist.Visible = t
        ComboStates(cmb_state, 0)
        ' Uses the same fixed arguments as txt_phone_KeyUp.
        ComboDist(cmb_dist, "Kerala", 308)
        Refreshhundinumber()
        fillgridallot()
    End Sub


    ''' <summary>
    ''' Matches by phone alone and copies the first matching row. The district is selected first,
    ''' and the state combo is then filled from that district's value.
    ''' </summary>
    Private Sub FillDetails()
        Dim ocu As New class_user
        Dim oc9 As New class_general
        Dim de As DataTable = ocu.GetEntites(" where mob='" & Replace(txt_phone.Text, "'", "''") & "'")
        If de.Rows.Count <> 0 Then
            cmb_name.Text = de(0)("ent_name")
            txt_address.Text = de(0)("address")

            txt_email.Text = de(0)("e_mail")

            txt_pin.Text = de(0)("pin")
            txt_post.Text = de(0)("post")

            ComboDist(cmb_dist, "", de(0)("dist_id"))
            ComboStates(cmb_state, cmb_dist.SelectedValue)


        End If
    End Sub

    Private Sub rad_issue_CheckedChanged(sender As Object, e As EventArgs)

        Refreshvisibility()
    End Sub

    Private Sub rad_renew_CheckedChanged(sender As Object, e As EventArgs)
        Refreshvisibility()

    End Sub

    Private Sub rad_collection_CheckedChanged(sender As Object, e As EventArgs)


        Refreshvisibility()
    End Sub

    Private Sub CollectionControls(t As Boolean)


    End Sub

    Private Sub grid_col_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub


    Private Sub cmb_col_name_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub cmb_col_name_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub grid_col_display_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub txt_col_descri_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbl_name_Click(sender As Object, e As EventArgs) Handles lbl_name.Click

    End Sub

    ''' <summary>
    ''' Reloads the districts of the chosen state, using the same fixed second argument as at load.
    ''' </summary>
    Private Sub cmb_state_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_state.SelectedIndexChanged


        ComboDist(cmb_dist, cmb_state.Text, 308)
    End Sub
    ''' <summary>
    ''' Clears the holder fields and txt_dmid, which returns the form to new-allotment mode.
    ''' txt_old_ent_id, txt_pin and txt_code are reset only by Clear.
    ''' </summary>
    Private Sub clearAllotcontrols()
        txt_address.Text = ""
        txt_phone.Text = ""
        txt_email.Text = ""
        txt_phone.Text = ""
        txt_post.Text = ""
        cmb_name.Text = ""
        ComboStates(cmb_state, 0)
        txt_dmid.Text = ""
        txt_old_name.Text = ""


    End Sub

    ''' <summary>
    ''' Loads the clicked allotment into the form and sets txt_dmid, txt_old_name and
    ''' txt_old_ent_id, which the edit button relies on.
    ''' </summary>
    Private Sub grid_hundi_allot_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_hundi_allot.CellClick
        Dim dmid As Long = 0

        If grid_hundi_allot.CurrentRow Is Nothing Then Exit Sub
        dmid = grid_hundi_allot.CurrentRow.Cells("dm_id").Value()
        Dim objdm As New class_dm


        Dim dth As DataTable = objdm.GetExternalHundiAllotDetails(" and h.dm_id=" & dmid)
        txt_dmid.Text = dmid
        txt_old_name.Text = dth(0)("ent_name")
        ' Setting the date can raise dt_allot_ValueChanged, which regenerates the code and refills
        ' the grid. The dm_id was already read, and txt_code is set below, so the loaded code
        ' replaces the generated preview.
        dt_allot.Value = dth(0)("dm_date")
        txt_phone.Text = dth(0)("mob")
        cmb_name.Text = dth(0)("ent_name")

        txt_address.Text = dth(0)("address")
        txt_code.Text = dth(0)("hundi_code")
        cmb_dist.SelectedValue = dth(0)("dist_id")
        txt_pin.Text = dth(0)("pin")

        txt_post.Text = dth(0)("post")
        txt_old_ent_id.Text = dth(0)("ent_id")

    End Sub

    Private Sub grid_hundi_allot_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_hundi_allot.CellContentClick

    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' A new year gives a new next-code and a different set of rows in the grid.
    ''' </summary>
    Private Sub dt_allot_ValueChanged(sender As Object, e As EventArgs) Handles dt_allot.ValueChanged
        Refreshhundinumber()
        fillgridallot()
    End Sub

    ''' <summary>
    ''' Each key press wipes the holder details and resets district and state. Once exactly ten
    ''' characters are typed, FillDetails fetches a known holder for that phone.
    ''' </summary>
    Private Sub txt_phone_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_phone.KeyUp
        cmb_name.Text = ""
        txt_address.Text = ""
        txt_email.Text = ""

        txt_pin.Text = ""
        txt_post.Text = ""
        ComboDist(cmb_dist, "", 308)
        ComboStates(cmb_state, cmb_dist.SelectedValue)
        If Len(txt_phone.Text) = 10 Then FillDetails()
    End Sub

    Private Sub txt_phone_TextChanged(sender As Object, e As EventArgs) Handles txt_phone.TextChanged

    End Sub

    ''' <summary>
    ''' Moves the loaded allotment to the holder now on the form. dm_id and old_dm_id are both the
    ''' loaded id.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click




        If txt_dmid.Text = "" Then
            MsgBox("Select a issued hundika number to edit")
            Exit Sub
        End If

        ' The user sees the old and new names with the code and must answer Yes to go on.
        If MsgBox("You are going to edit " + txt_old_name.Text + " to " + cmb_name.Text + " " & vbNewLine &
                 " for hundi number " + txt_code.Text, vbYesNo) = MsgBoxResult.No Then Exit Sub
        Dim holder_id As Integer = 0

        holder_id = SaveHundiholder()
        If holder_id = 0 Then Exit Sub
        Dim slid As Long
        Dim ocl As New class_dm

        With ocl
            .dm_id = Val(txt_dmid.Text)
            .old_dm_id = Val(txt_dmid.Text)
            .dm_type = d_type.Hundi_allot
            .dm_date = dt_allot.Value

            slid = .EditExternalHundiAllot(holder_id)

        End With

        If slid = 0 Then
            MsgBox("Error....")
            Exit Sub

        End If

        fillgridallot()
        Refreshhundinumber()

        MsgBox("Success...")

        clearAllotcontrols()
        ' Clear also resets txt_old_ent_id and the date. If the date changes, ValueChanged
        ' refreshes the grid as well.
        Clear()


        Refreshhundinumber()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Clear()

    End Sub
    ''' <summary>
    ''' Returns the form fully to new-allotment mode, then regenerates the code that was just
    ''' blanked.
    ''' </summary>
    Private Sub Clear()
        txt_dmid.Text = ""
        txt_old_name.Text = ""
        txt_old_ent_id.Text = ""
        dt_allot.Value = Now
        txt_phone.Text = ""
        cmb_name.Text = ""
        txt_address.Text = ""
        txt_code.Text = ""
        txt_pin.Text = ""
        txt_post.Text = ""
        Refreshhundinumber()
    End Sub
End Class
