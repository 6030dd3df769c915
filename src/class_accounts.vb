Imports System.Data.SqlClient
''' <summary>
''' Builds SQL text for chart-of-accounts lookups, head and asset maintenance, and period reports
''' such as opening balances, ledgers, receipts and payments, trial balance and surplus. Every query
''' runs through oDb. Most report queries keep only t_status 11 and the cmt_id value. Optional
''' condition arguments are pasted into the SQL unchanged, so the caller supplies the leading
''' keyword or " and".
''' </summary>
Public Class class_accounts
    Inherits class_trans
    ''' <summary>
    ''' Returns one row per chart account with parent_code below 51. Each row carries debit and
    ''' credit columns built from the closing_balances rows for dt plus the postings from the next
    ''' day to that financial year's end.
    ''' </summary>
    Public Function GetClosingBalancesForCbsetup(ByVal dt As Date) As DataTable
        Dim ct As New class_trans
        ' The period starts the day after dt. If dt is the 31st of a month, stdate is the 1st of
        ' the next month. endate is the year end that getfinyearend returns for that start.
        Dim stdate As String = Format(DateAdd(DateInterval.Day, 1, dt), "yyyy-MM-dd")
        Dim endate As String = Format(ct.getfinyearend(stdate), "yyyy-MM-dd")

        ' The first union branch splits a signed closing amount by sign: 500 gives debit 500 and
        ' credit 0, and -200 gives debit 0 and credit 200. The second branch sums postings in the
        ' period. Both are unioned without a final aggregate, so an account can appear on more
        ' than one row. Accounts with neither kind of row still appear, with 0 and 0 from
        ' coalesce. The entity name is appended only when present.
        Dim qry As String = "select parent_code,main_code,acc_code,sub_code,main_name+'-'+ acc_name + coalesce(+'-'+ ent_name,'') as ac_name,coalesce(debit,0) as debit ,coalesce(credit,0) as credit from coa left join " & _
            " ( select acc_code as a_code,sub_code,(case when amount>0 then amount else 0 end) as debit,(case when amount<0 then amount*-1 else 0 end) as credit from  closing_balances  cb inner join t_master tm on tm.t_id=cb.t_id where t_status=11 and cmt_id='" & cmt_id & "' and closing_date='" & Format(dt, "yyyy-MM-dd") & " '  Union all " & _
         "  select a_code,sub_code,  sum(case when debit=1 then amount else 0 end ) as debit,sum(case when debit=0 then amount else 0 end) as credit from t_details td  inner join t_master tm on tm.t_id=td.t_id where t_status=11 and cmt_id='" & cmt_id & "' and tm.t_date between'" & stdate & "' and '" & endate & "'  group by a_code,sub_code) t1" & _
         " on t1.a_code=coa.acc_code left join entities et on et.ent_id=t1.sub_code where(parent_code < 51)"


        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns the latest closing_date stored in closing_balances. When the table has none, it
    ''' returns the day before the start of the previous financial year.
    ''' </summary>
    Public Function GetLastClosingBalanceSet() As Date
        Dim ct As New class_trans
        Dim Obdate As Date = ct.getfinyearstart(Now)
        ' Subtracting one year and then one day from the current year's start gives the day before
        ' last year's start. That value is the fallback written into the coalesce below.
        Obdate = DateAdd(DateInterval.Year, -1, Obdate)
        Obdate = DateAdd(DateInterval.Day, -1, Obdate)
        Dim qry As String = "select coalesce(max(closing_date),'" & Format(Obdate, "yyyy-MM-dd") & "') as closing_date from closing_balances"
        ' An aggregate without GROUP BY always returns exactly one row, so row 0 can be read
        ' directly.
        Return oDb.selectdata(qry)(0)("closing_date")
    End Function
    Public Function GetAccHeads(Optional condition As String = "") As DataTable
        ' When acc_name is NULL, the concatenation is NULL, so coalesce falls back to main_name
        ' alone.
        Dim qry As String = "select acc_code,coalesce(main_name+' - ' + acc_name,main_name) as acc_name from coa " & condition
        Return oDb.selectdata(qry)
    End Function
    Public Function GetAccMainHeads(Optional condition As String = "") As DataTable
        Dim qry As String = "select distinct main_code,main_name as acc_name from coa " & condition
        Return oDb.selectdata(qry)
    End Function

    Public Function GetAccMain(Optional condition As String = "") As DataTable
        Dim qry As String = "select distinct main_code,main_name as acc_name from coa_main " & condition
        Return oDb.selectdata(qry)
    End Function

    Public Function GetSubCodes(Optional condition As String = "") As DataTable
        Dim qry As String = "select id,sub_acc_name,unit from sub_acc " & condition
        Return oDb.selectdata(qry)
    End Function
    Public Function GetAccNames(Optional condition As String = "") As DataTable
        ' No space separates coa from condition, so a non-empty condition must start with a space.
        Dim qry As String = "select acc_code,coalesce(acc_name,main_name) as acc_name from coa" & condition
        Return oDb.selectdata(qry)
    End Function
    ''' <summary>
    ''' Adds a new main head under parent_code 11 inside a transaction. Returns False and shows a
    ''' message if the name already exists or the insert fails.
    ''' </summary>
    Public Function SaveMainHeads(ac_name As String) As Boolean
        oDb.transbegin()


        ' The duplicate check runs inside the transaction so that a rollback closes it on the
        ' early return.
        Dim qry As String = "select * from coa_main where main_name='" & Replace(ac_name, "'", "''") & "' "
        If oDb.selectdata(qry).Rows.Count > 0 Then
            oDb.transrollback()
            MsgBox("Already in the list")
            Return False
        End If
        ' The new main_code is one more than the current maximum among parent_code 11 heads; for
        ' example, a maximum of 15 gives 16. Quotes are doubled and the N prefix keeps Unicode
        ' names intact.
        Dim qry2 As String = "insert into coa_main (parent_code,main_code,main_name) values(11,(select max(main_code)+1 from coa_main where parent_code=11),N'" & Replace(ac_name, "'", "''") & "')"

        ' A negative result from execqry is treated as failure. Zero affected rows still counts as
        ' success.
        If oDb.execqry(qry2) < 0 Then

            oDb.transrollback()
            MsgBox("Error")
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Renames a main head in both coa and coa_main within one transaction. Either update failing
    ''' rolls back both, so the two tables keep the same name.
    ''' </summary>
    Function UpdateMainHead(ac_code As Integer, ac_name As String) As Boolean
        oDb.transbegin()

        Dim qry2 As String = "update coa set main_name=N'" & Replace(ac_name, "'", "''") & "' where main_code=" & ac_code

        If oDb.execqry(qry2) < 0 Then

            oDb.transrollback()
            MsgBox("Error")
            Return False
        End If
        qry2 = "update coa_main set main_name=N'" & Replace(ac_name, "'", "''") & "' where main_code=" & ac_code

        If oDb.execqry(qry2) < 0 Then

            oDb.transrollback()
            MsgBox("Error")
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function


    Public Function GetAssetNames(acode As Integer) As DataTable
        Dim qry As String = "select * from coa where main_code=" & acode
        Return oDb.selectdata(qry)
    End Function


    Public Function GetAssets(condition As String) As DataTable
        Dim qry As String = "select * from assets " & condition
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Returns True without inserting when an asset with the same name already exists under the
    ''' main code. Repeat calls therefore add no duplicate.
    ''' </summary>
    Public Function SaveAssetCodes(ac As Integer, asset As String, unit As String) As Boolean
        Dim qry As String = "select * from assets where asset_name='" & Replace(asset, "'", "''") & "' and main_code=" & ac

        ' The existence check runs before the transaction begins, so it is not covered by the
        ' rollback.
        If oDb.selectdata(qry).Rows.Count > 0 Then
            Return True
        End If
        oDb.transbegin()
        ' The id is the next free value: an empty table gives 1, and a maximum id of 7 gives 8.
        Dim qry2 As String = "insert into assets(id,main_code,asset_name,unit) values ((select coalesce(max(id)+1,1)from assets) ," & ac & ",N'" & Replace(asset, "'", "''") & "','" & Replace(unit, "'", "''") & "')"
        If oDb.execqry(qry2) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Updates name and unit for one asset id in a transaction. Returns False, with nothing shown,
    ''' if execqry reports failure.
    ''' </summary>
    Function UpdateAssetName(id As Integer, asset As String, unit As String) As Boolean
        oDb.transbegin()
        Dim qry2 As String = "update assets set asset_name=N'" & Replace(asset, "'", "''") & "',unit='" & Replace(unit, "'", "''") & "' where id=" & id
        If oDb.execqry(qry2) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Returns each chart account with parent_code below 51 and its debit-minus-credit balance per
    ''' transaction and sub code. The date window comes from the latest t_type 1000 transaction on
    ''' or before dt, compared with the accounting-year opening.
    ''' </summary>
    Public Function GetOpeningBalances(dt As Date, Optional condition As String = "", Optional condition2 As String = "") As DataTable
        Dim acc_st_date As Date = GetAccountingYearOpening(dt)
        Dim obdate As Date, tid As Integer, enddate As Date
        ' Rows are grouped per t_id and sorted by date descending, so row 0 is the most recent
        ' t_type 1000 transaction up to dt.
        Dim qry As String = "select max(t_date) as obdate,t_id from t_master where t_type=1000 and t_status=11 and cmt_id='" & cmt_id & "' and t_date<='" & Format(dt, "yyyy-MM-dd") & "' group by t_id order by obdate desc"
        Dim dt1 As DataTable = oDb.selectdata(qry)
        If dt1.Rows.Count > 0 Then
            If Not IsDBNull(dt1(0)("obdate")) Then
                obdate = dt1(0)("obdate")
                tid = dt1(0)("t_id")
            Else

                ' When the first row has a NULL date, the start month from system_dat is used
                ' instead.
                Dim qry2 As String = "select acc_start_month as obdate from system_dat"
                obdate = Format(oDb.selectdata(qry2)(0)("obdate"), "yyyy-MM-dd")
            End If
        Else
            ' With no t_type 1000 transaction at all, the window collapses to the accounting-year
            ' opening itself.
            obdate = acc_st_date
        End If


        ' Formatting and reassigning to a Date removes any time part, so the equality test below
        ' compares whole days.
        acc_st_date = Format(acc_st_date, "yyyy-MM-dd")
        ' When the latest t_type 1000 date equals the year opening, only t_type 1000 postings of
        ' that day are counted.
        If obdate = acc_st_date Then
            condition = condition & " and t_date='" & Format(obdate, "yyyy-MM-dd") & "' and t_type=1000"
        ElseIf obdate < Format(acc_st_date, "yyyy-MM-dd") Then
            enddate = DateAdd(DateInterval.Day, -1, acc_st_date)
            condition = condition & " and t_date between '" & Format(obdate, "yyyy-MM-dd") & "' and '" & Format(enddate, "yyyy-MM-dd") & "'"
        End If

        Dim qry3 As String
        qry3 = ""
        ' The balance is debits minus credits; for example, 300 debit and 120 credit give 180. The
        ' left join from coa keeps accounts without postings, with balance 0. ent_name falls back
        ' to main_name, then to an empty string. The obdate column always holds the opening date
        ' text.
        qry3 = "select '" & acc_st_date & "' as obdate, t_id,parent_code,main_code,main_name,acc_code, " & _
            " sub_code,case when ent_name is null then " & vbCrLf & _
        "(case when main_name  is null then '' else main_name  end) else ent_name end as ent_name,acc_name,a_code,coalesce(balance,0) as balance,is_subacc from coa " & _
            " left join (select tm.t_id,a_code,sub_code,sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end) as  balance " & _
            " from t_details td inner join t_master tm on td.t_id=tm.t_id " & _
            " where t_status=11  and cmt_id='" & cmt_id & "' " & condition & " group by tm.t_id, a_code,sub_code)t1 on  coa.acc_code =t1.a_code " & _
            " left join vw_entities e on e.ent_id=sub_code " & _
            " where coa.parent_code<51  " & condition2 & " order by acc_code"

        Return oDb.selectdata(qry3)

    End Function


    Public Function GetCOAforOBsetup() As DataTable
        Dim qry As String = "select * from coa order by parent_code,acc_code"
        Return oDb.selectdata(qry)


    End Function

    Public Function GetSubAcc(Optional condition As String = "") As DataTable
        Dim qry As String = "select * from entities e inner join entity_ent_type et on et.ent_id =e.ent_id " & condition
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Lists each distinct account with postings for cmt_id, except 499001. main_name is blanked
    ''' for 'General Expenses' and 'Other Income'.
    ''' </summary>
    Public Function GetActiveAccountsForLedger(Optional condition As String = "") As DataTable
        Dim qry As String = "select distinct a_code,case when (main_name='General Expenses' or main_name ='Other Income') then Null else main_name end as main_name , acc_name,has_subcode   " & _
        " from t_details t  inner join t_master m on t.t_id=m.t_id  " & _
     " inner join coa on coa.acc_code = t.a_code   " & _
     " left join (select distinct(a_code) as has_subcode from t_details t1 inner join  t_master t2 on t2.t_id=t1.t_id where t2.t_status =11 and cmt_id='" & cmt_id & "' and t1.sub_code>0) t3 on t3.has_subcode=a_code  " & _
      " where m.t_status=11 and cmt_id='" & cmt_id & "' and a_code<>'499001' " & condition & "  order by a_code"
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' Lists ledger movements between dt1 and dt2 inclusive, excluding t_type 1000. The account and
    ''' sub code filters are added only when non-empty and have their quotes doubled.
    ''' </summary>
    Public Function GetTransactions(dt1 As Date, dt2 As Date, Optional acc_code As String = "", Optional sub_code As String = "", Optional condition As String = "") As DataTable
        Dim accountcodecondition As String = ""

        If acc_code <> "" Then
            accountcodecondition = " and a_code ='" & Replace(acc_code, "'", "''") & "'"
        End If
        If sub_code <> "" Then
            accountcodecondition = accountcodecondition & " and sub_code='" & Replace(sub_code, "'", "''") & "'"
        End If
        Dim qry As String = ""
        ' For account 511001, rows are collapsed per date, pay mode and description, which yields
        ' daily totals rather than one row per transaction.
        If acc_code = "511001" Then
            qry = "select t_date,description,r.pay_mode, sum(case when debit=1 then amount else 0 end )as debit ,  " & _
        " sum(case when debit=0 then amount else 0 end) as credit from t_master t inner join t_details d on t.t_id=d.t_id  " & _
         " left join receipt_no r on r.t_id=t.t_id where t_status=11 and cmt_id='" & cmt_id & "' and t_type<>1000 " & accountcodecondition & " " & condition & " and t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' group by t_date,r.pay_mode, description order by t_date"
        Else


            ' Other accounts give one row per transaction, account and sub code. payee_name is
            ' taken from the voucher first, then the donation entity, then other income details.
            qry = "select d.t_id,t_date,a_code,sub_code,r_type , invoice_no,rpt_no,voucher_no," & vbCrLf & _
"                    case when payee_name is not null then payee_name when dn.ent_name is not null then dn.ent_name when oi.payee is not null " & vbCrLf & _
"then payee end as payee_name,description, sum(case when debit=1 then amount else 0 end )as debit , " & _
" sum(case when debit=0 then amount else 0 end) as credit from t_master t inner join t_details d on t.t_id=d.t_id " & _
" left join receipt_no r on r.t_id=t.t_id left join voucher_details v on v.t_id=t.t_id " & _
" left join purchase_master pm on pm.t_id=t.t_id left join donations dn on dn.t_id =t.t_id " & vbCrLf & _
"left join other_income_details oi on oi.t_id =t.t_id " & _
" where t_status=11 and  cmt_id='" & cmt_id & "' and t_type<>1000 " & accountcodecondition & " " & condition & " and t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' group by t_date,r_type,rpt_no," & vbCrLf & _
"voucher_no,invoice_no,a_code,sub_code, payee_name,dn.ent_name ,oi.payee,description,d.t_id  " & _
" order by t_date,rpt_no,voucher_no"

        End If

        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' For each transaction that debits 101001 or 102001 within the dates, sums the other lines'
    ''' credits minus debits per account and sub code. Only positive totals are kept; a 1000 credit
    ''' to an income account gives a receipt of 1000.
    ''' </summary>
    Public Function GetReceipts(dt1 As Date, dt2 As Date) As DataTable

        Dim qry As String = "select * from(select sum(case when debit=0 then amount else 0 end) - sum(case when debit=1 then amount else 0 end ) as receipt, d.a_code ,d.sub_code from t_master m inner join t_details d on m.t_id=d.t_id " & _
                 "where m.t_status=11 and cmt_id='" & cmt_id & "'  AND d.t_id in(select t_id from t_details where a_code in(101001,102001) and debit=1 and t_date  between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "') " &
                "and t_type not in(1000) and a_code not in(101001,102001)  group by d.a_code,d.sub_code )t1  " &
             "inner join coa on coa.acc_code=t1.a_code left join (select e.ent_id,ent_name from entities e  inner join dm d on d.dm_id=e.dm_id where dm_status=11 and cmt_id='" & cmt_id & "') " & _
                    "t2 on t2.ent_id=t1.sub_code where receipt>0 order by main_code"
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Same as GetReceipts but grouped by account only. Sub codes merge, so sub codes of 400 and
    ''' 600 on one account give 1000.
    ''' </summary>
    Public Function GetReceiptsWithoutSubcode(dt1 As Date, dt2 As Date) As DataTable

        Dim qry As String = "select * from(select sum(case when debit=0 then amount else 0 end) - sum(case when debit=1 then amount else 0 end ) as receipt, d.a_code from t_master m inner join t_details d on m.t_id=d.t_id " & _
                "where m.t_status=11 and cmt_id='" & cmt_id & "'  AND d.t_id in(select t_id from t_details where a_code in(101001,102001) and debit=1 and t_date  between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "') " &
                "and t_type not in(1000) and a_code not in(101001,102001)  group by d.a_code)t1  " &
                  "inner join coa on coa.acc_code=t1.a_code  where receipt>0 order by main_code"
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' Mirror of GetReceipts for transactions crediting 101001 or 102001. Other lines are summed as
    ''' debits minus credits, and only positive payments are kept.
    ''' </summary>
    Public Function GetPayments(dt1 As Date, dt2 As Date) As DataTable

        Dim qry As String = "select * from(select sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end ) as payment, d.a_code ,d.sub_code from t_master m inner join t_details d on m.t_id=d.t_id " & _
                "where m.t_status=11 and cmt_id='" & cmt_id & "'  AND d.t_id in(select t_id from t_details where a_code in(101001,102001) and debit=0 and t_date  between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "') " &
                "and t_type not in(1000) and a_code not in(101001,102001)  group by d.a_code,d.sub_code )t1  " &
             "inner join  coa  on coa.acc_code=t1.a_code left join (select e.ent_id,ent_name from entities e  inner join dm d on d.dm_id=e.dm_id where dm_status=11 and cmt_id='" & cmt_id & "') " & _
                    "t2 on t2.ent_id=t1.sub_code where payment>0"
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' GetPayments grouped by account only, so amounts from different sub codes combine into one
    ''' row per account.
    ''' </summary>
    Public Function GetPaymentsWithoutSubCode(dt1 As Date, dt2 As Date) As DataTable

        Dim qry As String = "select * from(select  sum(case when debit=1 then amount else 0 end ) - sum(case when debit=0 then amount else 0 end ) as payment, d.a_code  from t_master m inner join t_details d on m.t_id=d.t_id " & _
                "where m.t_status=11 and cmt_id='" & cmt_id & "'  AND d.t_id in(select t_id from t_details where a_code in(101001,102001) and debit=0 and t_date  between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "') " &
                "and t_type not in(1000) and a_code not in(101001,102001)  group by d.a_code )t1  " &
             "inner join  coa  on coa.acc_code=t1.a_code  where payment>0 order by main_code"
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Returns distinct sub code and account pairs used in postings for cmt_id, named from entities
    ''' with dm_status 11. condition follows the cmt_id clause and must begin with " and".
    ''' </summary>
    Public Function GetActiveSubCodes(condition As String) As DataTable
        Dim qry As String = "select distinct(sub_code) as sub_code,a_code,ent_name from t_details td inner join t_master tm on tm.t_id=td.t_id inner join (select et.ent_id,ent_name from  entities et inner join  dm on dm.dm_id=et.dm_id where dm_status=11 ) t1 on t1.ent_id=sub_code where t_status=11 and cmt_id='" & cmt_id & "' " & condition
        Return oDb.selectdata(qry)

    End Function

    Public Function GetWorkTypes() As DataTable
        Dim qry As String = "select * from work_type"
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' The trial balance combines three parts. Accounts with parent_code below 51 are summed from
    ''' the account start date to dt2. A single row for 499001 holds the net of parent_code 50 and
    ''' above from the start date to the day before dt1. Parent_code 50 and above is summed per
    ''' account from dt1 to dt2.
    ''' </summary>
    Public Function GetTB(ByVal dt1 As Date, dt2 As Date) As DataTable
        Dim obdate As Date = GetOBDate(dt1)
        Dim qry As String
        Dim st_date As Date = GetAccountStartDate()
        Dim enddate As Date = DateAdd(DateInterval.Day, -1, dt1)
        ' The outer GROUP BY adds rows from different parts only when a_code, main_name and
        ' acc_name all match. The 499001 part is an aggregate without grouping, so it always gives
        ' one row, with a NULL balance when no postings fall in its range.
        qry = "select a_code,main_name,acc_name, sum(balance) as balance  from(select a_code, main_name,acc_name ,sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end)  as balance
