Imports System.Data.SqlClient
Imports System.Globalization
''' <summary>
''' Reads and writes offering, booking, package, donation and hundika collection records by building
''' SQL text and passing it to oDb.selectdata or oDb.execqry. The save methods take their values
''' straight from controls on the creation, booking and donation forms. Each one opens a transaction
''' with transbegin, calls transrollback and returns False or 0 at the first failed step, and
''' commits only after every insert succeeds. Master saves call DmSave first, while booking and
''' donation saves call oTm.TransSave and later oTm.CreateReceipt, both keyed on the t_id that oTm
''' holds. Text values pass through SqlText and numbers through SqlNumber before concatenation, and
''' a Nothing from SqlNumber aborts the save.
''' </summary>
Public Class class_vazhipadu
    Inherits class_dm



    Dim txt(100) As TextBox
    ''' <summary>
    ''' When nonzero, SaveOfferings writes new rows under this code instead of allocating the next
    ''' one, so an edited offering keeps its code; zero means allocate a new code.
    ''' </summary>
    Public Property offering_code As Integer

    ''' <summary>
    ''' Holds rows of employee id and amount; the two typed columns are added in the constructor, so
    ''' rows can be added right after construction.
    ''' </summary>
    Public Property arr_commission As DataTable = New DataTable

    ''' <summary>
    ''' Transaction helper shared by the booking and donation saves; its t_id, set by TransSave, is
    ''' the key written into off_booking, donations, pack_booking and the receipt.
    ''' </summary>
    Public Property oTm As New class_trans

    Public Sub New()
        Me.arr_commission.Columns.Add("emp_id", GetType(Integer))
        Me.arr_commission.Columns.Add("amt", GetType(Double))

    End Sub

    Function GetStars() As DataTable

        Dim qry = "select * from star_master"

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function
    Function GetStar(id As Integer) As DataTable

        ' The id is an Integer, so the concatenated text is always a plain number.
        Dim qry = "select * from star_master where id=" & id

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function

    ''' <summary>
    ''' The condition is appended right after the table name, so a caller must include its own
    ''' "where" keyword; an empty condition returns every devatha.
    ''' </summary>
    Function GetDevathas(Optional condition As String = "") As DataTable

        Dim qry = "select * from devatha " & condition

        Dim dt = oDb.selectdata(qry)

        Return dt


    End Function
    Function GetCommissionCategory() As DataTable

        Dim qry = "select * from commission‌_category order by category_id"

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function



    ''' <summary>
    ''' Writes one offerings row for each devatha grid row with a positive rate, plus that row's
    ''' commission_rates rows, all under the dm record created by DmSave and in one transaction;
    ''' returns False after rolling back on any failure.
    ''' </summary>
    Function SaveOfferings(arrCom As DataTable) As Boolean
        oDb.transbegin()
        ' The inserts below use Me.dm_id, so DmSave has to run first and inside the same
        ' transaction.
        If Not DmSave() Then
            oDb.transrollback()
            Return False
        End If
        ' A nonpositive old_dm_id means a new offering, and an existing row with the same name
        ' rejects it. Otherwise this is an edit: the old dm gets status 21 and its offerings get
        ' is_live=0, so only the rows inserted below count as live.
        If Me.old_dm_id <= 0 Then
            Dim qry1 = "select * from offerings where offering_name=N'" & SqlText(vazhipadu_creation.txt_offering_name.Text) & "'"
            Dim dt = oDb.selectdata(qry1)
            If dt.Rows.Count > 0 Then
                oDb.transrollback()
                MsgBox("Offering " & vazhipadu_creation.txt_offering_name.Text & " is already created")
                Return False
            End If
        Else
            If Not UpdateDmStatus(Me.old_dm_id, 21) Then
                oDb.transrollback()
                Return False
            End If
            Dim q = "update offerings set is_live=0 where dm_id=" & Me.old_dm_id
            ' Only a negative result from execqry counts as failure, so an update that touches
            ' zero rows still continues.
            If oDb.execqry(q) < 0 Then
                oDb.transrollback()
                Return False
            End If
        End If
        Dim id = 0
        Dim p_counter = 1
        Dim off_code = 0
        ' A new offering takes the highest existing code plus one, or 1 when the table is empty
        ' because coalesce replaces the NULL max; for example, a max of 7 gives code 8.
        If Me.offering_code = 0 Then
            Dim qry = "select coalesce(max(offering_code)+1,1) as dev_code from offerings"
            off_code = oDb.selectdata(qry)(0)("dev_code")
        Else
            off_code = Me.offering_code
        End If


        GetCommissionCategory()
        For i As Integer = 0 To vazhipadu_creation.grid_devatha.Rows.Count - 1
            ' Val of a blank or non-numeric rate is 0, so such rows are skipped along with zero
            ' and negative rates.
            If Val(vazhipadu_creation.grid_devatha.Rows(i).Cells("rate").Value) <= 0 Then Continue For
            Dim dev_id As Integer = vazhipadu_creation.grid_devatha.Rows(i).Cells("dev_id").Value
            ' A blank prasadam cell defaults the counter to 1; any other value is stored as given.
            If vazhipadu_creation.grid_devatha.Rows(i).Cells("prasadam").Value = "" Then
                p_counter = 1
            Else
                p_counter = vazhipadu_creation.grid_devatha.Rows(i).Cells("prasadam").Value
            End If

            ' The id is recomputed for each row because the previous insert is visible within the
            ' same transaction. If the max is 40, the first row gets 41 and the next row 42.
            Dim qry4 = "select coalesce(max(offering_id)+1,1) as id from offerings "
            id = oDb.selectdata(qry4)(0)("id")
            Dim rate_value = SqlNumber(vazhipadu_creation.grid_devatha.Rows(i).Cells("rate").Value)
            If rate_value Is Nothing Then
                oDb.transrollback()
                Return False
            End If
            ' The effect date is written as yyyy-MM-dd and the row is marked live; every row in
            ' this loop shares off_code and dm_id and differs by devatha and rate.
            Dim qry1 As Object = "insert into offerings(dm_id,offering_id,offering_code,offering_name,devatha_id,rate,rate_effect_date,prasadam_counter,is_live ) values(" & Me.dm_id & "," & id & "," & off_code & ",N'" & SqlText(vazhipadu_creation.txt_offering_name.Text) & "', " & dev_id & "," & rate_value & "," & "'" & Format(vazhipadu_creation.offering_effect_date.Value, "yyyy-MM-dd") & "'," & p_counter & ",1)"
            If oDb.execqry(qry1) < 0 Then
                oDb.transrollback()
                Return False
            End If
            ' Each category with a positive commission rate is stored against the offering_id just
            ' inserted. The full set of commission rows is therefore repeated for every devatha
            ' row. The insert lists no columns, so the values must follow the table's column
            ' order.
            For j As Integer = 0 To vazhipadu_creation.grid_category.Rows.Count - 1
                If Val(vazhipadu_creation.grid_category.Rows(j).Cells("com_rate").Value) > 0 Then
                    Dim cat_value = SqlNumber(vazhipadu_creation.grid_category.Rows(j).Cells("cat_id").Value)
                    Dim com_value = SqlNumber(vazhipadu_creation.grid_category.Rows(j).Cells("com_rate").Value)
                    If cat_value Is Nothing OrElse com_value Is Nothing Then
                        oDb.transrollback()
                        Return False
                    End If
                    Dim qry As Object = "insert into commission_rates values(" & Me.dm_id & "," & id & "," & cat_value & "," & com_value & ")"
                    If oDb.execqry(qry) < 0 Then
                        oDb.transrollback()
                        Return False
                    End If
                End If
            Next


        Next

        oDb.transcommit()

        Return True

    End Function

    Function GetOfferings(Optional condition = "") As DataTable

        ' Distinct pairs of code and name; the condition follows the table name and must carry its
        ' own "where".
        Dim qry = "select distinct(offering_code) as code, offering_name from offerings " & condition

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function
    Function GetOfferingsWithRate(Optional condition = "") As DataTable

        ' Rows are limited to effect dates up to today. Because rate is in the group by, an
        ' offering whose rate changed returns one row per distinct rate, each with its latest
        ' date. The condition comes after the date filter, so it must start with "and".
        Dim qry = "select offering_code as code,max(rate_effect_date),rate,offering_name from offerings where rate_effect_date <='" & Format(Now, "yyyy-MM-dd") & "' " & condition & " group by offering_code,offering_name,rate"

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function

    Function GetOfferingDetails(Optional condition = "") As DataTable

        ' No space is inserted before the condition, so it must begin with one.
        Dim qry = "select * from offerings" & condition

        Dim dt = oDb.selectdata(qry)

        Return dt

    End Function

    Function GetCommRate(dm_id As Long) As DataTable

        Dim qry = "select distinct cat_id,commission  from commission_rates where dm_id=" & dm_id

        Return oDb.selectdata(qry)

    End Function

    Function GetOfferingRate(dev_code As Integer, off_code As Integer, dt As String) As DataTable

        ' The caller's date, in dd-MM-yyyy form, is converted by ConvertStringDateToYmd for
        ' comparison with rate_effect_date.
        Dim q1 = ConvertStringDateToYmd(dt, "dd-MM-yyyy")
        ' The subquery finds the latest effective date on or before the given date for this code
        ' and devatha. The outer query returns the rows at that date with the highest offering_id
        ' first, so row 0 is the most recently inserted rate.
        Dim qry = "select offering_id ,rate from offerings where offering_code=" & off_code & " and devatha_id=" & dev_code & " and  rate_effect_date=(select max(rate_effect_date )from offerings " & " where rate_effect_date <='" & q1 & "' and offering_code=" & off_code & " and devatha_id=" & dev_code & " ) order by offering_id desc"

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Saves the booking grid as one transaction: the t_master record, one off_booking row per line
    ''' with an offering, a receipt of type "A", and an optional template and package booking.
    ''' Returns the new t_id, or 0 after rolling back.
    ''' </summary>
    Function SaveOfferings(Optional oldrpt As Integer = 0) As Long
        oDb.transbegin()
        If oTm.TransSave() Then
            Dim tid As Long = oTm.t_id
            For i As Integer = 0 To VazhipaduRpt.vashipadu_grid.Rows.Count - 1
                Dim dt = Format(CDate(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("dt").Value), "yyyy-MM-dd")
                Dim star_id = VazhipaduRpt.vashipadu_grid.Rows(i).Cells("star_id").Value
                ' A blank star becomes 0 so that SqlNumber gets a number instead of returning
                ' Nothing.
                If CStr(star_id) = "" Then star_id = 0
                ' Lines whose off_id is not positive are skipped without error.
                If VazhipaduRpt.vashipadu_grid.Rows(i).Cells("off_id").Value > 0 Then
                    Dim star_value = SqlNumber(star_id)
                    Dim dev_value = SqlNumber(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("dev_code").Value)
                    Dim off_value = SqlNumber(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("off_id").Value)
                    Dim qty_value = SqlNumber(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("qty").Value)
                    If star_value Is Nothing OrElse dev_value Is Nothing OrElse off_value Is Nothing OrElse qty_value Is Nothing Then
                        oDb.transrollback()
                        Return 0
                    End If
                    ' The id is taken as max plus one inside the insert itself. The sl column
                    ' stores the 1-based grid position, so the third grid row is stored with sl 3.
                    Dim qry As Object = "insert into off_booking (id,t_id,devotee,star_id,dev_code,off_id,qty,off_date,sl) values((select coalesce(max(id)+1,1) from off_booking), " & tid & ",N'" & SqlText(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("ent_name").Value) & "', " & star_value & ", " & " " & dev_value & " ," & off_value & ", " & " " & qty_value & ",'" & Format(CDate(VazhipaduRpt.vashipadu_grid.Rows(i).Cells("dt").Value), "yyyy-MM-dd") & "'," & i + 1 & ")"
                    If oDb.execqry(qry) < 0 Then
                        oDb.transrollback()
                        Return 0
                    End If
                End If
            Next

        Else
            oDb.transrollback()
            Return 0
        End If
        ' oldrpt is passed through to CreateReceipt, and a return of 0 is treated as failure and
        ' rolls back the bookings as well.
        Dim ret = oTm.CreateReceipt(oTm.t_id, "A", oldrpt)
        If ret = 0 Then
            oDb.transrollback()
            Return 0
        End If
        ' The template is saved only when the future option is checked. A phone number that is not
        ' numeric becomes 0 through Val.
        If VazhipaduRpt.chk_future.Checked Then
            Dim ret2 = SaveOfferingTemplate(oTm.t_id, Val(VazhipaduRpt.txt_phone.Text), VazhipaduRpt.txt_template.Text)
            If Not ret2 Then
                oDb.transrollback()
                Return 0
            End If
        End If
        If VazhipaduRpt.chk_pack.Checked Then
            ' Month comes from the combo's SelectedValue and package id from Val of the text box,
            ' so blank package text is stored as 0.
            Dim qry3 As Object = "insert into pack_booking (t_id,pack_id,month_id,mob,devotee_name,address) values  (" & oTm.t_id & "," & Val(VazhipaduRpt.txt_pack_id.Text) & "," & VazhipaduRpt.cmb_mal_month.SelectedValue & "," & " '" & SqlText(VazhipaduRpt.txt_bkd_phone.Text) & "',N'" & SqlText(VazhipaduRpt.txt_bkd_name.Text) & "',N'" & SqlText(VazhipaduRpt.txt_bkd_address.Text) & "')"
            If oDb.execqry(qry3) < 0 Then
                oDb.transrollback()
                Return 0
            End If
        End If


        oDb.transcommit()
        Return oTm.t_id

    End Function

    ''' <summary>
    ''' Begins and commits its own transaction through oDb, including when SaveOfferings calls it
    ''' while its own transaction is still open.
    ''' </summary>
    Public Function SaveOfferingTemplate(tid As Long, mob As Long, temp_name As String) As Boolean

        oDb.transbegin()

        Dim qry = "insert into offering_templates (t_id,mob,temp_name) values (" & tid & "," & mob & ",N'" & SqlText(temp_name) & "')"

        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()

        Return True
    End Function

    Public Function GetTemplateDetails(phon As Long) As DataTable

        Dim q = "select * from offering_templates where mob=" & phon

        Return oDb.selectdata(q)

    End Function

    Public Function GetSavedOfferings(tid As Long) As DataTable

        ' The inner joins return only bookings whose off_id matches an offerings row and whose
        ' star_id matches a star_master row.
        Dim qry = "select * from off_booking ob inner join offerings o on ob.off_id=o.offering_id inner join star_master s on s.id=ob.star_id where t_id=" & tid
        Return oDb.selectdata(qry)

    End Function

    Public Function GetSavedOfferingWithreceipt(rpt As Long) As DataTable

        Dim qry = "select * from off_booking ob inner join offerings o on ob.off_id=o.offering_id inner join star_master s on s.id=ob.star_id " & " inner join receipt_no ro on ro.t_id=ob.t_id where(rpt_id = " & rpt & ")"
        Return oDb.selectdata(qry)

    End Function

    Public Function GetLiveOfferings(Optional cond As String = "") As DataTable

        ' Only live offerings are returned, joined to their devatha; the condition sits before the
        ' order by and must start with "and".
        Dim qry = "select * from offerings o inner join devatha d on d.dev_id=o.devatha_id where is_live=1 " & cond & " order by offering_code,dev_id"

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Creates a package: one package_master row under a new dm record and one package_details row
    ''' for each checked offering in the grid, all in one transaction.
    ''' </summary>
    Public Function SavePackage() As Boolean
        oDb.transbegin()
        ' For Package
        If Not DmSave() Then
            oDb.transrollback()
            Return False
        End If
        ' Same max plus one rule as offering codes: 1 for an empty table.
        Dim qry = "select coalesce(max(pack_id)+1,1) as id from package_master"
        Dim pack_id = oDb.selectdata(qry)(0)("id")
        Dim pack_rate = SqlNumber(package_creation.txt_rate.Text)
        If pack_rate Is Nothing Then
            oDb.transrollback()
            Return False
        End If
        Dim qry1 As Object = "insert into package_master (dm_id,pack_id,pack_name,pack_rate,is_live) values(" & Me.dm_id & "," & pack_id & "," & " N'" & SqlText(package_creation.txt_pack.Text) & "', " & pack_rate & ",1)"
        If oDb.execqry(qry1) < 0 Then
            oDb.transrollback()
            Return False
        End If
        ' For Package Details
        With package_creation.grid_offerings
            For j As Integer = 0 To .Rows.Count - 1
                ' Only rows whose checkbox cell holds True are added to the package; unchecked
                ' rows are skipped.
                If .Rows(j).Cells("select_box").Value = True Then
                    Dim off_value = SqlNumber(.Rows(j).Cells("off_code").Value)
                    Dim dev_value = SqlNumber(.Rows(j).Cells("devatha_id").Value)
                    If off_value Is Nothing OrElse dev_value Is Nothing Then
                        oDb.transrollback()
                        Return False
                    End If
                    Dim qry3 As Object = "insert into package_details (dm_id,pack_id,off_code,dev_code) values(" & Me.dm_id & "," & pack_id & "," & off_value & "," & dev_value & ")"
                    If oDb.execqry(qry3) < 0 Then
                        oDb.transrollback()
                        Return False
                    End If

                End If
            Next
        End With
        oDb.transcommit()
        Return True


    End Function

    Public Function GetPackages() As DataTable

        Dim qry = "select * from package_master where is_live=1"

        Return oDb.selectdata(qry)

    End Function
    Public Function GetPack(id As Integer) As DataTable

        ' Offerings are reduced to distinct live name and code pairs, so each package line shows
        ' its offering's current name. A code with two live names would repeat the line.
        Dim qry = "select * from package_master m inner join package_details d on m.pack_id=d.pack_id " & "inner join devatha v on v.dev_id=d.dev_code " & " inner join (select distinct (offering_name) ,offering_code from offerings where is_live=1)o1 on o1.offering_code=d.off_code where d.pack_id=" & id

        Return oDb.selectdata(qry)

    End Function

    Public Function GetBookedOfferings(condition As String) As DataTable
        Dim qry As String
        ' Limited to t_master status 11, t_details rows with debit=1, and the current cmt_id; the
        ' caller's condition is appended at the end and must start with "and".
        qry = "select * from off_booking ob inner join t_master tm on tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id inner join  devatha dv on dv.dev_id = ob.dev_code " & "inner join receipt_no rt on rt.t_id =ob.t_id left join pack_booking pb on pb.t_id =ob.t_id   inner join t_details td on td.t_id=tm.t_id left join star_master st on st.id=ob.star_id left join package_master pm on pm.pack_id=pb.pack_id where tm.t_status=11 and debit=1 and cmt_id='" & cmt_id & "'" & condition
        Return oDb.selectdata(qry)

    End Function

    Public Function GetBookedOfferingsForReceipt(condition As String) As DataTable
        Dim qry As String = ""
        ' For temple_id 20, ob.id is selected and grouped, so every booking row stays separate and
        ' is ordered by prasadam counter and then booking id. The other branch groups without it,
        ' so identical lines on one receipt are merged and their qty summed.
        If temple_id = 20 Then
            qry = "select t_date,rpt_no,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,sum(qty) as qty ,rate,pack_name,prasadam_counter,ob.id from off_booking ob inner join " & " t_master tm on tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id " & " inner join  devatha dv on dv.dev_id = ob.dev_code inner join receipt_no rt on rt.t_id =ob.t_id left join pack_booking pb on pb.t_id =ob.t_id   " & " left join star_master st on st.id=ob.star_id " & "left join package_master pm on  pm.pack_id=pb.pack_id where tm.t_status=11 " & " " & condition & "  group by prasadam_counter,t_date,rpt_no,ob.id,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,rate,pack_name " & " order by prasadam_counter,ob.id"
        Else
            qry = "select  t_date,rpt_no,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,sum(qty) as qty ," & "
            rate,pack_name,prasadam_counter from off_booking ob inner join " & " t_master tm on tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id " & " inner join  devatha dv on dv.dev_id = ob.dev_code inner join receipt_no rt on rt.t_id =ob.t_id left join pack_booking pb on pb.t_id =ob.t_id   " & " left join star_master st on st.id=ob.star_id " & "left join package_master pm on  pm.pack_id=pb.pack_id where tm.t_status=11 " & " " & condition & "  group by prasadam_counter,t_date,rpt_no,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,rate,pack_name " & " order by prasadam_counter"
        End If

        Return oDb.selectdata(qry)

    End Function


    Public Function GetBookedOfferingsForSingleReceipt(condition As String) As DataTable
        ' Identical lines are merged with qty summed and ordered by prasadam counter, then
        ' devotee, then devatha code.
        Dim qry As String = "select t_date,rpt_no,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,sum(qty) as qty ,rate,pack_name,prasadam_counter from off_booking ob inner join " & " t_master tm on tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id " & " inner join  devatha dv on dv.dev_id = ob.dev_code inner join receipt_no rt on rt.t_id =ob.t_id left join pack_booking pb on pb.t_id =ob.t_id   " & " left join star_master st on st.id=ob.star_id " & "left join package_master pm on  pm.pack_id=pb.pack_id where tm.t_status=11 " & " " & condition & "  group by t_date,prasadam_counter,rpt_no,devotee,s_name,dev_code,dev_name,dev_shortname,offering_name,rate,pack_name " & " order by prasadam_counter,devotee,dev_code"
        Return oDb.selectdata(qry)

    End Function
    Public Function GetOfferingsForRptPrnting(Optional condition As String = "") As DataTable

        ' Leaves out the devatha code and short name and orders only by devotee.
        Dim qry As String = "select t_date,rpt_no,devotee,s_name,dev_name,offering_name,sum(qty) as qty ,rate,pack_name from off_booking ob inner join " & " t_master tm on tm.t_id=ob.t_id inner join offerings o on o.offering_id =ob.off_id " & " inner join  devatha dv on dv.dev_id = ob.dev_code inner join receipt_no rt on rt.t_id =ob.t_id left join pack_booking pb on pb.t_id =ob.t_id   " & " left join star_master st on st.id=ob.star_id " & "left join package_master pm on  pm.pack_id=pb.pack_id where tm.t_status=11 " & " " & condition & "  group by prasadam_counter,t_date,rpt_no,devotee,s_name,dev_name,offering_name,rate,pack_name " & " order by devotee "
        Return oDb.selectdata(qry)
    End Function

    Public Function GetOfferingDatesForRpt(tid As Long) As DataTable

        Dim qry = "select distinct off_date as off_date from off_booking where t_id=" & tid

        Return oDb.selectdata(qry)

    End Function


    Public Function GetLastUserReceipt(Optional condition As String = "") As Integer

        ' Returns the highest receipt number among status 11 transactions of the current uid, or 0
        ' when the user has none.
        Dim qry = "select coalesce(max(rpt_no) ,0) as rpt_no from receipt_no r inner join t_master t on t.t_id=r.t_id where t_status=11 and u_id=" & uid & " " & condition
        Dim dt = oDb.selectdata(qry)(0)("rpt_no")
        Return dt

    End Function

    ''' <summary>
    ''' Saves a donation with its t_master record and receipt in one transaction and returns the new
    ''' t_id, or 0 after rolling back.
    ''' </summary>
    Public Function SaveDonation(md As String, Optional ent_id As Integer = 0) As Long
        oDb.transbegin()
        Dim tid As Integer = 0
        If oTm.TransSave() Then
            tid = oTm.t_id
        Else
            oDb.transrollback()
            Return 0
        End If

        Dim qry = "insert into donations (t_id,ent_name,mode,ent_id) values (" & tid & ",N'" & SqlText(donation.tbname.Text) & "','" & SqlText(md) & "'," & ent_id & ")"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return 0
        End If
        Dim old_tid As Long = oTm.old_tid
        Dim rpt As Integer = 0
        ' A blank receipt box passes 0 as the receipt argument; text that is not numeric makes
        ' CInt throw instead of returning 0.
        If donation.tbrpt.Text <> "" Then rpt = CInt(donation.tbrpt.Text)
        Dim rptcode = 0
        ' Mode "G" produces a receipt of type "D"; any other mode produces type "B".
        If md = "G" Then
            rptcode = oTm.CreateReceipt(tid, "D", rpt)
        Else
            rptcode = oTm.CreateReceipt(tid, "B", rpt)
        End If

        If rptcode = 0 Then
            oDb.transrollback()
            Return 0
        Else
            oDb.transcommit()
            Return tid
        End If

    End Function

    ''' <summary>
    ''' Like SaveDonation, but creates a type "D" receipt and one stock_trans row of type 2 per grid
    ''' line, all charged to the account selected in the donation combo.
    ''' </summary>
    Public Function SaveMaterialDonation(grid As DataGridView, md As String) As Long
        oDb.transbegin()
        Dim tid As Integer = 0
        If oTm.TransSave() Then
            tid = oTm.t_id
        Else
            oDb.transrollback()
            Return 0
        End If

        Dim qry = "insert into donations (t_id,ent_name,mode) values (" & tid & ",N'" & SqlText(donation.tbname.Text) & "','" & SqlText(md) & "')"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return 0
        End If
        Dim old_tid As Long = oTm.old_tid
        If oTm.CreateReceipt(tid, "D", 0) = 0 Then
            oDb.transrollback()
            Return 0
        Else
            If grid.Rows.Count > 0 Then
                ' Stops before the last grid row, which on an editable DataGridView is the empty
                ' new-row placeholder.
                For i As Integer = 0 To grid.Rows.Count - 2
                    If Not MatTransSave(tid, grid.Rows(i).Cells("item_id").Value, 2, grid.Rows(i).Cells("qty").Value, donation.cbdonation.SelectedValue) Then
                        oDb.transrollback()
                        Return 0
                    End If
                Next
            End If


            oDb.transcommit()
            Return tid
        End If


    End Function
    ''' <summary>
    ''' Begins and commits its own transaction through oDb, including when SaveMaterialDonation
    ''' calls it inside its own transaction.
    ''' </summary>
    Public Function MatTransSave(tid As Long, item_id As Integer, type_id As Integer, qty As Double, acc_code As String, Optional amt As Double = 0) As Boolean
        oDb.transbegin()

        Dim qry = "insert into stock_trans (t_id,item_id,t_type,qty,acc_code,amt) values (" & tid & "," & item_id & "," & type_id & "," & qty & ",'" & SqlText(acc_code) & "'," & amt & ")"

        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        Else
            oDb.transcommit()
            Return True
        End If

    End Function
    Public Function GetDonationDetails(rpt As Long, r_type As String) As DataTable
        ' coalesce picks the t_details account for cash lines and the stock_trans account for
        ' material lines, so both kinds of line carry an account code and name.
        Dim qry = "select t.t_id,t_date,u_id,r_type,rpt_no,description,amount,coalesce(d.a_code,st.acc_code) as a_code,sub_code,pay_ref,st.item_id,qty,unit,item_name,dn.ent_name,pay_mode, " & " coalesce(c.acc_code,st.acc_code) as acc_code,coalesce(c.acc_name,o.acc_name) as acc_name,e.ent_name as sub_code_name from t_master t left join t_details d on t.t_id=d.t_id " & " inner join donations dn on dn.t_id=t.t_id inner join receipt_no r  on r.t_id=t.t_id left join coa c on c.acc_code=d.a_code left join entities e on e.ent_id=sub_code  " & " left join stock_trans st on st.t_id=t.t_id left join offering_materials om on om.item_id=st.item_id left join coa o on o.acc_code =st.acc_code  where rpt_no=" & rpt & " and r_type='" & SqlText(r_type) & "' and t_status=11 and cmt_id='" & cmt_id & "'"
        Return oDb.selectdata(qry)
    End Function

    Public Function GetHundikas() As DataTable

        Dim qry = "select * from hundika where is_live=1"

        Return oDb.selectdata(qry)

    End Function
    Public Function GetHundiCollectionMaster(dt1 As String, dt2 As String) As DataTable

        ' The distinct subquery keeps one row per transaction and hundika even when a collection
        ' has several lines. The date strings are compared inclusively through between and limited
        ' to credit rows with status 11.
        Dim qry = "select * from t_master tm inner join t_details td on td.t_id=tm.t_id inner join (select distinct t_id,hundi_id from hundika_collection) hc " & "  on hc.t_id=tm.t_id inner join hundika hu on hu.id=hc.hundi_id where debit=0 and t_status=11 and cmt_id='" & cmt_id & "' and t_date between '" & SqlText(dt1) & "' and '" & SqlText(dt2) & "'"
        Return oDb.selectdata(qry)

    End Function


    Public Function GetHundietails(tid As Long) As DataTable
        Dim qry = "select * from hundika_collection hc inner join hundika hu on hu.id =hc.hundi_id inner join  t_master tm on tm.t_id=hc.t_id left join receipt_no r on r.t_id=tm.t_id where hc.t_Id=" & tid

        Return oDb.selectdata(qry)

    End Function

    Public Function DeleteHundi(tid As Long) As Boolean
        ' Deleting a collection only sets its t_master status to 91; no rows are removed.
        If Not oTm.UpadateTmasterStatus(tid, 91) Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function GetDonationReceiptDetails(tid As Long) As DataTable
        ' Ordering by debit puts the t_details lines in a fixed order by debit flag for the
        ' receipt.
        Dim qry = "select * from donations do inner join t_master tm on tm.t_id=do.t_id inner join receipt_no rt on rt.t_id=tm.t_id " & " left join t_details td on td.t_id=tm.t_id left join coa on coa.acc_code=td.a_code  " & " left join stock_trans mt on mt.t_id=tm.t_id left join offering_materials om on om.item_id =mt.item_id " & " where t_status =11 and tm.t_id=" & tid & " order by debit"
        Return oDb.selectdata(qry)

    End Function

    Public Function GetBookedOfferingsFordateEdit(tid As Long) As DataTable
        Dim qry = "select ofb.id,star_id,devotee,ofb.t_id,offering_name,off_date from off_booking ofb inner join offerings ofr on ofr.offering_id =ofb.off_id " & " where ofb.t_id=" & tid & " order by devotee,off_date"
        Return oDb.selectdata(qry)
    End Function

    Public Function GetOffMaterials(Optional condition As String = "") As DataTable

        ' Only materials whose dm has status 11 and whose item is live are returned; the condition
        ' must start with "and".
        Dim qry = "Select om.dm_id,om.qty,om.mat_id,item_name from off_mat om inner join dm on dm.dm_id=om.dm_id inner join offering_materials ol on ol.item_id=om.mat_id " & " where dm.dm_status=11 and ol.is_live=1 " & condition

        Return oDb.selectdata(qry)

    End Function

    Public Function GetOfferingQty(off_code As Integer, Optional condition As String = "") As Integer

        ' Sums bookings across every offering_id that shares the code, so all devathas and rate
        ' versions count together.
        Dim qry = "select sum(qty) as qty from off_booking inner join t_master t on t.t_id=off_booking.t_id where off_id in(select offering_id from offerings " & " where offering_code = " & off_code & ") and t_status=11 " & condition

        Dim dt = oDb.selectdata(qry)

        If dt.Rows.Count = 0 Then Return 0

        ' sum over no matching rows returns NULL, so NULL is mapped to 0 here.
        If IsDBNull(dt(0)("qty")) Then Return 0

        Return dt(0)("qty")


    End Function

    Public Function GetOffdates(t_id As Long) As DataTable

        ' Returns the first and last offering dates booked under the transaction, both NULL when
        ' it has no bookings.
        Dim qry = "select max(off_date) as maxdate,min(off_date) as mindate from off_booking where t_id=" & t_id

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Null and DBNull become empty text, and each single quote is doubled so the value stays
    ''' inside its quoted SQL literal.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return value.ToString().Replace("'", "''")
    End Function

    ''' <summary>
    ''' Parses with the current culture and writes the number in invariant round-trip form. For
    ''' example, "12,5" under a comma-decimal culture becomes "12.5". Text that cannot be parsed
    ''' returns Nothing, and every caller rolls back on that result.
    ''' </summary>
    Private Function SqlNumber(value As Object) As String
        Dim n As Double
        If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
        If Not Double.TryParse(value.ToString(), NumberStyles.Float, CultureInfo.CurrentCulture, n) Then Return Nothing
        Return n.ToString("R", CultureInfo.InvariantCulture)
    End Function

End Class
