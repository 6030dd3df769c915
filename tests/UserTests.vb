Imports Brivaria
Imports Xunit

''' <summary>
''' The Users screen (user): a login for an employee, its committee, its menus and a password
''' reset, each through the screen's mode buttons and its one Add/Allocate/Reset button.
''' </summary>
<Collection("Brivaria")>
Public Class UserTests
    Implements IDisposable

    Private ReadOnly name As String = "clerk" & Now.Ticks
    Private ReadOnly f As user

    ''' <summary>
    ''' Each instance reads Now.Ticks, so every test gets a user name that no earlier run has used.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        ' Logs in as admin before the form opens, then empties Shown so later checks see only the
        ' boxes this test raises.
        Assert.True(New Login().LogIn("admin", "admin"))
        TestSession.Shown.Clear()
        f = Brivaria.My.MyProject.Forms.user
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the shared default instance of user, so the next test's Show starts the screen
        ' again.
        f.Close()
    End Sub

    Private Shared Function EnabledMenus() As Integer()
        Dim m As New Main
        m.Show()
        ' Keeps a sub_menu id only when some control named "mnu_" plus that id exists on the Main
        ' form and is enabled. The ids come back in ascending order, so tests can compare them
        ' with sorted arrays.
        Dim ids = oDb.selectdata("select mnu_id from sub_menu").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).Where(Function(id) m.Controls.Find("mnu_" & id, True).Any(Function(c) c.Enabled)).OrderBy(Function(id) id).ToArray
        m.Dispose()
        Return ids
    End Function

    ''' <summary>Makes an employee and, on the screen's User Creation mode, its login with password "pw".</summary>
    Private Function NewLogin() As Integer
        ' The employee is named after the login name, which ties the entity row to this test.
        Dim ce As New class_entity With {.ent_name = name, .mob = "9400000001", .address = "Staff quarters", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 1, .dm_date = Now, .dm_type = 10001}
        Dim ent_id As Integer = ce.SaveEntities()
        f.Show()
        ' The employee is chosen by its id as a Long, the same type UserId returns.
        f.cmb_employee.SelectedValue = CLng(ent_id)
        f.txt_user_name.Text = name
        f.txt_password.Text = "pw"
        ' Button1 acts on whichever mode is checked; here it creates the login, and "Success....."
        ' is the box text it should raise.
        f.Button1.PerformClick()
        Assert.Contains("Success.....", TestSession.Shown)
        Return ent_id
    End Function

    Private Function UserId(ent_id As Integer) As Long
        ' Takes the first column of the first row, so it throws if the employee has no login yet.
        Return CLng(oDb.selectdata("select user_id from usertable where entities_id=" & ent_id)(0)(0))
    End Function

    Private Sub AllotMenus(user_id As Long, cmt As String, ParamArray mnu_ids As Integer())
        f.rad_menu.Checked = True
        f.cmb_employee.SelectedValue = user_id
        ' Moving to index 0 first means setting cmt is always a change of selection, even when cmt
        ' was already selected.
        f.cmb_cmt.SelectedIndex = 0
        f.cmb_cmt.SelectedValue = cmt
        For Each r As DataGridViewRow In f.menu_grid.Rows
            ' Ticks exactly the rows whose mnu_id is listed and unticks every other row.
            r.Cells("selection").Value = mnu_ids.Contains(CInt(r.Cells("mnu_id").Value))
        Next
        f.Button1.PerformClick()
        Assert.Contains("Success...", TestSession.Shown)
    End Sub

    <Fact>
    Public Sub EmployeeGetsOneLoginThatLogsIn()
        Dim ent_id = NewLogin()
        ' After a successful save the user name box is cleared.
        Assert.Equal("", f.txt_user_name.Text)
        Assert.True(New Login().LogIn(name, "pw"))
        Assert.True(New Login().LogIn("admin", "admin"))
        f.cmb_employee.SelectedValue = CLng(ent_id)
        f.txt_user_name.Text = name & "b"
        f.txt_password.Text = "pw2"
        f.Button1.PerformClick()
        ' A second login for the same employee is refused with two boxes, and the new name never
        ' becomes usable.
        Assert.Contains("Already a user.....", TestSession.Shown)
        Assert.Contains("Failed....", TestSession.Shown)
        Assert.False(New Login().LogIn(name & "b", "pw2"))
    End Sub

    <Fact>
    Public Sub UserAllottedToACommitteeSeesOnlyItsAllottedMenus()
        Dim ent_id = NewLogin()
        f.rad_com.Checked = True
        f.cmb_employee.SelectedValue = CLng(ent_id)
        f.cmb_cmt.SelectedValue = "C2"
        f.Button1.PerformClick()
        Assert.Contains("Saved...", TestSession.Shown)
        Assert.Contains(f.grid_cmt.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("user_name").Value) = name AndAlso CStr(r.Cells("cmt_id").Value) = "C2")

        Dim uid = UserId(ent_id)
        AllotMenus(uid, "C2", 21, 44)
        Assert.True(New Login().LogIn(name, "pw"))
        ' The cmt_id that Login leaves set is the committee this login was allotted to.
        Assert.Equal("C2", cmt_id)
        Assert.Equal({21, 44}, EnabledMenus())

        ' Allotting again replaces the earlier allocation: the grid shows its ticks, and only the
        ' new set stays live.
        Assert.True(New Login().LogIn("admin", "admin"))
        f.cmb_cmt.SelectedIndex = 0
        f.cmb_cmt.SelectedValue = "C2"
        ' A cell with no value counts as unticked.
        Assert.Equal({21, 44}, f.menu_grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(If(r.Cells("selection").Value, False))).Select(Function(r) CInt(r.Cells("mnu_id").Value)).OrderBy(Function(i) i).ToArray)
        ' Allotting only menu 1 must leave menus 21 and 44 disabled.
        AllotMenus(uid, "C2", 1)
        Assert.True(New Login().LogIn(name, "pw"))
        Assert.Equal({1}, EnabledMenus())
    End Sub

    <Fact>
    Public Sub ResetPasswordLogsInAndTheOldOneNoLonger()
        Dim ent_id = NewLogin()
        f.rad_pass.Checked = True
        f.cmb_employee.SelectedValue = UserId(ent_id)
        f.Button1.PerformClick()
        Dim np = f.txt_password.Text
        ' CInt throws if the reset password is not numeric, so this checks that it is a number
        ' within this range.
        Assert.InRange(CInt(np), 100000, 1099998)
        Assert.True(New Login().LogIn(name, np))
        Assert.False(New Login().LogIn(name, "pw"))

        ' Going on from the reset to the committee allocation allots this employee's login.
        Assert.True(New Login().LogIn("admin", "admin"))
        f.rad_com.Checked = True
        f.cmb_employee.SelectedValue = CLng(ent_id)
        f.cmb_cmt.SelectedValue = "C1"
        f.Button1.PerformClick()
        ' The query returns no row unless the allocation was stored, and (0)(0) then throws, which
        ' fails the test.
        Assert.Equal(UserId(ent_id), CLng(oDb.selectdata("select uid from committee_user where cmt_id='C1' and uid=" & UserId(ent_id))(0)(0)))
    End Sub
End Class
