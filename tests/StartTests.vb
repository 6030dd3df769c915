Imports Brivaria
Imports Xunit

''' <summary>
''' The start: Login.LogIn sets the session globals, Main enables the user's menu buttons, and
''' Pass_change changes the password.
''' </summary>
<Collection("Brivaria")>
Public Class StartTests
    ''' <summary>
    ''' xUnit builds a new instance for each fact, so TestSession.Begin runs before every test; the
    ''' shared "Brivaria" collection keeps these tests from running in parallel with others in that
    ''' collection.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
    End Sub

    ''' <summary>
    ''' Each id names a button "mnu_" &amp; id somewhere inside Main; there are 43 of them. The
    ''' admin test expects every one enabled, and the click test opens them in this order.
    ''' </summary>
    Private Shared ReadOnly AllMenuIds As Integer() = {1, 2, 3, 4, 5, 6, 7, 8, 30, 31, 32, 33, 34, 21, 22, 23, 24, 25, 26, 27, 28, 29, 35, 36, 37, 38, 48, 39, 40, 41, 20, 42, 43, 10, 11, 13, 15, 16, 17, 18, 19, 44, 45}

    ''' <summary>
    ''' A fresh Main is shown so that its load sets button states for whoever is logged in now. Find
    ''' searches nested controls, and (0) throws if a button is missing. The ids come back in
    ''' AllMenuIds order, not sorted.
    ''' </summary>
    Private Shared Function EnabledMenus() As List(Of Integer)
        Dim m As New Main
        m.Show()
        Dim ids = AllMenuIds.Where(Function(id) m.Controls.Find("mnu_" & id, True)(0).Enabled).ToList
        m.Dispose()
        Return ids
    End Function

    ''' <summary>
    ''' Makes an employee, a user of committee C1 and allots it the given menus, as the admin
    ''' does through the Entity and user screens. Returns the user's name; the password is "pw".
    ''' </summary>
    Private Shared Function NewUser(ParamArray mnu_ids As Integer()) As String
        ' The admin login must succeed first; the entity, user, committee and menu saves below are
        ' made in that session.
        Assert.True(New Login().LogIn("admin", "admin"))
        ' Ticks make the name unique, so repeated runs never meet an existing user.
        Dim name As String = "tester" & Now.Ticks
        Dim ce As New class_entity With {.ent_name = name, .mob = "9400000000", .address = "Temple road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 1, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        Dim ent_id As Integer = ce.SaveEntities()
        Dim cu As New class_user With {.usr_name = name, .pass = "pw", .dm_date = Now, .dm_type = 10004, .dm_status = 11}
        Assert.True(cu.SaveUser(ent_id))
        Dim cc As New class_user With {.dm_date = Now, .dm_type = 10014, .dm_status = 11}
        Assert.True(cc.SaveUserCommitteee(ent_id, "C1"))
        ' The menus reach AllotMenu through menu_grid on the default instance of the user form,
        ' not as arguments. The grid is cleared, then gets one row per id with its selection box
        ' ticked.
        Dim grid As DataGridView = Brivaria.My.MyProject.Forms.user.menu_grid
        grid.Rows.Clear()
        For Each id In mnu_ids
            ' Rows.Add returns the new row's index, and the next line reaches that same row as the
            ' last one.
            grid.Rows(grid.Rows.Add()).Cells("mnu_id").Value = id
            grid.Rows(grid.Rows.Count - 1).Cells("selection").Value = True
        Next
        ' SaveUser returns only success, so the new user's id is looked up by the entity just
        ' saved.
        Dim new_uid As Integer = oDb.selectdata("select user_id from usertable where entities_id=" & ent_id)(0)(0)
        Dim cm As New class_menu With {.dm_date = Now, .dm_type = 10007, .dm_status = 11}
        Assert.True(cm.AllotMenu(new_uid, "C1"))
        Return name
    End Function

    <Fact>
    Public Sub AdminLogInSetsTheGlobalsAndEnablesEveryMenu()
        Assert.True(New Login().LogIn("admin", "admin"))
        Assert.Equal(10001, uid)
        Assert.Equal("admin", usr_name)
        Assert.Equal("C1", cmt_id)
        Assert.Equal(New class_user().GetCommitteeName("C1"), cmt)
        Assert.Equal(2, temple_id)
        Assert.Equal(100, utype)
        Assert.Equal("A4", paper_size)
        Assert.Equal(AllMenuIds.Length, EnabledMenus().Count)
    End Sub

    <Fact>
    Public Sub EveryMenuButtonOpensItsScreenInsideMain()
        ' Uses Main's default instance, unlike EnabledMenus. TestSession.Shown is counted before
        ' each click so that only messages raised by that screen are compared. The equality puts
        ' any such text into the failure message beside the menu's name.
        Assert.True(New Login().LogIn("admin", "admin"))
        Dim m As Main = Brivaria.My.MyProject.Forms.Main
        m.Show()
        For Each id In AllMenuIds
            Dim boxes As Integer = TestSession.Shown.Count
            CType(m.Controls.Find("mnu_" & id, True)(0), Button).PerformClick()
            ' DoEvents lets the click's screen finish loading before the panel is checked for a
            ' visible Form.
            Application.DoEvents()
            Assert.True(m.main_form_panel.Controls.OfType(Of Form).Any(Function(f) f.Visible), "mnu_" & id)
            ' No screen complains while it loads.
            Assert.Equal("mnu_" & id, "mnu_" & id & String.Concat(TestSession.Shown.Skip(boxes)))
        Next
        ' Closing must take every Form out of main_form_panel, not just hide it.
        m.closeMainForms()
        Assert.Empty(m.main_form_panel.Controls.OfType(Of Form))
        m.Dispose()
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        ' A wrong password and an unknown user both give False rather than an exception.
        Assert.False(New Login().LogIn("admin", "wrong"))
        Assert.False(New Login().LogIn("nobody", "admin"))
    End Sub

    <Fact>
    Public Sub UserWithSomeMenusSeesOnlyThose()
        ' utype 0 here against the admin's 100. The result is sorted so the comparison does not
        ' depend on AllMenuIds order.
        Dim name As String = NewUser(1, 10, 44)
        Assert.True(New Login().LogIn(name, "pw"))
        Assert.Equal("C1", cmt_id)
        Assert.Equal(0, utype)
        Assert.Equal({1, 10, 44}, EnabledMenus().OrderBy(Function(i) i).ToArray)
    End Sub

    <Fact>
    Public Sub ChangedPasswordLogsIn()
        Dim name As String = NewUser(1)
        Assert.True(New Login().LogIn(name, "pw"))
        ' UpdatePass is given only the old password. The new one is read from tbnewpass on the
        ' Pass_change form's default instance, so it is set there first.
        Brivaria.My.MyProject.Forms.Pass_change.tbnewpass.Text = "new pw"
        Assert.True(New class_user().UpdatePass("pw"))
        Assert.False(New Login().LogIn(name, "pw"))
        Assert.True(New Login().LogIn(name, "new pw"))
    End Sub

    ''' <summary>
    ''' A statement that fails inside a transaction rolls it back; the caller's commit after that
    ''' must leave the next transaction whole, so its rollback undoes its insert.
    ''' </summary>
    <Fact>
    Public Sub AFailedStatementLeavesTheNextTransactionWhole()
        Assert.True(New Login().LogIn("admin", "admin"))
        ' Tick-based old_tid ensures that no other row can match the final count.
        Dim id As Long = Now.Ticks
        oDb.transbegin()
        ' execqry reports the failed statement as -1 instead of throwing.
        Assert.Equal(-1, oDb.execqry("insert into no_such_table values(1)"))
        oDb.transcommit()
        oDb.transbegin()
        oDb.execqry("insert into trans_edit_ref (old_tid, new_tid) values (" & id & ", 0)")
        oDb.transrollback()
        Assert.Equal(0, oDb.selectdata("select * from trans_edit_ref where old_tid=" & id).Rows.Count)
    End Sub
End Class
