''' <summary>
''' Builds SQL text for receipt-book, receipt, commission, bank_fd and ledger reports and hands each
''' statement to oDb.selectdata, returning its result; no state is kept between calls. Most
''' statements also filter on the shared cmt_id. Caller-built condition strings are pasted in
''' verbatim, so each must already fit its place, usually beginning with and. Only purpose and
''' sub_code values are quote-doubled here. Dates go in as yyyy-MM-dd literals, and between includes
''' both ends.
''' </summary>
Public Class class_report
    Public Function GetReceiptBookHoders(Optional condition As String = "") As DataTable
        ' The issue's dm row and the holder's entity dm row must both have dm_status 11, and the
        ' book register row is reached through book_id. condition follows that where, so it must
        ' start with and; left empty, every such issue is returned.
        Dim st As String = "select * from receipt_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join receipt_book_reg rr on rr.dm_id =ri.book_id " &
            " inner join (select entities.ent_id,ent_name,address,mob from entities " &
            " inner join dm on dm.dm_id=entities.dm_id where dm.dm_status=11)e on ri.ent_id =e.ent_id where dm.dm_status=11 " & condition
        Return oDb.selectdata(st)
    End Function

    Public Function GetEntityWiseReceiptCollection(condition As String) As DataTable
        ' condition filters the view inside the inner query, before amounts are summed per
        ' collector, date, transaction and book. The inner join then drops collectors without a
        ' dm_status-11 entity. Two receipts of 100 and 50 in one such group give one row of 150.
        Dim st As String = "select * from (select sum(amount) as amount,t_id,book_id,book_no,collected_by,t_date  from vw_receipt_collection where cmt_id='" & cmt_id & "' " & condition & "  group by collected_by ,t_date,t_id,book_id,book_no )t1 inner join " &
                           " (select et.ent_id ,ent_name ,address,mob from entities et inner join dm on dm.dm_id =et.dm_id where dm_status =11)t2 on  t1.collected_by = t2.ent_id order by ent_name"
        Return oDb.selectdata(st)
    End Function
    Public Function GetReceoptWiseReceiptBookCollection(condition As String) As DataTable
        ' There is no cmt_id filter and no where of its own, so condition must bring the where
        ' keyword or be empty. An empty purpose is shown as general.
        Dim st As String = "select t_date,rpt_no,payee,amount,case when purpose ='' then 'general' else purpose end 
