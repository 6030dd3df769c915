''' <summary>The member register (member): Save, Edit through a grid Select, Delete.</summary>
<Collection("Brivaria")>
Public Class MemberTests
    ''' <summary>
    ''' Shown is not cleared here, so checks read from the end of the list: the last message, or the
    ''' one before it.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    Private Shared Function Fresh() As member
        ' Closing the default instance first makes My.Forms build a new member form with empty
        ' fields and grid.
        Brivaria.My.MyProject.Forms.member.Close()
        Dim f = Brivaria.My.MyProject.Forms.member
        f.Show()
        Return f
    End Function

    Private Shared Sub Fill(f As member, name As String)
        f.memb_name.Text = name
        f.sur_name.Text = "Puthenveedu"
        f.fathr_name.Text = "Krishnan"
        f.house_no.Text = "Amsham 3 / Ward 7 / 112"
        f.address.Text = "Temple road"
        f.witness_name.Text = "Madhavan"
        f.age.Text = "42"
        f.mobile.Text = HundiTests.Phone()
    End Sub

    Private Shared Function Member(name As String) As DataRow
        ' Members are filtered by exact name. Nothing is returned when none match, which the
        ' delete check uses.
        Dim dt = New class_entity().GetMembers(" and e.ent_name='" & name & "'")
        Return If(dt.Rows.Count = 0, Nothing, dt(0))
    End Function

    Private Shared Sub SelectRow(f As member, name As String)
        ' Clicks the btn_select cell of the first grid row whose m_name matches. First throws when
        ' the name is not listed.
        HundiTests.ClickRow(f.grid_member, f.grid_member.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("m_name").Value = name).Index, f.grid_member.Columns("btn_select").Index)
    End Sub

    <Fact>
    Public Sub RegistersEditsAndDeletesAMember()
        Dim name As String = "Member" & Now.Ticks
        Dim f = Fresh()
        Fill(f, name)
        f.rad_not_memb.Checked = True
        f.memb_save.PerformClick()
        Dim m = Member(name)
        ' Trim removes padding on membership_type. Saving as not-member gives type "O" and
        ' ent_type 10.
        Assert.Equal("Krishnan|42|O|10", String.Join("|", m("father_name"), m("age"), Trim(m("membership_type")), oDb.selectdata("select ent_type from entity_ent_type where dm_id=" & m("dm_id"))(0)(0)))
        Assert.Equal("", f.memb_name.Text)

        ' Select loads it; Edit writes a new version of the same member, the old one goes to 21
        SelectRow(f, name)
        Assert.Equal(name, f.memb_name.Text)
        ' Save on a loaded member is refused with the message checked below, so a change must go
        ' through Edit.
        f.memb_save.PerformClick()
        Assert.Equal("ദയവായി ക്ലിയർ ബട്ടൺ ക്ലിക്ക് ചെയ്യുക", TestSession.Shown.Last)
        f.memb_name.Text = name & "b"
        f.lifetime.Checked = True
        f.btn_edit.PerformClick()
        Dim edited = Member(name & "b")
        ' The edit keeps memb_id and ent_id, and lifetime becomes "L".
        Assert.Equal(m("memb_id"), edited("memb_id"))
        Assert.Equal(m("ent_id"), edited("ent_id"))
        Assert.Equal("L", Trim(edited("membership_type")))
        Assert.Equal(21, CInt(oDb.selectdata("select dm_status from dm where dm_id=" & m("dm_id"))(0)(0)))
        ' Only the new version stays among the live entities the other screens list
        Assert.Single(New class_entity().GetLiveFullEntities().Select("ent_id=" & m("ent_id")))

        ' Delete moves it to 91, out of the register
        SelectRow(f, name & "b")
        f.btn_delete.PerformClick()
        Assert.Null(Member(name & "b"))
        Assert.Equal(91, CInt(oDb.selectdata("select dm_status from dm where dm_id=" & edited("dm_id"))(0)(0)))
    End Sub

    <Fact>
    Public Sub APreSystemMemberGetsASubscriptionAndLeavesNoOpenTransaction()
        Dim name As String = "Member" & Now.Ticks
        ' Reads oDb's private trcount field by reflection, to compare the count before and after
        ' the save.
        Dim trcount = oDb.GetType.GetField("trcount", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim open As Integer = trcount.GetValue(oDb)
        Dim f = Fresh()
        Fill(f, name)
        f.rad_memb.Checked = True
        f.lifetime.Checked = True
        f.memb_save.PerformClick()
        Dim m = Member(name)
        Assert.Equal("Pre system members", m("description"))
        Dim s = oDb.selectdata("select sub_id,up_to,t_type,r_type from subscription s inner join t_master tm on tm.t_id=s.t_id inner join receipt_no r on r.t_id=tm.t_id where s.t_id=" & m("t_id"))(0)
        Assert.Equal("524001|11|C1-C", String.Join("|", s("sub_id"), s("t_type"), s("r_type")))
        ' A pre-system member gets subscription 524001 paid up to 31 December of last year. It is
        ' posted as t_type 11 in receipt series C1-C.
        Assert.Equal(New Date(Today.Year - 1, 12, 31), CDate(s("up_to")))
        ' The save closes exactly the transactions it opened
        Assert.Equal(open, CInt(trcount.GetValue(oDb)))
    End Sub

    <Fact>
    Public Sub MemberSaveRefusesEmptyFieldsAndAMissingChoice()
        Dim name As String = "Member" & Now.Ticks
        Dim f = Fresh()
        f.btn_clear.PerformClick()
        f.memb_save.PerformClick()
        ' Save shows another message after the name check, so the name check is the second to
        ' last.
        Assert.StartsWith("ദയവായി പേര് എഴുതുക", TestSession.Shown(TestSession.Shown.Count - 2))
        Fill(f, name)
        f.age.Text = ""
        f.rad_not_memb.Checked = True
        f.memb_save.PerformClick()
        Assert.Equal("ദയവായി  വയസ്സ് എഴുതുക", TestSession.Shown(TestSession.Shown.Count - 2))
        f.btn_edit.PerformClick()
        ' Edit with nothing selected is refused, and nothing is saved under the name.
        Assert.Equal("താങ്കൾ ഒന്നും തിരഞ്ഞെടുത്തിട്ടില്ല", TestSession.Shown.Last)
        Assert.Null(Member(name))
    End Sub
End Class
