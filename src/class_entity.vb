''' <summary>
''' Holds one entity's values and runs the SQL that lists, saves, edits and deletes entities, their
''' type links and member rows, and looks up book holders, hundika holders and subscription rates.
''' Callers set the properties first, then call SaveEntities, EditEntity, DeleteEntity or
''' SaveMembers. These methods also use dm_id, old_dm_id and oDb inherited from class_dm, and some
''' of them read controls on the Entity and member forms. Each save runs in an oDb transaction and
''' returns 0 or False after a rollback when a step fails.
''' </summary>
Public Class class_entity
    Inherits class_dm
    '================================================================================================================
    'DECLARING ALL VARIABLES
    '================================================================================================================
    Public entitiy_id1 As Integer
    ''' <summary>
    ''' Backing stores for the properties below. Setting a field or its property changes the same
    ''' value, and the SQL methods read these values through the properties.
    ''' </summary>
    Public ent_name1 As String
    Public mob1 As String
    Public address1 As String

    Public entitiy_type_id1 As Integer
    Public dist_id1 As Integer
    Public email1 As String
    Public post1 As String
    Public pin1 As String

    '=================================================================================================================
    'PROPERTIES
    '==================================================================================================================
    Property surname As String
    Property membname As String
    Property phone As String
    Property membaddress As String
    Property houseno As String
    Property fathername As String

    Property pin As String

        Get
            Return pin1
        End Get
        Set(value As String)
            pin1 = value
        End Set
    End Property


    Property post As String

        Get
            Return post1
        End Get
        Set(value As String)
            post1 = value
        End Set
    End Property

    Property email As String

        Get
            Return email1
        End Get
        Set(value As String)
            email1 = value
        End Set
    End Property


    Property district_id As Integer

        Get
            Return dist_id1
        End Get
        Set(value As Integer)
            dist_id1 = value
        End Set
    End Property

    Property address As String

        Get
            Return address1
        End Get
        Set(value As String)
            address1 = value
        End Set
    End Property

    Property mob As String

        Get
            Return mob1
        End Get
        Set(value As String)
            mob1 = value
        End Set
    End Property

    Property ent_name As String

        Get
            Return ent_name1
        End Get
        Set(value As String)
            ent_name1 = value
        End Set
    End Property
    Property ent_id As Integer

        Get
            Return entitiy_id1
        End Get
        Set(value As Integer)
            entitiy_id1 = value
        End Set
    End Property


    Property entity_type_id As Integer

        Get
            Return entitiy_type_id1
        End Get
        Set(value As Integer)
            entitiy_type_id1 = value
        End Set
    End Property


    '========================================================================================================================
    'METHODS
    '================================================================================================================================

    Function GetEntityTypes() As DataTable
        Dim sqlstring As String
        Dim dt As DataTable

        sqlstring = "select * from entity_types"
        dt = oDb.selectdata(sqlstring)
        Return dt
    End Function

    Function SaveEntities() As Integer
        Dim sqlstring As String
        Dim dt As DataTable
        Dim dtbl As DataTable
        Dim query As String

        ' One transaction covers DmSave, the duplicate check, the entity row and its type links.
        ' The first failure rolls everything back and returns 0.
        oDb.transbegin()


        ' dm_id, the key of every row inserted below, is read after DmSave has run. If DmSave
        ' fails, nothing more is written.
        If DmSave() = False Then
            oDb.transrollback()
            Return 0

        End If


        ' Starts empty so that the Rows.Count test below passes when the duplicate check is
        ' skipped.
        dtbl = New DataTable

        ' Only new entities (old_dm_id 0) are checked for a same-name entity whose dm status is
        ' 11, so an edit is never rejected here.
        If old_dm_id = 0 Then
            'check any same entities already exists

            sqlstring = "select * from entities inner join dm on dm.dm_id=entities.dm_id where ent_name = N'" & Replace(ent_name, "'", "''") & "'and  dm_status=11"

            dtbl = oDb.selectdata(sqlstring)

        End If

        If dtbl.Rows.Count = 0 Then
            ' A new id is taken only when none is set, so an edit keeps its ent_id. The new id is
            ' one above the highest existing id, or 10002 for an empty table: a highest id of
            ' 10040 gives 10041.
            If ent_id < 1 Then
                sqlstring = "select coalesce(max(ent_id)+1,10002) as ent_id from entities"
                dt = oDb.selectdata(sqlstring)

                ent_id = dt(0).Item("ent_id")
            End If


            ' Name, mobile and address are trimmed, and every text value has its single quotes
            ' doubled. The name uses an N'' literal so non-ASCII text is kept. Status is written
            ' as 1, the value GetLiveEntities and GetLiveFullEntities filter on.
            sqlstring = "insert into entities (dm_id,ent_id,ent_name,mob,address,status,dist_id,post,pin,e_mail) values(" & dm_id & "," & ent_id & ",N'" & Replace(Trim(ent_name), "'", "''") & "',  '" & Replace(Trim(mob), "'", "''") & "','" & Replace(Trim(address), "'", "''") & "',1," & district_id & ",'" & Replace(post, "'", "''") & "','" & Replace(pin, "'", "''") & "','" & Replace(email, "'", "''") & "')"


            If oDb.execqry(sqlstring) < 0 Then

                oDb.transrollback()
                MsgBox("Save Failed")
                Return 0
            End If




            ' A type already set on the property wins. Exactly one link row is written and the
            ' grid on the Entity form is not read.
            If entity_type_id > 0 Then

                query = "insert into entity_ent_type (dm_id,ent_id,ent_type) values(" & dm_id & "," & ent_id & "," & entity_type_id & ")"
                If oDb.execqry(query) < 0 Then
                    oDb.transrollback()
                    MsgBox("Seve failed")
                    Return 0
                End If
                GoTo LAST_INSERT
            End If

            Dim i As Integer
            ' Otherwise each grid row whose sl cell is truthy adds a link using that row's id
            ' cell. entity_type_id is overwritten on each such row, so it ends holding the last
            ' checked type. With no row checked, the entity gets no link, and queries that inner
            ' join entity_ent_type won't return it.
            If My.Forms.Entity.entity_type_grid.Rows.Count > 0 Then

                For i = 0 To My.Forms.Entity.entity_type_grid.Rows.Count - 1


                    If My.Forms.Entity.entity_type_grid.Rows(i).Cells("sl").Value Then
                        entity_type_id = My.Forms.Entity.entity_type_grid.Rows(i).Cells("id").Value

                        query = "insert into entity_ent_type (dm_id,ent_id,ent_type) values(" & dm_id & "," & ent_id & "," & entity_type_id & ")"
                        If oDb.execqry(query) < 0 Then
                            oDb.transrollback()
                            MsgBox("Seve failed")
                            Return 0
                        End If

                    End If


                Next
            End If