as purpose from vw_receipt_collection " & condition & " order by purpose,book_no,rpt_no "
        Return oDb.selectdata(st)
    End Function

    Public Function GetTidWiseReceiptCollection(condition As String) As DataTable
        ' GetBookWiseCollection builds the identical statement.
        Dim st As String = "select * from vw_receipt_collection where cmt_id='" & cmt_id & "' " & condition & " order by rpt_no"
        Return oDb.selectdata(st)
    End Function
    Public Function GetBookWiseReceiptCollection(condition As String) As DataTable
        ' Grouped only by collector and book, so dates and transactions merge: 100 on one day and
        ' 40 on another in one book give one row of 140.
        Dim st As String = "select * from (select sum(amount) as amount,book_id,book_no,collected_by from vw_receipt_collection where cmt_id='" & cmt_id & "' " & condition & "  group by collected_by, book_id,book_no )t1 inner join " &
                           " (select et.ent_id ,ent_name ,address,mob from entities et inner join dm on dm.dm_id =et.dm_id where dm_status =11)t2 on  t1.collected_by = t2.ent_id order by ent_name"
        Return oDb.selectdata(st)
    End Function

    Public Function GetBookWiseCollection(condition As String) As DataTable
        Dim st As String = "select * from vw_receipt_collection where cmt_id='" & cmt_id & "' " & condition & " order by rpt_no"
        Return oDb.selectdata(st)
    End Function
    Public Function GetPurposeWiseTotal(condition As String) As DataTable
        ' An empty purpose forms its own '' total here, not one labelled general, and no order is
        ' set.
        Dim st As String = "  select * from (select sum(amount) as amount,purpose from vw_receipt_collection where cmt_id='" & cmt_id & "'    " & condition & " group by purpose )t1 "
        Return oDb.selectdata(st)
    End Function

    Public Function GetPurpWiseCollection(purp As String, condition As String) As DataTable
        ' Maps the label General back to the empty purpose that
        ' GetReceoptWiseReceiptBookCollection displays as general.
        If purp = "General" Then
            purp = ""
        Else
            purp = purp
        End If
        ' The N'' literal keeps non-Latin purposes intact; condition is still pasted in raw after
        ' it.
        Dim st As String = "select * from vw_receipt_collection where cmt_id='" & cmt_id & "' and purpose=N'" & Replace(purp, "'", "''") & "' " & condition & " order by rpt_no"
        Return oDb.selectdata(st)
    End Function
    Public Function CommissionReport(from_date As DateTime, to_date As Date) As DataTable
        Dim st As String = ""
        ' temple_id 20 matches the period on the transaction's t_date; every other temple uses the
        ' booking's off_date.
        If temple_id = 20 Then
            ' Quantities summed per dev_code and offering are joined to every commission_rates row
            ' of that offering. An offering with rates for three cat_id values therefore appears
            ' three times.
            st = "select * from (select dev_code,off_id,sum(qty) as qty  from off_booking ob inner join t_master t on t.t_id=ob.t_id where t_status=11 " &
                    " and t_date between '" & Format(from_date, "yyyy-MM-dd") & "' and '" & Format(to_date, "yyyy-MM-dd") & "' 
                    group by dev_code,off_id )t1 inner join " &
                           " (select cat_id,offering_id,commission  from commission_rates cr )t2  " &
                    " on t2.offering_id =t1.off_id inner join (select offering_id ,o.rate ,o.offering_name  
                    from offerings o)t3 on t3.offering_id=t1.off_id order by t3.offering_id ,cat_id"
        Else
            st = "select * from (select dev_code,off_id,sum(qty) as qty  from off_booking ob inner join t_master t on t.t_id=ob.t_id where t_status=11 " &
                    " and ob.off_date between '" & Format(from_date, "yyyy-MM-dd") & "' and '" & Format(to_date, "yyyy-MM-dd") & "' 
                    group by dev_code,off_id )t1 inner join " &
                           " (select cat_id,offering_id,commission  from commission_rates cr )t2  " &
                    " on t2.offering_id =t1.off_id inner join (select offering_id ,o.rate ,o.offering_name  
                    from offerings o)t3 on t3.offering_id=t1.off_id order by t3.offering_id ,cat_id"
        End If
        Return oDb.selectdata(st)
    End Function
    Public Function GetCommissionEmployees() As DataTable
        Dim st As String = "select * from commission‌_category"
        Return oDb.selectdata(st)
    End Function
    Public Function GetFDDetails(dt As Date, Optional con As String = "") As DataTable
        ' Returns rows dated on or before dt with encashed_id 0, sorted by ent_id so each bank's
        ' rows sit together; con must start with and.
        Dim st As String = "select * from bank_fd b inner join t_master t on t.t_id=b.t_id inner join vw_entities e on e.ent_id =bank_id
                    where t_status=11 and encashed_id =0 and t_date<= '" & Format(dt, "yyyy-MM-dd") & "'" & con & " order by ent_id"
        Return oDb.selectdata(st)
    End Function
    Public Function GetFDBanks()
        ' Takes sub_codes from t_details lines with a_code 102002, across all dates and statuses.
        Dim st As String = "select distinct ent_id ,ent_name ,address from t_details inner join
                vw_entities e on e.ent_id=sub_code where a_code=102002"
        Return oDb.selectdata(st)
    End Function

    Public Function GetTransactionForLedger_1(dt1 As Date, dt2 As Date, acc_code As Integer, Optional sub_code As String = "", Optional condition As String = "")
        ' Pairing t1, the acc_code lines, with t2, every line of the same transactions, on
        ' opposite debit flags gives one row per contra line carrying t1's amount. Example:
        ' acc_code debited 500 against credits of 300 and 200 yields two rows of 500. pay_mode
        ' prefers receipt_no over voucher_details, and rows come back unordered.
        Dim st As String = "select t.t_date,t2.a_code,acc_name,case when r.pay_mode is null then v.pay_mode else
            r.pay_mode end as pay_mode,t1.t_id,t2.a_code ,t1.sub_code ,t2.debit,t1.amount,ent_name ,v.voucher_no ,v.voucher_yr ,rpt_no,t.description  
        from (select * from t_details where a_code=" & acc_code & ")t1 inner join (select * from t_details where t_id in(select t_id from
        t_details where a_code=" & acc_code & "))t2 on t1.t_id=t2.t_id and t1.debit <>t2.debit inner join t_master t on t.t_id =t1.t_id 
        inner join coa on coa.acc_code =t2.a_code left join vw_entities ve on ve.ent_id =t1.sub_code 
       left join receipt_no  r on r.t_id=t.t_id left join voucher_details v on v.t_id =t1.t_id 
        where t_status =11 and t_type<>1000 and t_date
        between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' and t.cmt_id='" & cmt_id & "'" & If(sub_code <> "", " and t1.sub_code='" & Replace(sub_code, "'", "''") & "'", "") & " " & condition
        Return oDb.selectdata(st)
    End Function
    Public Function GetTransactionForLedger(dt1 As Date, dt2 As Date, acc_code As Integer, Optional sub_code As String = "", Optional condition As String = "")
        Dim con As String = ""
        If acc_code > 0 Then
            con = "  a_code ='" & acc_code & "'"
        End If

        ' condition, now holding the quote-doubled sub_code, is appended after the date filter.
        If sub_code <> "" Then
            condition &= " and sub_code='" & Replace(sub_code, "'", "''") & "'"
        End If

        ' The first half pairs acc_code's credit lines with other accounts' debit lines in the
        ' same transaction; the second pairs its debit lines with their credits. Each row keeps
        ' acc_code's sub_code, amount and flag plus the contra a_code. Unlike
        ' GetTransactionForLedger_1, two acc_code lines of one transaction are never paired.
        ' Detail tables are left-joined so rows lacking them stay.
        Dim st As String = "select * from(select t2.t_id,t2.a_code,t1.sub_code,t1.amount,t1.debit from(select * from t_details where debit=0 and a_code=" & acc_code & ") t1 inner join 
