''' <summary>
''' Lets the user pick a series of dates for offering rows already entered on VazhipaduRpt, then
''' writes those dates, rates and amounts back into that form's grid. On load, or on Button1, the
''' offer type chosen on VazhipaduRpt decides how grid_dt is filled: type 2 gives weekly dates, type
''' 3 gives star dates from the database, and type 4 gives consecutive days. Every fill starts from
''' the picker date and uses txt_num as the count. Row 0 of grid_dt is a header row whose mark
''' toggles all other rows. Button3 or Enter turns the marked dates into priced rows in
''' VazhipaduRpt.vashipadu_grid through fillVazhipaduGrid, then closes the form.
''' </summary>
Public Class Date_form
    Private Sub Date_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb_dt.Format = DateTimePickerFormat.Custom
        cmb_dt.CustomFormat = "dd-MM-yyyy"
        ' The picker takes its starting date from the report form's date box, so each fill below
        ' counts from that date until the user changes it.
        cmb_dt.Text = CDate(VazhipaduRpt.txt_date.Text)
        ' By default, each fill asks for 12 dates.
        txt_num.Text = 12
        If VazhipaduRpt.cmb_offer_type.SelectedValue = 2 Then
            filldtgridwithWeek()
        ElseIf VazhipaduRpt.cmb_offer_type.SelectedValue = 3 Then
            fillgridStarwise()
        ElseIf VazhipaduRpt.cmb_offer_type.SelectedValue = 4 Then
            filldtgridwithDate()
        End If
        ' Shows the weekday of the picker date; Button1 refreshes it after the user changes the
        ' date.
        lblDay.Text = GetDay(Format(cmb_dt.Value, "yyyy-MM-dd"))
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txt_num.TextChanged

    End Sub
    Private Sub filldtgridwithDate()
        ' Starts one day before the picker date because the loop adds a day before writing. If the
        ' picker shows day D and txt_num is 12, the rows are D, D+1 … D+11.
        Dim vadate As Date = DateAdd("d", -1, CType(cmb_dt.Text, Date))
        grid_dt.Rows.Clear()
        grid_dt.Rows.Add()
        ' Row 0 is a header row labelled "Date"; its mark cell drives the select-all toggle in
        ' grid_dt_CellClick, and the readers of grid_dt skip it.
        grid_dt.Rows(0).Cells("dt").Value = "Date"
        ' Val turns a blank or non-numeric count into 0, so the loop runs from 0 to -1 and only
        ' the header row remains.
        For i = 0 To Val(txt_num.Text) - 1
            vadate = DateAdd("d", 1, vadate)
            Dim n As Integer = grid_dt.Rows.Add()
            grid_dt.Rows(n).Cells("dt").Value = Format(vadate, "dd-MM-yyyy")
            grid_dt.Rows(n).Cells("day").Value = GetDay(Format(vadate, "yyyy-MM-dd"))
        Next
    End Sub

    Private Sub filldtgridwithWeek()
        ' Works the same way as the daily fill but steps by 7, so 12 rows span D through D+77.
        ' These rows get no day column.
        Dim vadate As Date = DateAdd("d", -7, CType(cmb_dt.Text, Date))
        grid_dt.Rows.Clear()
        grid_dt.Rows.Add()
        grid_dt.Rows(0).Cells("dt").Value = "Date"
        For i = 0 To Val(txt_num.Text) - 1
            vadate = DateAdd("d", 7, vadate)
            Dim n As Integer = grid_dt.Rows.Add()
            grid_dt.Rows(n).Cells("dt").Value = Format(vadate, "dd-MM-yyyy")
        Next
    End Sub

    Private Sub fillgridStarwise()
        Dim dtstrdates As DataTable = GetStrDates()
        ' An empty result, including when joint mode has no star entered, leaves the existing grid
        ' unchanged.
        If dtstrdates.Rows.Count = 0 Then
            Exit Sub
        End If
        grid_dt.Rows.Clear()
        grid_dt.Rows.Add()
        grid_dt.Rows(0).Cells("dt").Value = "Date"
        For i As Integer = 0 To dtstrdates.Rows.Count - 1
            Dim n As Integer = grid_dt.Rows.Add()
            grid_dt.Rows(n).Cells("dt").Value = Format(dtstrdates(i)("s_date"), "dd-MM-yyyy")
            grid_dt.Rows(n).Cells("day").Value = GetDay(Format(dtstrdates(i)("s_date"), "yyyy-MM-dd"))
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If VazhipaduRpt.cmb_offer_type.SelectedValue = 2 Then
            filldtgridwithWeek()
        ElseIf VazhipaduRpt.cmb_offer_type.SelectedValue = 3 Then
            fillgridStarwise()
        ElseIf VazhipaduRpt.cmb_offer_type.SelectedValue = 4 Then
            filldtgridwithDate()
        End If
        lblDay.Text = GetDay(Format(cmb_dt.Value, "yyyy-MM-dd"))
    End Sub

    Private Sub grid_dt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_dt.CellContentClick
        ' A click on the header row's mark flips it and copies the new value to every date row, so
        ' one click selects or clears them all.
        If grid_dt.CurrentCell Is grid_dt.Rows(0).Cells("dt_mark") = True Then
            If grid_dt.Rows(0).Cells("dt_mark").Value = True Then
                grid_dt.Rows(0).Cells("dt_mark").Value = False
            Else
                grid_dt.Rows(0).Cells("dt_mark").Value = True
            End If
            For i As Integer = 1 To grid_dt.Rows.Count - 1
                If grid_dt.Rows(0).Cells("dt_mark").Value = True Then
                    grid_dt.Rows(i).Cells("dt_mark").Value = True
                Else
                    grid_dt.Rows(i).Cells("dt_mark").Value = False
                End If
            Next
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        fillVazhipaduGrid()
    End Sub

    ''' <summary>
    ''' Collects the pending rows (status 0) from the report grid into newdt. The first marked date
    ''' is then written onto those rows in place, and each further date appends a full copy of them.
    ''' For example, 2 pending rows and 3 marked dates give 2 updated rows plus 4 new rows.
    ''' </summary>
    Private Sub fillVazhipaduGrid()
        Dim dtmain As DataTable
        Dim mgrid As DataGridView = VazhipaduRpt.vashipadu_grid
        Dim obj As New class_vazhipadu
        Dim qty As Integer
        Dim newdt As New DataTable
        newdt.Columns.Add("ent_name", GetType(String))
        newdt.Columns.Add("star", GetType(String))
        newdt.Columns.Add("star_id", GetType(Integer))
        newdt.Columns.Add("dev_code", GetType(Integer))
        newdt.Columns.Add("off_code", GetType(Integer))
        newdt.Columns.Add("off_name", GetType(String))
        newdt.Columns.Add("qty", GetType(Integer))
        ' rowcount is the first row of the report grid that this form works on, so rows above it
        ' are never read or changed.
        For i = rowcount To (mgrid.Rows.Count - 1) Step 1
            If VazhipaduRpt.chkjoint.Checked = True Then
                ' In joint mode a row whose qty is "0" keeps 0 for every repeated date. A blank
                ' row takes txt_qty, or 1 when txt_qty is blank; any other row keeps its own qty.
                If CStr(mgrid.Rows(i).Cells("qty").Value) = "0" Then
                    qty = 0
                ElseIf CStr(mgrid.Rows(i).Cells("qty").Value) = "" Then
                    If VazhipaduRpt.txt_qty.Text = "" Then
                        qty = 1
                    Else
                        qty = Val(VazhipaduRpt.txt_qty.Text)
                    End If
                Else
                    qty = Val(CStr(mgrid.Rows(i).Cells("qty").Value))
                End If
            Else ' joint not checked
                ' Outside joint mode, every row takes the shared quantity box, and a blank box
                ' counts as 1.
                If VazhipaduRpt.txt_qty.Text = "" Then
                    qty = 1
                Else
                    qty = Val(VazhipaduRpt.txt_qty.Text)
                End If
            End If
            ' Only rows still at status 0 are copied; rows already dated on an earlier run have
            ' status 1 and are skipped.
            If mgrid.Rows(i).Cells("status").Value = 0 Then
                ' A blank star_id is replaced with 0 so the value fits the Integer star_id column
                ' of newdt.
                If mgrid.Rows(i).Cells("star_id").Value = "" Then
                    mgrid.Rows(i).Cells("star_id").Value = 0
                End If
                newdt.Rows.Add(mgrid.Rows(i).Cells("ent_name").Value, mgrid.Rows(i).Cells("star").Value, mgrid.Rows(i).Cells("star_id").Value, mgrid.Rows(i).Cells("dev_code").Value, mgrid.Rows(i).Cells("off_code").Value, mgrid.Rows(i).Cells("vazhipadu").Value, qty)
            End If
        Next
        Dim dtdates As New DataTable
        dtdates.Columns.Add("dt", GetType(Date))

        ' Starts at 1 to skip the header row; only date rows whose mark is ticked become dates.
        For i As Integer = 1 To grid_dt.Rows.Count - 1
            If grid_dt.Rows(i).Cells("dt_mark").Value = True Then
                dtdates.Rows.Add(grid_dt.Rows(i).Cells("dt").Value)
            End If
        Next
        ' select dt_gridrow starts
        For i As Integer = 0 To dtdates.Rows.Count - 1
            If i = 0 Then
                ' This first date updates the pending rows in place. Setting status to 1 marks
                ' them as dated so that a later run does not pick them up again.
                For j = rowcount To (mgrid.Rows.Count - 1) Step 1 'rowcount is the first vazhipadu row of dtgrid
                    If mgrid.Rows(j).Cells("status").Value = 0 Then
                        mgrid.Rows(j).Cells("dt").Value = Format(dtdates.Rows(i)("dt"), "dd-MM-yyyy")
                        mgrid.Rows(j).Cells("status").Value = 1
                        ' Looks up the rate for this deity, offering and date, and uses only the
                        ' first returned row for offering_id and rate.
                        dtmain = obj.GetOfferingRate(mgrid.Rows(j).Cells("dev_code").Value, mgrid.Rows(j).Cells("off_code").Value, dtdates.Rows(i)("dt"))
                        If dtmain.Rows.Count > 0 Then
                            mgrid.Rows(j).Cells("off_id").Value = dtmain(0)("offering_id")
                            mgrid.Rows(j).Cells("rate").Value = dtmain(0)("rate")

                            If VazhipaduRpt.chkjoint.Checked = True Then
                                If CStr(mgrid.Rows(j).Cells("qty").Value) = "" Then
                                    If VazhipaduRpt.txt_qty.Text = "" Then
                                        qty = 1
                                    Else
                                        qty = Val(VazhipaduRpt.txt_qty.Text)
                                    End If
                                Else
                                    ' Here a non-blank qty cell is used as it stands, so a qty of
                                    ' "0" stays 0.
                                    qty = mgrid.Rows(j).Cells("qty").Value

                                End If
                            Else ' joint is not checked
                                If VazhipaduRpt.txt_qty.Text = "" Then
                                    qty = 1
                                Else

                                    qty = Val(VazhipaduRpt.txt_qty.Text)
                                End If
                            End If
                            ' In pack mode, any row at a grid index above 0 is charged a quantity
                            ' of 0; only a row at index 0 keeps its quantity.
                            If VazhipaduRpt.chk_pack.Checked = True Then
                                If j > 0 Then
                                    qty = 0
                                End If

                            End If
                            mgrid.Rows(j).Cells("qty").Value = qty
                            ' For example, a qty of 2 at a rate of 50 gives an amount of 100.
                            mgrid.Rows(j).Cells("amount").Value = qty * dtmain(0)("rate")
                        Else
                            ' When no rate is found, the row keeps status 1 and its date. Its
                            ' amount becomes 0 and its text turns red so the user can see the gap.
                            MsgBox(mgrid.Rows(j).Cells("vazhipadu").Value & "  is not available on " & Format(dtdates.Rows(i)("dt"), "dd-MM-yyyy"))
                            mgrid.Rows(j).Cells("amount").Value = 0
                            mgrid.Rows(j).DefaultCellStyle.ForeColor = Color.Red
                        End If
                    End If
                Next
            Else 'join dates use not from grid
                ' Each date after the first appends new rows built from the newdt snapshot, not
                ' from the grid cells, so edits made for the first date are not copied.
                For j As Integer = 0 To newdt.Rows.Count - 1

                    Dim n1 As Integer = mgrid.Rows.Add()
                    If VazhipaduRpt.chk_pack.Checked = True Then
                        If i > 0 Then
                            qty = 0
                        End If
                    End If
                    mgrid.Rows(n1).Cells("ent_name").Value = newdt(j)("ent_name")
                    mgrid.Rows(n1).Cells("star").Value = newdt(j)("star")
                    mgrid.Rows(n1).Cells("star_id").Value = newdt(j)("star_id")
                    mgrid.Rows(n1).Cells("dev_code").Value = newdt(j)("dev_code")
                    mgrid.Rows(n1).Cells("off_code").Value = newdt(j)("off_code")
                    mgrid.Rows(n1).Cells("vazhipadu").Value = newdt(j)("off_name")
                    mgrid.Rows(n1).Cells("status").Value = 1
                    ' In pack mode, a new row at any index above 0 gets qty 0; only a row added at
                    ' index 0 takes the quantity from newdt.
                    If VazhipaduRpt.chk_pack.Checked = True Then
                        If n1 > 0 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        Else
                            mgrid.Rows(n1).Cells("qty").Value = newdt(j)("qty")
                        End If

                    Else
                        mgrid.Rows(n1).Cells("qty").Value = newdt(j)("qty")
                    End If
                    ' The zeroed quantity feeds the amount calculation below, so these rows end up
                    ' with an amount of 0.
                    If temple_id = 12 Then '----- to remove the vazhipadu of star specific to other stars
                        If mgrid.Rows(n1).Cells("off_code").Value = 23 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        ElseIf mgrid.Rows(n1).Cells("off_code").Value = 24 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        ElseIf mgrid.Rows(n1).Cells("off_code").Value = 25 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        ElseIf mgrid.Rows(n1).Cells("off_code").Value = 26 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        ElseIf mgrid.Rows(n1).Cells("off_code").Value = 27 Then
                            mgrid.Rows(n1).Cells("qty").Value = 0
                        End If
                    End If
                    mgrid.Rows(n1).Cells("dt").Value = Format(dtdates.Rows(i)("dt"), "dd-MM-yyyy")
                    dtmain = obj.GetOfferingRate(newdt(j)("dev_code"), newdt(j)("off_code"), dtdates.Rows(i)("dt"))
                    If dtmain.Rows.Count > 0 Then
                        mgrid.Rows(n1).Cells("off_id").Value = dtmain(0)("offering_id")
                        mgrid.Rows(n1).Cells("rate").Value = dtmain(0)("rate")
                        ' The amount is taken from the qty cell after the pack and temple
                        ' adjustments, so it matches the quantity the row shows.
                        mgrid.Rows(n1).Cells("amount").Value = mgrid.Rows(n1).Cells("qty").Value * dtmain(0)("rate")
                    Else
                        MsgBox(newdt(j)("off_name") & "  is not available on " & dtdates.Rows(i)("dt"))
                        mgrid.Rows(n1).Cells("amount").Value = 0
                        mgrid.Rows(n1).DefaultCellStyle.ForeColor = Color.Red
                    End If

                Next
            End If
        Next
        ' Once all dates are applied, the report form's entry boxes are cleared and focus returns
        ' to the name box for the next entry.
        VazhipaduRpt.ClearTextBox()
        VazhipaduRpt.txt_name.Focus()
        Me.Close()
    End Sub

    Private Function GetStrDates() As DataTable
        Dim star_id As Integer = 0

            Dim dt As New DataTable
        ' In joint mode, the star comes from the first row the form works on, and a blank star
        ' stops with a message and an empty table. Otherwise it comes from txt_star_id, where Val
        ' turns a blank into 0.
        If VazhipaduRpt.chkjoint.Checked = True Then
            If CStr(VazhipaduRpt.vashipadu_grid.Rows(rowcount).Cells("star_id").Value) = "" Then
                MsgBox("Enter Star")
                Return dt
            Else
                star_id = VazhipaduRpt.vashipadu_grid.Rows(rowcount).Cells("star_id").Value
            End If
        Else
            star_id = Val(VazhipaduRpt.txt_star_id.Text)
        End If
        Dim n As String = txt_num.Text
        Dim strfrm As String = ConvertStringDateToYmd(cmb_dt.Text, "dd-MM-yyyy")
        ' Fetches up to txt_num calendar entries for the star, on or after the picker date, in
        ' ascending order.
        Dim sqlstr As String = "select top " & Val(n) & " e_date as e_date from new_cal where s_id=" & star_id & " and   e_date >='" & strfrm & "' order by e_date "
            Dim dtdiv As DataTable = oDb.selectdata(sqlstr)

            dt.Columns.Add("s_date", GetType(Date))

            If dtdiv.Rows.Count > 0 Then
                For j As Integer = 0 To dtdiv.Rows.Count - 1
                    ' Looks up the sunrise record for the same day, with the rise time moved
                    ' forward by 8640 seconds.
                    Dim sunsql As String = "select dateadd(SS,8640,rise)as rise from sun_rise where convert(varchar(10),rise,105) = '" & Format(dtdiv(j)("e_date"), "dd-MM-yyyy") & "'"
                    Dim dtper As DataTable = oDb.selectdata(sunsql)
                    Dim sdate As Date
                    ' With no sunrise record for that day, the calendar date is used as it is.
                    If dtper.Rows.Count < 1 Then
                        sdate = dtdiv(j)("e_date")
                    ElseIf dtdiv(j)("e_date") < dtper(0)("rise") Then
                        Dim dtdivbef As DataTable = oDb.selectdata("select dateadd(D,-1,e_date) as e_date from new_cal where format(e_date,'dd-MM-yyyy HH:mm:ss') = '" & Format(dtdiv(j)("e_date"), "dd-MM-yyyy HH:mm:ss") & "'")
                        sdate = dtdivbef(0)("e_date")
                    Else
                        sdate = dtdiv(j)("e_date")
                    End If
                    ' The formatted string goes into the Date-typed column, which converts it back
                    ' to a date.
                    dt.Rows.Add(Format(sdate, "dd-MM-yyyy"))
                Next
            End If
            Return dt

    End Function

    Private Sub grid_dt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_dt.KeyPress
        ' Pressing Enter in the date grid does the same as Button3: it applies the marked dates
        ' and closes the form.
        If Asc(e.KeyChar) = Keys.Enter Then
            fillVazhipaduGrid()
        End If
    End Sub

    Private Sub cmb_dt_ValueChanged(sender As Object, e As EventArgs) Handles cmb_dt.ValueChanged

    End Sub
End Class
