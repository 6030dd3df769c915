''' <summary>
''' Keeps a header record for each saved document in the dm table and builds registers on top of it:
''' hundi allotments, receipt and coupon books and their issues, works and subscriptions. Each Save
''' method first calls DmSave, which inserts a fresh dm row and leaves its id in dm_id, and then
''' writes a detail row keyed by that id. An edit does not change the old row: DmSave marks the
''' old_dm_id record as Edit and inserts a new Originate record, and deletes only change status.
''' Because of this, every lookup joins dm and keeps only Originate rows of the current cmt_id, with
''' any caller condition appended as raw SQL. Callers must set dm_type, dm_date and old_dm_id before
''' any Save method, and read dm_id afterwards.
''' </summary>
Public Class class_dm
    ''' <summary>
    ''' These public fields back the properties below, so code can write either the field or the
    ''' property and both change the same value.
    ''' </summary>
    Public dm_id1, dm_type1, dm_status1, old_dm_id1 As Integer
    Public dm_date1 As Date
    ''' <summary>
    ''' A value above zero makes DmSave treat the save as an edit and mark this record as Edit
    ''' before inserting the new one, so callers should reset it to zero for plain new entries.
    ''' </summary>
    Public Property old_dm_id As Integer
        Get
            Return old_dm_id1
        End Get
        Set(value As Integer)
            old_dm_id1 = value
        End Set
    End Property
    Public Property dm_id As Integer

        Get
            Return dm_id1
        End Get
        Set(value As Integer)
            dm_id1 = value
        End Set
    End Property
    Public Property dm_type As Integer
        Get
            Return dm_type1
        End Get
        Set(value As Integer)
            dm_type1 = value
        End Set
    End Property
    Public Property dm_status As Integer
        Get
            Return dm_status1
        End Get
        Set(value As Integer)
            dm_status1 = value
        End Set
    End Property
    Public Property dm_date As Date
        Get
            Return dm_date1
        End Get
        Set(value As Date)
            dm_date1 = value
        End Set
    End Property
    ''' <summary>
    ''' Ids are the text of uid followed by a running counter. Mid from position 6 drops the first
    ''' five characters and keeps the counter. For example, with uid 10001 and a current max of
    ''' 1000142, Mid gives "42", the counter becomes 43 and the result is "1000143". With no rows,
    ''' max is NULL and the counter starts at 1.
    ''' </summary>
    Public Function GetNextDmId() As Long
        Dim sql As String = "select max(dm_id) from dm where ent_id=" & uid
        Dim dt As DataTable = oDb.selectdata(sql)
        Dim no As Long
        If IsDBNull(dt(0)(0)) Then
            no = 0
        Else
            no = Mid(dt(0)(0), 6)
        End If
        dt.Dispose()
        ' This runs for both branches, so the first id for an entity ends in 1.
        no = no + 1
        ' The string concatenation is implicitly converted to the Long return type.
        Return uid & no
    End Function
    ''' <summary>
    ''' Returns False after rolling back if either the old record's status change or the insert
    ''' fails. On success, dm_id holds the new id and the caller uses it as the foreign key of its
    ''' detail row.
    ''' </summary>
    Public Function DmSave() As Boolean
        oDb.transbegin()
        If old_dm_id > 0 Then
            If UpdateDmStatus(old_dm_id, CType(status.Edit, Integer)) = False Then
                oDb.transrollback()
                MsgBox("Save failed")
                Return False
            End If
        End If
        ' The id is taken after the old record has been marked, and it is stored in the shared
        ' dm_id property so that the calling Save method can read it.
        dm_id = GetNextDmId()
        Dim sql As String
        ' New records always start with status Originate, whatever dm_status holds, and the date
        ' is written as yyyy-MM-dd text.
        sql = "insert into dm (dm_id,cmt_id,ent_id,dm_type,dm_status,dm_date) values(" & dm_id & ",'" & cmt_id & "'," & uid & "," & dm_type & "," & status.Originate & ",'" & Format(dm_date, "yyyy-MM-dd") & "')"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            MsgBox("Save failed")
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' Every status change is paired with an audit row whose action column holds the new status
    ''' code. Both writes happen inside one transaction, and a failure of either returns False.
    ''' </summary>
    Public Function UpdateDmStatus(dmid As Long, status As Integer) As Boolean
        oDb.transbegin()
        Dim sql As String
        sql = "update dm set dm_status=" & status & " where dm_id=" & dmid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        ' The timestamp uses a 12-hour clock with an AM/PM marker.
        sql = "insert into dm_update_log(dm_id,uid,action,log_time) values (" & dmid & "," & uid & "," & status & ",'" & Format(Now, "yyyy-MM-dd h:mm:ss tt") & "')"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' Numbers hundis per year and committee and starts at 1 when none exist. The join does not
    ''' filter dm_status, so numbers held by edited or deleted allotments are still counted and are
    ''' not reused.
    ''' </summary>
    Public Function GetNextHundiNum(yid As Object) As Integer
        Dim sql = " select coalesce(max(hundi_num),0)+1 as num from external_hundika inner join dm on dm.dm_id= external_hundika.dm_id where year_id= '" & yid & "' and cmt_id='" & cmt_id & "'"
        Dim dt = oDb.selectdata(sql)
        Return dt(0)("num")
    End Function
    ''' <summary>
    ''' Returns the new dm_id, or 0 if any step fails.
    ''' </summary>
    Public Function SaveExternalHundiAllot(entid As Integer, dt As Date) As Long
        Dim sql As String
        oDb.transbegin()
        If DmSave() = False Then
            oDb.transrollback()
            Return 0
        End If
        Dim yds As String, hnums As Integer, hcode As String
        ' The year comes from the passed date, not from dm_date, and it scopes both the hundi
        ' number and the code.
        yds = Format(dt, "yyyy")
        hnums = GetNextHundiNum(yds)
        ' The code is the four-digit year, a hyphen, then the number. For example, hundi number 8
        ' gives the year followed by "-8".
        hcode = CStr(yds) & "-" & hnums
        ' hundi_id is the table-wide max plus one and falls back to 1001 on an empty table.
        ' rpt_t_id and booked_t_id start at 0, which marks the hundi as not yet returned or
        ' booked.
        sql = "insert into external_hundika (dm_id,hundi_id,ent_id,year_id,hundi_num,hundi_code,rpt_t_id,booked_t_id) values (" & dm_id & ",(select coalesce(max(hundi_id),1000)+1 from external_hundika),  " & entid & ",'" & yds & "'," & hnums & ",'" & hcode & "',0,0)"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return 0
        End If
        oDb.transcommit()
        Return dm_id
    End Function
    ''' <summary>
    ''' Moves an allotment to another entity while keeping its year, number and code. This requires
    ''' old_dm_id to be set and to have an external_hundika row.
    ''' </summary>
    Public Function EditExternalHundiAllot(entid As Integer) As Long
        Dim sql As String
        oDb.transbegin()
        ' DmSave runs before the check below, so the old record is already marked Edit when a
        ' returned hundi is found. The rollback is what undoes that.
        If DmSave() = False Then
            oDb.transrollback()
            Return 0
        End If
        sql = "select * from external_hundika where dm_id=" & old_dm_id
        Dim dt As DataTable
        dt = oDb.selectdata(sql)
        ' A nonzero rpt_t_id means the hundi has already come back with a receipt transaction, and
        ' such allotments are frozen.
        If dt(0)("rpt_t_id") > 0 Then
            oDb.transrollback()
            MsgBox("Already returned by the holder cannot edit")
            Return 0
        End If
        Dim yds, hnums, hcode As Object
        yds = dt(0)("year_id")
        hnums = dt(0)("hundi_num")
        hcode = dt(0)("hundi_code")
        ' The new row gets a new hundi_id but copies year_id, hundi_num and hundi_code from the
        ' superseded row, so the hundi code shown to users stays the same.
        sql = "insert into external_hundika (dm_id,hundi_id,ent_id,year_id,hundi_num,hundi_code,rpt_t_id,booked_t_id) values (" & dm_id & ",(select coalesce(max(hundi_id),1000)+1 from external_hundika),  " & entid & ",'" & yds & "'," & hnums & ",'" & hcode & "',0,0)"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return 0
        End If
        oDb.transcommit()
        Return dm_id
    End Function
    ''' <summary>
    ''' Lists current allotments that belong to active entities (e.status=1), sorted by year and
    ''' then number. The condition text must begin with a connective such as " and ".
    ''' </summary>
    Public Function GetExternalHundiAllotDetails(Optional condition As String = "") As DataTable
        Dim sql As String = "select e.ent_id as entity_id,* from external_hundika h inner join dm on dm.dm_id=h.dm_id inner join entities e on e.ent_id=h.ent_id  where e.status=1 and dm.dm_status=" & CType(status.Originate, Integer) & " and cmt_id='" & cmt_id & "' " & condition & " order by year_id,hundi_num"
        Return oDb.selectdata(sql)
    End Function
    Public Function GetHundikaAlloted(Optional condition As String = "") As DataTable
        Dim sql As String = "select * from external_hundika eh inner join dm on dm.dm_id=eh.dm_id where cmt_id='" & cmt_id & "' and dm_status =" & CType(status.Originate, Integer) & " " & condition
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' count(rpt_t_id) counts only rows where rpt_t_id is not NULL. Inserts store 0 there, so every
    ''' current allotment is counted unless the condition narrows it.
    ''' </summary>
    Public Function GetHundicount(Optional condition As String = "") As Integer
        Dim sql As String = "select count(rpt_t_id) as nos  from external_hundika e inner join dm on dm.dm_id=e.dm_id inner join entities et on et.ent_id =e.ent_id where cmt_id='" & cmt_id & "' and  dm_status=" & CType(status.Originate, Integer) & " " & condition
        Dim nos As Integer
        Dim dt As DataTable = oDb.selectdata(sql)
        If dt.Rows.Count = 0 Then
            nos = 0
        Else
            nos = dt(0)("nos")
        End If
        Return nos
    End Function
    ''' <summary>
    ''' Lists the years that still have hundis not yet returned (rpt_t_id = 0), which gives the
    ''' choices for selecting an open hundi.
    ''' </summary>
    Public Function GetExternalHundiYearIds() As DataTable
        Dim sql As String = "select distinct year_id  from external_hundika eh inner join dm on dm.dm_id=eh.dm_id  where rpt_t_id =0 and cmt_id='" & cmt_id & "' and dm_status=" & CType(status.Originate, Integer) & " order by year_id"
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' Batch numbers run per committee across current books, and the first batch is 1.
    ''' </summary>
    Public Function GetNextReceiptBatch() As Integer
        Dim batchno As Integer
        Dim sql As String = "select coalesce(max(batch_id)+1,1 ) as batch_no from receipt_book_reg rg inner join dm on rg.dm_id=dm.dm_id where cmt_id='" & cmt_id & "' and dm.dm_status=" & CType(status.Originate, Integer) & " "
        Dim dt = oDb.selectdata(sql)
        batchno = dt(0)("batch_no")
        Return batchno
    End Function
    Public Function GetNextCouponBatch() As Integer
        Dim batchno As Integer
        Dim sql As String = "select coalesce(max(batch_id)+1,1 ) as batch_no from coupon_reg rg inner join dm on rg.dm_id=dm.dm_id where cmt_id='" & cmt_id & "' and dm.dm_status=" & CType(status.Originate, Integer) & " "
        Dim dt = oDb.selectdata(sql)
        batchno = dt(0)("batch_no")
        Return batchno
    End Function
    ''' <summary>
    ''' The next book number is one past the highest book_no_end recorded in the batch, or 1 for an
    ''' empty batch.
    ''' </summary>
    Public Function GetNextBookNo(batch_id As Integer) As Integer
        Dim bookno As Integer
        Dim sql As String = "select coalesce(max(book_no_end)+1,1) as book_no from receipt_book_reg rg inner join dm on dm.dm_id=rg.dm_id where cmt_id='" & cmt_id & "' and dm.dm_status=" & CType(status.Originate, Integer) & "  and batch_id=" & batch_id
        Dim dt As DataTable
        dt = oDb.selectdata(sql)
        bookno = CInt(dt(0)("book_no"))
        Return bookno
    End Function
    ''' <summary>
    ''' This reads the previous book's last receipt. For example, book_no 5 looks for book_no_end 4,
    ''' and if that row has rpt_end 200 the result is 201. If no such row exists, numbering restarts
    ''' at 1.
    ''' </summary>
    Public Function GetNextReceiptNo(batch_id As Integer, book_no As Integer) As Integer
        Dim rptno As Integer
        Dim sql As String = "select coalesce(max(rpt_end)+1,1) as rpt_no from receipt_book_reg rg inner join dm on dm.dm_id=rg.dm_id where cmt_id='" & cmt_id & "' and dm.dm_status=" & CType(status.Originate, Integer) & " and batch_id=" & batch_id & " and book_no_end=" & book_no - 1
        Dim dt As DataTable
        dt = oDb.selectdata(sql)
        rptno = dt(0)("rpt_no")
        Return rptno
    End Function
    ''' <summary>
    ''' Unlike the other lookups, these two do not filter dm_status, so deleted and edited books are
    ''' listed too, unless the condition filters them.
    ''' </summary>
    Public Function GetReceptBookRegDetails(condition As String) As DataTable
        Dim sql As String = "select * from receipt_book_reg rg inner join dm on dm.dm_id=rg.dm_id  where cmt_id='" & cmt_id & "' " & condition & " order by batch_id"
        Return oDb.selectdata(sql)
    End Function
    Public Function GetCouponBookRegDetails(condition As String) As DataTable
        Dim sql As String = "select * from coupon_reg rg inner join dm on dm.dm_id=rg.dm_id  where cmt_id='" & cmt_id & "' " & condition & " order by batch_id"
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' Each book gets its own dm record, so each one can later be deleted or issued by its dm_id.
    ''' Any failure rolls back every book in the call.
    ''' </summary>
    Public Function SaveReceiptBookReg(batchid As Integer, bookno As Integer, bookcount As Integer, rptno As Integer, leaves As Integer) As Boolean
        oDb.transbegin()
        For i = 0 To bookcount - 1
            If DmSave() = False Then
                oDb.transrollback()
                Return False
            End If
            Dim rpt_start As Integer
            ' Receipt ranges are contiguous across books. For example, rptno 101, 50 leaves and
            ' bookcount 3 give starts of 101, 151 and 201, for book numbers bookno, bookno+1 and
            ' bookno+2.
            rpt_start = rptno + (i * leaves)
            Dim sql As String
            sql = "insert into receipt_book_reg(dm_id,batch_id,book_no,rpt_start,rpt_count,rpt_used,status) values(" & dm_id & "," & batchid & "," & bookno + i & "," & rpt_start & ", " & leaves & ",0, 1)"
            If oDb.execqry(sql) < 0 Then
                oDb.transrollback()
                Return False
            End If
        Next
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' Works like SaveReceiptBookReg but for coupon books, and it also stores the face value on
    ''' every book in the run.
    ''' </summary>
    Public Function SaveCouponBookReg(batchid As Integer, bookno As Integer, bookcount As Integer, rptno As Integer, leaves As Integer, value As Double) As Boolean
        oDb.transbegin()
        For i = 0 To bookcount - 1
            If DmSave() = False Then
                oDb.transrollback()
                Return False
            End If
            Dim coupon_start As Integer
            coupon_start = rptno + (i * leaves)
            Dim sql As String
            sql = "insert into coupon_reg(dm_id,batch_id,book_no,coupon_start,coupon_count,coupon_used,coupon_value,status) values(" & dm_id & "," & batchid & "," & bookno + i & "," & coupon_start & ", " & leaves & ",0, " & value & ",1)"
            If oDb.execqry(sql) < 0 Then
                oDb.transrollback()
                Return False
            End If
        Next
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' Deletion is a soft delete. The dm record and the register row both take the Delete status,
    ''' and the register row stays in place.
    ''' </summary>
    Public Function DeleteReceiptBook(dmid As Long) As Boolean
        oDb.transbegin()
        If UpdateDmStatus(dmid, status.Delete) = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "update receipt_book_reg set status=" & status.Delete & " where dm_id=" & dmid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    Public Function DeleteCouponBook(dmid As Long) As Boolean
        oDb.transbegin()
        If UpdateDmStatus(dmid, status.Delete) = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "update coupon_reg set status=" & status.Delete & " where dm_id=" & dmid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' The status parameter hides the status enum inside this method. It only decides whether
    ''' collection rows are pre-created, because the issue row always stores 1. bookid is the dm_id
    ''' of the receipt_book_reg row.
    ''' </summary>
    Public Function ReceiptBookIssueSave(bookid As Long, entid As Integer, rpt_from As Integer, rpt_count As Integer, status As Integer) As Boolean
        oDb.transbegin()
        If DmSave() = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "insert into receipt_book_issue_reg (dm_id,book_id,ent_id,rpt_from,rpt_count,issued_count,status) values  (" & dm_id & "," & bookid & "," & entid & "," & rpt_from & " ," & rpt_count & ",0,1)"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        ' Marks the whole book as issued, even when only part of its range is handed out.
        sql = "update receipt_book_reg set status=" & Rpt_book_status.Issued & " where dm_id=" & bookid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        ' Creates one collection row per receipt number. For example, rpt_from 151 with rpt_count
        ' 50 creates rows for 151 through 200.
        If status = 1 Then
            For i = 0 To rpt_count - 1
                sql = "insert into receipt_collection_reg (book_id,rpt_no) values (" & bookid & " ," & rpt_from + i & ")"
                If oDb.execqry(sql) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            Next
        End If
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' This is the coupon version of ReceiptBookIssueSave. The status parameter hides the enum in
    ''' the same way, and bookid is the coupon_reg dm_id.
    ''' </summary>
    Public Function CouponBookIssueSave(bookid As Long, entid As Integer, rpt_from As Integer, rpt_count As Integer, status As Integer) As Boolean
        oDb.transbegin()
        If DmSave() = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "insert into coupon_book_issue_reg (dm_id,book_id,ent_id,coupon_from,coupon_count,issued_count,status) values  (" & dm_id & "," & bookid & "," & entid & "," & rpt_from & " ," & rpt_count & ",0,1)"
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        sql = "update coupon_reg set status=" & Rpt_book_status.Issued & " where dm_id=" & bookid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        If status = 1 Then
            For i = 0 To rpt_count - 1
                sql = "insert into coupon_collection_reg (book_id,coupon_no) values (" & bookid & " ," & rpt_from + i & ")"
                If oDb.execqry(sql) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            Next
        End If
        oDb.transcommit()
        Return True
    End Function
    ''' <summary>
    ''' book_id is joined to the register's dm_id. The dm_status filter applies only to the issue
    ''' record, not to the book.
    ''' </summary>
    Public Function GetReceiptBooksIssued(Optional condition As String = "") As DataTable
        Dim sql As String = "select * from receipt_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join receipt_book_reg br on br.dm_id=ri.book_id  where cmt_id ='" & cmt_id & "' and dm_status =" & CType(status.Originate, Integer) & " " & condition
        Return oDb.selectdata(sql)
    End Function
    Public Function GetCouponBooksIssued(Optional condition As String = "") As DataTable
        Dim sql As String = "select * from coupon_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join coupon_reg br on br.dm_id=ri.book_id  where cmt_id ='" & cmt_id & "' and dm_status =" & CType(status.Originate, Integer) & " " & condition
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' dmid is the issue record and bookid is the book. The book goes back to New_issue so it can
    ''' be issued again, and the issue row is marked Delete. Collection rows written at issue time
    ''' are not touched.
    ''' </summary>
    Public Function DeleteIssuedRptBook(dmid As Long, bookid As Long) As Boolean
        oDb.transbegin()
        If UpdateDmStatus(dmid, status.Delete) = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "update receipt_book_reg set status=" & Rpt_book_status.New_issue & " where dm_id=" & bookid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        sql = "update receipt_book_issue_reg set status=" & status.Delete & " where dm_id=" & dmid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    Public Function DeleteIssuedCouponBook(dmid As Long, bookid As Long) As Boolean
        oDb.transbegin()
        If UpdateDmStatus(dmid, status.Delete) = False Then
            oDb.transrollback()
            Return False
        End If
        Dim sql As String
        sql = "update coupon_reg set status=" & Rpt_book_status.New_issue & " where dm_id=" & bookid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        sql = "update coupon_book_issue_reg set status=" & status.Delete & " where dm_id=" & dmid
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Gives the distinct face values of current coupon books, which callers can use to group or
    ''' pick coupons by value.
    ''' </summary>
    Public Function GetCouponValues(Optional condition As String = "") As DataTable
        Dim sql As String = "select distinct coupon_value from coupon_reg cr inner join dm on dm.dm_id=cr.dm_id where dm.dm_status=" & CType(status.Originate, Integer) & " and cmt_id='" & cmt_id & "' " & condition
        Return oDb.selectdata(sql)
    End Function
    Public Function GetCoupons(Optional condition As String = "") As DataTable
        ' No space is added before condition here, so the condition must start with its own
        ' leading space.
        Dim sql As String = "select * from coupon_reg cr inner join dm on dm.dm_id=cr.dm_id where dm.dm_status =" & CType(status.Originate, Integer) & " and cmt_id='" & cmt_id & "'" & condition
        Return oDb.selectdata(sql)
    End Function

    ''' <summary>
    ''' The base query has no WHERE clause, so condition must supply a full clause. Only the first
    ''' row's item is returned. When no row matches, a message is shown and an empty string is
    ''' returned.
    ''' </summary>
    Public Function GetDonationItems(Optional condition As String = "") As String
        Dim sql As String
        Dim dt As DataTable
        sql = "select item from donation_purpose " & condition
        dt = oDb.selectdata(sql)
        If dt.Rows.Count = 0 Then
            MsgBox("കോഡ് നിലവിലില്ല")
            Return ""
        End If
        Return dt(0)("item")
    End Function
    ''' <summary>
    ''' The left join to t_master keeps hundis whose rpt_t_id matches no transaction, and gives them
    ''' a NULL return_date. Holder details come only from entities whose own dm record is current.
    ''' </summary>
    Public Function GetHundiHolders(Optional condition As String = "") As DataTable
        Dim sql As String
        sql = "select eh.*,et.* ,t_date as return_date from external_hundika eh inner join dm on dm.dm_id=eh.dm_id inner join (select e.ent_id,e.ent_name,address,  mob from entities e inner join dm on dm.dm_id=e.dm_id where dm.dm_status=" & CType(status.Originate, Integer) & ")et on et.ent_id =eh.ent_id left join  t_master tm on tm.t_id=eh.rpt_t_id where dm.dm_status=" & CType(status.Originate, Integer) & " and dm.cmt_id='" & cmt_id & "'  " & condition & " order by ent_name"
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' Every denomination appears exactly as often as it matches in the collection rows of
    ''' transaction tid. Denominations with no match still appear once, with NULL collection
    ''' columns. Rows are sorted by denomination id in descending order.
    ''' </summary>
    Public Function GetExternalHundiCountDetails(tid As Long) As DataTable
        Dim sql As String
        sql = "select * from denominations dn left join (select eh.*,t_date from external_hundika_collection eh inner join t_master tm on tm.t_id=  eh.t_id  where   eh.t_id=" & tid & ") t1 on t1.deno_id =dn.id  order by id desc"
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' The inner joins on booked_t_id keep only hundis whose booking transaction exists. debit=0
    ''' picks the credit detail lines, which supply the counted amount.
    ''' </summary>
    Public Function GetCountedHundies(Optional condition As String = "") As DataTable
        Dim sql As String
        sql = "select eh.*,et.* ,t_date as counted_date,amount from external_hundika eh inner join dm on dm.dm_id=eh.dm_id inner join (select e.ent_id,e.ent_name,address,  mob from entities e inner join dm on dm.dm_id=e.dm_id where dm.dm_status=" & CType(status.Originate, Integer) & ")et on et.ent_id =eh.ent_id inner join  t_master tm on tm.t_id=eh.booked_t_id inner join t_details td on td.t_id=tm.t_id where dm.dm_status=" & CType(status.Originate, Integer) & " and debit=0 and dm.cmt_id='" & cmt_id & "'  " & condition & " order by ent_name"
        Return oDb.selectdata(sql)
    End Function
    Public Function GetWorks(Optional condition As String = "") As DataTable
        ' Contractor is left-joined, so a work whose contractor is missing or no longer current is
        ' still listed, with a NULL ent_name.
        Dim sql As String = "select * from work_reg wr inner join dm on dm.dm_id=wr.dm_id inner join work_type wt on wt.type_id =wr.work_type  left join (select entities.ent_id ,ent_name from entities inner join dm on dm.dm_id=entities.dm_id where dm.dm_status=" & CType(status.Originate, Integer) & ") e  on e.ent_id =wr.contractor where dm.dm_status =" & CType(status.Originate, Integer) & " and cmt_id= '" & cmt_id & "' " & condition
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' Works have no status column of their own here, so marking the dm record as deleted is enough
    ''' to hide them from GetWorks.
    ''' </summary>
    Public Function DeleteWorks(dmid As Long) As Boolean
        oDb.transbegin()
        If UpdateDmStatus(dmid, status.Delete) = False Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function

    Public Function SaveSubscriptionMaster(dt As Date, code As Integer, amt As Double, frequency As String) As Boolean
        Dim sql As String
        oDb.transbegin()
        If DmSave() = False Then
            oDb.transrollback()
            Return False
        End If

        ' The id is the table-wide max plus one, starting at 1. Quotes in frequency are doubled so
        ' that the text stays a valid SQL literal.
        sql = "insert into subscription_master (dm_id,subscription_code,start_date,frequency,amount,status,id) values  (" & dm_id & "," & code & ",'" & Format(dt, "yyyy-MM-dd") & "','" & Replace(frequency, "'", "''") & "'," & amt & ",1,(select coalesce(max(id)+1,1) from  subscription_master )) "
        If oDb.execqry(sql) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function
    Public Function GetSubscriptionMaster(Optional condition As String = "") As DataTable
        Dim sql As String = "select * from subscription_master sm inner join  dm on dm.dm_id=sm.dm_id  inner join coa on coa.acc_code=sm.subscription_code where dm_status=" & CType(status.Originate, Integer) & "  and cmt_id='" & cmt_id & "'" & condition
        Return oDb.selectdata(sql)
    End Function
    ''' <summary>
    ''' Collects credit lines (debit=0) of current transactions dated between the two dates
    ''' inclusive. Each member is matched through t_details.sub_code against current entities.
    ''' Unlike the other lookups, this one has no cmt_id filter.
    ''' </summary>
    Public Function GetMemmberSubscription(dt_from As Date, dt_to As Date) As DataTable
        Dim sql As String
        sql = "select * from t_master t inner join t_details on t_details .t_id=t.t_id inner join subscription s on  s.t_id=t.t_id inner join (select distinct en.ent_id,ent_name from entities en inner join dm on  dm.dm_id=en.dm_id where dm_status=" & CType(status.Originate, Integer) & ")e on e.ent_id=t_details.sub_code where t_status=" & CType(status.Originate, Integer) & " and debit=0 and t_date between   '" & Format(dt_from, "yyyy-MM-dd") & "' and '" & Format(dt_to, "yyyy-MM-dd") & "' "
        Return oDb.selectdata(sql)
    End Function
End Class
