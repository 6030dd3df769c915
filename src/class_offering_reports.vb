''' <summary>
''' Runs read-only report queries over offering bookings and package bookings, each returning the
''' DataTable from oDb.selectdata. Every query except GetIndividualpackBooking keeps only t_master
''' records with status 11 for the current cmt_id. All but GetConsolidatedOfferings join receipt_no,
''' so only transactions with a receipt row appear. Dates arrive either as Date values formatted
''' yyyy-MM-dd or as strings embedded as given.
''' </summary>
Public Class class_offering_reports


    ''' <summary>
    ''' dt and dt2 are inclusive BETWEEN bounds inserted as text, so they need a format the database
    ''' reads, such as yyyy-MM-dd. Bookings without a star still appear through the left join. The
    ''' condition comes before ORDER BY and must begin with ' and ...'.
    ''' </summary>
    Function GetDailyOfferings(dt As String, dt2 As String, Optional condition As String = "") As DataTable
        Dim sqlstring As String = "select * from off_booking o inner join t_master t on t.t_id=o.t_id inner join offerings oo on oo.offering_id =o.off_id  inner join devatha d on d.dev_id =o.dev_code left join star_master s on s.id=o.star_id  inner join receipt_no r on r.t_id=t.t_id   where t.t_status=11 and cmt_id='" + cmt_id + "' and off_date between '" + dt + "' and ' " + dt2 + "' " + condition + " order by off_date,rpt_no,dev_code ,offering_code,o.t_id,sl"
        Dim dt1 As DataTable = oDb.selectdata(sqlstring)
        Return dt1
    End Function

    ''' <summary>
    ''' Single-day variant: the Date is formatted as yyyy-MM-dd, and results are ordered by dev_code
    ''' and offering_code only.
    ''' </summary>
    Function GetDailyOfferingsOnly(dt As Date, Optional condition As String = "") As DataTable
        Dim sqlstring As String = "select * from off_booking o inner join t_master t on t.t_id=o.t_id inner join offerings oo on oo.offering_id =o.off_id  inner join devatha d on d.dev_id =o.dev_code left join star_master s on s.id=o.star_id inner join receipt_no r on r.t_id =t.t_id  where t.t_status=11 and cmt_id='" + cmt_id + "' and off_date = '" + Format(dt, "yyyy-MM-dd") + "' " + condition + " order by dev_code ,offering_code"
        Dim dt1 As DataTable = oDb.selectdata(sqlstring)
        Return dt1
    End Function
    ''' <summary>
    ''' Returns one row per package booking and distinct devotee/star pair among its offering rows,
    ''' selected by transaction date. first_date and last_date are the earliest and latest off_date
    ''' of the same transaction.
    ''' </summary>
    Function GetPackageDetails(d1 As String, d2 As String) As DataTable
        Dim str As String
        Dim DT As DataTable

        str = "select tm.t_id,tm.t_date,rpt_no,pb.devotee_name  as booked_by,mob,address ,pack_name,mm.month as birth_month,t1.devotee,s_name,first_date,last_date  from pack_booking pb inner join package_master  pm  on pm.pack_id =pb.pack_id  inner join mal_month mm on mm.id=pb.month_id inner join  (select distinct devotee,star_id,t_id from off_booking ) t1 on t1.t_id=pb.t_id inner join t_master tm on tm.t_id=pb.t_id  inner join star_master sm on sm.id=t1.star_id inner join receipt_no rn on rn.t_id=tm.t_id  inner join  (select t_id,min(off_date) as first_date from off_booking  group by t_id) t2  on t2.t_id=tm.t_id inner join  (select t_id,max(off_date) as last_date from off_booking  group by t_id) t3  on t3.t_id=tm.t_id  where tm.t_status =11 and  cmt_id='" + cmt_id + "' and tm.t_date between '" + d1 + "' and '" + d2 + "'order by pb.pack_id,t_date"

        DT = oDb.selectdata(str)
        Return DT
    End Function

    Function GetPackageOfferings(d1 As String, d2 As String) As DataTable
        Dim str As String
        Dim DT As DataTable

        ' Selects by offering date rather than transaction date. t5, the transactions with any
        ' off_date between d1 and d2, is joined to t3 first, and that pair is then joined to
        ' t_master. A package booked before d1 therefore still appears if one of its offerings
        ' falls in the range.
        str = "select tm.t_id,tm.t_date,rpt_no,pb.devotee_name  as booked_by,mob,address ,pack_name,mm.month as birth_month,t1.devotee,s_name ,  first_date ,last_date,pb.pack_id from pack_booking pb inner join package_master  pm  on pm.pack_id =pb.pack_id   inner join mal_month mm on mm.id=pb.month_id inner join  (select distinct devotee,star_id,t_id from off_booking ) t1 on t1.t_id=pb.t_id  inner join t_master tm on tm.t_id=pb.t_id  inner join  star_master sm on sm.id=t1.star_id inner join receipt_no rn on rn.t_id=tm.t_id  inner join  (select t_id,min(off_date) as first_date from  off_booking  group by t_id) t2 on t2.t_id=tm.t_id inner join  (select t_id,max(off_date) as last_date from off_booking  group by t_id) t3  inner join (select distinct(t_id) from off_booking where off_date between  '" + d1 + "' and '" + d2 + "') t5 on t5.t_id=t3.t_id  on t3.t_id=tm.t_id where tm.t_status =11  and tm.cmt_id='" + cmt_id + "' order by pack_id,t_date"
        DT = oDb.selectdata(str)
        Return DT
    End Function
    Function GetPackageOfferingsSearch(condition As String) As DataTable
        Dim str As String
        Dim DT As DataTable

        ' Applies no date bounds; only the condition, appended after the cmt_id test, narrows the
        ' result.
        str = "select tm.t_id,tm.t_date,rpt_no,pb.devotee_name  as booked_by,mob,address ,pack_name,mm.month as birth_month,t1.devotee,s_name,first_date,last_date  from pack_booking pb inner join package_master  pm  on pm.pack_id =pb.pack_id  inner join mal_month mm on mm.id=pb.month_id inner join  (select distinct devotee,star_id,t_id from off_booking ) t1 on t1.t_id=pb.t_id inner join t_master tm on tm.t_id=pb.t_id  inner join star_master sm on sm.id=t1.star_id inner join receipt_no rn on rn.t_id=tm.t_id  inner join  (select t_id,min(off_date) as first_date from off_booking  group by t_id) t2  on t2.t_id=tm.t_id inner join  (select t_id,max(off_date) as last_date from off_booking  group by t_id) t3  on t3.t_id=tm.t_id  where tm.t_status =11  and tm.cmt_id='" + cmt_id + "'" + condition + " order by pb.pack_id,t_date"
        DT = oDb.selectdata(str)
        Return DT
    End Function
    Function GetIndividualpackBooking(condition) As DataTable
        ' The condition is the whole WHERE clause and must not be empty. No status or cmt_id
        ' filter is added, and each package booking yields one row per offering date.
        Dim str = "select ob.t_id,t_date,rpt_no,ob.star_id,devotee_name as bookedby,off_date,mob,address ,devotee,pack_name,month as birth_month,s_name  from off_booking ob inner join pack_booking pb on ob.t_id=pb.t_id inner join star_master sm on sm.id=ob.star_id  inner join package_master pm on pm.pack_id =pb.pack_id inner join mal_month mm on mm.id = month_id inner join receipt_no rp on rp.t_id=ob.t_id  inner join t_master tm on tm.t_id=ob.t_id  where " & condition & "  order by off_date "

        Dim dttbl As DataTable = oDb.selectdata(str)
        Return dttbl
    End Function

    Function GetConsolidatedOfferings(dt1 As Date) As DataTable
        Dim sqlstring As String

        ' Sums qty per dev_code and offering for one day: two bookings of the same offering with
        ' qty 2 and 3 give one row with qty 5.
        sqlstring = "select dev_code,dev_name,offering_id,offering_name, sum(qty) as qty from off_booking ofb inner join t_master t on t.t_id=ofb.t_id inner  join offerings ofg on ofg.offering_id = ofb.off_id inner join devatha on devatha .dev_id =ofb.dev_code where t_status=11  and t.cmt_id='" + cmt_id + "' and off_date = '" + Format(dt1, "yyyy-MM-dd") + "'  group by dev_code ,dev_name , offering_id ,offering_name order by dev_name,offering_name"
        Dim dttbl As DataTable = oDb.selectdata(sqlstring)
        Return dttbl
    End Function
End Class
