''' <summary>
''' Records and reports accounting transactions. A caller sets the header properties and the
''' arrayTrans lines, then calls a save method. Most save methods begin a transaction and call
''' TransSave, which takes an id from GetNextTid, writes t_master and t_details and requires debits
''' to equal credits. They then add side rows such as vouchers, receipts, cheques, deposits, assets,
''' stock or receipt-book counts, and roll back on the first failed step. Setting old_tid turns a
''' save into an edit: the old transaction gets status 21 and its voucher or receipt number is
''' reused. Most deletions set status 91 through UpadateTmasterStatus, and most reports keep status
''' 11 rows of cmt_id.
''' </summary>
Public Class class_trans
    ''' <summary>
    ''' Id of the transaction being saved. TransSave and SaveOB overwrite it from GetNextTid, and
    ''' UpdateOb and the stock methods set it to an existing id, so the later steps of the same save
    ''' read it through t_id.
    ''' </summary>
    Private t_id_1 As Long
    Private t_type_1 As Integer
    Private t_date_1 As Date
    Private created_date_1 As Date
    Private usr_id_1 As Integer

    ''' <summary>
    ''' Journal lines for the next save. The DataTable gets its fixed schema in New and is read row
    ''' by row by TransSave, UpdateOb and SaveBankRemittance.
    ''' </summary>
    Private arryTrans_1 As New DataTable
    Private description1 As String
    ''' <summary>
    ''' A value above zero marks the save as an edit of an earlier transaction. TransSave retires
    ''' that id, SaveVoucher and CreateReceipt copy its voucher and receipt numbers, and the
    ''' receipt-collection methods undo its bookings.
    ''' </summary>
    Private old_tid_1 As Long
    ''' <summary>
    ''' Payment mode code copied into voucher_details, receipt_no and purchase_master. Several save
    ''' methods compare it with payment_mode.bank to decide whether a cheque_issued row is written,
    ''' and StockPurcahseSave skips the voucher when it is 7.
    ''' </summary>
    Private pay_mode_1 As Integer
    Private pay_ref_1 As String
    ''' <summary>
    ''' Goods table with item, type, quantity and account columns, created in New.
    ''' </summary>
    Private arryGoods_1 As New DataTable
    Private t_status_1 As Integer
    Private cheque_no_1 As Long
    Private bank_id_1 As Integer
    ''' <summary>
    ''' Interest rate that SaveOB writes into bank_fd for an opening fixed-deposit balance.
    ''' </summary>
    Private bank_int_1 As Double
    ''' <summary>
    ''' Name that SaveAssetSale writes into other_income_details.
    ''' </summary>
    Private payee_1 As String
    Public Property payee() As String
        Get
            Return payee_1
        End Get
        Set(ByVal value As String)
            payee_1 = value
        End Set
    End Property

    Public Property bank_int() As Double
        Get
            Return bank_int_1
        End Get
        Set(ByVal value As Double)
            bank_int_1 = value
        End Set
    End Property
    Public Property pay_mod() As Integer
        Get
            Return pay_mode_1
        End Get
        Set(ByVal value As Integer)
            pay_mode_1 = value
        End Set
    End Property
    Public Property cheque_no() As Long
        Get
            Return cheque_no_1
        End Get
        Set(ByVal value As Long)
            cheque_no_1 = value
        End Set
    End Property
    Public Property bank_id() As Integer
        Get
            Return bank_id_1
        End Get
        Set(ByVal value As Integer)
            bank_id_1 = value
        End Set
    End Property
    Public Property t_status() As Integer
        Get
            Return t_status_1
        End Get
        Set(ByVal value As Integer)
            t_status_1 = value
        End Set
    End Property
    Public Property pay_ref() As String
        Get
            Return pay_ref_1
        End Get
        Set(ByVal value As String)
            pay_ref_1 = value
        End Set
    End Property

    Public Property old_tid() As Long
        Get
            Return old_tid_1
        End Get
        Set(ByVal value As Long)
            old_tid_1 = value
        End Set
    End Property
    Public Property description() As String
        Get
            Return description1
        End Get
        Set(ByVal value As String)
            description1 = value
        End Set
    End Property


    Public Property t_id() As Long
        Get
            Return t_id_1
        End Get
        Set(ByVal value As Long)
            t_id_1 = value
        End Set
    End Property
    Public Property t_type() As Integer
        Get
            Return t_type_1
        End Get
        Set(ByVal value As Integer)
            t_type_1 = value
        End Set
    End Property
    Public Property t_date() As Date
        Get
            Return t_date_1
        End Get
        Set(ByVal value As Date)
            t_date_1 = value
        End Set
    End Property
    Public Property created_at() As Date
        Get
            Return created_date_1
        End Get
        Set(ByVal value As Date)
            created_date_1 = value
        End Set
    End Property

    Public Property arrayTrans() As DataTable
        Get
            Return arryTrans_1
        End Get
        Set(ByVal value As DataTable)
            arryTrans_1 = value
        End Set
    End Property

    Public Property arrayGoods() As DataTable
        Get
            Return arryGoods_1
        End Get
        Set(ByVal value As DataTable)
            arryGoods_1 = value
        End Set
    End Property

    ''' <summary>
    ''' Defines the column names and types that TransSave and UpdateOb read by name. The dr column
    ''' holds 1 for a debit line and 0 for a credit line, matching the debit flag summed in the
    ''' balance checks. Rows can be added only after construction, because the tables start without
    ''' columns.
    ''' </summary>
    Public Sub New()

        arrayTrans.Columns.Add("a_code", GetType(String))
        arrayTrans.Columns.Add("sub_code", GetType(String))
        arrayTrans.Columns.Add("amount", GetType(Double))
        arrayTrans.Columns.Add("dr", GetType(Integer))

        arrayGoods.Columns.Add("item_id", GetType(Integer))
        arrayGoods.Columns.Add("t_type", GetType(Integer))
        arrayGoods.Columns.Add("qty", GetType(Double))
        arrayGoods.Columns.Add("acc_code", GetType(String))
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a quoted SQL literal by doubling each single quote, so it's becomes
    ''' it''s. Convert.ToString turns Nothing or DBNull into an empty string, so a missing value
    ''' becomes an empty literal rather than an error.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    ''' <summary>
    ''' Numbers a new transaction in one of two ways. For t_type 1000 the id comes from a separate
    ''' range: the largest such id below 10000 plus one, or 1001 when there is none. For any other
    ''' type the id is uid's digits followed by a running counter, found from the largest t_id whose
    ''' first five characters equal uid.
    ''' </summary>
    Public Function GetNextTid() As Long
        If t_type = 1000 Then
            Dim qry As String = "select coalesce(max(t_id)+1,1001) as t_id from t_master where t_type=1000 and t_id<10000"
            GetNextTid = oDb.selectdata(qry)(0)("t_id")

        Else
            Dim qry As String
            ' The match on the first five characters assumes uid is five digits long; the counter
            ' is whatever follows those five characters in the largest matching id.
            qry = "select max(t_id) from t_master where substring((cast(t_id as varchar(100))),1,5)=" & uid & ""
            Dim tid_dt = oDb.selectdata(qry)
            Dim max As Integer
            ' With no earlier id for this user the counter restarts, so the first id is uid
            ' followed by 1. Example: uid 12345 and largest id 1234507 give Mid from position 6 =
            ' 07, so the counter is 7 and then 8, and the new id is 123458.
            If IsDBNull(tid_dt(0)(0)) Then
                max = 0
            Else
                max = CLng(Mid(tid_dt(0)(0), 6))
            End If

            tid_dt.Dispose()
            max = max + 1
            GetNextTid = CLng(uid & max)
        End If
    End Function

    'common method to save transactions

    Public Function TransSave() As Boolean
        ' Writes the t_master header and the arrayTrans lines under a new id from GetNextTid, then
        ' checks that the saved debits equal the credits. The transaction is begun first, so every
        ' failed step can call transrollback and return False. This includes the edit bookkeeping
        ' and the date check.
        oDb.transbegin()

        t_id = GetNextTid()
        ' For an edit, the old transaction gets status 21 and a trans_edit_ref row pointing to the
        ' new id, before any new rows are written.
        If old_tid > 0 Then

            If UpadateTmasterStatus(old_tid, 21) Then
            Else
                oDb.transrollback()
                Return False
            End If

            If UpdatTransEditRef(old_tid, t_id) Then
            Else
                oDb.transrollback()
                Return False
            End If
        End If

        'if temple receipt then strictly condition
        If temple_id = 12 Then

            Dim okdt As Date
            okdt = Today
            ' Under temple_id 12, a t_type 1 transaction must be dated today. The dates are
            ' compared as yyyy-MM-dd text, so the time of day is ignored.
            If t_type = 1 Then
                If Format(Today, "yyyy-MM-dd") <> Format(t_date, "yyyy-MM-dd") Then

                    oDb.transrollback()
                    MsgBox("Error In Date")
                    Return False
                End If
            End If

        End If

        ' The new header starts with t_status 11, the status the reports filter on. The
        ' description goes in as an N-prefixed literal, so non-ASCII text is kept.
        Dim qry As String = "insert into t_master (t_id,cmt_id,t_type,u_id,t_date,t_status,description) values(" & t_id & ",'" & cmt_id & "'," & t_type & "," & uid & ",'" & Format(t_date, "yyyy-MM-dd") & "',11,N'" & SqlText(description) & "')"
        If oDb.execqry(qry) < 0 Then
            msg = "Failure in t_master value"
            oDb.transrollback()
            Return False
        Else
            ' When arrayTrans has no rows, the balance check below is skipped and only the
            ' t_master row is committed.
            If arrayTrans.Rows.Count > 0 Then
                For i = 0 To arrayTrans.Rows.Count - 1
                    ' Lines with an amount of zero or less are skipped rather than saved. An
                    ' account code shorter than six characters aborts the whole save.
                    If arrayTrans(i)("amount") > 0 Then
                        If Len(arrayTrans.Rows(i)("a_code")) < 6 Then
                            oDb.transrollback()

                            MsgBox("Account code error")
                            Return False
                        End If
                        ' Each line's id is computed inside the insert as the current maximum id
                        ' in t_details plus one, starting at 1 for an empty table.
                        qry = " insert into t_details (id,t_id,a_code,sub_code,debit,amount) values((select coalesce(max(id)+1,1) from t_details)," & t_id & ",'" & SqlText(arrayTrans(i)("a_code")) & "','" & SqlText(arrayTrans(i)("sub_code")) & "'," & arrayTrans(i)("dr") & " ," & arrayTrans(i)("amount") & ")"
                        If oDb.execqry(qry) < 0 Then

                            msg = "Failure in t_details value"
                            oDb.transrollback()
                            Return False
                        End If
                    End If
                Next

                Dim chqry As String
                ' Sums debits minus credits over the lines just written for t_id. Example: one
                ' line of 500 with dr 1 and two of 250 with dr 0 give 0, and the save commits. A
                ' debit of 500 against a credit of 400 gives 100, and the save is rolled back. A
                ' null sum means no line had a positive amount.
                chqry = "select sum(case when debit=1 then amount else 0 end )-sum (case when debit=0 then amount else 0 end) as diff from t_details where t_id=" & t_id
                Dim amt = oDb.selectdata(chqry)
                If IsDBNull(amt(0)("diff")) Then
                    oDb.transrollback()
                    MsgBox("Nothing to save")
                    Return False

                ElseIf amt(0)("diff") <> 0 Then
                    oDb.transrollback()
                    MsgBox("Debit and Credit not equal")
                    Return False
                End If
            End If

            oDb.transcommit()
            Return True
        End If

    End Function

    ''' <summary>
    ''' Changes the status of transaction tid and writes a t_master_update_log row. The row records
    ''' uid, the new status as the action, and the current local time in yyyy-MM-dd h:mm:ss tt form.
    ''' TransSave calls it with 21 for edits and the delete methods call it with 91.
    ''' </summary>
    Public Function UpadateTmasterStatus(ByVal tid As Long, ByVal tstat As Integer) As Boolean

        oDb.transbegin()
        Dim qry As String
        qry = "update t_master set t_status=" & tstat & " where t_id=" & tid
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        End If

        qry = "insert into t_master_update_log (t_id,uid,action,log_time) values(" & tid & "," & uid & "," & tstat & ",'" & Format(Now, "yyyy-MM-dd h:mm:ss tt") & "')"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function
    ''' <summary>
    ''' Records the link from the edited transaction to its replacement in trans_edit_ref, so the
    ''' old and new ids can be traced from either side.
    ''' </summary>
    Public Function UpdatTransEditRef(ByVal oldtid As Long, ByVal newtid As Long) As Boolean

        oDb.transbegin()
        Dim qry As String
        qry = "insert into trans_edit_ref (old_tid,new_tid) values (" & Me.old_tid & "," & newtid & ")"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Saves an expense payment in three steps: the journal through TransSave, a cheque_issued row
    ''' when pay_mod is payment_mode.bank, and then a voucher. Returns the t_id that SaveVoucher
    ''' hands back, or 0 when any step fails and the work is rolled back.
    ''' </summary>
    Public Function SaveExpenses(ByVal ent_name As String, ByVal dt As Date) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        If pay_mod = payment_mode.bank Then
            ' Me.t_id is the id TransSave has just assigned, so the cheque is tied to the new
            ' transaction.
            If SaveChequeIssue(Me.t_id, cheque_no, bank_id) Then
            Else
                oDb.transrollback()
                Return 0
            End If
        End If

        Dim k As Long = SaveVoucher(ent_name, dt)
        If k < 1 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return k

    End Function
    ''' <summary>
    ''' Same sequence as SaveExpenses with an extra loan row linking the new transaction to ent_id.
    ''' That row's trans_type is the current t_type, whereas LoanSave writes ttype.Loan.
    ''' </summary>
    Public Function SaveLoanRepay(ByVal ent_name As String, ByVal dt As Date, ByVal ent_id As Integer) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        If pay_mod = payment_mode.bank Then
            If SaveChequeIssue(Me.t_id, cheque_no, bank_id) Then
            Else
                oDb.transrollback()
                Return 0
            End If
        End If
        Dim qry As String
        qry = "insert into loan (t_id,ent_id,trans_type)values(" & t_id & "," & ent_id & "," & t_type & " )"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        Dim k As Long = SaveVoucher(ent_name, dt)
        If k < 1 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return k

    End Function

    ''' <summary>
    ''' Writes the voucher_details row for the current t_id and returns that t_id, or 0 on failure.
    ''' On an edit the voucher year and number are copied from the old transaction, so the edited
    ''' voucher keeps its number. Otherwise the number is the next one within cmt_id and the chosen
    ''' year.
    ''' </summary>
    Public Function SaveVoucher(ByVal ent_name As String, ByVal dt As Date) As Long
        Dim vryr As String = ""
        Dim vrno As Integer = 0

        oDb.transbegin()

        Dim qrt As String

        If old_tid > 0 Then
            qrt = "select * from voucher_details where t_id=" & old_tid
            Dim re = oDb.selectdata(qrt)
            vryr = re(0)("voucher_yr")
            vrno = re(0)("voucher_no")

        Else
            ' For temple_id 12, 8, 14 and 20 the year label is the plain calendar year of dt, for
            ' example 2024. Other temple_id values use a yy-yy financial-year label from
            ' getfinyearstart and getfinyearend.
            If temple_id = 12 Then
                vryr = Format(dt, "yyyy")
            ElseIf temple_id = 8 Then
                vryr = Format(dt, "yyyy")
            ElseIf temple_id = 14 Then
                vryr = Format(dt, "yyyy")

            ElseIf temple_id = 20 Then
                vryr = Format(dt, "yyyy")

            Else

                ' Example: account start month 04 and dt 15 Feb 2024 give a start of 01/04/2023
                ' and an end of 31/03/2024, so the label is 23-24.
                Dim thnew As String = Format(getfinyearstart(dt), "yy")
                Dim thnext As String = Format(getfinyearend(dt), "yy")
                vryr = thnew & "-" & thnext

            End If

            ' Numbers restart at 1 for each pair of cmt_id and year label, because the maximum is
            ' taken only over vouchers of this cmt_id and voucher_yr.
            qrt = "select coalesce(max(voucher_no)+1,1) as vr  from voucher_details vr inner join t_master t on vr.t_id=t.t_id " & _
            " where cmt_id='" & cmt_id & "' and voucher_yr='" & vryr & "'"
            vrno = oDb.selectdata(qrt)(0)("vr")
        End If

        ' pay_mod, pay_ref and bank_id come from the properties, so the caller must set them
        ' before the save that reaches this insert.
        qrt = "insert into voucher_details (t_id,payee_name,voucher_no,voucher_yr,pay_mode,pay_ref,bank_id)" & _
       " values(" & t_id & ",N'" & SqlText(ent_name) & "'," & vrno & ",'" & vryr & "'," & pay_mod & ",'" & SqlText(pay_ref) & "'," & bank_id & ")"
        If oDb.execqry(qrt) < 0 Then
            oDb.transrollback()
            Return 0

        End If
        oDb.transcommit()
        Return t_id
    End Function
    ''' <summary>
    ''' Finds the first day of the financial year that contains currdate, using only the month of
    ''' GetAccountStartDate. If currdate's month is on or after that month, the year starts in
    ''' currdate's year; otherwise it starts in the year before. The date is built as dd/MM/yyyy
    ''' text, which CDate reads using the current culture's date order.
    ''' </summary>
    Public Function getfinyearstart(ByVal currdate As Date) As Date
        Dim dtmn As Integer = Format(currdate, "MM")
        Dim dtyr As Integer = Format(currdate, "yyyy")
        Dim fyrst As String = Format(GetAccountStartDate(), "MM")
        ' Example: with start month 04, currdate 10 Jun 2024 gives 01/04/2024, while currdate 10
        ' Feb 2024 gives 01/04/2023.
        If dtmn >= fyrst Then

            Return CDate("01/" & fyrst & "/" & dtyr & "")
        Else

            Dim di = ("01/" & fyrst & "/" & dtyr - 1 & "")

            Return CDate(di)
        End If

    End Function
    ''' <summary>
    ''' Finds the last day of the financial year containing currdate, taken as the day before the
    ''' first of the start month. Example: start month 04 gives cd 31/03. For 10 Jun 2024 the end is
    ''' then 31/03/2025, and for 10 Feb 2024 it is 31/03/2024.
    ''' </summary>
    Public Function getfinyearend(ByVal currdate As Date) As Date
        Dim dtmn As Integer = Format(currdate, "MM")
        Dim dtyr As Integer = Format(currdate, "yyyy")

        Dim fyrst As Date = GetAccountStartDate()

        Dim fmn As String = Format(fyrst, "MM")
        Dim fdt As Date = "01/" & Format(fyrst, "MM") & "/" & dtyr
        ' Subtracting one day from the first of the start month yields the previous month's last
        ' day, so month lengths and leap years are handled by DateAdd.
        Dim cd As String = Format(DateAdd(DateInterval.Day, -1, fdt), "dd/MM")

        Dim fin_end As Date
        If dtmn >= fmn Then
            fin_end = CDate(cd & "/" & dtyr + 1 & "")
        Else
            fin_end = CDate(cd & "/" & dtyr & "")
        End If
        Return CDate(Format(fin_end, "dd/MM/yyyy"))

    End Function

    ''' <summary>
    ''' Returns the highest voucher number this uid has used in cmt_id for the financial year
    ''' containing dt. The result is formatted as label / number, for example 23-24 / 57, or 23-24 /
    ''' 0 when there is none. The dt text is converted to a Date when it is passed to
    ''' getfinyearstart and getfinyearend.
    ''' </summary>
    Public Function GetLastUserVoucher(ByVal dt As String) As String

        Dim thnew As Date = getfinyearstart(dt)
        Dim thnext As Date = getfinyearend(dt)

        Dim vryr As String = Format(thnew, "yy") & "-" & Format(thnext, "yy")
        Dim qry As String = "Select max(voucher_no) as vr from voucher_details v inner join t_master t on t.t_id=v.t_id " & _
        "where voucher_yr='" & vryr & "' and cmt_id='" & cmt_id & " ' and u_id=" & uid
        Dim vr As DataTable = oDb.selectdata(qry)

        Dim vrno As Integer = 0

        If Not IsDBNull(vr(0)("vr")) Then
            vrno = Trim(vr(0)("vr"))

        Else
            vrno = 0
        End If

        Return vryr & " / " & vrno
    End Function

    ''' <summary>
    ''' Returns the balance of an account as debits minus credits, or of one sub-account when
    ''' sub_acc is not "0". It starts from the t_type 1000 lines on the latest such date up to dt,
    ''' falling back to GetAccountingYearOpening(dt). It then adds the status 11 movements of every
    ''' other type from that date on. With type "ob" the movements stop the day before dt, giving
    ''' the balance at the start of dt; any other type includes dt itself.
    ''' </summary>
    Public Function GetAccBalance(ByVal acc_code As String, ByVal sub_acc As String, ByVal dt As String, Optional ByVal type As String = "ob") As Double

        '--------find last opening balanced date

        Dim acq_cond As String = ""
        ' A sub_acc of "0" selects the whole account; any other value narrows every query below to
        ' that sub_code through acq_cond.
        If sub_acc = "0" Then

            acq_cond = " and a_code='" & SqlText(acc_code) & "'"

        Else
            acq_cond = " and a_code='" & SqlText(acc_code) & "' and sub_code='" & SqlText(sub_acc) & "'"
        End If

        ' Only status 11 rows of cmt_id count here. The latest t_type 1000 date for this account
        ' on or before dt becomes the starting date ordt.
        Dim qry As String = "select max(t_date) as t_date from t_master tm inner join t_details td on td.t_id=tm.t_id where t_status=11 and cmt_id='" & cmt_id & "' and  t_date<='" & SqlText(dt) & "' and  t_type=1000" & acq_cond
        Dim res As DataTable = oDb.selectdata(qry)
        Dim ordt As String = ""
        If res.Rows.Count > 0 Then
            If Not IsDBNull(res(0)("t_date")) Then
                ordt = Format(res(0)("t_date"), "yyyy-MM-dd")
            Else
                ordt = Format(GetAccountingYearOpening(dt), "yyyy-MM-dd")
            End If

        Else
            ordt = Format(GetAccountingYearOpening(dt), "yyyy-MM-dd")
        End If

        ' Nets the t_type 1000 lines dated ordt into an opening figure, with debits positive. The
        ' result is grouped by a_code and only the first row is read, which covers the whole
        ' figure when a single account code matches.
        Dim qry1 As String = "select sum(case when debit=1 then amount else -amount end) as amount from t_details t inner join t_master m on m.t_id=t.t_id "
        qry1 = qry1 & " where t_date='" & ordt & "' and t_type=1000 and m.t_status=11 and cmt_id='" & cmt_id & "'" & acq_cond & " group by a_code"

        Dim res1 As DataTable = oDb.selectdata(qry1)
        Dim ob As Double = 0
        If res1.Rows.Count > 0 Then
            ob = res1(0)("amount")

        Else
            ob = 0
        End If

        Dim qry2 As String
        Dim todt As String = ""
        If type = "ob" Then

            ' Example: dt 2024-05-10 with type "ob" sums the movements from ordt through
            ' 2024-05-09.
            todt = Format(DateAdd("d", -1, dt & ""), "yyyy-MM-dd")

        Else
            todt = dt
        End If
        ' Example: an opening of 500 debit, followed by a 200 debit and a 50 credit in range,
        ' gives 500 + 150 = 650. Coalesce turns an empty range into 0.
        qry2 = "select coalesce(sum(case when debit=1 then amount else 0 end ) - sum(case when debit=0 then amount else 0 end),0) as balance " & _
       " from t_details t inner join t_master on t_master.t_id=t.t_id" & _
       " where t_status=11 and cmt_id='" & cmt_id & "'" & acq_cond & " and  t_type<>1000 and t_date between '" & ordt & "' and '" & SqlText(todt) & "'"
        Dim res2 As DataTable = oDb.selectdata(qry2)
        Dim bal As Double = 0
        If res2.Rows.Count > 0 Then
            bal = res2(0)("balance")
        Else
            bal = 0
        End If

        Return (ob + bal)

    End Function

    ''' <summary>
    ''' Returns the balance of an account or sub-account up to and including dt. It nets the t_type
    ''' 1000 lines on the date from Brivaria.class_accounts.GetOBDate(dt), then adds the status 11
    ''' movements of other types from that date through dt. Unlike GetAccBalance, it does not search
    ''' for the latest opening date itself.
    ''' </summary>
    Public Function GetAccCurrentBalance(ByVal acc_code As String, ByVal sub_acc As String, ByVal dt As String) As Double


        Dim acq_cond As String = ""
        If sub_acc = "0" Then

            acq_cond = " and a_code='" & SqlText(acc_code) & "'"

        Else
            acq_cond = " and a_code='" & SqlText(acc_code) & "' and sub_code='" & SqlText(sub_acc) & "'"
        End If


        Dim oblib As New Brivaria.class_accounts
        Dim opendate As Date = oblib.GetOBDate(dt)

        Dim qry As String = "select coalesce(sum(case when debit=1 then amount else 0 end)-sum(case when debit=0 then amount else 0 end),0) as amount from t_details d " & _
        " inner join t_master t on t.t_id=d.t_id where t_type=1000 and t_date ='" & opendate & "' and cmt_id='" & cmt_id & "' " & acq_cond

        Dim res As DataTable = oDb.selectdata(qry)
        Dim ob As Double = 0
        If res.Rows.Count > 0 Then
            ob = res(0)("amount")
        Else
            ob = 0
        End If


        Dim qry2 As String = "select coalesce(sum(case when debit=1 then amount else 0 end ) - sum(case when debit=0 then amount else 0 end),0) as balance  from t_details t inner join t_master on t_master.t_id=t.t_id" & _
           " where t_status=11 and cmt_id='" & cmt_id & "'" & acq_cond & " and t_type<>1000 and t_date   between '" & opendate & "' and '" & SqlText(dt) & "'"

        Dim res2 As DataTable = oDb.selectdata(qry2)
        Dim bal As Double = 0

        If res2.Rows.Count > 0 Then
            bal = res2(0)("balance")
        Else
            bal = 0
        End If
        Return ob + bal


    End Function

    ''' <summary>
    ''' Lists every distinct voucher year label stored, across all cmt_id values.
    ''' </summary>
    Public Function GetVrYear() As DataTable
        Dim qry As String = "select distinct voucher_yr from voucher_details"
        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Returns one row per journal line of the voucher numbered vrno in year label vryr, with its
    ''' account, optional entity and optional cheque. Status 21 transactions are left out, so an
    ''' edited voucher, which keeps its number, shows only its replacement.
    ''' </summary>
    Public Function GetVoucherDetails(ByVal vrno As Integer, ByVal vryr As String) As DataTable

        Dim qry As String = "select * from voucher_details v inner join t_master t on t.t_id=v.t_id inner join t_details d on d.t_id=t.t_id " & _
        " inner join coa on coa.acc_code=d.a_code left join entities e on e.ent_id=d.sub_code " & _
        " left join cheque_issued ci on ci.t_id=t.t_id " & _
        " where voucher_no=" & vrno & " and voucher_yr='" & SqlText(vryr) & "' and  cmt_id='" & cmt_id & "' and t_status<>21"

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Lists the debit lines of vouchers in cmt_id, except status 21, ordered by t_id. condition is
    ''' appended after the where clause, so it must begin with a connective such as and.
    ''' </summary>
    Public Function GetVoucherDetailsForDisplay(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select * from voucher_details v inner join t_master t on t.t_id=v.t_id inner join t_details d on d.t_id=t.t_id " & _
        " inner join coa on coa.acc_code=d.a_code left join entities e on e.ent_id=d.sub_code " & _
        " where t_status<>21 and debit=1 and cmt_id='" & cmt_id & "' " & condition & " order by t.t_id"

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns the voucher lines of one transaction, unless it has status 21.
    ''' </summary>
    Public Function GetVoucherDetailswithtid(ByVal tid As Long) As DataTable

        Dim qry As String = "select * from voucher_details v inner join t_master t on t.t_id=v.t_id inner join t_details d on d.t_id=t.t_id " & _
        " inner join coa on coa.acc_code=d.a_code left join entities e on e.ent_id=d.sub_code " & _
        " where t.t_id=" & tid & " and t_status<>21"

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Sets the status of tid to tstat through UpadateTmasterStatus. The journal lines remain, and
    ''' reports that filter on status 11 drop them.
    ''' </summary>
    Public Function TransDelete(ByVal tid As Long, ByVal tstat As Integer) As Boolean

        oDb.transbegin()
        If UpadateTmasterStatus(tid, tstat) Then

            oDb.transcommit()
            Return True

        Else
            oDb.transrollback()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the receipts of one pay mode not yet linked to a remittance, meaning encashed_id is
    ''' null or 0. SaveBankRemittance replaces that value, and DeleteRemittance restores it.
    ''' </summary>
    Public Function GetUnadjustedReceipts(ByVal paymod As Integer) As DataTable

        Dim qry As String = "select * from receipt_no where pay_mode=" & paymod & " and (encashed_id is null or encashed_id=0)"
        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Saves a remittance journal and can mark receipt rpt_id as encashed by the new t_id. For type
    ''' "f" it also opens a bank_fd row. Returns False, with everything rolled back, if any step
    ''' fails.
    ''' </summary>
    Public Function SaveBankRemittance(ByVal bankid As Integer, ByVal acno As String, ByVal maturity As Date, ByVal type As String, Optional ByVal rpt_id As Long = 0, Optional ByVal intrate As Double = 0.0) As Boolean

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return False
        End If

        ' A positive rpt_id links a receipt. Its encashed_id becomes the new t_id, so
        ' GetUnadjustedReceipts stops listing it.
        If rpt_id > 0 Then
            Dim qry As String = "update receipt_no set encashed_id=" & t_id & " where t_id=" & rpt_id
            If oDb.execqry(qry) < 0 Then

                oDb.transrollback()
                Return False
            End If
        End If


        Dim qry2 As String = ""
        If type = "f" Then
            ' The deposit amount is taken from arrayTrans row 0, so the deposit line must come
            ' first. The new row has months 0 and encashed_id and renewal_id set to 0;
            ' FDWithdrawalSave and FDRenewalSave fill those later.
            Dim fdamt As Object = arrayTrans(0)("amount")

            qry2 = "insert into bank_fd (t_id,bank_id,ac_no,amt,months,maturity,encashed_id,renewal_id,interest) values(" & _
            "" & t_id & "," & bankid & ",'" & SqlText(acno) & "'," & fdamt & ",0,'" & Format(maturity, "yyyy-MM-dd") & "',0,0," & intrate & ")"

            If oDb.execqry(qry2) < 0 Then

                oDb.transrollback()
                Return False
            End If

        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Returns the amount of the first line of tid on account 101001, or 0 when tid has no such
    ''' line.
    ''' </summary>
    Public Function GetChequeAmount(ByVal tid As Long) As Double
        Dim qry As String = "Select amount from t_details where t_id=" & tid & " And a_code='101001'"

        Dim dt As DataTable = oDb.selectdata(qry)

        If dt.Rows.Count > 0 Then
            Return dt(0)("amount")
        Else
            Return 0
        End If


    End Function
    ''' <summary>
    ''' Returns status 11 lines of cmt_id dated from dt to dt2 inclusive, joined to vw_entities by
    ''' sub_code. A ttype of 0 means any transaction type. condition is appended as is and must
    ''' begin with a connective.
    ''' </summary>
    Public Function GetBankRemitans(ByVal dt As String, ByVal dt2 As String, Optional ByVal ttype As Integer = 0, Optional ByVal condition As String = "") As DataTable
        Dim qry As String = ""
        If ttype = 0 Then
            qry = "select * from t_master t inner join t_details d on t.t_id=d.t_id inner join vw_entities e on e.ent_id=d.sub_code " & _
                " where t_status=11 " & _
                " and t.cmt_id='" & cmt_id & "' " & _
                " and t_date between '" & SqlText(dt) & "' and '" & SqlText(dt2) & "'" & _
                condition

        Else
            qry = "select * from t_master t inner join t_details d on t.t_id=d.t_id inner join vw_entities e on e.ent_id=d.sub_code " & _
                " where t_status=11 and t_type=" & ttype & _
                " and t.cmt_id='" & cmt_id & "' " & _
                " and t_date between '" & SqlText(dt) & "' and '" & SqlText(dt2) & "'" & _
                condition
        End If

        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Aliases r.t_id as rpt_id and t.t_id as tid, so the receipt and transaction ids stay apart
    ''' when select * returns several t_id columns. The receipt and fixed-deposit joins are
    ''' optional, so their columns are null when there is no match.
    ''' </summary>
    Public Function GetRemitTransaction(ByVal tid As Long, Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select *,r.t_id as rpt_id,t.t_id as tid from t_master t inner join t_details d on t.t_id=d.t_id left join entities e on e.ent_id=d.sub_code " & _
         " left join receipt_no r on r.encashed_id=t.t_id " & _
         " left join bank_fd b on b.t_id=t.t_id " & _
         " where t.t_status=11 and t.t_id=" & tid & " " & condition

        Return oDb.selectdata(qry)
    End Function
    ''' <summary>
    ''' Undoes SaveBankRemittance's receipt link. The remittance gets status 91, and any receipt_no
    ''' rows it encashed go back to encashed_id 0, so they show again in GetUnadjustedReceipts.
    ''' </summary>
    Public Function DeleteRemittance(ByVal tid As Long) As Boolean

        oDb.transbegin()


        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        ' detach if this t_id related to receipt_no
        Dim qry As String = "update receipt_no set encashed_id=0 where encashed_id=" & tid
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Saves a hundika count from the Hundika form. It writes the journal, one hundika_collection
    ''' row per denomination with a positive count, and a receipt of type C. The receipt reuses the
    ''' number typed in tboldrpt when that box is not empty.
    ''' </summary>
    Public Function SaveHundi() As Boolean
        Dim qry As String

        oDb.transbegin()

        If TransSave() = False Then
            oDb.transrollback()
            Return False
        End If
        Dim norec As Integer = 1

        ' norec decides whether a grid row is a candidate. A numeric 0 or an empty cell is
        ' skipped, and anything else goes on to the positive-count test below.
        For j As Integer = 0 To Hundika.gvdenominations.Rows.Count - 1

            If IsNumeric(Hundika.gvdenominations.Rows(j).Cells("cnt").Value) Then
                If Hundika.gvdenominations.Rows(j).Cells("cnt").Value = 0 Then
                    norec = 0

                Else
                    norec = 1

                End If

            ElseIf Hundika.gvdenominations.Rows(j).Cells("cnt").Value = "" Then
                norec = 0

            Else
                norec = 1
            End If

            If norec > 0 Then
                If Hundika.gvdenominations.Rows(j).Cells("cnt").Value > 0 Then

                    qry = "insert into hundika_collection (t_id,hundi_id,deno_id,cnt) values(" & t_id & "," & Hundika.cmbhundi.SelectedValue & "," & _
                    " " & Hundika.gvdenominations.Rows(j).Cells("id").Value & "," & _
                    "" & Hundika.gvdenominations.Rows(j).Cells("cnt").Value & ")"

                    If oDb.execqry(qry) < 0 Then
                        oDb.transrollback()
                        Return False
                    End If
                End If
            End If

        Next

        Dim oldrpt As Integer = 0
        If Hundika.tboldrpt.Text <> "" Then
            ' Val reads leading digits, so text like 12a gives 12 and non-numeric text gives 0. A
            ' result of 0 makes CreateReceipt pick a fresh number.
            oldrpt = CInt(Val(Hundika.tboldrpt.Text))
        End If

        If CreateReceipt(t_id, "C", oldrpt) = 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' External-count variant of SaveHundi that reads the External_hundi_count form. Besides the
    ''' denomination rows, it records metal quantities in assets_from_hundika and marks the hundi as
    ''' booked with the new t_id. It then creates a C receipt. Returns the new t_id, or 0 after a
    ''' rollback.
    ''' </summary>
    Public Function SaveExternalHundi(ByVal hundiid) As Long
        Dim qry As String

        oDb.transbegin()

        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If
        Dim norec As Integer = 1

        For j As Integer = 0 To External_hundi_count.grid_col.Rows.Count - 1

            If IsNumeric(External_hundi_count.grid_col.Rows(j).Cells("cnt").Value) Then
                If External_hundi_count.grid_col.Rows(j).Cells("cnt").Value = 0 Then
                    norec = 0

                Else
                    norec = 1

                End If

            ElseIf External_hundi_count.grid_col.Rows(j).Cells("cnt").Value = "" Then
                norec = 0

            Else
                norec = 1
            End If

            If norec > 0 Then
                If External_hundi_count.grid_col.Rows(j).Cells("cnt").Value > 0 Then

                    qry = "insert into external_hundika_collection (t_id,hundi_id,deno_id,cnt) values(" & t_id & "," & _
                    External_hundi_count.cmb_col_hundi.SelectedValue & "," & _
                    " " & External_hundi_count.grid_col.Rows(j).Cells("id").Value & "," & _
                    "" & External_hundi_count.grid_col.Rows(j).Cells("cnt").Value & ")"

                    If oDb.execqry(qry) < 0 Then
                        oDb.transrollback()
                        Return 0
                    End If
                End If

                Dim asst_id As String = ""
                ' Rows with a negative id are stored as assets as well as denominations. Ids -1 to
                ' -4 map to maincode 104 to 107 in that order, and the count is written as qty
                ' with unit 'gm' and booked_id 0. Any other negative id leaves maincode empty.
                If External_hundi_count.grid_col.Rows(j).Cells("id").Value < 0 Then

                    If External_hundi_count.grid_col.Rows(j).Cells("id").Value = -1 Then
                        asst_id = "104"

                    ElseIf External_hundi_count.grid_col.Rows(j).Cells("id").Value = -2 Then
                        asst_id = "105"

                    ElseIf External_hundi_count.grid_col.Rows(j).Cells("id").Value = -3 Then
                        asst_id = "106"

                    ElseIf External_hundi_count.grid_col.Rows(j).Cells("id").Value = -4 Then
                        asst_id = "107"
                    End If

                    qry = "insert into assets_from_hundika (t_id,hundi_id,metal_id,maincode,unit,qty,booked_id) values " & _
                    " (" & t_id & "," & hundiid & ",'" & _
                    External_hundi_count.grid_col.Rows(j).Cells("id").Value & "','" & asst_id & _
                    "','gm'," & External_hundi_count.grid_col.Rows(j).Cells("cnt").Value & ",0)"

                    ' This insert must affect at least one row, whereas the collection insert
                    ' above fails only on a negative result.
                    If oDb.execqry(qry) < 1 Then
                        oDb.transrollback()
                        Return 0
                    End If

                End If

            End If

        Next

        '----------------------------8/4/2019 booked id to external hundika table------------
        If UpdateExernalHundiCollection(External_hundi_count.cmb_col_hundi.SelectedValue, t_id) = False Then
            oDb.transrollback()
            Return 0
        End If

        ' Same old-receipt rule as SaveHundi, reading txtOldrpt.
        Dim oldrpt As Integer = 0
        If External_hundi_count.txtOldrpt.Text <> "" Then
            oldrpt = CInt(Val(External_hundi_count.txtOldrpt.Text))
        End If

        If CreateReceipt(t_id, "C", oldrpt) = 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return t_id
    End Function

    ''' <summary>
    ''' Writes a receipt_no row for t_id and returns its number, or 0 after a rollback. On an edit
    ''' the number comes from old_tid's receipt; otherwise it is oldRpt when nonzero, or else the
    ''' next number for this cmt_id and r_type. The t_id parameter hides the property of the same
    ''' name, so the receipt goes to the id the caller passes.
    ''' </summary>
    Public Function CreateReceipt(ByVal t_id As Long, ByVal r_type As String, Optional ByVal oldRpt As Integer = 0) As Integer

        oDb.transbegin()
        Dim rpt As Integer = 0


        If Me.old_tid > 0 Then
            Dim qrt As String = "select * from receipt_no where t_id=" & Me.old_tid
            oldRpt = oDb.selectdata(qrt)(0)("rpt_no")

        End If


        If oldRpt = 0 Then

            ' The stored r_type is cmt_id, a dash and r_type, and numbering runs per stored
            ' r_type. Example: cmt_id A1, r_type C and a highest existing number of 41 give A1-C
            ' with number 42.
            Dim qry As String = "select coalesce(max(rpt_no)+1,1) as rpt_no from receipt_no r inner join t_master tm on tm.t_id=r.t_id " & _
            " where r_type='" & cmt_id & "-" & r_type & "' and tm.cmt_id='" & cmt_id & "'"

            rpt = oDb.selectdata(qry)(0)("rpt_no")
        Else
            rpt = oldRpt
        End If

        ' pay_mod and pay_ref are copied from the properties into the receipt row.
        Dim qry2 As String = "insert into receipt_no (t_id,rpt_no,r_type,pay_mode,pay_ref) values (" & t_id & "," & rpt & ",'" & cmt_id & "-" & r_type & "'," & pay_mod & ",'" & SqlText(pay_ref) & "')"



        If oDb.execqry(qry2) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return rpt

    End Function

    ''' <summary>
    ''' Returns the number on the first receipt_no row of tid.
    ''' </summary>
    Public Function GetReceipt(ByVal tid As Long) As Long
        Dim qrt As String = "select * from receipt_no where t_id=" & tid
        Return oDb.selectdata(qrt)(0)("rpt_no")
    End Function

    ''' <summary>
    ''' Returns the full receipt label as the stored r_type, a dash and the number, for example
    ''' A1-C-42.
    ''' </summary>
    Public Function GetReceiptNo(ByVal tid As Long) As String
        Dim qrt As String = "select * from receipt_no where t_id=" & tid
        Dim dt As DataTable = oDb.selectdata(qrt)
        Return dt(0)("r_type") + "-" + dt(0)("rpt_no").ToString

    End Function

    ''' <summary>
    ''' Returns materials with is_live 1, sorted by item_name. condition follows the where clause
    ''' and must start with and.
    ''' </summary>
    Public Function GetMaterialsDetails(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select * from offering_materials where is_live=1 " & condition & " order by item_name"
        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns status 11 other-income transactions of cmt_id with their receipt, payee row, account
    ''' and optional entity, sorted by receipt number. The t_type comes from ttype.OtherIncome.
    ''' </summary>
    Public Function GetOtherIncomeDetails(Optional ByVal cond As String = "") As DataTable

        Dim qrt As String


        qrt = "select * from t_master tm inner join t_details td on tm.t_id=td.t_id " & _
            " inner join receipt_no rn on rn.t_id=tm.t_id " & _
            " inner join other_income_details od on od.t_id=tm.t_id " & _
            " inner join  coa on coa.acc_code=a_code left join vw_entities et on et.ent_id=sub_code" & _
            " where t_type = " & ttype.OtherIncome & "  and t_status=11 and tm.cmt_id='" & cmt_id & "'" & cond & " order by rpt_no "

        Return oDb.selectdata(qrt)

    End Function

    ''' <summary>
    ''' Saves a stock purchase. It writes the journal, a purchase_master row, and one stock row per
    ''' line of the Purchase form grid through class_vazhipadu.MatTransSave under
    ''' ttype.Stock_Purchase. It adds a voucher unless pay_mod is 7. Returns the new t_id, or 0
    ''' after a rollback.
    ''' </summary>
    Public Function StockPurcahseSave(ByVal t_ent As Short, ByVal ent_name As String, ByVal invoice As String) As Long
        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim qrt As String = "insert into purchase_master(t_id,invoice_no,ent_id,ent_name,pay_mode,pay_ref) values(" & t_id & ",'" & SqlText(invoice) & "','" & t_ent & "',N'" & SqlText(ent_name) & "'," & pay_mod & ",'" & SqlText(pay_ref) & "')"

        ' The purchase_master insert must affect at least one row. t_ent is written as a quoted
        ' literal.
        If oDb.execqry(qrt) < 1 Then
            oDb.transrollback()
            Return 0
        End If

        Dim grid As New DataGridView
        grid = Purchase.grid_mat
        Dim vzlib As New class_vazhipadu

        If grid.Rows.Count > 0 Then

            For i = 0 To grid.Rows.Count - 1

                If vzlib.MatTransSave(t_id, grid.Rows(i).Cells("item_id").Value, ttype.Stock_Purchase, grid.Rows(i).Cells("qty").Value, "620001", grid.Rows(i).Cells("amt").Value) = False Then
                    oDb.transrollback()
                    Return 0
                End If
            Next
        End If

        If pay_mod <> 7 Then
            Dim vrt As Integer = SaveVoucher(ent_name, t_date)
            If vrt < 1 Then
                oDb.transrollback()
                Return 0
            End If
        End If

        oDb.transcommit()
        Return t_id

    End Function
    ''' <summary>
    ''' Returns status 11 purchase lines of cmt_id. The purchase_master name appears as supplier and
    ''' the line's entity name as ent_name. cond is appended as is.
    ''' </summary>
    Public Function GetStockPurchase(Optional ByVal cond As String = "") As DataTable

        Dim qry As String = "select tm.t_id,a_code,pay_mode ,pay_ref ,pm.ent_name  as supplier, et.ent_name as ent_name,et.ent_id,amount ,t_date ,invoice_no " & _
        " from t_master tm inner join t_details td on td.t_id=tm.t_id" & _
        " inner join purchase_master pm on pm.t_id=tm.t_id " & _
         " left join entities et on et.ent_id=sub_code where t_status=11 and cmt_id='" & cmt_id & "'" & cond

        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Returns the stock lines of one transaction with their material details.
    ''' </summary>
    Public Function GetStockTransValues(ByVal tid As Long) As DataTable
        Dim qry As String = "select * from stock_trans st inner join offering_materials om on om.item_id=st.item_id where t_id=" & tid
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Issues a temporary receipt for the external hundi whose hundi_code matches, searched among
    ''' rows whose dm has dm_status 11. It saves the journal, adds a temp_receipt with the next
    ''' number, and stores the new t_id in rpt_t_id. Returns that t_id, or 0 when the code is not
    ''' found or a step fails.
    ''' </summary>
    Public Function SaveExternalHundiTempReceipt(ByVal hundicode As String) As Long

        oDb.transbegin()

        Dim cq As String = "select hundi_id from external_hundika h inner join dm d on d.dm_id=h.dm_id where d.dm_status=11 and hundi_code='" & SqlText(hundicode) & "'"
        Dim dt As DataTable = oDb.selectdata(cq)

        If dt.Rows.Count = 0 Then
            oDb.transrollback()
            Return 0
        End If

        Dim hundiid As Object = dt(0)("hundi_id")

        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        'create temp receipt
        Dim qry As String = "insert into temp_receipt (t_id,rpt_no,org_rpt_t_id) values " & _
        "(" & t_id & ",(select coalesce(max(rpt_no),0)+1 from temp_receipt),0)"
        ' Temporary receipt numbers form a single sequence over the whole temp_receipt table,
        ' starting at 1. org_rpt_t_id starts as 0.
        If oDb.execqry(qry) < 1 Then
            oDb.transrollback()
            Return 0
        End If

        'update rpt_tid in hundi


        Dim qr As Object = "update external_hundika set rpt_t_id=" & t_id & " where hundi_id=" & hundiid
        If oDb.execqry(qr) < 1 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return t_id


    End Function

    ''' <summary>
    ''' Returns temporary receipts with their hundi and entity. The entity name and address are
    ''' joined by ' - ' and returned as ent_name.
    ''' </summary>
    Public Function GetHundiTempReceipts(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select ent_name + ' - ' + address as ent_name,* from temp_receipt tp inner join t_master tm on tm.t_id=tp.t_id" & _
               " inner join external_hundika eh on eh.rpt_t_id=tp.t_id" & _
               " inner join  entities et on et.ent_id=eh.ent_id" & _
               " where tm.t_status=11 and cmt_id='" & cmt_id & "' and  et.status=1 " & condition

        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Cancels a temporary receipt by setting status 91, then clears rpt_t_id on its hundi, but
    ''' only while booked_t_id is still 0. Once a count has booked the hundi, no row matches, the
    ''' update affects nothing, and the whole deletion is rolled back.
    ''' </summary>
    Public Function DeleteExternalHundiReceipt(ByVal tid As Long) As Boolean

        oDb.transbegin()

        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        Dim qr As String = "update external_hundika set rpt_t_id=0 where booked_t_id=0 and rpt_t_id=" & tid
        If oDb.execqry(qr) < 1 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Marks hundi hundiid as booked by transaction tid. Fails unless a row is updated.
    ''' </summary>
    Public Function UpdateExernalHundiCollection(ByVal hundiid As Long, ByVal tid As Long) As Boolean

        oDb.transbegin()
        Dim qry As String = "update external_hundika set booked_t_id=" & tid & " where  hundi_id=" & hundiid
        If oDb.execqry(qry) < 1 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()

        Return True


    End Function

    ''' <summary>
    ''' Returns booked external hundis with the credit lines of their booking transaction, limited
    ''' to entities with status 1.
    ''' </summary>
    Public Function GetBookedExternalHundis(Optional ByVal condition As String = "") As DataTable

        Dim qru As String = "select * from external_hundika eh inner join t_master tm on tm.t_id=eh.booked_t_id inner join entities et on et.ent_id=eh.ent_id " & _
              " inner join t_details td on td.t_id=tm.t_id " & _
              " where et.status=1  and t_status=11 and cmt_id='" & cmt_id & "' and debit=0 " & condition

        Return oDb.selectdata(qru)

    End Function

    ''' <summary>
    ''' Like GetBookedExternalHundis, but also joins the receipt and the per-denomination collection
    ''' rows. It therefore returns one row per combination of credit line and collection row.
    ''' </summary>
    Public Function GetBookedHundiDetails(Optional ByVal condition As String = "") As DataTable

        Dim qru As String = "select * from external_hundika eh inner join t_master tm on tm.t_id=eh.booked_t_id inner join entities et on et.ent_id=eh.ent_id " & _
              " inner join receipt_no rm on rm.t_id=booked_t_id inner join t_details td on td.t_id=tm.t_id " & _
              " inner join external_hundika_collection ec on ec.t_id=booked_t_id" & _
              " where et.status = 1 and t_status=11 and cmt_id='" & cmt_id & "' and debit=0 " & condition

        Return oDb.selectdata(qru)

    End Function
    ''' <summary>
    ''' Cancels a booking transaction and frees its hundi by resetting booked_t_id to 0. The reset
    ''' must hit at least one row, whereas DeleteExteranalHundiCount accepts zero rows.
    ''' </summary>
    Public Function DeleteExternalHundiCollection(ByVal tid As Long) As Boolean

        oDb.transbegin()

        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        Dim qr As String = "update external_hundika set booked_t_id=0 where booked_t_id=" & tid
        If oDb.execqry(qr) < 1 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function
    ''' <summary>
    ''' Returns hundi assets of status 11 transactions, joined to metals on maincode. condition is
    ''' appended after the status filter.
    ''' </summary>
    Public Function GetAssetsFromHundis(Optional ByVal condition As String = "")

        Dim qry As String = "select * from assets_from_hundika af inner join t_master tm on tm.t_id=af.t_id inner join metals m on m.id=maincode where t_status=11" & condition
        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns assets with asset_name repeated as item. condition follows the table name directly,
    ''' so it must supply its own where keyword.
    ''' </summary>
    Public Function GetAsstNames(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select asset_name as item ,* from assets " & condition

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Saves an asset purchase: journal, voucher, optional cheque, purchase_master row, and one
    ''' asset_register row per line of the Asset_purchase grid. The k returned by SaveVoucher is the
    ''' new t_id and is also passed as aquired_id, so the lines share one asset_id through
    ''' SaveAssetRegister. Returns the id from the last register row; with an empty grid the work is
    ''' committed and 0 is returned.
    ''' </summary>
    Public Function SaveAssetPurchase(ByVal ent_name As String, ByVal dt As Date, ByVal invoice As String, ByVal t_ent As Integer) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim k As Long = SaveVoucher(ent_name, dt)
        If k < 1 Then
            oDb.transrollback()
            Return 0
        End If

        If pay_mod = payment_mode.bank Then
            ' The cheque is tied to k, which equals t_id because SaveVoucher returns t_id on
            ' success.
            If SaveChequeIssue(k, cheque_no, bank_id) = False Then
                oDb.transrollback()
                Return 0
            End If
        End If

        Dim qrt As String = "insert into purchase_master(t_id,invoice_no,ent_id,ent_name,pay_mode,pay_ref) values(" & t_id & ",'" & SqlText(invoice) & "','" & t_ent & "',N'" & SqlText(ent_name) & "'," & pay_mod & ",'" & SqlText(pay_ref) & "')"

        If oDb.execqry(qrt) < 1 Then
            oDb.transrollback()
            Return 0
        End If


        Dim grid As DataGridView = Asset_purchase.grid_details
        Dim vrn As Integer = 0

        For i = 0 To grid.Rows.Count - 1

            ' sub_acc fills both acc_code and asset_code, and each line is written with dr 1.
            vrn = SaveAssetRegister(k, grid.Rows(i).Cells("sub_acc").Value, grid.Rows(i).Cells("sub_acc").Value, _
            grid.Rows(i).Cells("item").Value, "purchase", grid.Rows(i).Cells("unit").Value, _
            grid.Rows(i).Cells("qty").Value, grid.Rows(i).Cells("amount").Value, _
            1, k)

            If vrn < 1 Then
                oDb.transrollback()
                Return 0
            End If

        Next

        oDb.transcommit()
        Return vrn

    End Function

    ''' <summary>
    ''' Adds one asset_register row for tid and returns tid, or 0 after a rollback. capitalised_id
    ''' is tid when t_type is 22, and 0 otherwise. The asset_id is copied from the dr 1 row of
    ''' transaction aquired_id when one exists, so sales and later lines of the same purchase join
    ''' that asset. Otherwise it is one more than the largest asset_id in the table.
    ''' </summary>
    Public Function SaveAssetRegister(ByVal tid As Long, ByVal acc_code As String, ByVal asset_code As String, ByVal item As String, _
                                      ByVal mode As String, ByVal unit As String, ByVal qty As Double, ByVal value As Double, _
                                      dr As Integer, Optional ByVal aquired_id As Long = 0) As Long
        oDb.transbegin()


        Dim cap_id As Integer = 0
        Dim asst_id As Integer = 0

        If t_type = 22 Then
            cap_id = tid
        End If

        If aquired_id > 0 Then

            Dim qry As String = "select asset_id from asset_register where t_id=" & aquired_id & " and dr=1"
            Dim dt As DataTable = oDb.selectdata(qry)

            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt(0)("asset_id")) Then
                    asst_id = dt(0)("asset_id")
                End If
            End If

        End If

        If asst_id = 0 Then
            Dim cmd As String = "select coalesce(max(asset_id),0)+1  as asset_id from asset_register"
            asst_id = oDb.selectdata(cmd)(0)("asset_id")
        End If


        ' qty and value are written as given. A sale passes them negated, so the sums in
        ' GetAssetItemsForSale go down by the amount sold.
        Dim qrt As String = "insert into asset_register (t_id,asset_id,acc_code,asset_code,aquired_mod,item,unit,qty,value,capitalised_id,dr,aquired_id) " & _
        " values(" & tid & "," & asst_id & ",'" & SqlText(acc_code) & "','" & SqlText(asset_code) & "','" & SqlText(mode) & "',N'" & SqlText(item) & "', " & _
        " '" & SqlText(unit) & "'," & qty & "," & value & " ," & cap_id & "," & dr & "," & aquired_id & ")"
        If oDb.execqry(qrt) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return tid
    End Function
    ''' <summary>
    ''' Returns one row per status 11 asset purchase of cmt_id, with the total register value and
    ''' the voucher and invoice details. condition is placed before the group by.
    ''' </summary>
    Public Function GetAssetVouchers(Optional ByVal condition As String = "") As DataTable

        Dim qry As String

        qry = "Select tm.t_id, sum(am.value) As value, tm.t_date ,payee_name ,voucher_yr,voucher_no,invoice_no" & _
              " from asset_register am inner join t_master tm  On am.t_id=tm.t_id inner join voucher_details vr On vr.t_id=tm.t_id " & _
        " inner join purchase_master pm On pm.t_id=tm.t_id " & _
        " where tm.t_status=11 And cmt_id='" & cmt_id & "' " & condition & " group by tm.t_id,t_date,voucher_yr ,voucher_no ,payee_name ,invoice_no "

        Return oDb.selectdata(qry)


    End Function
    ''' <summary>
    ''' Returns asset register rows with the credit lines, voucher, purchase and account of their
    ''' transaction. am.acc_code is aliased as ac_code because the coa join brings a second acc_code
    ''' column.
    ''' </summary>
    Public Function GetAsstetPurchase(Optional ByVal con As String = "") As DataTable

        Dim qry As String = "select am.acc_code as ac_code ,* from asset_register am inner join t_master tm on am.t_id=tm.t_id " & _
         " inner join t_details td on td.t_id=tm.t_id  " & _
         " inner join voucher_details vr on vr.t_id=tm.t_id " & _
         " inner join purchase_master pm on pm.t_id=tm.t_id " & _
         " inner join coa on coa.acc_code=  am.acc_code" & _
         " where tm.t_status=11 and debit=0  " & con
        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Saves donated assets. It writes the journal, one asset_register row per DonationAssets grid
    ''' line with value 0, dr 1 and aquired_id set to the new id, and a donations row. The donor
    ''' name comes from the form's combo text and the mode from md. It then creates a D receipt and
    ''' returns the new t_id, or 0 after a rollback.
    ''' </summary>
    Public Function TransAssetDonationSave(ByVal md As String, ByVal ent_id As Integer) As Long

        oDb.transbegin()

        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        ' tid keeps the id that TransSave assigned, so the register, donation and receipt rows all
        ' refer to it.
        Dim tid As Long = Me.t_id

        Dim grid As DataGridView = DonationAssets.grid_don_asset

        For i = 0 To grid.Rows.Count - 1


            If SaveAssetRegister(tid, grid.Rows(i).Cells("acc_code").Value, grid.Rows(i).Cells("sub_acc").Value, _
                                 grid.Rows(i).Cells("item").Value, "Donation", grid.Rows(i).Cells("unit").Value, _
                                 grid.Rows(i).Cells("qty").Value, 0, 1, tid) = 0 Then

                oDb.transrollback()
                Return 0

            End If

        Next


        Dim qry As String
        qry = "insert into donations (t_id,ent_name,mode,ent_id) values (" & t_id & ",N'" & SqlText(DonationAssets.cmb_don_name.Text) & "','" & md & "'," & ent_id & ")"
        If oDb.execqry(qry) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        If CreateReceipt(tid, "D") = 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return tid

    End Function

    ''' <summary>
    ''' Returns donated asset rows of t_type 7, status 11 and cmt_id, with their receipt, account
    ''' and donor. The donor comes only from entities whose dm has dm_status 11, so any other donor
    ''' shows null entity columns.
    ''' </summary>
    Public Function GetAssetDonations(Optional ByVal condition As String = "") As DataTable

        Dim qry As String

        qry = "select tm.t_id,rpt_no,t_date, ar.unit,et.ent_name,main_name,item,qty ,acc_name,asset_id,ar.acc_code,asset_code ,value, " & _
        " capitalised_id ,t_type ,parent_code,main_code,pay_mode,removal_id,et.* from  asset_register ar inner join t_master  tm on tm.t_id=ar.t_id" & _
        " inner join coa on coa.acc_code = ar.acc_code " & _
        " inner join receipt_no rm on rm.t_id=tm.t_id" & _
        " inner join donations dn on dn.t_id=tm.t_id" & _
        " left join  (select e.* from entities e inner join dm on dm.dm_id=e.dm_id " & _
        " where dm.dm_status=11) et   on et.ent_id= dn.ent_id " & _
        " where t_type = 7 And t_status = 11 and cmt_id='" & cmt_id & "' " & condition

        Return oDb.selectdata(qry)


    End Function

    ''' <summary>
    ''' Saves or rewrites an opening-balance transaction. With tid below 1, the lines go in through
    ''' TransSave and nothing else is done. With an existing tid, the lines for the account in
    ''' arrayTrans row 0 are replaced by all arrayTrans rows. The 499001 balancing line is then
    ''' rebuilt so the transaction nets to zero.
    ''' </summary>
    Public Function UpdateOb(ByVal tid As Long) As Boolean
        oDb.transbegin()

        If tid < 1 Then
            If TransSave() = False Then
                oDb.transrollback()
                Return False
            End If
        End If

        If tid > 0 Then

            ' Only lines whose a_code matches arrayTrans row 0 are removed. Rows in arrayTrans
            ' with other a_code values are added without removing any older lines.
            Dim cqry As Object = "delete from t_details where t_id=" & tid & " and a_code='" & SqlText(arrayTrans(0)("a_code")) & "'"
            If oDb.execqry(cqry) < 0 Then
                oDb.transrollback()
                Return False
            End If

            If arrayTrans.Rows.Count > 0 Then

                For i = 0 To arrayTrans.Rows.Count - 1

                    Dim qry As Object = " insert into t_details (id,t_id,a_code,sub_code,debit,amount) values((select coalesce(max(id)+1,1) from t_details)," & tid & ",'" & SqlText(arrayTrans(i)("a_code")) & "','" & SqlText(arrayTrans(i)("sub_code")) & "'," & arrayTrans(i)("dr") & " ," & arrayTrans(i)("amount") & ")"

                    If oDb.execqry(qry) < 0 Then


                        msg = "Failure in t_details value"
                        oDb.transrollback()
                        Return False
                    End If

                Next

            End If

            t_id = tid

            ' The old balancing line is dropped before the net is measured, so it does not count
            ' toward the new one.
            Dim lqry As Object = "delete from t_details where t_id=" & t_id & " and a_code='499001'"
            If oDb.execqry(lqry) < 0 Then
                oDb.transrollback()
                Return False
            End If

            Dim qry1 As Object

            Dim lqry2 = "select sum(case when debit=1 then amount else 0 end)- sum(case when debit=0 then amount else 0 end) as balance from t_details where t_id=" & t_id
            Dim dt As DataTable = oDb.selectdata(lqry2)
            If dt.Rows.Count = 0 Then
                oDb.transrollback()
                Return False
            End If

            Dim amt As Object = dt(0)("balance")
            Dim dr As Integer = 0
            ' The balancing line takes the side opposite the net. Example: debits of 800 and
            ' credits of 300 give 500, written as a credit of 500 (dr 0). Debits of 200 and
            ' credits of 700 give -500, written as a debit of 500 (dr 1). A zero net writes a
            ' credit line of 0.
            If amt < 0 Then
                dr = 1
                amt = amt * (-1)
            End If
            qry1 = " insert into t_details (id,t_id,a_code,sub_code,debit,amount) values((select coalesce(max(id)+1,1) from t_details)," & t_id & ",'499001','0'," & dr & "," & amt & ")"

            If oDb.execqry(qry1) < 0 Then

                oDb.transrollback()
                Return False
            End If
        End If

        oDb.transcommit()
        Return True


    End Function

    ''' <summary>
    ''' Saves one opening balance for acc_code and acc_sub_code as a new transaction. The id comes
    ''' from GetNextTid, the description is Opening balance, and t_type comes from the property. A
    ''' 499001 line then balances it. Account 102002 also gets a bank_fd row, and codes in the
    ''' form's asset range get an asset_register row, both filled from the Ob_setup_Subaccounts
    ''' form.
    ''' </summary>
    Public Function SaveOB(ByVal tid As Long, ByVal acc_code As Integer, ByVal acc_sub_code As Integer, ByVal amt As Double, dr As Integer) As Boolean

        oDb.transbegin()
        Dim qr As String = ""


        t_id = GetNextTid()

        qr = "insert into t_master (t_id,cmt_id,t_type,u_id,t_date,t_status,description) values(" & t_id & ",'" & cmt_id & "'," & t_type & "," & uid & ",'" & Format(t_date, "yyyy-MM-dd") & "',11,'Opening balance')"
        If oDb.execqry(qr) < 0 Then
            msg = "Failure in t_master value"
            oDb.transrollback()
            Return False
        End If
        ' Looks for an existing line with the same account and sub-account under t_id. If one is
        ' found, its amount is updated rather than a second line being added.
        Dim chquery As String = "select * from t_details where t_id=" & t_id & " and a_code= " & acc_code & " and sub_code=" & acc_sub_code

        If oDb.selectdata(chquery).Rows.Count = 0 Then

            Dim qq As String
            qq = "insert into t_details (id,t_id,a_code,sub_code,debit,amount) values(" & _
            "(select coalesce(max(id)+1,1) from t_details)," & t_id & "," & acc_code & ", " & _
            acc_sub_code & " ," & dr & "," & amt & " ) "

            If oDb.execqry(qq) < 0 Then
                msg = "Failure in t_details value"
                oDb.transrollback()
                Return False
            End If

        Else
            Dim uptq As String = " Update t_details set amount=" & amt & " where t_id=" & t_id & " and a_code= " & acc_code & " and sub_code=" & acc_sub_code
            If oDb.execqry(uptq) < 0 Then
                msg = "Failure in t_details value"
                oDb.transrollback()
                Return False
            End If
        End If


        Dim qry As String


        qry = " delete from t_details where t_id=" & t_id & " and a_code= 499001 "

        If oDb.execqry(qry) < 0 Then
            msg = "Failure in t_details value"
            oDb.transrollback()
            Return False
        End If

        Dim qry1 As String

        qry1 = " select sum(case when debit=1 then amount else 0 end )-sum (case when debit=0 then amount else 0 end) as bal from t_details where t_id=" & t_id
        Dim amt_dt As DataTable = oDb.selectdata(qry1)
        Dim amt1 As Object = amt_dt(0)("bal")

        ' Unlike UpdateOb, a zero net adds no balancing line. Example: a debit of 1000 gives bal
        ' 1000, so 499001 gets a credit of 1000. A credit of 1000 gives -1000, so it gets a debit
        ' of 1000.
        If amt1 > 0 Then
            dr = 0
        ElseIf amt1 < 0 Then
            dr = 1
            amt1 = amt1 * (-1)
        End If

        If amt1 <> 0 Then
            qry1 = "insert into t_details(id,t_id,a_code,sub_code,debit,amount) values ((select max(id)+1 from t_details)," & t_id & ",  499001 ," & _
           " 0, " & dr & "," & amt1 & " ) "

            If oDb.execqry(qry1) < 0 Then
                msg = "Failure in t_details value"
                oDb.transrollback()
                Return False
            End If
        End If

        '-----------------------------Bank Fd details---------------------------------

        If acc_code = 102002 Then

            ' The sub-account is used as bank_id and the opening amount as the deposit. The
            ' account number, maturity date and bank_int come from the setup form.
            Dim iq As String = "insert into bank_fd (t_id,bank_id,ac_no,amt,months,maturity,encashed_id,renewal_id,interest) values(" & _
            "" & t_id & "," & acc_sub_code & ", '" & SqlText(Ob_setup_Subaccounts.txt_bankac.Text) & "'," & amt & ",0,'" & Format(Ob_setup_Subaccounts.dt_mature.Value, "yyyy-MM-dd") & "',0,0," & bank_int & " )"
            If oDb.execqry(iq) < 0 Then
                oDb.transrollback()
                Return False
            End If


        End If

        ' The first three characters of the form's account label are compared as text and must lie
        ' strictly between 111 and 130. For example, 112 to 129 pass, while 111 and 130 do not.
        If Mid(Ob_setup_Subaccounts.lbl_acc_code.Text, 1, 3) > "111" And Mid(Ob_setup_Subaccounts.lbl_acc_code.Text, 1, 3) < "130" Then

            Dim ast_code As Object = Ob_setup_Subaccounts.cmb_asstet.SelectedValue
            Dim unit As String = Ob_setup_Subaccounts.txt_unit.Text
            Dim item As String = Ob_setup_Subaccounts.txt_item.Text
            Dim qty As String = Ob_setup_Subaccounts.txt_qty.Text
            Dim ac As Integer = 0

            ' capitalised_id is the new t_id only for a positive amount, and aquired_id is the new
            ' t_id.
            If amt > 0 Then
                ac = t_id
            Else
                ac = 0
            End If

            Dim qru As Object = "insert into asset_register(t_id,asset_id,acc_code,asset_code,aquired_mod,item,unit,qty," & vbCrLf & _
            "        value,capitalised_id,aquired_id) values(" & t_id & "," & ast_code & "," & acc_code & "," & acc_code & "," & vbCrLf & _
            "        'Opening Balance','" & SqlText(item) & "','" & SqlText(unit) & "'," & vbCrLf & _
            "        @p0," & amt & "," & ac & "," & t_id & ")"

            ' qty is passed to execqry as the value for @p0, not spliced into the SQL text.
            If oDb.execqry(qru, qty) < 0 Then
                oDb.transrollback()
                Return False
            End If
        End If

        '-----------------------------------------------------------------------------
        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Removes one account's line from opening-balance transaction t_id, plus its bank_fd row for
    ''' account 102002. It then rebuilds the 499001 balancing line the same way SaveOB does. When
    ''' the remaining lines net to zero, including when none remain, no balancing line is written.
    ''' </summary>
    Public Function ObDelete(ByVal t_id As Long, ByVal acc_code As Integer, ByVal acc_sub_code As Integer, Optional ByVal fd_no As String = "") As Boolean
        oDb.transbegin()

        Dim qry As String

        qry = " delete from t_details where a_code=" & acc_code & " and sub_code=" & acc_sub_code & " and t_id= " & t_id & ""

        If oDb.execqry(qry) < 0 Then
            msg = "Failure "
            oDb.transrollback()
            Return False
        End If

        If acc_code = "102002" Then
            Dim hj As String = "delete from bank_fd where t_id=" & t_id & "  and bank_id='" & acc_sub_code & "'"

            If oDb.execqry(hj) < 0 Then
                msg = "Failure "
                oDb.transrollback()
                Return False
            End If
        End If


        Dim qry1 As String

        qry1 = " delete from t_details where t_id=" & t_id & " and a_code= 499001 "

        If oDb.execqry(qry1) < 0 Then
            msg = "Failure in t_details value"
            oDb.transrollback()
            Return False
        End If

        Dim qry2 As String

        qry2 = " select coalesce(sum(case when debit=1 then amount else 0 end )-sum (case when debit=0 then amount else 0 end),0) as bal from t_details where t_id=" & t_id
        Dim amt1 As Object = oDb.selectdata(qry2)(0)("bal")
        Dim dr As Integer = 0

        If amt1 > 0 Then
            dr = 0
        ElseIf amt1 < 0 Then
            dr = 1
            amt1 = amt1 * (-1)
        End If

        If amt1 <> 0 Then
            qry1 = "insert into t_details(id,t_id,a_code,sub_code,debit,amount) values ((select max(id)+1 from t_details)," & t_id & ",  499001 ," & _
           " 0, " & dr & "," & amt1 & " ) "

            If oDb.execqry(qry1) < 0 Then
                msg = "Failure in t_details value"
                oDb.transrollback()
                Return False
            End If
        End If

        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Overload that returns the register, donation and receipt rows of one status 11 transaction.
    ''' The donor id and name come from entities whose dm has dm_status 11.
    ''' </summary>
    Public Function GetAssetDonations(ByVal tid As Long) As DataTable

        Dim qru As String

        qru = "select * from asset_register  ar inner join t_master tm on tm.t_id=ar.t_id  " & _
        " inner join donations dn on dn.t_id=tm.t_id " & _
        " inner join receipt_no rt on rt.t_id=tm.t_id " & _
        " left join (select entities.ent_id,ent_name from entities inner join dm on dm.dm_id=entities.dm_id" & _
        " where dm.dm_status =11) as et  on et.ent_id =dn.ent_id" & _
        " where t_status = 11 And ar.t_id =" & tid

        Return oDb.selectdata(qru)

    End Function

    ''' <summary>
    ''' Lists each material whose dm has dm_status 11, with the stock on hand before the issue of
    ''' day dt and the quantity issued that day. stock is receipts (t_type 2, 20, 1000) minus issues
    ''' (t_type 9) from the account start through dt, with dt's own issue added back. issue_id is
    ''' that day's issue t_id, or -1 when there is none.
    ''' </summary>
    Public Function GetStockDetailsForIssue(ByVal dt As Date) As DataTable

        Dim fsdt As Date = GetAccountStartDate()
        Dim todt As Date = dt

        Dim qrt As String

        'Issue to month along with current month 11/10/2019
        qrt = "select  t1.item_id,t1.item_name,t1.unit,t2.stock+(case when t3.issue is not null then t3.issue else 0 end) as stock  ," & _
        "  case when t3.issue is not null then t3.issue else 0 end as issue,case when t3.t_id is null then -1 else t3.t_id end as issue_id " & _
        " from (select item_id,item_name,unit from offering_materials  om  inner join dm on dm.dm_id =om.dm_id" & _
        "  where dm_status=11) t1  Left Join " & _
        " (select item_id,sum(case when st.t_type in(2,20,1000) then qty else 0 end) - sum(case when st.t_type in(9) then qty else 0 end)  stock  from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
        " where t_status =11 and t_date between '" & Format(fsdt, "yyyy-MM-dd") & "' and  '" & Format(todt, "yyyy-MM-dd") & "'" & _
        " group by item_id)t2 on t1.item_id =t2.item_id  Left Join " & _
        " (select item_id,sum(qty) as issue,st2.t_id from stock_trans  st2 inner join t_master tm2 on tm2.t_id=st2.t_id" & _
        " where st2.t_type=9 and t_status=11  and tm2.t_date='" & Format(dt, "yyyy-MM-dd") & "' group by st2.t_id,item_id)t3 on t1.item_id =t3.item_id "

        ' Example: 50 received, 10 issued earlier and 5 issued on dt give a t2 stock of 35. Adding
        ' back the 5 gives stock 40 and issue 5.
        Return oDb.selectdata(qrt)

    End Function
    ''' <summary>
    ''' Saves a withdrawal journal and its cheque_issued row. The cheque_no and bank_id parameters
    ''' hide the properties of the same names, so the cheque details come from the arguments.
    ''' </summary>
    Public Function SaveBankWithdrawal(ByVal cheque_no As String, ByVal bank_id As Integer) As Boolean
        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return False
        End If

        If SaveChequeIssue(t_id, cheque_no, bank_id) = False Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Writes one cheque_issued row linking t_id to a bank and cheque number. The parameters hide
    ''' the class's t_id, cheque_no and bank_id properties.
    ''' </summary>
    Public Function SaveChequeIssue(ByVal t_id As Long, ByVal cheque_no As String, ByVal bank_id As Integer) As Boolean

        oDb.transbegin()

        Dim qrt As String = "insert into cheque_issued (t_id,bank_id,cheque_no) values (" & t_id & "," & bank_id & ",'" & SqlText(cheque_no) & "')"

        If oDb.execqry(qrt) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Suggests the next cheque number for bank_id. It looks at the status 11 cheques of this bank
    ''' and cmt_id issued on the most recent date any of them was issued, and adds one to the
    ''' largest number. It returns 1 when there is none. Example: cheques 231 and 232 on the latest
    ''' date give 233.
    ''' </summary>
    Public Function GetChequeNO(ByVal bank_id As Integer) As Integer

        Dim qry As String = "select coalesce(max(cheque_no),0)+1 as cheque_no from cheque_issued c inner join t_master t on t.t_id=c.t_id " & _
        " where t_date=(select max(t_date) from t_master inner join cheque_issued on t_master .t_id =cheque_issued .t_id" & _
        " where t_status=11  and bank_id= " & bank_id & " and cmt_id='" & cmt_id & "') and t_status=11 and bank_id=" & bank_id & " and cmt_id='" & cmt_id & "'"

        Return oDb.selectdata(qry)(0)("cheque_no")

    End Function

    ''' <summary>
    ''' Sets status 91 on the withdrawal. Its cheque_issued row stays, and the status 11 filter in
    ''' GetChequeNO excludes it.
    ''' </summary>
    Public Function DeleteWithdrawal(ByVal tid As Long) As Boolean

        oDb.transbegin()

        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Returns the unit of the first asset with main_code code, or an empty string when none
    ''' matches.
    ''' </summary>
    Public Function GetAssetUnits(ByVal code As Integer) As String
        Dim qq As String = "select * from assets where  main_code=" & code
        Dim dt As DataTable = oDb.selectdata(qq)
        Dim unit As String = ""

        If dt.Rows.Count > 0 Then
            unit = dt(0)("unit")

        End If

        Return unit
    End Function

    ''' <summary>
    ''' Saves a transfer to another cmt_id: the journal, a fund_transfer row naming the target
    ''' cmtid, and a voucher. Returns the voucher's t_id, or 0 after a rollback.
    ''' </summary>
    Public Function SaveTransferOut(ByVal ent_name As String, ByVal cmtid As String, ByVal dt As Date) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim insInter As String = "insert into fund_transfer (t_id,to_cmt) values(" & t_id & ",'" & SqlText(cmtid) & "')"

        If oDb.execqry(insInter) < 0 Then

            oDb.transrollback()
            Return 0
        End If

        Dim vr_id As Long = SaveVoucher(ent_name, dt)
        If vr_id < 1 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return vr_id

    End Function

    ''' <summary>
    ''' Cancels an external hundi count and resets booked_t_id on its hundi. Unlike
    ''' DeleteExternalHundiCollection, it succeeds even if no hundi row referenced tid.
    ''' </summary>
    Public Function DeleteExteranalHundiCount(ByVal tid As Long) As Boolean
        oDb.transbegin()

        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        Dim qrt As String = "Update external_hundika set booked_t_id=0 where booked_t_id=" & tid
        If oDb.execqry(qrt) < 0 Then
            oDb.transrollback()
            Return False
        End If
        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Returns receipt leaves still open for booking: issue and collection rows with status 1 and
    ''' booked_id 0, dm_status 11, and dm.cmt_id 'C2'. condition is appended as is.
    ''' </summary>
    Public Function GetOpenReceipts(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select * from receipt_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join " & _
            " receipt_collection_reg rc on rc.book_id =ri.book_id inner join receipt_book_reg rg on rg.dm_id =rc.book_id " & _
            "  where dm.dm_status =11 and dm.cmt_id ='C2' and ri.status =1 and rc.status =1 and booked_id =0 " & _
            condition


        Return oDb.selectdata(qry)


    End Function
    ''' <summary>
    ''' Coupon counterpart of GetOpenReceipts, applying the same filters to the coupon registers.
    ''' </summary>
    Public Function GetOpenCoupons(Optional ByVal condition As String = "") As DataTable

        Dim qry As String = "select * from coupon_book_issue_reg ri inner join dm on dm.dm_id=ri.dm_id inner join " & _
           " coupon_collection_reg rc on rc.book_id =ri.book_id inner join coupon_reg rg on rg.dm_id =rc.book_id " & _
           "  where dm.dm_status =11 and dm.cmt_id ='C2' and ri.status =1 and rc.status =1 and booked_id =0 " & _
           condition


        Return oDb.selectdata(qry)


    End Function
    ''' <summary>
    ''' Books the collected receipt leaves in the receipt_collection_reg grid to a new transaction
    ''' for collector entid, and updates the counters in the issue and book registers. On an edit,
    ''' the old booking is undone first. Returns the new t_id, or 0 when the grid is empty or any
    ''' step fails; a False return becomes 0 because the function returns Long.
    ''' </summary>
    Public Function ReceeiptCollectionSave(ByVal entid As Integer) As Long

        Dim grid As DataGridView = receipt_collection_reg.grid_rpt
        If grid.Rows.Count = 0 Then
            Return False
        End If

        oDb.transbegin()
        If Me.old_tid > 0 Then

            'Adjust exisited refrences to zero and clear dta in reciept collection reg

            Dim rq As String = "select count(rpt_no) as rpt_count,book_issued_id,book_id from receipt_collection_reg rc inner join dm on dm.dm_id=rc.book_issued_id " & _
            " where dm_status=11 and booked_id=" & old_tid & " group by book_id,book_issued_id"

            ' Counts the leaves that the old transaction booked, per book and issue. Subtracting
            ' them from issued_count and resetting those leaves lets the new save count them again
            ' without doubling.
            Dim rp As DataTable = oDb.selectdata(rq)
            If rp.Rows.Count = 0 Then
                oDb.transrollback()
                Return False
            End If

            For i = 0 To rp.Rows.Count - 1

                Dim qrt As Object = "update receipt_book_issue_reg set status=1,issued_count= (issued_count- " & rp(i)("rpt_count") & ") where book_id=" & rp(i)("book_id") & " " & _
                " and dm_id=" & rp(i)("book_issued_id")

                If oDb.execqry(qrt) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            Next

            ' Resets every leaf booked by old_tid to an unbooked state with no payee, amount,
            ' purpose or issue link.
            Dim rtq As String = "update receipt_collection_reg set collected_by=0,payee=Null, amount=0,status=1, booked_id=0,purpose='', book_issued_id=0 where booked_id=" & old_tid
            If oDb.execqry(rtq) < 0 Then
                oDb.transrollback()
                Return False
            End If
        End If

        If TransSave() = False Then
            oDb.transrollback()
            Return False
        End If


        ' save new collection values 
        For j = 0 To grid.Rows.Count - 1

            ' Only rows whose amt is numeric are booked; the other grid rows are left unchanged in
            ' the register.
            If IsNumeric(grid.Rows(j).Cells("amt").Value) Then

                Dim qr As Object = "update receipt_collection_reg set collected_by=" & entid & ",payee=N'" & SqlText(grid.Rows(j).Cells("payee").Value) & "'," & _
                " amount=" & grid.Rows(j).Cells("amt").Value & " ,status=" & Rpt_book_status.Issued & ", booked_id=" & t_id & " ," & _
                " book_issued_id=" & grid.Rows(j).Cells("dm_id").Value & ",purpose=N'" & SqlText(grid.Rows(j).Cells("purp").Value) & "' where " & _
                " book_id=" & grid.Rows(j).Cells("book_id").Value & " and " & _
                " rpt_no=" & grid.Rows(j).Cells("rpt_no").Value & ""

                If oDb.execqry(qr) < 0 Then
                    oDb.transrollback()
                    Return False

                End If
            End If

        Next

        'new save process - update book_issue_reg

        Dim rq2 As String = "select count(rpt_no) as rpt_count,book_issued_id,book_id from receipt_collection_reg rc inner join dm on dm.dm_id=rc.book_issued_id " & _
           " where dm_status=11 and booked_id=" & t_id & " group by book_id,book_issued_id"

        ' Recounts what the new transaction booked, per book and issue, and adds it to
        ' issued_count. Example: an issue of 25 leaves with issued_count 20 that books 5 more
        ' reaches 25, and is set to NotAvailable below.
        Dim rp2 As DataTable = oDb.selectdata(rq2)
        If rp2.Rows.Count = 0 Then
            oDb.transrollback()
            Return False
        End If


        For i = 0 To rp2.Rows.Count - 1

            'add issued_count from reciept collection reg to receipt book issue reg 
            Dim qru As Object = "update receipt_book_issue_reg set issued_count= (issued_count+ " & rp2(i)("rpt_count") & ") where book_id=" & rp2(i)("book_id") & " " & _
            " and dm_id=" & rp2(i)("book_issued_id") & ""
            If oDb.execqry(qru) < 0 Then
                oDb.transrollback()
                Return False
            End If

            'then update rpt_used count on book reg
            Dim qrt As Object = "update receipt_book_reg set rpt_used=(select count(rpt_no) from receipt_collection_reg where booked_id>0 and book_id=" & rp2(i)("book_id") & " )" & _
            " where dm_id=" & rp2(i)("book_id")

            If oDb.execqry(qrt) < 0 Then
                oDb.transrollback()
                Return False
            End If

            'set status to non available in book reg - all rpts used
            Dim qrt1 As Object = "update receipt_book_reg  set status=" & Rpt_book_status.NotAvailable & "  where rpt_count =rpt_used  and dm_id=" & rp2(i)("book_id")


            If oDb.execqry(qrt1) < 0 Then
                oDb.transrollback()
                Return False
            End If

            'issued rcts used reached max. change status to  not available

            Dim qrt2 As Object = "update receipt_book_issue_reg set status=" & Rpt_book_status.NotAvailable & " where rpt_count=issued_count and dm_id=" & rp2(i)("book_issued_id")
            If oDb.execqry(qrt2) < 0 Then
                oDb.transrollback()
                Return False
            End If

        Next

        oDb.transcommit()
        Return t_id

    End Function

    ''' <summary>
    ''' Reverses the booking of old_tid the same way ReceeiptCollectionSave does before an edit,
    ''' then sets old_tid's status to 91. When old_tid is 0, nothing is changed and True is
    ''' returned.
    ''' </summary>
    Public Function DeleteReceiptCollection() As Boolean
        oDb.transbegin()
        If Me.old_tid > 0 Then

            'Adjust exisited refrences to zero and clear dta in reciept collection reg

            Dim rq As String = "select count(rpt_no) as rpt_count,book_issued_id,book_id from receipt_collection_reg rc inner join dm on dm.dm_id=rc.book_issued_id " & _
            " where dm_status=11 and booked_id=" & old_tid & " group by book_id,book_issued_id"

            Dim rp As DataTable = oDb.selectdata(rq)
            If rp.Rows.Count = 0 Then
                oDb.transrollback()
                Return False
            End If

            For i = 0 To rp.Rows.Count - 1

                Dim qrt As Object = "update receipt_book_issue_reg set issued_count= (issued_count- " & rp(i)("rpt_count") & ") where book_id=" & rp(i)("book_id") & " " & _
                " and dm_id=" & rp(i)("book_issued_id")

                If oDb.execqry(qrt) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            Next

            Dim rtq As String = "update receipt_collection_reg set collected_by=0,payee=Null, amount=0,status=1, booked_id=0, book_issued_id=0 where booked_id=" & old_tid
            If oDb.execqry(rtq) < 0 Then
                oDb.transrollback()
                Return False
            End If

            If UpadateTmasterStatus(old_tid, 91) = False Then
                oDb.transrollback()
                Return False

            End If

        End If


        oDb.transcommit()
        Return True
    End Function

    ''' <summary>
    ''' Returns a summary of booked collections: the credit lines of status 11 transactions in
    ''' cmt_id, with collector, book and issue details. The distinct subquery keeps one row per
    ''' collector, transaction, issue and book.
    ''' </summary>
    Public Function GetReceiptCollectedSummery(Optional ByVal condition As String = "") As DataTable

        Dim qru As String
        '13/08/2017 added dm_id as book_issued_id
        qru = "select * from t_master tm inner join t_details td on tm.t_id=td.t_id inner join " & _
         " (select distinct collected_by,booked_id,book_issued_id,book_id from receipt_collection_reg) rc on rc.booked_id=tm.t_id " & _
         " inner join  receipt_book_reg rg on rg.dm_id =rc.book_id inner join receipt_book_issue_reg ri on ri.book_id=rc.book_id" & _
         " and rc.book_issued_id =ri.dm_id " & _
         " where t_status=11 and debit=0  and cmt_id='" & cmt_id & "'" & condition


        Return oDb.selectdata(qru)
    End Function
    ''' <summary>
    ''' Returns every collection leaf of issues whose dm has dm_status 11, with its booking
    ''' transaction when that transaction is in cmt_id. condition is appended to the join condition
    ''' of t_master, before the order by.
    ''' </summary>
    Public Function GetReceiptCollectedDetails(Optional ByVal condition As String = "") As DataTable

        Dim qru As String

        qru = "select * from receipt_collection_reg  rc inner join (select r.* from receipt_book_issue_reg r" & vbCrLf & "inner join dm on r.dm_id=dm.dm_id where dm_status=11) ri on ri.book_id=rc.book_id " & _
           " left join t_master tm on tm.t_id=rc.booked_id and cmt_id='" & cmt_id & "'" & condition & " order by rpt_no"


        Return oDb.selectdata(qru)

    End Function
    ''' <summary>
    ''' Records cancelled receipt leaves under a new transaction. With t_type 9, each ticked grid
    ''' row is marked Spoiled with payee Cancelled and amount 0, and the registers are recounted.
    ''' With t_type 10, a whole batch is cancelled by making the book Available again and the issue
    ''' NotAvailable. Any other type saves only the journal.
    ''' </summary>
    Public Function ReceiptCancellation(ByVal entid As Integer) As Boolean

        Dim grid As DataGridView = receipt_collection_reg.grid_rpt
        Dim trans_dt As New DataTable
        If grid.Rows.Count = 0 Then
            Return False
        End If

        oDb.transbegin()

        If TransSave() = False Then
            oDb.transrollback()
            Return False
        End If

        If Me.t_type = 9 Then

            For j = 0 To grid.Rows.Count - 1

                If CBool(grid.Rows(j).Cells("can").Value) = True Then

                    Dim qr As Object = "update receipt_collection_reg set collected_by=" & entid & ",payee='Cancelled', amount=0 ,status=" & Rpt_book_status.Spoiled & ", booked_id=" & Me.t_id & " , book_issued_id=" & grid.Rows(j).Cells("dm_id").Value & " where " & _
                    " book_id=" & grid.Rows(j).Cells("book_id").Value & " and " & _
                    " rpt_no=" & grid.Rows(j).Cells("rpt_no").Value & ""

                    If oDb.execqry(qr) < 0 Then
                        oDb.transrollback()
                        Return False

                    End If
                End If

            Next

            'count rcts collected from each batch


            Dim cq As Object = "select count(rpt_no) as rpt_count from receipt_collection_reg rc inner join dm on dm.dm_id=rc.book_issued_id " & _
                " where dm_status=11 and book_id=" & grid.Rows(0).Cells("book_id").Value & " and book_issued_id= " & grid.Rows(0).Cells("dm_id").Value & " " & _
                " and booked_id>0 group by book_id,book_issued_id"

            ' The recount uses only the book and issue of grid row 0, so leaves from other books
            ' in the grid are not recounted here.
            Dim count As Object = oDb.selectdata(cq)(0)("rpt_count")

            ' issued_count is set to the full count of booked leaves rather than incremented, so
            ' running the recount again gives the same value.
            Dim qu As Object = "update receipt_book_issue_reg set issued_count=  " & count & "  where book_id=" & grid.Rows(0).Cells("book_id").Value & " " & _
             " and dm_id=" & grid.Rows(0).Cells("dm_id").Value

            If oDb.execqry(qu) < 0 Then
                oDb.transrollback()
                Return False
            End If


            'issued rct max reached- update issue table

            Dim qr1 As Object = "select rpt_count from receipt_book_issue_reg ri inner join dm on ri.dm_id=dm.dm_id where dm.dm_status=11 and  book_id= " & grid.Rows(0).Cells("book_id").Value & " and ri.dm_id=" & grid.Rows(0).Cells("dm_id").Value

            ' When the issue's rpt_count equals the booked count, the issue becomes NotAvailable.
            ' The check on qr5 below does the same for the book.
            If (oDb.selectdata(qr1)(0)("rpt_count") = count) Then

                Dim qr3 As Object = "update receipt_book_issue_reg set status=" & Rpt_book_status.NotAvailable & " where dm_id=" & grid.Rows(0).Cells("dm_id").Value
                If oDb.execqry(qr3) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            End If

            'each rct max reached- update reg table and status

            Dim cq1 As Object = "select count(rpt_no) as rpt_count from receipt_collection_reg rc inner join dm on dm.dm_id=rc.book_issued_id " & _
               " where dm_status=11 and book_id=" & grid.Rows(0).Cells("book_id").Value & " " & _
               " and booked_id>0 group by book_id,book_issued_id"

            Dim count1 As Object = oDb.selectdata(cq1)(0)("rpt_count")

            Dim qr4 As Object = "update receipt_book_reg set rpt_used=" & count1 & " where dm_id=" & grid.Rows(0).Cells("book_id").Value
            If oDb.execqry(qr4) < 0 Then
                oDb.transrollback()
                Return False
            End If

            'max reached

            Dim qr5 As Object = "select rpt_count from receipt_book_reg rb inner join dm on dm.dm_id=rb.dm_id where dm.dm_status=11 and  rb.dm_id=" & grid.Rows(0).Cells("book_id").Value

            If oDb.selectdata(qr5)(0)("rpt_count") = count1 Then
                Dim qr6 As Object = "update receipt_book_reg set status=" & Rpt_book_status.NotAvailable & " where dm_id=" & grid.Rows(0).Cells("book_id").Value
                If oDb.execqry(qr6) < 0 Then
                    oDb.transrollback()
                    Return False
                End If
            End If


        ElseIf Me.t_type = 10 Then

            '0ld system had one rct caqncellation for batch of rcts.so we cancel enty batch collection
            'in new version both types of rtc cancellation fromm starting / batch can be done batch only if started from begingin of batch
            'during batch cancellatiion only one rct per trans is concidered with the  first rec=ct no of page range , so if the very beninning of batch is not ssed in grid for cancellaion canellaiotn may not work
            'properly . will use grid data in additiona rct cancellation
            Dim qr1 As Object = grid.Rows(0).Cells("book_id").Value

            Dim qr2 As Object = "update receipt_book_reg set status=" & Rpt_book_status.Available & " where dm_id=" & qr1

            If oDb.execqry(qr2) < 0 Then
                oDb.transrollback()
                Return False
            End If

            Dim qr3 As Object = "update receipt_book_issue_reg set status=" & Rpt_book_status.NotAvailable & " where dm_id=" & grid.Rows(0).Cells("dm_id").Value

            If oDb.execqry(qr3) < 0 Then
                oDb.transrollback()
                Return False
            End If

        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Returns fixed deposits whose transaction has status 11. condition is appended after that
    ''' filter.
    ''' </summary>
    Public Function GetFD(Optional ByVal condition As String = "") As DataTable

        Dim qru As String = "select * from bank_fd bf inner join t_master tm on tm.t_id =bf.t_id" & _
            " where t_status=11 " & condition

        Return oDb.selectdata(qru)

    End Function

    ''' <summary>
    ''' Saves the withdrawal journal and sets encashed_id to the new t_id on the deposit row of
    ''' orgin_id at the bank_id property. DeleteFDWithdrawal later finds the deposit through that
    ''' field.
    ''' </summary>
    Public Function FDWithdrawalSave(ByVal orgin_id As Long) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim qr As String
        qr = "update bank_fd set encashed_id=" & t_id & " where t_id=" & orgin_id & " and bank_id=" & bank_id & " "

        If oDb.execqry(qr) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return Me.t_id

    End Function

    ''' <summary>
    ''' Works like FDWithdrawalSave, but records the new t_id in interest_id.
    ''' </summary>
    Public Function FDInterestSave(ByVal orgin_id As Long) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim qr As String
        qr = "update bank_fd set interest_id=" & t_id & " where t_id=" & orgin_id & " and bank_id=" & bank_id & " "

        If oDb.execqry(qr) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return Me.t_id

    End Function

    ''' <summary>
    ''' Renews a deposit by opening a new one through SaveBankRemittance with type f, which sets
    ''' t_id. The old deposit's renewal_id is then pointed at that t_id.
    ''' </summary>
    Public Function FDRenewalSave(ByVal orgin_id As Long, ByVal bank_id As Integer, ByVal ac_no As String, ByVal maturity As Date, ByVal old_ac_no As String, ByVal it As Double, ByVal intrate As Double) As Boolean

        oDb.transbegin()

        If SaveBankRemittance(bank_id, ac_no, maturity, "f", 0, intrate) = False Then
            oDb.transrollback()
            Return False
        End If

        Dim qr As String
        qr = "update bank_fd set renewal_id= " & t_id & " where t_id=" & orgin_id

        If oDb.execqry(qr) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True


    End Function
    ''' <summary>
    ''' Cancels a withdrawal by setting status 91. It also cancels the renewal and interest
    ''' transactions stored on the deposit it encashed, then resets encashed_id, renewal_id and
    ''' interest_id on that deposit to 0.
    ''' </summary>
    Public Function DeleteFDWithdrawal(ByVal tid As Long) As Boolean

        oDb.transbegin()
        If UpadateTmasterStatus(tid, 91) = False Then
            oDb.transrollback()
            Return False
        End If

        Dim cmdd As String = "select renewal_id from bank_fd where encashed_id=" & tid
        Dim dq As DataTable = oDb.selectdata(cmdd)
        If dq.Rows.Count > 0 Then
            Dim renew_id As Object = dq(0)("renewal_id")
            If UpadateTmasterStatus(renew_id, 91) = False Then
                oDb.transrollback()
                Return False
            End If
        End If

        Dim cmddd As String = "select interest_id from bank_fd where encashed_id=" & tid
        Dim dqq As DataTable = oDb.selectdata(cmddd)
        If dqq.Rows.Count > 0 Then
            Dim intid As Object = dqq(0)("interest_id")
            If UpadateTmasterStatus(intid, 91) = False Then
                oDb.transrollback()
                Return False
            End If
        End If

        Dim cmd As String = "update bank_fd set encashed_id=0,renewal_id=0 ,interest_id=0 where encashed_id=" & tid

        If oDb.execqry(cmd) < 0 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True
    End Function


    ''' <summary>
    ''' Returns the distinct year_id values of external hundis, newest first.
    ''' </summary>
    Public Function GetHundiYr() As DataTable

        Dim qrt As String = "select distinct(year_id) from external_hundika order by year_id desc"

        Return oDb.selectdata(qrt)
    End Function

    ''' <summary>
    ''' Returns the date up to which entid has paid subscription sub_id in cmt_id. This is the
    ''' latest up_to of its status 11 subscription rows. When there are none, it is the earliest
    ''' start_date of that subscription code among masters whose dm has dm_status 11.
    ''' </summary>
    Public Function GetSubscriptionPaidStatus(ByVal entid As Integer, ByVal sub_id As Integer) As Date
        Dim qry As String = "select coalesce(max(up_to),(select min(start_date) from subscription_master su inner join dm on su.sm_id=dm.dm_id where dm_status=11 " & _
      " and  subscription_code=" & sub_id & ")) as upto from subscription s inner join t_master t" & _
      " on t.t_id=s.t_id where t_status=11 and cmt_id='" & cmt_id & "' " & _
      " and s.ent_id=" & entid & " and sub_id=" & sub_id

        Return oDb.selectdata(qry)(0)("upto")

    End Function

    ''' <summary>
    ''' Returns the transactions carrying receipt number rpt_no of the given type, excluding status
    ''' 21. type must be the stored form with the cmt_id prefix, such as A1-C.
    ''' </summary>
    Public Function GetTidWithRpt(ByVal type As String, ByVal rpt_no As Integer) As DataTable

        Dim qry As String

        qry = "select * from receipt_no r inner join t_master t on t.t_id=r.t_id" & _
              " where t_status<>21 and r_type='" & SqlText(type) & "' and rpt_no=" & rpt_no

        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Saves a loan: the journal, a loan row with trans_type ttype.Loan, and a C receipt. Returns
    ''' the new t_id, or 0 after a rollback.
    ''' </summary>
    Public Function LoanSave(ByVal ent_id As Integer) As Long

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If


        Dim qr As String = "insert into loan (t_id,ent_id,trans_type)values(" & t_id & "," & ent_id & "," & ttype.Loan & " )"

        If oDb.execqry(qr) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        If CreateReceipt(t_id, "C") = 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return t_id

    End Function

    ''' <summary>
    ''' Saves a subscription payment covering the period up to upto_dt, together with its C receipt.
    ''' Returns the new t_id. It returns 0 when the journal or subscription row fails, and -1 when
    ''' only the receipt fails; both failures roll back.
    ''' </summary>
    Public Function SubscriptionSave(ByVal ent_id As Integer, ByVal sub_id As Long, ByVal upto_dt As Date) As Integer

        oDb.transbegin()
        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        Dim qr As String = "insert into subscription (t_id,ent_id,sub_id,up_to)values(" & t_id & "," & ent_id & "," & sub_id & ",'" & Format(upto_dt, "yyyy-MM-dd") & "')"

        If oDb.execqry(qr) < 0 Then
            oDb.transrollback()
            Return 0
        End If

        If CreateReceipt(t_id, "C") = 0 Then
            oDb.transrollback()
            Return -1
        End If


        oDb.transcommit()
        Return t_id

    End Function

    Public Function GetSubscriptionReceipt(ByVal tid As Long) As DataTable

        Dim qry As String

        qry = "select * from t_master t inner join t_details d on t.t_id=d.t_id inner join subscription s on s.t_id=t.t_id inner join receipt_no  r  on r.t_id=t.t_id inner join (select distinct et.ent_id ,ent_name as payee from entities et inner join dm on dm.dm_id =et.dm_id where dm_status =11)e  on e.ent_id =sub_code inner join coa on coa.acc_code=a_code" & _
                " where t_status = 11 And debit = 0 and t.t_id=" & tid

        Return oDb.selectdata(qry)


    End Function

    ''' <summary>
    ''' Returns the unpaid bills of creditor sub_code: credit lines on accounts 201001 and 201002
    ''' whose amount exceeds the status 11 repayments against that bill. bill_no is the invoice_no,
    ''' or the voucher number when the invoice is empty. Example: a 1000 bill with 400 repaid is
    ''' listed, but with 1000 repaid it is not.
    ''' </summary>
    Public Function GetCreditersBillDue(ByVal sub_code As Integer) As DataTable
        Dim qry As String

        qry = "select *,case when invoice_no ='' then convert(varchar(20),voucher_no) else invoice_no end as bill_no " & _
            " from (select t1.t_id,a_code,t_date,sub_code,invoice_no,voucher_no,amount,case when amt is null then 0 else amt end as amt " & _
            " from " & _
             " (select d.*,t.t_type,t.t_date from t_master t inner join t_details d on t.t_id=d.t_id " & _
            " where a_code in(201001,201002) " & _
            " and t_status=11 and debit=0)t1 left join purchase_master pm on pm.t_id=t1.t_id " & _
            " left join voucher_details v on v.t_id=t1.t_id" & _
            " left join " & _
            " (select sum(r.amount)as amt,bill_id  from repayment_trans r  " & _
            "  inner join t_master tm on tm.t_id=r.t_id inner join t_details tt on tt.t_id =tm.t_id " & _
            " where t_status=11  and sub_code=" & sub_code & " group by bill_id)t2 on t1.t_id=t2.bill_id)t3 " & _
            " where amount>amt and sub_code=" & sub_code
        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns the distinct creditors, named from vw_entities, with at least one line on account
    ''' 201001 or 201002 whose amount exceeds its status 11 repayments.
    ''' </summary>
    Public Function GetLiveCreditors() As DataTable

        Dim qry As String
        qry = "select distinct ent_name,sub_code from (select t_id,a_code,sub_code,amount,case when amt is null then 0 else amt end as amt from " & _
            " (select d.*,t.t_type from t_master t inner join t_details d on t.t_id=d.t_id" & _
            " where a_code in(201001,201002) " & _
            " and t_status=11)t1 left join (select sum(amount)as amt,bill_id from repayment_trans r " & _
            " inner join t_master tm on tm.t_id=r.t_id where tm.t_status=11 group by bill_id)t2 " & _
            " on t1.t_id=t2.bill_id)t3 inner join vw_entities e on e.ent_id=t3.sub_code where amount>amt"
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Records that payment tid settles the given amount of bill billid. Returns 1, or 0 when no
    ''' row is inserted. GetCreditersBillDue sums these rows to find what is still due.
    ''' </summary>
    Public Function BillPaySave(ByVal tid As Long, ByVal billid As Long, ByVal amount As Double) As Integer
        oDb.transbegin()
        Dim qry As String = "insert into repayment_trans (t_id,bill_id,amount) values (" & tid & "," & billid & "," & amount & ")"
        If oDb.execqry(qry) < 1 Then
            oDb.transrollback()
            Return 0

        End If
        oDb.transcommit()
        Return 1
    End Function

    ''' <summary>
    ''' Returns payments with their voucher details and total repaid, one row per payment
    ''' transaction. condition is required and is placed before the group by.
    ''' </summary>
    Public Function GetBillPaidDetails(ByVal condition As String) As DataTable

        Dim qry As String = "select rt.t_id,vr.voucher_no ,voucher_yr ,vr.payee_name " & _
        " ,sum(amount) as amount " & _
        " from repayment_trans rt inner join voucher_details vr on " & _
        " vr.t_id=rt.t_id inner join " & _
        " t_master t on t.t_id=rt.t_id where t_status=11 " & _
        condition & "  group by rt.t_id,voucher_yr,voucher_no,payee_name "


        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Returns the rows needed to reopen payment tid for editing. Each repayment comes with its
    ''' bill's debit lines, invoice and date, plus the payment's voucher, mode, reference and bank.
    ''' </summary>
    Public Function GetBillPayDetailsForEdit(ByVal tid As Long) As DataTable

        Dim qry As String =
         "select rt.t_id,vr.voucher_no ,voucher_yr ,vr.payee_name " & _
        " ,rt.amount as amount ,td.amount as bill_amount,p.invoice_no,ent_id,vr.pay_mode , vr.pay_ref,td.t_id as bill_id,tt.t_date as bill_date,bank_id ,t.description from repayment_trans rt inner join voucher_details vr on " & _
        " vr.t_id=rt.t_id inner join " & _
        " t_master t on t.t_id=rt.t_id inner join " & _
        " t_details td on td.t_id=rt.bill_id " & _
        " inner join t_master tt on tt.t_id=td.t_id" & _
        " inner join purchase_master p on p.t_id =td.t_id  " & _
        "  where t.t_status = 11 and debit=1 and rt.t_id=" & tid

        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Cancels a payment by setting status 91. Its repayment_trans rows remain, and the repayment
    ''' sums leave them out through their status 11 filter.
    ''' </summary>
    Public Function DeleteBillPayment(ByVal tid) As Boolean

        If UpadateTmasterStatus(tid, 91) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the opening stock of every material whose dm has dm_status 11. It uses the t_type
    ''' 1000 quantity on the latest stock transaction date up to dt, or on the account start date
    ''' when there is none. The latest date is taken over all stock transactions of any type or
    ''' status. qty and t_id are null for materials with no row on that date.
    ''' </summary>
    Public Function GetObStock(ByVal dt As Date) As DataTable

        Dim stDt As String = Format(GetAccountStartDate(), "yyyy-MM-dd")

        Dim qry As String = "select max(t_date) as t_date from t_master tm inner join stock_trans st on st.t_id=tm.t_id where t_date<='" & Format(dt, "yyyy-MM-dd") & "'"
        Dim dt1 As DataTable = oDb.selectdata(qry)
        If dt1.Rows.Count > 0 Then
            If IsDBNull(dt1(0)("t_date")) = False Then
                stDt = dt1(0)("t_date")
            End If
        End If

        Dim qry1 As String = "select om.item_id ,item_name,t1.qty ,t1.t_id,unit from offering_materials om " & _
        " inner join dm on dm.dm_id=om.dm_id left join (select st.* from stock_trans st " & _
        " inner join t_master tm on tm.t_id=st.t_id where st.t_type=1000 and t_status =11 and tm.t_date='" & stDt & "')t1 on t1.item_id=om.item_id " & _
        "  where dm_status =11"
        Return oDb.selectdata(qry1)

    End Function

    ''' <summary>
    ''' Saves opening stock from grid. A tid of -1 creates the journal through TransSave; any other
    ''' tid reuses that transaction after deleting its stock rows, and that delete must remove at
    ''' least one row. Each grid line becomes a stock row with ttype.OpenigBalance, account 110001
    ''' and amount 0. Returns the t_id, or 0 on failure.
    ''' </summary>
    Public Function SaveMaterialOpeningStock(ByVal grid As DataGridView, ByVal tid As Long) As Long
        oDb.transbegin()
        If tid = -1 Then

            If TransSave() = False Then
                oDb.transrollback()
                Return False
            End If

        Else
            t_id = tid

            Dim cqct As String = "delete from stock_trans where t_id= " & t_id
            If oDb.execqry(cqct) < 1 Then
                oDb.transrollback()
                Return False
            End If
        End If

        Dim vzlib As New class_vazhipadu

        If grid.Rows.Count > 0 Then

            For i = 0 To grid.Rows.Count - 1

                If vzlib.MatTransSave(t_id, grid.Rows(i).Cells("mat_id").Value, ttype.OpenigBalance, grid.Rows(i).Cells("qty").Value _
                                      , "110001", 0) = False Then

                    oDb.transrollback()
                    Return False
                End If

            Next

        End If

        oDb.transcommit()
        Return t_id
    End Function

    ''' <summary>
    ''' Saves the stock issued on t_date. A tid of -1 creates a journal plus a stock_issue_control
    ''' row for the date. Any other tid, such as the one GetStockIssueId finds for the date, has its
    ''' stock rows deleted and rewritten. Only lines with a positive issue are saved. Returns the
    ''' t_id, or 0 on failure.
    ''' </summary>
    Public Function SaveMaterialIssue(ByVal grid As DataGridView, ByVal tid As Long) As Long
        oDb.transbegin()

        If tid = -1 Then
            If TransSave() = True Then
                'save issue date
                Dim cqrt1 As String = "insert into stock_issue_control (t_id,issue_date) values (" & t_id & ",'" & Format(Me.t_date, "yyyy-MM-dd") & "')"

                If oDb.execqry(cqrt1) < 0 Then

                    oDb.transrollback()
                    Return False
                End If
            Else
                oDb.transrollback()
                Return False
            End If

        Else
            t_id = tid

            Dim cqct As String = "delete from stock_trans where t_id= " & t_id
            If oDb.execqry(cqct) < 0 Then
                oDb.transrollback()
                Return False
            End If

        End If

        Dim vzlib As New class_vazhipadu

        If grid.Rows.Count > 0 Then

            For i = 0 To grid.Rows.Count - 1

                If grid.Rows(i).Cells("issue").Value > 0 Then

                    If vzlib.MatTransSave(t_id, CInt(grid.Rows(i).Cells("mat_id").Value), ttype.StockIssue, grid.Rows(i).Cells("issue").Value _
                                          , "620000", 0) = False Then
                        oDb.transrollback()
                        Return False
                    End If

                End If

            Next

        End If

        oDb.transcommit()
        Return t_id
    End Function

    ''' <summary>
    ''' Returns, per material, the opening stock at dt1 and the quantities in (t_type 2, 20) and out
    ''' (t_type 9) from dt1 to dt2. On the account start date, the opening is that day's t_type 1000
    ''' rows, and they are kept out of stock_in. On any later dt1, the opening is the net movement
    ''' from the start to the day before dt1, and t_type 1000 rows in range count as stock_in.
    ''' Example: a start of 1 Apr with dt1 of 1 May takes the opening from 1 Apr to 30 Apr.
    ''' </summary>
    Public Function GetConsolidatedStockTrans(ByVal dt1 As Date, ByVal dt2 As Date) As DataTable

        Dim fsdt As Date = GetAccountStartDate()
        Dim tdt As Date = DateAdd(DateInterval.Day, -1, dt1)
        Dim qry As String = ""

        If Format(dt1, "yyyy-MM-dd") = Format(fsdt, "yyyy-MM-dd") Then

            'First day of the accountig year - opening stock
            qry = "select  t1.item_id,t1.item_name,t1.unit,(case when t2.stock is null then 0 else t2.stock end) as stock, (case when t3.stock_in  Is Not null then t3.stock_in  else 0 end) as stock_in, (case when t3.stock_out  Is Not null then t3.stock_out  else 0 end) as stock_out " & _
            " from (select item_id,item_name,unit from offering_materials  om  inner join dm on dm.dm_id =om.dm_id" & _
            "  where dm_status=11) t1  " & _
            "  Left Join " & _
            " (select item_id,sum(case when st.t_type in(1000) then qty else 0 end)  as stock  from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
            " where t_status =11 And t_date = '" & Format(fsdt, "yyyy-MM-dd") & "' " & _
            " group by item_id)t2 on t1.item_id =t2.item_id  Left Join " & _
            " (select item_id,sum(case when st.t_type in(2,20) then qty else 0 end) as stock_in, sum(case when st.t_type in(9) then qty else 0 end) as stock_out " & _
            " from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
            " where t_status =11 and t_date between ' " & Format(dt1, "yyyy-MM-dd") & "' and  '" & Format(dt2, "yyyy-MM-dd") & "'" & _
            " group by item_id)  t3 on t1.item_id =t3.item_id "

        Else
            qry = "select  t1.item_id,t1.item_name,t1.unit,(case when t2.stock is null then 0 else t2.stock end) as stock,(case when t3.stock_in  is not null then t3.stock_in  else 0 end) as stock_in, (case when t3.stock_out  is not null then t3.stock_out  else 0 end) as stock_out " & _
            " from (select item_id,item_name,unit from offering_materials  om  inner join dm on dm.dm_id =om.dm_id" & _
            "  where dm_status=11) t1  " & _
            "  Left Join " & _
            " (select item_id,sum(case when st.t_type in(2,20,1000) then qty else 0 end) - sum(case when st.t_type in(9) then qty else 0 end) as stock  from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
            " where t_status =11 and t_date between '" & Format(fsdt, "yyyy-MM-dd") & "' and  '" & Format(tdt, "yyyy-MM-dd") & "' " & _
            " group by item_id)t2 on t1.item_id =t2.item_id  Left Join " & _
            " (select item_id,sum(case when st.t_type in(2,20,1000) then qty else 0 end) as stock_in, sum(case when st.t_type in(9) then qty else 0 end) as stock_out " & _
            " from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
            " where t_status =11 and t_date between ' " & Format(dt1, "yyyy-MM-dd") & "' and  '" & Format(dt2, "yyyy-MM-dd") & "'" & _
            " group by item_id)  t3 on t1.item_id =t3.item_id "

        End If

        Return oDb.selectdata(qry)

    End Function

    ''' <summary>
    ''' Returns the movement lines of one material from dt1 to dt2, excluding t_type 1000 rows, with
    ''' in and out quantities split by type. The party name comes from the purchase for t_type 20
    ''' and from the donation otherwise.
    ''' </summary>
    Public Function GetStockTrans(ByVal mat_id As Integer, ByVal dt1 As Date, ByVal dt2 As Date) As DataTable


        Dim qry As String = "select t_date,st.t_id,st.item_id ,st.t_type,invoice_no,case when st.t_type=20 then pm.ent_name else" & _
            " dn.ent_name end as ent_name,rp.r_type ," & _
            " rpt_no,description,case when st.t_type in(2,20) then qty else 0 end as stock_in," & _
            " case when st.t_type in(9) then qty else 0 end as stock_out " & _
            " from stock_trans st inner join  t_master t on t.t_id=st.t_id " & _
            " left join purchase_master pm on pm.t_id=st.t_id" & _
            " left join receipt_no rp on rp.t_id=st.t_id " & _
            " left join donations dn on dn.t_id=st.t_id" & _
            " where t_status=11 and st.item_id=" & mat_id & " and t_date between '" & Format(dt1, "yyyy-MM-dd") & "' " & _
            " and '" & Format(dt2, "yyyy-MM-dd") & "'" & _
            " and st.t_type<>1000 order by t_date "
        Return oDb.selectdata(qry)
    End Function


    ''' <summary>
    ''' Single-material version of the opening figure in GetConsolidatedStockTrans. Returns 0 when
    ''' no row is found or the value is null.
    ''' </summary>
    Public Function GetOpeingStock(ByVal dt1 As Date, ByVal mat_id As Integer) As Double
        Dim fsdt As Date = GetAccountStartDate()
        Dim tdt As Date = DateAdd(DateInterval.Day, -1, dt1)
        Dim qry As String = ""

        If Format(dt1, "yyyy-MM-dd") = Format(fsdt, "yyyy-MM-dd") Then
            qry = "select qty as stock from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
                  " where st.t_type=1000 and item_id=" & mat_id & "  and t_date='" & Format(dt1, "yyyy-MM-dd") & " ' and t_status=11"

        Else
            qry = "select sum(case when st.t_type in(2,20,1000) then qty else 0 end) - sum(case when st.t_type in(9) then qty else 0 end) as stock " & _
                 " from stock_trans st inner join t_master tm on tm.t_id=st.t_id" & _
                 " where t_status =11 and t_date between   '" & Format(fsdt, "yyyy-MM-dd") & "' and  '" & Format(tdt, "yyyy-MM-dd") & "' and item_id=" & mat_id
        End If

        Dim dt As DataTable = oDb.selectdata(qry)
        Dim ob As Double = 0
        If dt.Rows.Count > 0 Then
            If IsDBNull(dt(0)("stock")) Then
                ob = 0
            Else
                ob = dt(0)("stock")
            End If

        Else
            ob = 0
        End If

        Return ob

    End Function

    ''' <summary>
    ''' Stores the reason typed in the delete form for t_id in altered_rpts. It does not change the
    ''' transaction's status.
    ''' </summary>
    Public Function DeleteReceipts(ByVal t_id As Long) As Boolean

        Dim qry As String = "insert into altered_rpts values(" & t_id & ",N'" & SqlText(delete.txt_reason.Text) & "')"
        oDb.transbegin()

        If oDb.execqry(qry) < 1 Then
            oDb.transrollback()
            Return False
        End If

        oDb.transcommit()
        Return True

    End Function

    ''' <summary>
    ''' Returns the receipts whose transaction has status 21 or 91, with their debit lines and any
    ''' reason from altered_rpts, dated from dt_from to dt_to.
    ''' </summary>
    Public Function GetAlteredReceipts(ByVal dt_from As Date, ByVal dt_to As Date) As DataTable

        Dim qry As String
        qry = "select * from t_master t inner join t_details  d on t.t_id =d.t_id " & _
        " inner join receipt_no r on r.t_id =t.t_id " & _
        " left join  altered_rpts a on a.t_id=t.t_id" & _
        " where t.t_status in(21,91) and debit=1 and t_date between  '" & _
        Format(dt_from, "yyyy-MM-dd") & "' and '" & Format(dt_to, "yyyy-MM-dd") & " '"
        Return oDb.selectdata(qry)

    End Function
    ''' <summary>
    ''' Returns the t_id of the status 11 issue transaction for day dt, or -1 when there is none;
    ''' SaveMaterialIssue treats -1 as a request to create a new one.
    ''' </summary>
    Public Function GetStockIssueId(ByVal dt As Date) As Long

        Dim qry As String = "select si.t_id from stock_issue_control si inner join t_master t on t.t_id= si.t_id where t_status=11 and " & vbCrLf & _
        "                    issue_date='" & Format(dt, "yyyy-MM-dd") & "'"

        Dim dt1 As DataTable = oDb.selectdata(qry)

        If dt1.Rows.Count = 0 Then
            Return -1

        Else
            Return dt1(0)("t_id")

        End If

    End Function

    ''' <summary>
    ''' Returns status 11 t_type 1 transactions that have no receipt_no row, listed with their debit
    ''' lines.
    ''' </summary>
    Public Function GetOffreringTransErrors() As DataTable
        Dim qry As String = "select * from t_master t inner join t_details d on t.t_id=d.t_id where t.t_id " & vbCrLf & _
                    "                    not in(select t_id from receipt_no ) and t_type=1 and t_status=11 and debit=1"

        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' Returns status 11 t_type 57 transactions, ordered by date, with their debit lines, loan row
    ''' and receipt. The loanee comes from vw_ent_names and the bank from vw_entities by sub_code.
    ''' condition is inserted before the order by.
    ''' </summary>
    Public Function GetLoans(Optional ByVal condition As String = "") As DataTable

        Dim qru As String = "select t.t_id,t_date,amount,a_code,loan.ent_id,description,pay_mode,pay_ref,sub_code,ve.ent_id,t.cmt_id,ve.ent_name as loanee,vn.ent_name as bank " & vbCrLf & _
    "    from t_master t inner join t_details d on t.t_id=d.t_id inner join " & vbCrLf & _
   "loan on loan.t_id =t.t_id inner join receipt_no r on r.t_id=t.t_id  left join vw_ent_names ve on ve.ent_id =loan.ent_id left join vw_entities vn on vn.ent_id=sub_code " & vbCrLf & _
   "where t_status=11 and t_type=57 and debit=1 " & condition & "" & vbCrLf & _
    "order by t_date"

        Return oDb.selectdata(qru)

    End Function

    ''' <summary>
    ''' increase the print counter of receipt and return print counter
    ''' </summary>
    ''' <param name="tid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrintingStatus(ByVal tid As Long) As Integer

        ' A null prnt_no counts as never printed, so the first call stores and returns 1. Example:
        ' a stored 2 becomes 3, which is written back and returned.
        Dim qry As String = "select prnt_no from receipt_no where t_id=" & tid
        Dim dt As DataTable = oDb.selectdata(qry)
        Dim qryy As String = ""
        Dim prnt As Object = dt(0)("prnt_no")
        If IsDBNull(prnt) Then
            prnt = 1
        Else
            prnt = dt(0)("prnt_no") + 1
        End If

        qryy = "update receipt_no set prnt_no=" & prnt & " where t_id=" & tid
        oDb.execqry(qryy)

        Return CInt(prnt)

    End Function

    ''' <summary>
    ''' Returns the assets still held: register rows of status 11 transactions summed per asset,
    ''' item and unit, keeping only groups with positive quantity. con follows where qty&gt;0 and
    ''' must start with and. Example: 10 bought and a sale recorded as -3 leave 7.
    ''' </summary>
    Public Function GetAssetItemsForSale(ByVal con As String) As DataTable

        Dim qrt As String = "select asset_code,asset_name,asset_id,aquired_id,item,ar.unit, sum(qty) as qty,sum(value) as value from assets a inner join asset_register ar on a.main_code =ar.asset_code " & vbCrLf & _
          "inner join t_master  t on t.t_id= ar.t_id  where t_status =11 group by  asset_code,asset_name,asset_id,aquired_id,item,ar.unit"

        qrt = "select * from (" & qrt & ")t1 where qty>0" & vbCrLf & _
        con & " order by asset_name,item"
        Return oDb.selectdata(qrt)

    End Function

    ''' <summary>
    ''' Saves an asset sale. It writes the journal and a negative asset_register row with dr 0 that
    ''' reuses the asset_id of acquisition aq_id. It then adds an other_income_details row for the
    ''' payee property and a C receipt. Returns the new t_id, or 0 after a rollback.
    ''' </summary>
    Public Function SaveAssetSale(ByVal ent_name As String, ByVal dt As Date, ByVal t_ent As Integer, ByVal acc_code As Integer, ByVal item As String, ByVal unit As String, ByVal qty As Double, ByVal value As Double, ByVal aq_id As Long) As Long
        oDb.transbegin()

        If TransSave() = False Then
            oDb.transrollback()
            Return 0
        End If

        If SaveAssetRegister(t_id, acc_code, acc_code, item, "Sales", unit, qty * -1, value * -1, 0, aq_id) = 0 Then
            oDb.transrollback()
            Return 0
        End If

        If SaveOtherIncomeDetails(t_id, Me.payee) = False Then
            oDb.transrollback()
            Return 0
        End If

        If CreateReceipt(t_id, "C") = 0 Then
            oDb.transrollback()
            Return 0
        End If

        oDb.transcommit()
        Return t_id

    End Function

    ''' <summary>
    ''' Returns asset sale transactions (t_type 24, status 11) from dt1 to dt2, with their lines on
    ''' accounts 101001 and 102001 and the payee row. con is appended as is.
    ''' </summary>
    Public Function GetAssetSale(ByVal dt1 As Date, ByVal dt2 As Date, Optional con As String = "") As DataTable

        Dim qrt As String = "select * from t_master t inner join t_details d on t.t_id=d.t_id inner join other_income_details o on o.t_id =t.t_id " & vbCrLf & _
                            "        where t_type =24 and t_status=11 and a_code in(101001,102001) and " & vbCrLf & _
                            "        t_date between '" & Format(dt1, "yyyy-MM-dd") & "' and '" & Format(dt2, "yyyy-MM-dd") & "'" & con
        Return oDb.selectdata(qrt)

    End Function

    ''' <summary>
    ''' Stores the payee for income transaction tid. On failure it shows a message box and rolls
    ''' back.
    ''' </summary>
    Public Function SaveOtherIncomeDetails(ByVal tid As Long, ByVal payee As String) As Boolean
        oDb.transbegin()
        Dim q As String = "insert into other_income_details values(" & tid & " ,N'" & SqlText(payee) & "')"
        If oDb.execqry(q) < 0 Then
            oDb.transrollback()
            MsgBox("Error")
            Return False
        End If
        oDb.transcommit()
        Return True
    End Function

End Class
