''' <summary>
''' Runs a member registration form. On load it fills the district list and the grid, and clicking a
''' grid row's Select cell loads that record into the fields through FIllform. The save, edit and
''' delete buttons then write back through class_entity, class_trans and class_dm. Save serves both
''' new and edited records: it checks the required fields, then saves the entity and adds or removes
''' a subscription inside one oDb transaction. The hidden boxes txt_dmid, txt_entid, txt_membid and
''' txt_tid carry the loaded record's ids from FIllform to the edit path, and the grid is rebuilt
''' after each change.
''' </summary>
Public Class member
    Private membname As String
    Private phone As String
    Private surname As String
    Private fathername As String
    Private hauseno As String
    Private membaddress As String
    Private district_id As Integer
    Private membage As Integer
    Private witness As String

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles sur_name.TextChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles house_no.TextChanged

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub member_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ComboDist fills cmb_dist. Its SelectedValue later becomes district_id in Save and is set
        ' back by FIllform.
        Call ComboDist(cmb_dist, "Kerala", 308)
        Call FillGridview()
        ' The picker shows day-month-year and starts at the current moment. Save uses its value as
        ' the record date.
        dt.Format = DateTimePickerFormat.Custom
        dt.CustomFormat = "dd-MM-yyyy"
        dt.Value = Now
    End Sub

    Private Sub fathr_name_TextChanged(sender As Object, e As EventArgs) Handles fathr_name.TextChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles memb_save.Click


        ' A record loaded from the grid leaves txt_dmid non-empty, and saving it as new is refused
        ' until the clear button empties it. Changes to a loaded record go through btn_edit.
        If txt_dmid.Text <> "" Then
            MsgBox("ദയവായി ക്ലിയർ ബട്ടൺ ക്ലിക്ക് ചെയ്യുക")
            Exit Sub
        End If
        Dim result As Integer = 0
        ' Passing -1 for all three ids marks a new record. Any result above zero counts as
        ' success.
        result = Me.Save(-1, -1, -1)
        If result > 0 Then

            MsgBox("അംഗത്തെ ചേർത്തിരിക്കുന്നു")
            ' Only the text fields are reset here; the radio buttons keep their state for the next
            ' entry.
            memb_name.Text = ""
            address.Text = ""
            mobile.Text = ""
            sur_name.Text = ""
            house_no.Text = ""
            fathr_name.Text = ""
            age.Text = ""
            witness_name.Text = ""
    
        Else
            MsgBox("തെറ്റുണ്ട്, വീണ്ടും ശ്രമിക്കുക")
        End If
        Call FillGridview()
    End Sub
    ''' <summary>
    ''' Returns 0 when validation fails or when any step fails and is rolled back. Otherwise it
    ''' returns the saved entity id, or the subscription id when one is recorded.
    ''' </summary>
    Private Function Save(olddmid As Long, entid As Integer, membid As Integer) As Integer
        Dim msg As String = ""
        ' Every missing field is added to one message, so the user sees all problems at once.
        ' Mobile and surname are optional.
        If memb_name.Text = "" Then
            msg = "ദയവായി പേര് എഴുതുക" & vbCrLf
        End If
        If fathr_name.Text = "" Then
            msg = msg & "ദയവായി അച്ഛന്റെ പേര് എഴുതുക" & vbCrLf
        End If
        If house_no.Text = "" Then
            msg = msg & "അംശവും വാർഡ്  നമ്പരും വീട്  നമ്പരും എഴുതുക" & vbCrLf
        End If
        If address.Text = "" Then
            msg = msg & "ദയവായി മേൽവിലാസം എഴുതുക" & vbCrLf

        End If
        If witness_name.Text = "" Then
            msg = msg & "ദയവായി അറിവ് സാക്ഷിയുടെ പേര് എഴുതുക" & vbCrLf
        End If
        If age.Text = "" Then
            msg = msg & "ദയവായി  വയസ്സ് എഴുതുക"
        End If
        If msg <> "" Then
            MsgBox(msg)
            Return 0
        End If
        Dim memb As New class_entity
        memb.old_dm_id = olddmid
        memb.ent_id = entid
        memb.dm_type = 10022
        memb.dm_date = dt.Value
        memb.ent_name = memb_name.Text
        memb.mob = mobile.Text
        memb.surname = sur_name.Text
        memb.fathername = fathr_name.Text
        memb.houseno = house_no.Text
        memb.address = address.Text
        memb.dm_type = 10001
        memb.entitiy_type_id1 = 10
        memb.district_id = cmb_dist.SelectedValue
        ' The entity save and the subscription change share one transaction, so they commit or
        ' roll back together. Each failure branch below must roll back before it returns.
        oDb.transbegin()
        Dim saved_id As Integer = memb.SaveMembers(membid)
        If saved_id = 0 Then
            oDb.transrollback()
            Return saved_id
        End If
        Dim t_id As Integer = 0
        ' Inside this branch rad_memb is checked, so the description is always the pre-system
        ' text. FIllform compares against that text to re-check rad_memb.
        If rad_memb.Checked Then
            Dim se As New class_trans
            se.t_type = 11
            se.t_date = "2021 -01 -01"
            If rad_memb.Checked Then
                se.description = "Pre system members"
            Else
                se.description = "New members"
            End If

            ' If neither lifetime nor ordinary is checked, t_id stays 0 and the whole save rolls
            ' back, including the entity.
            If lifetime.Checked = True Then
                t_id = se.SubscriptionSave(saved_id, 524001, dt.Value)

            ElseIf ordinary.Checked = True Then
                t_id = se.SubscriptionSave(saved_id, 524002, dt.Value)
            End If
            If t_id = 0 Then
                oDb.transrollback()
                Return 0
            End If
            ' The caller receives the subscription id rather than the entity id; both only need to
            ' be above zero.
            saved_id = t_id
        ElseIf rad_not_memb.Checked Then
            ' Only an edited record (olddmid above 0) with a loaded subscription id has its
            ' subscription row deleted. A new record, or one with an empty txt_tid (Val gives 0),
            ' commits without deleting. A delete that removes no row rolls everything back.
            If olddmid > 0 Then
                If Val(txt_tid.Text) > 0 Then
                    Dim sql As String = "delete from subscription where t_id=" & (Val(txt_tid.Text))
                    Dim affected As Integer = oDb.execqry(sql)
                    If affected < 1 Then
                        oDb.transrollback()
                        Return 0
                    End If
                End If
            End If
        Else
            ' With neither radio button checked, nothing is committed and the save reports
            ' failure.
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return saved_id
    End Function
    Private Sub FillGridview()
        Dim member As New class_entity
        ' An empty filter string is passed, so the grid lists whatever GetMembersForDisplay
        ' returns unfiltered.
        Dim memberdt As DataTable = member.GetMembersForDisplay("")
        grid_member.Rows.Clear()
        ' With no rows returned, the grid is left empty.
        If memberdt.Rows.Count = 0 Then

            Exit Sub
        End If
        For i As Integer = 0 To memberdt.Rows.Count - 1
            Dim row As Integer = grid_member.Rows.Add()
            grid_member.Rows(row).Cells("m_id").Value = (memberdt(i).Item("memb_id"))
            grid_member.Rows(row).Cells("m_name").Value = (memberdt(i).Item("ent_name"))
            grid_member.Rows(row).Cells("m_phone").Value = (memberdt(i).Item("mob"))
            grid_member.Rows(row).Cells("dm_id").Value = (memberdt(i).Item("dm_id"))
            ' This "Select" text is what the CellClick handler matches to load a row.
            grid_member.Rows(row).Cells("btn_select").Value = "Select"
        Next
    End Sub
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub witness_name_TextChanged(sender As Object, e As EventArgs) Handles witness_name.TextChanged

    End Sub

    Private Sub grid_member_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_member.CellClick
        Dim dm_id As Integer = -1
        ' Only a cell whose value is "Select" triggers loading; clicks on other columns or on a
        ' missing current cell do nothing.
        If grid_member.CurrentCell IsNot Nothing AndAlso Convert.ToString(grid_member.CurrentCell.Value) = "Select" Then
            dm_id = grid_member.CurrentRow.Cells("dm_id").Value
            Dim entity As New class_entity
            Call FIllform(dm_id)

        End If
    End Sub
    Private Sub FIllform(dmid As Long)
        Dim entity As New class_entity
        ' Only the first returned row is read, so the dm_id filter must match at least one row.
        Dim memberdt As DataTable = entity.GetMembers(" and e.dm_id=" & dmid)
        memb_name.Text = memberdt(0)("ent_name")
        sur_name.Text = memberdt(0)("surname")
        fathr_name.Text = memberdt(0)("father_name")
        house_no.Text = memberdt(0)("house_no")
        address.Text = memberdt(0)("address")
        cmb_dist.SelectedValue = (memberdt(0)("dist_id"))
        mobile.Text = memberdt(0)("mob")
        age.Text = memberdt(0)("age")
        witness_name.Text = memberdt(0)("witness")
        dt.Value = memberdt(0)("dm_date")
        txt_dmid.Text = memberdt(0)("dm_id")
        txt_entid.Text = memberdt(0)("ent_id")
        txt_membid.Text = memberdt(0)("memb_id")
        ' A null t_id means no subscription is linked. The empty txt_tid then makes Save skip the
        ' delete on edit.
        If Not IsDBNull(memberdt(0)("t_id")) Then
            txt_tid.Text = memberdt(0)("t_id")
        Else
            txt_tid.Text = ""
        End If

        If Not IsDBNull(memberdt(0)("membership_type")) Then
            ' A trimmed type of "O" selects ordinary and any other non-null value selects
            ' lifetime. A null type leaves both buttons as they were.
            If Trim(memberdt(0)("membership_type")) = "O" Then
                ordinary.Checked = True
                lifetime.Checked = False
            Else
                lifetime.Checked = True
                ordinary.Checked = False
            End If
        End If
        ' This matches the description text that Save writes. A null or different description
        ' selects rad_not_memb, whose handler hides the date picker.
        If Not IsDBNull(memberdt(0)("description")) Then
            If memberdt(0)("description") = "Pre system members" Then
                rad_memb.Checked = True
            Else
                rad_not_memb.Checked = True
            End If
        Else
            rad_not_memb.Checked = True
        End If
        ' The date is set again because checking rad_memb above makes its handler overwrite
        ' dt.Value. For example, run in 2024, it would show 31-12-2023 instead of the stored date.
        dt.Value = memberdt(0)("dm_date")
    End Sub

    Private Sub grid_member_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_member.CellContentClick

    End Sub

    Private Sub ordinary_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        ' The ids stay strings here and are converted to numbers when passed to Save, which
        ' happens only after the empty check below.
        Dim dmid As String = txt_dmid.Text
        Dim entid As String = txt_entid.Text
        Dim membid As String = txt_membid.Text
        If txt_dmid.Text = "" Then
            MsgBox("താങ്കൾ ഒന്നും തിരഞ്ഞെടുത്തിട്ടില്ല")
            Exit Sub
        End If
        Dim result As Integer = 0
        result = Me.Save(dmid, entid, membid)
        If result > 0 Then
            MsgBox("എഡിറ്റുചെയ്തു")
        Else
            MsgBox("തെറ്റുണ്ട്, വീണ്ടും ശ്രമിക്കുക")

        End If
        ' The grid is refreshed and the form reset whether or not the edit succeeded, with
        ' ordinary as the default type.
        Call FillGridview()
        txt_dmid.Text = ""
        txt_entid.Text = ""
        txt_membid.Text = ""
        memb_name.Text = ""
        address.Text = ""
        mobile.Text = ""
        sur_name.Text = ""
        house_no.Text = ""
        fathr_name.Text = ""
        witness_name.Text = ""
        age.Text = ""
        txt_tid.Text = ""
        ordinary.Checked = True
    End Sub

    ''' <summary>
    ''' This reset clears the record ids, which unblocks a new save. It leaves txt_tid and the
    ''' member radio buttons unchanged.
    ''' </summary>
    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        txt_dmid.Text = ""
        txt_entid.Text = ""
        txt_membid.Text = ""
        memb_name.Text = ""
        address.Text = ""
        mobile.Text = ""
        sur_name.Text = ""
        house_no.Text = ""
        fathr_name.Text = ""
        witness_name.Text = ""
        age.Text = ""
        ordinary.Checked = True
    End Sub

    Private Sub dmid_TextChanged(sender As Object, e As EventArgs) Handles txt_dmid.TextChanged

    End Sub

    Private Sub btn_delete_Click(sender As Object, e As EventArgs) Handles btn_delete.Click
        If txt_dmid.Text = "" Then
            MsgBox("താങ്കൾ ഒന്നും തിരഞ്ഞെടുത്തിട്ടില്ല")
            Exit Sub
        End If
        Dim dm As New class_dm

        ' Removal changes the record's status through UpdateDmStatus with 91 and reports success
        ' from its boolean result. The grid refresh below then shows what GetMembersForDisplay
        ' returns.
        If dm.UpdateDmStatus(txt_dmid.Text, 91) = True Then
            MsgBox("നീക്കം ചെയ്തു.")
        Else
            MsgBox("തെറ്റുണ്ട്, വീണ്ടും ശ്രമിക്കുക")

        End If
        txt_dmid.Text = ""
        txt_entid.Text = ""
        txt_membid.Text = ""
        memb_name.Text = ""
        address.Text = ""
        mobile.Text = ""
        sur_name.Text = ""
        house_no.Text = ""
        fathr_name.Text = ""
        witness_name.Text = ""
        age.Text = ""
        ordinary.Checked = True
        Call FillGridview()

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click

    End Sub

    Private Sub rad_memb_CheckedChanged(sender As Object, e As EventArgs) Handles rad_memb.CheckedChanged
        If rad_memb.Checked = True Then
            ' Dec 31 of the previous year is built as a string and converted on assignment. For
            ' example, in 2024 DateAdd gives 2023, producing "2023-12-31". This date then goes to
            ' SubscriptionSave.
            dt.Value = Format(DateAdd(DateInterval.Year, -1, Now()), "yyyy") & "-12-31"
            dt.Visible = True
            dt_label.Visible = True
        End If

    End Sub

    Private Sub ordinary_CheckedChanged_1(sender As Object, e As EventArgs) Handles ordinary.CheckedChanged

    End Sub

    Private Sub rad_not_memb_CheckedChanged(sender As Object, e As EventArgs) Handles rad_not_memb.CheckedChanged
        If rad_not_memb.Checked = True Then
            ' The picker is only hidden; Save still reads dt.Value as the record date.
            dt.Visible = False
            dt_label.Visible = False
        End If
    End Sub

    Private Sub dt_label_Click(sender As Object, e As EventArgs) Handles dt_label.Click

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub
End Class
