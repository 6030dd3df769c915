''' <summary>
''' Produces the collection, cash-book, hundi, donation and offering reports as DataTables by
''' building SQL text and running it through oDb.selectdata, with almost every query restricted to
''' cmt_id. The constructor gives the four exposed DataTables fixed column layouts (page number, row
''' number and totals) that callers fill while paging a report. The query methods share no state
''' with these tables and can be called in any order. Date bounds arrive either as Date, formatted
''' as yyyy-MM-dd, or as strings with single quotes doubled. Several methods append a caller-built
''' condition fragment verbatim.
''' </summary>
Public Class class_collection_reports
    ''' <summary>
    ''' The backing tables are created with the instance, so each property returns a usable table
    ''' until a caller assigns a different one.
    ''' </summary>
    Private pgn_arr1 As New DataTable
    Private CollRept_arr1 As New DataTable
    Private CollLdgrArr1 As New DataTable
    Private RptArr1 As New DataTable
    ''' <summary>
    ''' Get returns the same instance every time, so rows a caller adds are visible to every later
    ''' reader. Set replaces it, and the replacement does not carry the columns added in New.
    ''' </summary>
    Public Property pgn_arr As DataTable
        Get
            pgn_arr = pgn_arr1
        End Get
        Set(value As DataTable)
            pgn_arr1 = value
        End Set
    End Property
    Public Property CollRptArr As DataTable
        Get
            CollRptArr = CollRept_arr1
        End Get
        Set(value As DataTable)
            CollRept_arr1 = value
        End Set
    End Property

    Public Property CollLdgrArr As DataTable
        Get
            CollLdgrArr = CollLdgrArr1
        End Get
        Set(value As DataTable)
            CollLdgrArr1 = value
        End Set
    End Property
    Public Property RptArr As DataTable
        Get
            RptArr = RptArr1
        End Get
        Set(value As DataTable)
            RptArr1 = value
        End Set
    End Property

    ''' <summary>
    ''' Column schemas are added only here, to the initial tables, so code that fills these tables
    ''' by column name depends on New having run before the setters are used.
    ''' </summary>
    Public Sub New()
        pgn_arr.Columns.Add("pgno", GetType(Int32))
        pgn_arr.Columns.Add("rno", GetType(Int32))
        pgn_arr.Columns.Add("dt", GetType(Date))
        pgn_arr.Columns.Add("ct1", GetType(Double))
        pgn_arr.Columns.Add("ct2", GetType(Double))
        pgn_arr.Columns.Add("bt1", GetType(Double))
        pgn_arr.Columns.Add("bt2", GetType(Double))

        CollRptArr.Columns.Add("pgno", GetType(Int32))
        CollRptArr.Columns.Add("rno", GetType(Int32))
        CollRptArr.Columns.Add("cashtot", GetType(Double))
        CollRptArr.Columns.Add("banktot", GetType(Double))
        CollRptArr.Columns.Add("chequetot", GetType(Double))

        CollLdgrArr.Columns.Add("pgno", GetType(Int32))
        CollLdgrArr.Columns.Add("rno", GetType(Int32))
        CollLdgrArr.Columns.Add("dtot", GetType(Double))
        CollLdgrArr.Columns.Add("crtot", GetType(Double))

        RptArr.Columns.Add("pgno", GetType(Int32))
        RptArr.Columns.Add("row_start", GetType(Int32))
        RptArr.Columns.Add("row_end", GetType(Int32))
    End Sub
    ''' <summary>
    ''' Groups bookings by t_type, offering name, devatha name and rate, so one offering sold at two
    ''' rates gives two rows. d1 and d2 are text compared as SQL literals, so they need a format the
    ''' database parses as dates.
    ''' </summary>
    Public Function GetOfferingCollection(d1 As String, d2 As String) As DataTable

        Dim str As String

        str = "select offering_name +' - '+ dev_name as offerings, sum(qty) as qty,rate ,t_type from off_booking ob inner join t_master tm on 
                   tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id inner join devatha dv on dv.dev_id =o.devatha_id 
                   where tm.t_status=11 and cmt_id='" & cmt_id & "' and t_date between '" & Replace(d1, "'", "''") & "' and '" & Replace(d2, "'", "''") & "' group by t_type,offering_name ,dev_name,rate "
            GetOfferingCollection = oDb.selectdata(str)
    End Function
    ''' <summary>
    ''' The inner query totals qty per offering and rate and computes amt as qty × rate. The middle
    ''' level sums those figures per group. Example: 3 at 50 plus 2 at 40 in one group gives qty 5
    ''' and amt 230. The left join keeps bookings whose group is missing from offering_groups, with
    ''' a null name.
    ''' </summary>
    Public Function GetGroupWiseCollection(d1 As Date, d2 As Date) As DataTable

        Dim str As String

        ' The union all branch adds credit account totals for t_type 2, 3, 4, 5 and 8, each tagged
        ' group_id 100 with qty 1. Its label lands in the group_name column because the first
        ' select names the columns.
        str = " select group_id, group_name,sum(qty) as qty,sum(amt) as amt from(
select offering_code,group_name,qty,qty*rate as amt,t1.group_id from
(select offering_code, sum(qty) as qty,rate,o.group_id  from off_booking ob inner join t_master tm on 
   tm.t_id=ob.t_id
inner join offerings o on o.offering_id =ob.off_id   where tm.t_status=11 and cmt_id='" & cmt_id & "' and t_date
between '" & Format(d1, "yyyy-MM-dd") & "' and '" & Format(d2, "yyyy-MM-dd") & "' group by t_type,o.group_id,offering_code ,rate
) t1 left join offering_groups og on og.group_id=t1.group_id)t2
group by group_id,group_name 
union all
select 100 as group_id,coa.main_name  +' - '+ coa.acc_name  as offerings,1 as qty, 
sum(amount) as amt  from t_master t inner join t_details d on t.t_id=d.t_id inner join coa on coa.acc_code=d.a_code  where t_type  in(2,3,4,5,8) 
and debit=0 and t.t_status=11 and cmt_id='" & cmt_id & "' 
and t_date  between '" & Format(d1, "yyyy-MM-dd") & "' and '" & Format(d2, "yyyy-MM-dd") & "' group by t_type,d.a_code ,coa.main_name ,coa.acc_name 
order by group_id"

        GetGroupWiseCollection = oDb.selectdata(str)

    End Function
    ''' <summary>
    ''' Combines the per-offering rows of GetOfferingCollection with account credits for t_type 2,
    ''' 3, 4, 5 and 8. For those account credits, qty is 1 and rate holds the total, so qty × rate
    ''' gives the amount for every row.
    ''' </summary>
    Public Function GetWholeCollection(d1 As String, d2 As String) As DataTable

        Dim str As String

        str = "select offering_name +' - '+ dev_name as offerings, sum(qty) as qty,rate,t_type  from off_booking ob inner join t_master tm on 
                   tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id inner join devatha dv on dv.dev_id =o.devatha_id 
                   where tm.t_status=11 and cmt_id='" & cmt_id & "' and t_date between '" & Replace(d1, "'", "''") & "' and '" & Replace(d2, "'", "''") & "' group by t_type,offering_name ,dev_name,rate
                 union all
select coa.main_name  +' - '+ coa.acc_name  as offerings,1 as qty, sum(amount) as rate,t_type  from t_master t inner join t_details d on t.t_id=d.t_id inner join coa on coa.acc_code=d.a_code 
 where t_type  in(2,3,4,5,8) and debit=0 and t.t_status=11 and cmt_id='" & cmt_id & "' and t_date 
 between '" & Replace(d1, "'", "''") & "' and '" & Replace(d2, "'", "''") & "' group by t_type,d.a_code ,coa.main_name ,coa.acc_name "

        GetWholeCollection = oDb.selectdata(str)

    End Function
    ''' <summary>
    ''' Sums one account's amounts for one t_type in the range. Because a_code is fixed and grouped
    ''' on, the result has at most one row. No matching rows gives 0 rather than an empty value.
    ''' </summary>
    Public Function GetDiscount(d1 As String, d2 As String, ttype As Integer, ac As String) As Double

        Dim str As String
        Dim dt As DataTable
        Dim disc As Double
        str = "Select sum(amount) as amt from t_master tm inner join t_details td on tm.t_id=td.t_id where a_code='" & Replace(ac, "'", "''") & "' and t_type=" & ttype & "  and  t_status=11 and cmt_id='" & cmt_id & "' and t_date between '" & Replace(d1, "'", "''") & "' and '" & Replace(d2, "'", "''") & "' group by a_code"
        dt = oDb.selectdata(str)
        If dt.Rows.Count = 0 Then
            disc = 0
        Else
            disc = dt(0)("amt")
        End If
        GetDiscount = disc
    End Function
    ''' <summary>
    ''' Lists the distinct users who have a receipt_no row in the range, joined to their entity
    ''' name. A user appears only when both the usertable and entities rows have dm_status 11 and
    ''' the entity status is 1.
    ''' </summary>
    Public Function GetCollectionEmployees(dt1 As String, dt2 As String) As DataTable

        Dim str As String

        str = " SELECT u_id,ent_name from (select distinct u_id from receipt_no rt inner join t_master tm on tm.t_id=rt.t_id 
                 where t_date between '" & Replace(dt1, "'", "''") & "' and '" & Replace(dt2, "'", "''") & "' and tm.cmt_id='" & cmt_id & "') t1 inner join 
                (select u.user_id,u.entities_id  from usertable u inner join dm on  
                 u.dm_id=dm.dm_id where dm_status=11) ut on ut.user_id = t1.u_id inner join 
                (select e.ent_id,e.ent_name,e.dm_id,e.status  from entities e inner join dm on dm.dm_id=e.dm_id where dm_status=11) et 
 on et.ent_id =ut.entities_id where et.status=1"
        GetCollectionEmployees = oDb.selectdata(str)

    End Function
    ''' <summary>
    ''' Returns debit lines on accounts 101001 or 102001, excluding t_type 51 and 52, with receipt,
    ''' user and entity columns. Any cashier value above 1 restricts the result to that u_id, so 5
    ''' adds " and u_id=5", while 0 or 1 returns every cashier. Sorting by u_id keeps each cashier's
    ''' receipts together.
    ''' </summary>
    Public Function GetCollectionCasheirWise(dt1 As String, dt2 As String, cashier As Integer) As DataTable
        Dim str As String
        Dim conditn As String
        conditn = ""
        If cashier > 1 Then
            conditn = " and u_id=" & cashier
        End If
        str = "select * from t_master tm  
                 inner join receipt_no rt on tm.t_id=rt.t_id inner join t_details td on td.t_id=tm.t_id 
                inner join
                (select u.* from usertable u inner join dm on dm.dm_id=u.dm_id where dm_status=11) ut on ut.user_id =tm.u_id inner join 
                (select e.* from entities e inner join dm on dm.dm_id=e.dm_id where dm_status=11)et on et.ent_id =ut.entities_id
                 where t_status=11 and a_code in('101001','102001') and t_type not in(51,52) and debit=1 and et.status=1 and cmt_id='" & cmt_id & "' and t_date between '" & Replace(dt1, "'", "''") & "' and '" & Replace(dt2, "'", "''") & "' " & conditn & " order by u_id,t_date,r_type,rpt_no "
        GetCollectionCasheirWise = oDb.selectdata(str)
    End Function
    ''' <summary>
    ''' Starts from denominations, so every denomination with is_live = 1 appears even without
    ''' counts. Its collection columns are then null. condition is inserted inside the subquery and
    ''' filters only collections. It must begin with a connective such as " and ".
    ''' </summary>
    Public Function GetHundiForReport(condition As String) As DataTable


        Dim str As String
        str = "select * from denominations dn left join(select hc.t_id,deno_id,cnt,t_date,hundi_id,id,hundi_name from hundika_collection hc  
                 inner join hundika h on h.id =hc.hundi_id inner join t_master tm on tm.t_id=hc.t_id where t_status =11 and cmt_id='" & cmt_id & "' " & condition & ")t1 
                 on  t1.deno_id=dn.id  where is_live=1 order by dn.id desc"
        GetHundiForReport = oDb.selectdata(str)

    End Function

    ''' <summary>
    ''' Pairs every line of a transaction that is not on 101001 or 102001 with that transaction's
    ''' 101001 or 102001 line (cashCode). A transaction carrying both codes therefore pairs each
    ''' line twice. Credits become receipt and debits become payment.
    ''' </summary>
    Public Function GetCashBookEntries(dt1 As String, dt2 As String) As DataTable

        Dim str As String
        ' Block one totals t_type 1, 2, 3 and 5 per date, description and account without party or
        ' voucher. Block two keeps other types except 1000 per transaction, with voucher_no, else
        ' rpt_no, else 0. Blocks three and four add t_type 51 debits and 52 credits with the same
        ' amount as both receipt and payment under a_code 101001. The date range applies only to
        ' the combined t3, and the inner join to coa drops rows whose a_code is absent there.
        str = "select * from(select t_date,description,t1.a_code,t2.a_code as cashCode,t1.t_type,0 as sub_code,'' as ent_name,'' as payee_name, sum(case when debit=0 then amount else 0 end) as receipt,sum
                 (case when debit=1 then amount else 0 end) as payment,0 as voucher_no  from 
                   (select tm1.t_id,description,t_date,t_type,a_code,debit,amount from t_master tm1 inner join t_details td1 on tm1.t_id=td1.t_id 
                    where  t_status=11 and cmt_id='" & cmt_id & "') t1 inner join  
                   (select tm2.t_id,a_code from t_master tm2 inner join t_details td2 on tm2.t_id=td2.t_id where  t_status=11 and tm2.cmt_id='" & cmt_id & "' and 
                    a_code in ('101001','102001')) t2 on t1.t_id=t2.t_id
                    where t1.a_code not in ('101001','102001') and t1.t_type in (1,2,3,5)  
                    group by t_date,description,t_type,t1.a_code,t2.a_code  
                    union all 
                    select t_date,description,t1.a_code,t2.a_code as cashCode,t1.t_type,sub_code,ent_name ,
                      coalesce(payee_name,ent_name) as payee_name ,sum(case when debit=0 then amount else 0 end) as receipt, 
                    sum(case when debit=1 then amount else 0 end) as payment,case when voucher_no is not null then voucher_no when rpt_no is not null then rpt_no else 0 
                     end as voucher_no from  
                  (select tm1.t_id,description,t_date,t_type,a_code,sub_code,debit,amount from t_master tm1 inner join t_details td1 on tm1.t_id=td1.t_id 
                     where  t_status=11 and tm1.cmt_id='" & cmt_id & "') t1 inner join
                  (select tm2.t_id,a_code from t_master tm2 inner join t_details td2 on tm2.t_id=td2.t_id where  t_status=11 and tm2.cmt_id='" & cmt_id & "' and 
                     a_code in ('101001','102001')) t2 on t1.t_id=t2.t_id 
                        left join voucher_details vr on vr.t_id=t1.t_id 
                        left join  receipt_no r on r.t_id=t1.t_id
                       left join  
                      (select distinct ent_name,e.ent_id from entities e inner join dm on e.dm_id=dm.dm_id where dm_status=11) 
                           et on t1.sub_code = ent_id
                    where t1.a_code not in ('101001','102001') and t1.t_type not in (1,2,3,5,1000)
                    group by t_date,description,t1.t_id,t_type,t1.a_code,t2.a_code,sub_code,ent_name,payee_name,voucher_no,rpt_no
                    union all 
                    select tm.t_date,tm.description,'101001' as a_code,td.a_code as cashCode,t_type,sub_code,'' as ent_name ,ent_name  as payee_name,  
                      amount as receipt , amount as payment ,0 as voucher_no from 
                     t_master tm inner join t_details td on tm.t_id=td.t_id inner join 
                        (select distinct ent_name,e.ent_id from entities e inner join dm on e.dm_id=dm.dm_id where dm_status=11)  
                        et on et.ent_id=td.sub_code
                       where t_type in(51) and a_code in('101001','102001') 
                                    and debit=1 and t_status=11 and cmt_id='" & cmt_id & "'
                                union all 
                    select tm.t_date,tm.description,'101001' as a_code,td.a_code as cashCode,t_type,sub_code,'' as ent_name ,ent_name  as payee_name,
                      amount as receipt , amount as payment ,0 as voucher_no from 
                     t_master tm inner join t_details td on tm.t_id=td.t_id inner join 
                     (select distinct ent_name,e.ent_id from entities e inner join dm on e.dm_id=dm.dm_id where dm_status=11)  
                        et on et.ent_id=td.sub_code
                         where t_type in(52) and a_code in('101001','102001')  
                                    and debit=0 and t_status=11 and cmt_id='" & cmt_id & "')t3
                    inner join coa on coa.acc_code = a_code 
                      where t_date between '" & Replace(dt1, "'", "''") & "' and '" & Replace(dt2, "'", "''") & "'order by t_date,t_type,voucher_no"

        GetCashBookEntries = oDb.selectdata(str)

    End Function

    ''' <summary>
    ''' Totals credit lines (debit = 0) per account under their main heading. Including parent_code
    ''' in the grouping lets the result sort by it. condition follows the fixed filters directly, so
    ''' it must start with " and " or be empty.
    ''' </summary>
    Public Function GetIncomeForCollectionStatement(condition As String) As DataTable

        Dim str As String = "select main_name,a_code,acc_name,sum(amount) as amount from t_master t inner join t_details td on 
                 t.t_id=td.t_id inner join coa on td.a_code=coa.acc_code where t_status=11 and debit=0  " & condition & " group by parent_code,main_name,a_code,acc_name order by parent_code,main_name "
        GetIncomeForCollectionStatement = oDb.selectdata(str)

    End Function
    ''' <summary>
    ''' The inner joins keep only credit lines of transactions that have both a donations row and a
    ''' receipt_no row. condition is appended as-is before the ordering.
    ''' </summary>
    Public Function GetDonationDetails(Optional condition As String = "") As DataTable
        Dim str As String
        str = "select t_date,r_type,rpt_no,ent_name,amount,description from t_master t inner join t_details d on t.t_id=d.t_id inner join 
 donations s on t.t_id=s.t_id inner join receipt_no r on r.t_id=t.t_id 
                 where t.t_status=11 and debit=0 " & condition & " order by rpt_no "
        GetDonationDetails = oDb.selectdata(str)

    End Function

    ''' <summary>
    ''' Totals counts per denomination across every hundi in the range. It divides value by 100 to
    ''' get deno and multiplies by cnt for amt; for example, cnt 4 with value 50000 gives deno 500
    ''' and amt 2000. The left join lists denominations with no counts with null cnt and amt, and
    ''' unlike GetHundiForReport it ignores is_live.
    ''' </summary>
    Public Function HundiConsolidate(dt1 As Date, dt2 As Date) As DataTable


        Dim str As String
        str = "select dn.display , cnt,(dn.value/100)as deno, id,cnt*(dn.value/100) as amt from denominations dn left join 
                (select sum(cnt) as cnt , deno_id from hundika_collection hc inner join t_master tm on tm.t_id =hc.t_id  
                where t_status=11 and t_date between '" & Format(dt1, "yyyy-MM-dd") & " ' and '" & Format(dt2, "yyyy-MM-dd") & " '
                and  cmt_id='" & cmt_id & "' group by deno_id)t1 on dn.id =deno_id  
                order by id desc"

        HundiConsolidate = oDb.selectdata(str)


    End Function
    ''' <summary>
    ''' Joins each booking of a receipt to each of that transaction's debit lines. An amount on
    ''' a_code 101001 goes to the cash column and any other code goes to bank.
    ''' </summary>
    Function GetRptwiseOfferings(dt1 As Date, dt2 As Date) As DataTable


        Dim str1 As String
        str1 = "select *,case when a_code=101001 then amount else 0 end as cash,case when a_code=101001 then 0 else amount end as bank from off_booking o inner join t_master t on t.t_id=o.t_id inner join offerings oo on oo.offering_id =o.off_id  
                    inner join devatha d on d.dev_id =o.dev_code inner join t_details td on td.t_id=t.t_id  inner join receipt_no r on 
                    r.t_id =t.t_id  where t.t_status=11 and debit=1 and cmt_id='" & cmt_id & "' and 
                    t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and  '" & Format(dt2, "yyyy-MM-dd") & "'
                    order by t_date,rpt_no "
        GetRptwiseOfferings = oDb.selectdata(str1)
    End Function
    ''' <summary>
    ''' Uses the same joins as GetRptwiseOfferings, but selects transactions with t_status 91 and
    ''' adds no cash or bank split.
    ''' </summary>
    Function GetDeletedOfferings(dt1 As Date, dt2 As Date) As DataTable


        Dim str1 As String
        str1 = "select * from off_booking o inner join t_master t on t.t_id=o.t_id inner join offerings oo on oo.offering_id =o.off_id  
                    inner join devatha d on d.dev_id =o.dev_code inner join t_details td on td.t_id=t.t_id  inner join receipt_no r on 
                    r.t_id =t.t_id  where t.t_status =91 and debit=1 and cmt_id='" & cmt_id & "' and 
                    t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and  '" & Format(dt2, "yyyy-MM-dd") & "'
                    order by t_date,rpt_no "
        GetDeletedOfferings = oDb.selectdata(str1)
    End Function
End Class