(select * from t_details where debit=1 and a_code<>" & acc_code & ") t2 on t1.t_id =t2.t_id  
union all
select t3.t_id,t4.a_code,t3.sub_code,t3.amount,t3.debit from(select * from t_details where debit=1 and a_code=" & acc_code & ") t3
inner join (select * from t_details where debit=0 and a_code<>" & acc_code & ") t4 on t3.t_id =t4.t_id )tt 
inner join t_master t on t.t_id=tt.t_id  inner join coa on coa.acc_code=tt.a_code left join vw_ent_names  ve  on tt.sub_code =ve.ent_id 
left join voucher_details iv on iv.t_id =tt.t_id left join repayment_trans pt on pt.t_id =tt.t_id 
 left join receipt_no rt on rt.t_id=tt.t_id left join other_income_details ot on ot.t_id=t.t_id 
where t_status=11 
 and t_type<>1000 and cmt_id='" & cmt_id & "' and t_date
               between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' " & condition & " order by t_date"
        Return oDb.selectdata(st)

    End Function


    Public Function ConsolidatedTransForLedger(dt1 As Date, dt2 As Date, acc_code As Integer, Optional sub_code As String = "") As DataTable
        ' Uses the same pairing as GetTransactionForLedger_1, summed per date, contra account, pay
        ' mode and debit flag. A null pay mode shows as 1, and the zero or blank columns keep the
        ' detailed ledger's shape. Receipts of 200 and 300 on one date, account and mode give one
        ' row of 500.
        Dim st As String = "select t_date,a_code,acc_name,case when pay_mode is null then 1 else pay_mode end as pay_mode,sum(amount) as amount, 0 as voucher_no,0 as rpt_no ,'' as ent_name ,'' as description,
debit
	from(select t.t_date,t2.a_code,acc_name,case when r.pay_mode is null then v.pay_mode else
            r.pay_mode end as pay_mode,t1.t_id,t1.sub_code ,t1.debit,t1.amount,ent_name ,v.voucher_no ,v.voucher_yr ,rpt_no,t.description  
        from (select * from t_details where a_code=" & acc_code & ")t1 inner join (select * from t_details where t_id in(select t_id from
        t_details where a_code=" & acc_code & "))t2 on t1.t_id=t2.t_id and t1.debit <>t2.debit inner join t_master t on t.t_id =t1.t_id 
        inner join coa on coa.acc_code =t2.a_code left join vw_entities ve on ve.ent_id =t1.sub_code 
       left join receipt_no  r on r.t_id=t.t_id left join voucher_details v on v.t_id =t1.t_id 
        where t_status =11 and t_type<>1000 and t.cmt_id='" & cmt_id & "' and t_date
        between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "'" & If(sub_code <> "", " and t1.sub_code='" & Replace(sub_code, "'", "''") & "'", "") & ")tt1 group by t_date,a_code,acc_name,pay_mode,debit
        order by t_date,a_code,acc_name,pay_mode"
        Return oDb.selectdata(st)
    End Function

    Public Function GetDaywisePayments(dt1 As Date, dt2 As Date) As DataTable
        Dim con As String = ""
        ' Only temple_id 2 limits payments to the current cmt_id.
        If temple_id = 2 Then
            con = " and cmt_id='" & cmt_id & "'"
        End If
        ' Keeps lines outside accounts 101001 and 102001 from transactions that also have a line
        ' in one of them. It totals each per transaction, account and sub_code, then keeps the
        ' debited ones. payee_name falls back to the entity name.
        Dim st As String = "select t_date, main_name,a_code,acc_name,debit,voucher_no,
                    case when payee_name is null then ent_name else payee_name end as payee_name,
                    sum(case when debit=1 then amount else 0 end ) as payment from(select t1.t_id,t_date,
                    payee_name, voucher_no,main_name,acc_name,a_code,t1.debit,sub_code,
                    sum (amount) as amount from(select t_date,td.t_id,td.a_code,td.amount , td.debit ,sub_code 
                    from t_details td inner join t_master tm on 
                    tm.t_id=td.t_id where t_status=11 and td.a_code not in(101001,102001) and t_type<>1000 
                    and t_date between
                    '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "' " & con & " )t1 
                    inner join(select td1.t_id,td1.debit from t_details td1 
                    where a_code in(101001,102001) )t2 on t1.t_id=t2.t_id   inner join coa on coa.acc_code =a_code 
					left join voucher_details vr on vr.t_id =t1.t_id 
                    group by t1.t_date,t1.t_id,t1.a_code , main_name,acc_name,t1.debit,voucher_no,payee_name,sub_code ) t3 
                    left join vw_entities ve on ve.ent_id =sub_code
                    where debit=1 group by t_date, t_id,debit,main_name,a_code,acc_name,voucher_no,payee_name,ent_name   
                    order by t_date,voucher_no,debit,main_name "
        Return oDb.selectdata(st)
    End Function

End Class