LAST_INSERT:

            oDb.transcommit()
            Return ent_id
        Else


            ' A same-name entity exists, so the call is rolled back and returns 0, just as a
            ' failure does.
            MsgBox("Already in the List")
            oDb.transrollback()
            Return 0

        End If

    End Function


    Function GetEntities(Optional condition As String = "") As DataTable
        Dim dt As DataTable
        Dim sqlstring As String

        ' The condition is appended after the dm_status filter, so it must begin with ' and ...'.
        ' DISTINCT over id, name and mobile folds an entity with several type links into one row,
        ' and the inner join leaves out entities with no link.
        sqlstring = " select distinct e.ent_id,ent_name,mob from entities e inner join entity_ent_type et on et.dm_id=e.dm_id inner join dm on dm.dm_id=e.dm_id  inner join entity_types ett on ett.entity_types_id =et.ent_type  where dm_status=11 " + condition

        dt = oDb.selectdata(sqlstring)
        Return dt
    End Function


    Function GetEntitiesDetails(Optional condition As String = "") As DataTable
        Dim dt As DataTable
        Dim sqlstring As String

        ' DISTINCT over every column still gives one row per type link, because the link columns
        ' differ.
        sqlstring = " select distinct * from entities e inner join entity_ent_type et on et.dm_id=e.dm_id inner join dm on dm.dm_id=e.dm_id  inner join entity_types ett on ett.entity_types_id =et.ent_type  where dm_status=11 " + condition

        dt = oDb.selectdata(sqlstring)
        Return dt
    End Function


    Function GetEntityDetails(dmid As Long) As DataTable
        Dim dt As DataTable
        Dim sqlstring As String

        ' Looks up by dm_id, not ent_id, with no status filter, and returns one row per type link.
        sqlstring = "select * from entities e inner join entity_ent_type et on e.dm_id=et.dm_id where e.dm_id=" & dmid
        dt = oDb.selectdata(sqlstring)
        Return dt
    End Function


    Function EditEntity() As Integer

        oDb.transbegin()

        ' These inherited fields are set before SaveEntities, which calls DmSave after this point.
        dm_date = Now
        dm_status = 21
        dm_type = 10002

        ' With old_dm_id set, SaveEntities skips the duplicate check and keeps a positive ent_id.
        ' The new row therefore carries the same entity id under the new dm_id, and that id is
        ' returned.
        Dim ent_dm As Integer = SaveEntities()

        If ent_dm = 0 Then
            oDb.transrollback()
            MsgBox("Edit failed...")
            Return 0
        End If


        ' The previous entities row gets status 21, so it drops out of status 1 filters such as
        ' GetLiveEntities and the hundika queries.
        Dim sql As String = "update entities set status= " & 21 & " where dm_id=" & old_dm_id
        If oDb.execqry(sql) < 0 Then

            oDb.transrollback()
            MsgBox("Edit failed...")
            Return 0

        End If

        oDb.transcommit()


        Return ent_dm
    End Function

    Function DeleteEntity() As Boolean
        ' Four writes run in one transaction, in this order: DmSave, status 91 on the old dm
        ' record, status 91 on the old entities row, and an entities_deleted row. Any failure
        ' rolls back and returns False without a message box.
        oDb.transbegin()

        If DmSave() = False Then

            oDb.transrollback()
            Return False

        End If

        If UpdateDmStatus(old_dm_id, 91) = False Then

            oDb.transrollback()
            Return False

        End If

        Dim sqlstring As String = "update entities set status=" & 91 & " where dm_id=" & old_dm_id
        If oDb.execqry(sqlstring) < 0 Then
            oDb.transrollback()
            Return False
        End If

        ' dm_id is read after DmSave, so the deletion row pairs the new dm record, not old_dm_id,
        ' with ent_id.
        sqlstring = "insert  into entities_deleted values (" & dm_id & "," & ent_id & ")"
        If oDb.execqry(sqlstring) < 0 Then
            oDb.transrollback()
            Return False

        End If

        oDb.transcommit()
        Return True
    End Function

    Function GetLiveEntities(ent_type_ids As String) As DataTable
        Dim sqlstring As String

        ' ent_type_ids goes verbatim into IN(...), so it must be a non-empty comma-separated list
        ' such as '2,5'. DISTINCT gives one row per entity with status 1.
        sqlstring = "select distinct e.ent_id,ent_name from entities e inner join entity_ent_type et on et.dm_id=e.dm_id where et.ent_type in(" & ent_type_ids & ") and e.status=1"
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetLiveFullEntities() As DataTable
        Dim sqlstring As String

        sqlstring = "select ent_id,ent_name from entities  where  status=1"
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetLiveUsers() As DataTable
        Dim sqlstring As String

        ' Requires a live user whose dm record has status 11 and whose entity row has status 1.
        sqlstring = "select user_id,ent_name from usertable u inner join entities e on e.ent_id=u.entities_id inner join dm on dm.dm_id=u.dm_id  where dm_status=11 and is_live=1 and status=1"
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function

    Function GetHundikaholders(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        ' The condition follows the cmt_id test, so it must begin with ' and ...'.
        sqlstring = "select distinct eh.ent_id,ent_name from external_hundika eh inner join dm on dm.dm_id=eh.dm_id inner join entities e on e.ent_id=eh.ent_id    where e.status = 1 And dm.dm_status = 11  and cmt_id='" & cmt_id & "'" + condition

        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function

    Function GetHundikaCollected(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        sqlstring = "select distinct eh.hundi_id,hundi_code from external_hundika eh inner join dm on dm.dm_id=eh.dm_id inner join entities e on e.ent_id=eh.ent_id    where e.status = 1 And dm.dm_status = 11  and cmt_id='" & cmt_id & "' " + condition

        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function

    Function GetStateDetails(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        ' Here the condition follows the table name directly, so a filter must carry its own
        ' 'where'.
        sqlstring = "select * from states " & condition
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetEntName(e_id As Integer) As String

        Dim sqlstring As String
        sqlstring = "select ent_name from entities e inner join  dm on dm.dm_id=e.dm_id where dm_status=11 and e.ent_id=" & e_id

        Dim dt As DataTable = oDb.selectdata(sqlstring)
        ' Returns 'Unknown' when no entity with dm status 11 has this id. When several rows match,
        ' the first name is used.
        If dt.Rows.Count = 0 Then Return "Unknown"
        Return dt(0).Item("ent_name")


    End Function

    Function GetReceiptHolders(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        ' bookno joins the batch and book numbers for display: batch 3, book 12 gives '3 / 12'.
        ' The condition sits between the cmt_id test and ORDER BY, so it must begin with ' and
        ' ...'.
        sqlstring = "select distinct ri.ent_id,ent_name,mob,batch_id,ri.book_id,book_no , cast(batch_id as varchar)  +' / '+  cast(book_no as varchar)  as bookno from receipt_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join vw_entities ve  on ve.ent_id =ri.ent_id inner join receipt_book_reg rb on rb.dm_id =ri.book_id where dm.dm_status =11  and dm.cmt_id ='" + cmt_id + " '" + condition + "  order by batch_id,book_no "
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetCouponHolders(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        ' Coupon counterpart of GetReceiptHolders with the coupon value added: batch 3, book 12,
        ' value 50 gives '3 / 12  (Rs.50 ) '.
        sqlstring = "select distinct ri.ent_id,ent_name,mob,batch_id,ri.book_id,book_no , cast(batch_id as varchar)  +' / '+  cast(book_no as varchar) + '  (Rs.'+ cast(coupon_value as varchar)+' ) ' as bookno from coupon_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join vw_entities ve  on ve.ent_id =ri.ent_id inner join coupon_reg rb on rb.dm_id =ri.book_id where dm.dm_status =11  and dm.cmt_id ='" + cmt_id + " '" + condition + "  order by batch_id,book_no "
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetDistinctReceiptHolders(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        ' Leaves out the book columns, so each holder appears once however many books they hold.
        sqlstring = "select distinct ri.ent_id,ent_name,mob from receipt_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join vw_entities ve  on ve.ent_id =ri.ent_id inner join receipt_book_reg rb on rb.dm_id =ri.book_id where dm.dm_status =11  and dm.cmt_id ='" + cmt_id + " '" + condition + " "
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetDistinctCoupontHolders(Optional condition As String = "") As DataTable


        Dim sqlstring As String

        sqlstring = "select distinct ri.ent_id,ent_name,mob from coupon_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join vw_entities ve  on ve.ent_id =ri.ent_id inner join coupon_reg rb on rb.dm_id =ri.book_id where dm.dm_status =11  and dm.cmt_id ='" + cmt_id + " '" + condition + " "
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt


    End Function
    Function GetMembers(Optional condition As String = "") As DataTable

        Dim Str As String
        Dim DT As DataTable
        ' Members join entity rows whose dm record has status 11, and their own dm record must
        ' also have status 11. The left join adds subscription descriptions from t_master records
        ' with status 11. A member without one still appears with a null description; a member
        ' with several appears once per subscription.
        Str = "select * from members inner join (select entities.* from entities inner join dm on dm.dm_id=entities.dm_id  where dm.dm_status=11)e on e.dm_id=members .dm_id inner join dm on dm.dm_id=members.dm_id left join (select description,ent_id,s.t_id from  subscription s inner join t_master on t_master.t_id=s.t_id where t_status=11) t1 on t1.ent_id=members.ent_id where dm_status=11 " + condition
        DT = oDb.selectdata(Str)
        Return DT

    End Function

    Function GetMembersForDisplay(Optional condition As String = "") As DataTable

        Dim Str As String
        Dim DT As DataTable
        Str = "select * from members inner join (select entities.* from entities inner join dm on dm.dm_id=entities.dm_id  where dm.dm_status=11)e on e.dm_id=members .dm_id inner join dm on dm.dm_id=members.dm_id  where dm_status=11 " + condition
        DT = oDb.selectdata(Str)
        Return DT

    End Function

    Function GetMembersForCombo(Optional condition As String = "") As DataTable

        Dim Str As String
        Dim DT As DataTable
        ' Wraps the GetMembers query and keeps only distinct ids and names. The condition is
        ' applied inside the wrapper, so it may test subscription columns.
        Str = "select distinct ent_id,ent_name from(select e.* from members inner join (select entities.* from entities inner join dm on dm.dm_id=entities.dm_id  where dm.dm_status=11)e on e.dm_id=members .dm_id inner join dm on dm.dm_id=members.dm_id left join (select description,ent_id,s.t_id from  subscription s inner join t_master on t_master.t_id=s.t_id where t_status=11) t1 on t1.ent_id=members.ent_id where dm_status=11 " + condition + ")t2"

        DT = oDb.selectdata(Str)
        Return DT

    End Function

    Function SaveMembers(Optional memb_id As Integer = 0) As Integer


        oDb.transbegin()
        ' An edited member is an edited entity: its old row must leave the live list.
        Dim ent_dm As Integer = If(old_dm_id > 0, EditEntity(), SaveEntities())
        If ent_dm = 0 Then
            oDb.transrollback()
            Return 0
        End If


        ' A memb_id below 1 means a new number: the highest plus one, or 1 for an empty table.
        ' Otherwise the argument only selects this branch, and the number is read from the member
        ' form's txt_membid box.
        If memb_id < 1 Then
            Dim sqlstring = "select coalesce(max(memb_id)+1,1) as max_id from members"
            Dim dt As New DataTable

            dt = oDb.selectdata(sqlstring)

            memb_id = dt(0).Item("max_id")
        Else
            memb_id = My.Forms.member.txt_membid.Text
        End If
        Dim mem_type As String
        mem_type = ""
        If My.Forms.member.ordinary.Checked = True Then
            mem_type = "O"
        Else
            mem_type = "L"

        End If


        Dim memb_age As Integer
        ' An age that isn't a whole number rolls back and returns 0 without a message.
        If Not Integer.TryParse(Trim(My.Forms.member.age.Text), memb_age) Then
            oDb.transrollback()
            Return 0
        End If

        Dim sql As String
        ' The id returned by the entity save is stored as ent_id, which links the member to that
        ' entity. The membership type is written with a space on each side (' O ' when ordinary is
        ' checked, else ' L '), and comparisons on membership_type must allow for those spaces.
        sql = "insert into members(dm_id,ent_id,memb_id,surname,father_name,house_no,age,witness,membership_type) " & _
                        " values(" & dm_id & "," & ent_dm & "," & memb_id & ",N'" & Replace(Trim(My.Forms.member.sur_name.Text), "'", "''") & "',N'" & Replace(Trim(My.Forms.member.fathr_name.Text), "'", "''") & "',  N'" & Replace(My.Forms.member.house_no.Text, "'", "''") & "' " & "," & memb_age & "," & " N'" & Replace(Trim(My.Forms.member.witness_name.Text), "'", "''") & "',' " & mem_type & " ')"


        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()

        Return ent_dm

    End Function

    Function GetSubDetails(ent_id As Integer, sub_id As Integer) As DataTable

        Dim str As String
        Dim DT As DataTable

        ' Returns this entity's rows for sub_id whose up_to equals the latest up_to among its rows
        ' with t_master status 11. Rows sharing that date all come back; none come back if no row
        ' qualifies.
        str = "select * from subscription where ent_id =" & ent_id & " and up_to=(select max(up_to )from subscription s inner join t_master t on s.t_id=t.t_id where  t_status=11 and ent_id =" & ent_id & " and sub_id=" & sub_id & ")and sub_id=" & sub_id & " "
        DT = oDb.selectdata(str)
        Return DT
    End Function
    Function GetSub_masterForsubscription(sub_id As Integer, dt As Date) As DataTable
        Dim resultTable As DataTable
        Dim str As String


        ' Picks the master row in effect on dt: the one with the latest start_date not after dt,
        ' for this code and cmt_id. With rows starting at A and later at B, a dt between them
        ' returns the A row, and a dt before A returns nothing.
        str = "select * from subscription_master sm inner join  dm on dm.dm_id=sm.dm_id  inner join coa on coa.acc_code = sm.subscription_code where dm_status=11  and cmt_id='" & cmt_id & "' and sm.subscription_code= " & sub_id & "  and start_date =(select max(start_date) from subscription_master inner join dm on dm.dm_id =subscription_master .dm_id  where dm_status=11 and cmt_id='" & cmt_id & "' and start_date <='" & Format(dt, "yyyy-MM-dd") & "' and subscription_code = " & sub_id & ")"
        resultTable = oDb.selectdata(str)
        Return resultTable
    End Function

    Function GetSubsriptionRate(sub_id As Integer, dt As Date) As Double
        Dim resultTable As DataTable
        Dim str As String


        str = "select amount from subscription_master sm inner join  dm on dm.dm_id=sm.dm_id  inner join coa on coa.acc_code = sm.subscription_code where dm_status=11  and cmt_id='" & cmt_id & "' and sm.subscription_code= " & sub_id & "  and start_date =(select max(start_date) from subscription_master s inner join dm on dm.dm_id=s.dm_id  where start_date <='" & Format(dt, "yyyy-MM-dd") & "'and dm_status=11 and cmt_id='" & cmt_id & "' and subscription_code = " & sub_id & ")"
        resultTable = oDb.selectdata(str)
        ' Same lookup reduced to the amount. Returns 0 when no rate was in effect on dt, otherwise
        ' the first row's amount.
        If resultTable.Rows.Count = 0 Then Return 0
        Return resultTable(0).Item("amount")
    End Function
End Class
