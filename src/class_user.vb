''' <summary>
''' Manages login accounts and committee memberships on top of the class_dm record base, building
''' SQL strings and running them through oDb. SaveUser, UpdatePass and ResetPass each open a
''' transaction, save a dm record with DmSave, then insert a usertable row under that record's
''' dm_id; they commit only if every step succeeds and roll back otherwise. Password changes do not
''' update rows in place: they insert a new row with the same user_id, linked to the earlier row
''' through old_dm_id. GetUserForValidation and the other readers return only rows whose dm record
''' has dm_status 11, and the stored name and password values are produced by class_general.MdKey.
''' </summary>
Public Class class_user
    Inherits class_dm

    Public Property usr_name As String
        Get
            Return usr_name1
        End Get
        Set(ByVal value As String)
            usr_name1 = value
        End Set
    End Property
    Public Property pass As String
        Get
            Return pass1
        End Get
        Set(ByVal value As String)
            pass1 = value
        End Set
    End Property

    ''' <summary>
    ''' Public backing fields for usr_name and pass, so callers can also set them directly without
    ''' going through the properties.
    ''' </summary>
    Public usr_name1 As String
    Public pass1 As String
    Public Function SaveUser(ByVal entId As Integer) As Boolean
        oDb.transbegin()
        ' The transaction is already open, so this duplicate check ends with a rollback even
        ' though nothing has been written yet.
        Dim sql As String = "select * from usertable where entities_id=" & entId
        Dim dt As DataTable = oDb.selectdata(sql)
        If dt.Rows.Count > 0 Then
            oDb.transrollback()
            MsgBox("Already a user.....")
            Return False
        End If

        ' DmSave must run before the insert because it supplies Me.dm_id; if the insert then
        ' fails, the rollback also undoes this dm record.
        If DmSave() = False Then
            oDb.transrollback()
            Return False
        End If
        Dim oG As New class_general
        ' Values are passed through MdKey, then single quotes are doubled. The literal below adds
        ' a leading N inside the quotes, so saving and validation must both add that prefix or
        ' lookups will not match.
        Dim unm As String = Trim(Replace(oG.MdKey(Me.usr_name), "'", "''"))
        Dim ups As String = Trim(Replace(oG.MdKey(Me.pass), "'", "''"))

        ' user_id is computed inside the insert: an empty table gives 10002, and if the highest
        ' user_id is 10005 the new row gets 10006.
        Dim qry As String = "insert into usertable (dm_id,user_id,entities_id,user_name,password) values(" & Me.dm_id & ", (select coalesce(max(user_id)+1,10002) from usertable)," & entId & ",'N" & unm & "','N" & ups & "' )"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        Else
            oDb.transcommit()
            Return True
        End If
    End Function
    Public Function GetUserForValidation(ByVal usr_name As String, ByVal pass As String) As DataTable
        Dim oG As New class_general

        Dim unm As String = Trim(Replace(oG.MdKey(usr_name), "'", "''"))
        Dim ups As String = Trim(Replace(oG.MdKey(pass), "'", "''"))
        ' Committee membership is left-joined, so a valid login with no live committee_user row
        ' still returns a row, with cmt_id null.
        Dim sql As String = "select user_id,entities_id,user_name,password,cu.cmt_id  " &
        "from usertable " &
        "inner join dm on dm.dm_id=usertable.dm_id " &
        " left join (select c.* from committee_user c inner join dm on dm.dm_id=c.dm_id where dm_status=11)cu on cu.uid=usertable.user_id where dm.dm_status=11  and user_name='N" & unm & "' and password='N" & ups & "'"


        Return oDb.selectdata(sql)
    End Function
    Public Function UpdatePass(password) As Boolean
        Dim oG As New class_general
        Dim ups As String = Trim(Replace(oG.MdKey(password), "'", "''"))

        ' Verifies the current password for the uid member before any transaction is opened; a
        ' mismatch returns False without writing anything.
        Dim sql As String = "select * from usertable inner join dm on dm.dm_id=usertable.dm_id where dm_status=11 and user_Id=" & uid & " and password='N" & ups & "'"
        Dim dt As DataTable = oDb.selectdata(sql)
        If dt.Rows.Count = 0 Then
            MsgBox("Current Password Error")
            Return False
        End If
        ' The new dm record points back to the matched row's dm_id through old_dm_id, which chains
        ' the old and new password rows for the same user.
        Dim d As New class_dm
        d.old_dm_id = dt(0).Item("dm_id")
        d.dm_date = Now
        d.dm_type = 10008

        oDb.transbegin()
        If d.DmSave = False Then
            oDb.transrollback()
            Return False
        End If
        Me.dm_id = d.dm_id

        ' The new password is read from the Pass_change form's textbox, not from a parameter, so
        ' this method depends on that form being loaded.
        Dim np As String = Trim(Replace(oG.MdKey(Pass_change.tbnewpass.Text), "'", "''"))

        ' user_name is copied exactly as stored, with its N prefix already in place, so it is not
        ' passed through MdKey a second time.
        Dim qry = "insert into usertable (dm_id,user_id,entities_id,user_name,password) values(" & Me.dm_id & ", " & dt(0).Item("user_id") & "," & dt(0).Item("entities_id") & ",'" & Replace(CStr(dt(0).Item("user_name")), "'", "''") & "','N" & np & "' )"

        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        Else
            oDb.transcommit()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sets a new password for any live user without checking the old one. The Int16 parameter
    ''' limits usrid to 32767.
    ''' </summary>
    Public Function ResetPass(usrid As Int16, password As String) As Boolean
        Dim oG As New class_general


        Dim sql As String = "select * from usertable inner join dm on dm.dm_id=usertable.dm_id where dm_status=11 and user_Id=" & usrid & ""
        Dim dt As DataTable = oDb.selectdata(sql)
        If dt.Rows.Count = 0 Then
            MsgBox("Current Password Error")
            Return False
        End If
        Dim d As New class_dm
        d.old_dm_id = dt(0).Item("dm_id")
        d.dm_date = Now
        d.dm_type = 10009

        oDb.transbegin()
        If d.DmSave = False Then
            oDb.transrollback()
            Return False
        End If
        Me.dm_id = d.dm_id

        Dim np As String = Trim(Replace(oG.MdKey(password), "'", "''"))

        Dim qry = "insert into usertable (dm_id,user_id,entities_id,user_name,password) values(" & Me.dm_id & ", " & dt(0).Item("user_id") & "," & dt(0).Item("entities_id") & ",'" & Replace(CStr(dt(0).Item("user_name")), "'", "''") & "','N" & np & "' )"

        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        Else
            oDb.transcommit()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns an empty string when the user has no matching entity.
    ''' </summary>
    Public Function GetUserName(uid As Integer) As String
        Dim sql = "select ent_name from entities et inner join usertable ut on ut.entities_id=et.ent_id  where ut.user_id=" & uid

        Dim dt As DataTable = oDb.selectdata(sql)
        If dt.Rows.Count = 0 Then
            Return ""
        Else
            Return dt.Rows(0).Item("ent_name")
        End If

    End Function
    Public Function GetCommitee() As DataTable
        Dim sql As String = "select * from committee"
        Return oDb.selectdata(sql)
    End Function
    Public Function SaveUserCommitteee(u_id As Integer, comt_id As String) As Boolean

        oDb.transbegin()
        If DmSave() = False Then
            oDb.transrollback()
            Return False
        End If
        ' u_id is matched against entities_id, not user_id, and the user_id found is the one
        ' stored in committee_user.
        Dim sql = "select user_id from usertable where entities_id=" & u_id
        Dim dt As DataTable = oDb.selectdata(sql)
        ' DmSave has already run by this point, so this rollback also discards that dm record.
        If dt.Rows.Count = 0 Then
            oDb.transrollback()
            MsgBox("Not a User")
            Return False
        End If
        Dim usr_id As Object = dt(0).Item("user_id")
        Dim qry = "insert into committee_user (dm_id,cmt_id,uid) values (" & Me.dm_id & ",'" & Replace(comt_id, "'", "''") & "'," & usr_id & ")"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        Else
            oDb.transcommit()
            Return True
        End If
    End Function
    ''' <summary>
    ''' condition is appended unchanged, so callers must supply a complete clause such as a WHERE
    ''' clause.
    ''' </summary>
    Public Function GetUserCommittee(Optional condition As String = "") As DataTable

        Dim sql = "select * from vw_user vu inner join committee co on co.id=vu.cmt_id " & condition

        Return oDb.selectdata(sql)
    End Function

    Public Function GetUserCommittees(uid) As DataTable
        Dim sql = "select * from committee_user uc inner join dm on dm.dm_id=uc.dm_id inner join committee ct on ct.id=uc.cmt_id  where dm.dm_status=11 and is_live=1 and uid=" & uid
        Return oDb.selectdata(sql)
    End Function

    Public Function GetCommitteeName(cmt_id As String) As String
        Dim sql As String = "select cmt_name from committee where id='" & Replace(cmt_id, "'", "''") & "'"
        ' If no committee matches, indexing row 0 throws an error instead of returning an empty
        ' name.
        Return oDb.selectdata(sql)(0).Item("cmt_name")
    End Function

    Public Function GetCommittees(Optional condition As String = "") As DataTable
        Dim sql = "select * from committee " & condition
        Return oDb.selectdata(sql)
    End Function
    Public Function GetEntites(Optional condition As String = "") As DataTable
        Dim sql = "select distinct *  from vw_entities " & condition
        Return oDb.selectdata(sql)
    End Function
    Public Function GetEntity_type_of_user() As DataTable
        ' Filters on the inherited uid member, so uid must be set before this is called.
        Dim sql = "select * from entity_ent_type e inner join dm on dm.dm_id=e.dm_id inner join usertable  ut on ut.entities_id =e.ent_id  where dm.dm_status = 11 and user_id=" & uid
        Return oDb.selectdata(sql)
    End Function

End Class