from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and 
t_date between '" & Format(st_date, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' and parent_code<51 and cmt_id='" & cmt_id & "' group by  a_code,main_name,acc_name  
union  all
select 499001 as a_code,'Reserve' as main_name,'Surplus/Defecitt' as acc_name ,sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end) as balance 
from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date 
between '" & Format(st_date, "yyyy-MM-dd") & "' and '" & Format(enddate, "yyyy-MM-dd") & "' and parent_code>=50 and cmt_id='" & cmt_id & "'

union all
select a_code, main_name,acc_name ,sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end) as balance 
from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date 
between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' and parent_code>=50 and cmt_id='" & cmt_id & "'
group by  a_code,main_name,acc_name ) t1  group by a_code,main_name,acc_name  order by a_code, main_name,acc_name"
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' Separate totals of debits (expense) and credits (income) per account with parent_code above
    ''' 50. Grouping also by debit yields up to two rows per account, with the debit=0 rows ordered
    ''' first.
    ''' </summary>
    Public Function IncomeAndExpense(dt1 As Date, dt2 As Date) As DataTable
        Dim qry As String = "select a_code, main_name,acc_name ,sum(case when debit=1 then amount else 0 end) expense,sum(case when debit=0 then amount else 0 end) as Income  from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and ' " & Format(dt2, "yyyy-MM-dd") & " ' and parent_code>50  and cmt_id='" & cmt_id & "' group by  a_code,main_name,debit,acc_name   order by debit,a_code"
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' Returns the latest t_type 1000 transaction date on or before dt for cmt_id. When none
    ''' exists, it falls back to the financial year start for dt.
    ''' </summary>
    Public Function GetOBDate(dt As Date) As Date
        Dim qry = "select max(t_date) as t_date from t_master tm inner join t_details td on td.t_id=tm.t_id where t_status=11 and cmt_id='" & cmt_id & "' and  t_date<='" & Format(dt, "yyyy-MM-dd") & "' and  t_type=1000"
        Dim obdate As Date
        Dim dt_ob As DataTable = oDb.selectdata(qry)
        Dim obdate1 As String = ""
        ' The MAX query always returns a row, so a missing date shows up as DBNull rather than as
        ' zero rows.
        If dt_ob.Rows.Count > 0 Then
            If Not IsDBNull(dt_ob(0)("t_date")) Then

                obdate1 = Format(dt_ob(0)("t_date"), "yyyy-MM-dd")
            Else
                obdate1 = Format(getfinyearstart(dt), "yyyy-MM-dd")
            End If
        Else
            obdate1 = Format(getfinyearstart(dt), "yyyy-MM-dd")
        End If


        ' The yyyy-MM-dd text is converted back to a Date, so the result carries no time part.
        obdate = obdate1
        Return obdate
    End Function

    ''' <summary>
    ''' If dt is itself the date from GetOBDate, returns that day's t_type 1000 amount on 499001 as
    ''' credits minus debits; a 5000 credit gives 5000. Otherwise it returns the net of parent_code
    ''' below 51 accounts, other than 499001, from that date to the day before dt.
    ''' </summary>
    Public Function GetOpeningSurplus(dt As Date) As Double
        Dim obdate As Date = GetOBDate(dt)
        If obdate = dt Then
            Dim qry As String
            qry = "select sum(case when debit=0 then amount else -amount end) as amount from t_master t inner join t_details d on t.t_id=d.t_id where a_code=499001 and t_type=1000 and  t_date='" & Format(dt, "yyyy-MM-dd") & "' and t_status=11"
            Dim dt_s As DataTable = oDb.selectdata(qry)
            ' SUM over no rows yields NULL, which is returned as 0.
            If IsDBNull(dt_s(0)("amount")) Then
                Return 0
            End If
            Return dt_s(0)("amount")
        Else
            Dim enddate As Date = DateAdd(DateInterval.Day, -1, dt)
            Dim qry As String = "select sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end)  as balance from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date between '" & Format(obdate, "yyyy-MM-dd") & "' and '" & Format(enddate, "yyyy-MM-dd") & "' and a_code<>499001 and parent_code<51 and cmt_id='" & cmt_id & "'"
            Dim dt_bal As DataTable = oDb.selectdata(qry)
            If IsDBNull(dt_bal(0)("balance")) Then
                Return 0
            End If
            Return dt_bal(0)("balance")
        End If

    End Function
    ''' <summary>
    ''' Credits minus debits on parent_code above 50 accounts within the dates: 8000 credits and
    ''' 5000 debits give 3000. NULL is returned as 0.
    ''' </summary>
    Public Function GetCurrentSurplus(dt1 As Date, dt2 As Date) As Double
        Dim qry As String = "select sum(case when debit=0 then amount else 0 end)-sum(case when debit=1 then amount else 0 end) as balance  from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and ' " & Format(dt2, "yyyy-MM-dd") & " ' and parent_code>50  and cmt_id ='" & cmt_id & "'"
        Dim dt As DataTable = oDb.selectdata(qry)
        If IsDBNull(dt(0)("balance")) Then
            Return 0
        End If
        Return dt(0)("balance")

    End Function

    ''' <summary>
    ''' Per-account debit-minus-credit balances for parent_code below 51, excluding 499001, from the
    ''' GetOBDate date for dt1 through dt2.
    ''' </summary>
    Public Function GetBanceSheetDetails(dt1 As Date, dt2 As Date) As DataTable
        Dim obdate As Date = GetOBDate(dt1)
        Dim qry As String = "select a_code, main_name,acc_name ,sum(case when debit=1 then amount else 0 end) - sum(case when debit=0 then amount else 0 end)  as balance from t_master t inner join t_details d on t.t_id=d.t_id inner join  coa on coa.acc_code =a_code  where t_status=11  and t_date between '" & Format(obdate, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' and parent_code<51 and   a_code<>499001 and cmt_id='" & cmt_id & "' group by  a_code,main_name,acc_name  "
        Return oDb.selectdata(qry)

    End Function


    ''' <summary>
    ''' Lists credit lines on account 102001 that have a positive cheque number, with the bank name
    ''' from entities with dm_status 11. condition must start with " and".
    ''' </summary>
    Public Function GetChequeIssued(condition As String) As DataTable
        Dim qry As String = "select t_type,c.bank_id,bank_name,cheque_no,payee_name,t_date,description,amount from cheque_issued c " & _
            " inner join t_master t on t.t_id =c.t_id inner join t_details d on d.t_id =c.t_id " & _
            " inner join (select entities.ent_id,ent_name as bank_name " & _
            " from entities inner join dm on dm.dm_id=entities .dm_id   where dm_status =11)e on e.ent_id =bank_id left join voucher_details v on v.t_id =c.t_id  "
        qry = qry & " where t_status=11 and d.a_code =102001 and debit=0 and cheque_no>0 " & condition & " order by t_date, c.bank_id ,cheque_no"
        Return oDb.selectdata(qry)

    End Function


    ''' <summary>
    ''' Receipts are credits and payments are debits on lines other than 101001 and 102001, in
    ''' transactions that also have a 101001 or 102001 line. Rows are grouped by account and side.
    ''' The cmt_id filter is applied only when temple_id is 2.
    ''' </summary>
    Public Function GetReceiptsAndPayments(dt1 As Date, dt2 As Date) As DataTable
        Dim cmtcondition As String = ""

        If temple_id = 2 Then
            cmtcondition = " and cmt_id='" & cmt_id & "'"
        End If

        ' Because the grouping includes debit, an account with both receipts and payments yields
        ' two rows, one with the receipt total and one with the payment total. A 700 credit to an
        ' income account in such a transaction adds 700 to receipt.
        Dim qry As String = "select main_name,a_code,acc_name,debit, sum(case when debit=0 then amount else 0 end) as receipt," & vbCrLf & _
                    "                    sum(case when debit=1 then amount else 0 end ) as payment from(select main_name,acc_name,a_code,t1.debit," & vbCrLf & _
                    "                    sum (amount) as amount from(select td.t_id,td.a_code,td.amount , td.debit  from t_details td inner join t_master tm on " & vbCrLf & _
                    "                    tm.t_id=td.t_id where t_status=11 and td.a_code not in(101001,102001) and t_type<>1000 and t_date between" & vbCrLf & _
                    "                    '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' " & cmtcondition & ")t1 " & vbCrLf & _
                    "                    inner join(select td1.t_id,td1.debit from t_details td1 " & vbCrLf & _
                    "                    where a_code in(101001,102001) )t2 on t1.t_id=t2.t_id   inner join coa on coa.acc_code =a_code " & vbCrLf & _
                    "                    group by a_code,main_name,acc_name,t1.debit ) t3 group by debit,main_name,a_code,acc_name  order by debit,main_name "
        Return oDb.selectdata(qry)
    End Function

End Class
