Imports System.Data.SqlClient
''' <summary>
''' Each query embeds the date in yyyy-MM-dd form and is run through elnemexConnect.arathiselect,
''' which returns its result as a DataTable.
''' </summary>
Public Class class_Ararhi
    ''' <summary>
    ''' Sums quantity per offering and devatha for one day. Each offering line is dated by its
    ''' pooja_details date when a row with status 81 exists, and by the transaction t_date
    ''' otherwise. Only headers with p_id above 0 and t_status other than 21 and 91 count. Example:
    ''' two receipts of the same offering on the requested day with quantities 1 and 3 give one row
    ''' with qty 4.
    ''' </summary>
    Public Function GetOfferingCount(dt As DateTime) As DataTable  '''for Elnemex Book initialisation
        Dim str As String
        ' The left join keeps offering lines with no status-81 pooja_details row, so coalesce
        ' falls back to t_date. The outer group by poojaid, devcode, offerings and dev_name
        ' collapses the lines to one row per offering.
        str = "select poojaid as offering_id,offerings as offering_name,dev_name,devcode as dev_code,sum(quantity) as qty from
                    (select poojaid,offerings, 
                    dev_name,devcode,ent_name,coalesce(date,t_date) as pdate,rptno,p_id,s_name,quantity 
                    from
                    ((select od.poojaid, om.vazhipadu_name As offerings, dv.name As dev_name,devcode, rm.rptno, 
                    ent_name, od.id, s_name, quantity, p_id, t_date From offeringdetails od 
                    inner join t_header th  on od.t_id =th.t_id
                    inner join receiptmaster rm on rm.t_id=th.t_id 
                    inner join offering_master om  on om.of_id =od.poojaid 
                    left join devatha dv on dv.code =om.devcode 
                    left join star_master sm on sm.id=od.starid  
                     where p_id>0 and t_status <>21 and t_status <>91)t1
                    left join 
                    (select * from pooja_details pd 
                    where status=81)t2 on t1.id=t2.of_detail_id ) 
                     where coalesce(date,t_date)='" & Format(dt, "yyyy-MM-dd") & "') t4 group by poojaid,devcode,offerings,dev_name order by offerings"

        Dim c As New elnemexConnect
        GetOfferingCount = c.arathiselect(str)
    End Function
    ''' <summary>
    ''' Uses the same joins and date rule as GetOfferingCount but returns one row per offering line
    ''' instead of totals. cond is pasted after the date test and before the order by, so it must
    ''' begin with a connective such as " and ". An empty string leaves the query unfiltered beyond
    ''' the date.
    ''' </summary>
    Public Function GetDatewiseOfferingDetails(dt As DateTime, Optional cond As String = "") As DataTable
        Dim str As String
        str = "select poojaid as offering_id,rptno as rpt_no,offerings as offering_name,t_date, 
                    dev_name,devcode,rptno,ent_name as devotee,coalesce(date,t_date) as pdate,rptno,p_id,s_name,quantity as qty from
                    ((select od.poojaid, om.vazhipadu_name As offerings, dv.name As dev_name,devcode, rm.rptno, 
                    ent_name, od.id, s_name, quantity, p_id, t_date From offeringdetails od 
                    inner join t_header th  on od.t_id =th.t_id
                    inner join receiptmaster rm on rm.t_id=th.t_id 
                    inner join offering_master om  on om.of_id =od.poojaid 
                    left join devatha dv on dv.code =om.devcode 
                    left join star_master sm on sm.id=od.starid  
                     where p_id>0 and t_status <>21 and t_status <>91)t1
                    left join 
                    (select * from pooja_details pd 
                    where status=81)t2 on t1.id=t2.of_detail_id ) 
                     where coalesce(date,t_date)='" & Format(dt, "yyyy-MM-dd") & "' " & cond & " order by offerings"

        Dim c As New elnemexConnect
        GetDatewiseOfferingDetails = c.arathiselect(str)
    End Function

    ''' <summary>
    ''' Builds one table from three unioned parts, covering offering totals, one summed amount and
    ''' account-head totals for the date range. All three parts are limited to t_status 11.
    ''' </summary>
    Public Function ElnemexCollectionFromOfferings(d1 As Date, d2 As Date) As DataTable
        Dim str As String

        ' First part: qty is quantity × n_times summed per poojaid, and amount is qty × the amount
        ' column from offering_rates. For example, 2 × 3 at rate 50 gives qty 6 and amount 300.
        ' Second part: sums amt for t_type 30, dr = 1 under a fixed label with poojaid 0. Its
        ' group by t_type yields no row when nothing matches. Third part: credits (dr = 0) per
        ' t_type and acc_name, limited to transactions holding an a_code starting 66101 or 66102
        ' in range. Ordering by poojaid desc lists offerings before the zero-poojaid rows. UNION
        ' drops identical rows.
        str = "select 1 as t_type,om.code,t1.poojaid,vazhipadu_name + ' - ' + d.name as offerings ,qty,amount as rate,qty*amount as amount,
                    devcode,d.name , 1 as grvalue from
                    (SELECT     TOP (100) PERCENT  od.poojaid, SUM(od.quantity*od.n_times) AS qty
                     FROM         dbo.offeringdetails AS od INNER JOIN
                    dbo.t_header AS th ON od.t_id = th.t_id  INNER JOIN 
                    dbo.receiptmaster  AS rm ON th.t_id = rm.t_id
                    WHERE     (th.t_status = 11) AND (th.p_id > 0) and  th.t_date between '  " & Format(d1, "yyyy-MM-dd") & "'
                    and '" & Format(d2, "yyyy-MM-dd") & "'  GROUP BY  od.poojaid)t1 inner join offering_master om on
                    om.of_id=t1.poojaid  inner join offering_rates ofr on ofr.id=om.of_id  inner join 
                     devatha d on d.code=devcode 
                    union 
                     select 1 as t_type,0 as code, 0 as poojaid, N'അധികരിച്ച തുക' as vazhipadu_name ,
                     0 as quantity, 0 as rate,  coalesce(sum(amt),0) as amt, 
                    0 as devcode,'-' as name, 2 as grvalue from t_header th inner join t_dtls td on th.t_id=td.t_id 
                    where(t_status = 11 And  dr = 1 And t_type = 30 and  th.t_date between
                            ' " & Format(d1, "yyyy-MM-dd") & "' and '" & Format(d2, "yyyy-MM-dd") & "') group by t_type union 
                    select t_type,0 as code,0 as poojaid,acc_name as vazhipadu_name,1 as qty,sum(amt) as rate,sum(amt) as amt,        
                      0 as devcode,'' as name,2 as grvalue         
                    from t_header th inner join t_dtls td on th.t_id=td.t_id inner join acc_heads ah on 
                     substring(a_code,1,5)=ah.acc_code left join donation_types dt on dt.don_id=acc_type 
                     where t_type not in  (4,30) and   a_code<>'31102'
                    and substring(a_code,1,1)<>'6' and dr=0 and t_status=11 and th.t_id 
                    in(select t_header.t_id from t_header inner join 
                     t_dtls on t_header.t_id=t_dtls.t_id 
                    where t_status=11 and t_date between 
                     '  " & Format(d1, "yyyy-MM-dd") & "' and '" & Format(d2, "yyyy-MM-dd") & "' and substring(a_code,1,5) in ('66101','66102'))and 
                     th.t_date between '  " & Format(d1, "yyyy-MM-dd") & "' and '" & Format(d2, "yyyy-MM-dd") & "'
                     group by 
                     t_type,acc_name order by poojaid desc"

        Dim c As New elnemexConnect
        ElnemexCollectionFromOfferings = c.arathiselect(str)
    End Function

End Class
