Imports System.Data.OleDb

Public Class offering_edit
    Dim id = 0
    ''' <summary>
    ''' Hides the id label and builds the receipt series prefix (cmt_id plus "-A") that
    ''' btn_search_Click later passes with the typed number to look up the receipt. The star combo
    ''' is filled before any rows are loaded, so loaded star ids have a list to match.
    ''' </summary>
    Private Sub offering_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_id.Visible = False
        lblrpt.Text = cmt_id & "-A"
        Call itemgridfill()
    End Sub
    ''' <summary>
    ''' Binds the grid's "star" combo column to a dictionary, so each cell stores the star id (Key)
    ''' and shows the name (Value). For example, star rows (3,"X") and (5,"Y") give the choices
    ''' "select....", "X" and "Y", and picking "Y" stores 5. A star id repeated in the table would
    ''' make Dictionary.Add throw.
    ''' </summary>
    Public Sub itemgridfill()
        Dim objVazhipadu As New class_vazhipadu
        Dim comboCol As New DataGridViewComboBoxColumn
        comboCol = Me.gridoffdetails.Columns.Item("star")
        Dim dtstar As DataTable = objVazhipadu.GetStars()
        comboCol.Items.Clear()
        Dim stafflist As New Dictionary(Of Integer, String)
        ' Key 0 is a placeholder choice. If it is picked, the update in the cell click handler
        ' writes star_id=0, not NULL.
        stafflist.Add(0, "select....")
        For c As Integer = 0 To dtstar.Rows.Count - 1
            stafflist.Add(dtstar(c).Item("id"), dtstar(c).Item("s_name"))
        Next
        comboCol.DataSource = New BindingSource(stafflist, Nothing)
        comboCol.DisplayMember = "Value"
        comboCol.ValueMember = "Key"
        dtstar.Dispose()
    End Sub
    ''' <summary>
    ''' Refills the report form's all-offerings grid for its current date range, then closes this
    ''' form. It has no Handles clause here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Call fillgrid()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only when the clicked cell holds "EDIT". The checks run in order and stop at the first
    ''' that fails: blank name, bad date, nothing changed, booking already past, new date in the
    ''' past, then a Yes/No prompt.
    ''' </summary>
    Private Sub gridoffdetails_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridoffdetails.CellClick
        If e.RowIndex < 0 Then Return
        If (Me.gridoffdetails.Rows.Count > 0 AndAlso Me.gridoffdetails.CurrentCell.Value.ToString = "EDIT") Then
            If (Me.gridoffdetails.CurrentRow.Cells("devotee_name").Value = "") Then
                MsgBox("Enter devotee name")
                Return
            ElseIf (Me.gridoffdetails.CurrentRow.Cells("off_date").Value = "" OrElse Not IsDate(Me.gridoffdetails.CurrentRow.Cells("off_date").Value)) Then
                MsgBox("Enter valid date")
                Return
            ElseIf (Me.gridoffdetails.CurrentRow.Cells("devotee_name").Value = Me.gridoffdetails.CurrentRow.Cells("devotee2").Value And Me.gridoffdetails.CurrentRow.Cells("off_date").Value = Me.gridoffdetails.CurrentRow.Cells("off_date2").Value) Then
                MsgBox("No changes made to Edit")
                Return
            ElseIf (Me.gridoffdetails.CurrentRow.Cells("off_date2").Value < Today) Then
                MsgBox("Offernigs already over. Cannot save changes")
                Me.gridoffdetails.CurrentRow.Cells("off_date").Value = Me.gridoffdetails.CurrentRow.Cells("off_date2").Value
                Return
            ElseIf (Me.gridoffdetails.CurrentRow.Cells("off_date").Value < Today) Then
                MsgBox("Cannot change to a past date ")
                Me.gridoffdetails.CurrentRow.Cells("off_date").Value = Me.gridoffdetails.CurrentRow.Cells("off_date2").Value
                Return
            ElseIf MsgBox("You are going to edit Devoteee name/Offering date", MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                ' Copies the current off_booking row, followed by the user id and today's date,
                ' into off_booking_edit as a record of the row before the change.
                Dim v_str = "insert into off_booking_edit select *, " & uid & ",'" & Format(Now, "yyyy-MM-dd") & "' from off_booking where off_booking.id=" & Me.gridoffdetails.CurrentRow.Cells("off_id").Value

                ' The copy and the update share one transaction, so both are committed or both are
                ' rolled back. A negative result from execqry counts as failure.
                oDb.transbegin()
                If (oDb.execqry(v_str) < 0) Then
                    oDb.transrollback()
                    MsgBox("Error")
                    Return
                End If
                ' Doubles single quotes in the name and uses an N'' literal for Unicode text. It
                ' converts the dd-MM-yyyy cell text to yyyy-MM-dd and writes NULL when no star
                ' value is present.
                Dim str = "update off_booking set devotee=N'" & Replace(CStr(Me.gridoffdetails.CurrentRow.Cells("devotee_name").Value), "'", "''") & "', " & " off_date='" & Format(CDate(Me.gridoffdetails.CurrentRow.Cells("off_date").Value), "yyyy-MM-dd") & "', " & " star_id=" & If(Me.gridoffdetails.CurrentRow.Cells("star").Value Is Nothing OrElse IsDBNull(Me.gridoffdetails.CurrentRow.Cells("star").Value), "NULL", Me.gridoffdetails.CurrentRow.Cells("star").Value) & " " & " where id=" & Me.gridoffdetails.CurrentRow.Cells("off_id").Value
                If (oDb.execqry(str) < 0) Then
                    oDb.transrollback()
                    MsgBox("Error")
                Else
                    ' The devotee2/off_date2 snapshot is not refreshed after commit, so later
                    ' edits of this row are still compared with the values loaded by the search.
                    oDb.transcommit()
                    MsgBox("Edited..")

                End If
            End If
        End If
    End Sub

    Private Sub gridoffdetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridoffdetails.CellContentClick
    End Sub
    ''' <summary>
    ''' Switches Report_offerings to its all-offerings view and reloads that grid from
    ''' GetDailyOfferings. The range comes from the report form's from/to pickers, and the third
    ''' argument is empty.
    ''' </summary>
    Private Sub fillgrid()
        Report_offerings.btnpack.Visible = False
        Report_offerings.grid_display.Visible = False
        Report_offerings.txtphone.Visible = False
        Report_offerings.btnsearch.Visible = False
        Report_offerings.gridAllOff.Visible = True
        Report_offerings.btn_allOffPrint.Visible = True
        Dim off_report As New class_offering_reports
        Dim Dtoff As DataTable = off_report.GetDailyOfferings(Format(Report_offerings.dtrptofferfrom.Value, "yyyy-MM-dd"), Format(Report_offerings.dtrptoffto.Value, "yyyy-MM-dd"), "")
        Report_offerings.gridAllOff.Rows.Clear()
        For i As Integer = 0 To Dtoff.Rows.Count - 1
            Dim RowIndex = Report_offerings.gridAllOff.Rows.Add()
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("rpt_no").Value = Dtoff.Rows(i).Item("rpt_no")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("rpt_date").Value = Format(Dtoff.Rows(i).Item("t_date"), "dd-MM-yyyy")

            Report_offerings.gridAllOff.Rows(RowIndex).Cells("devatha").Value = Dtoff.Rows(i).Item("dev_name")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("offering").Value = Dtoff.Rows(i).Item("offering_name")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("devotee").Value = Dtoff.Rows(i).Item("devotee")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("devotee2").Value = Dtoff.Rows(i).Item("devotee")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("tid").Value = Dtoff.Rows(i).Item("t_id")

            ' A null star name leaves the star cell empty.
            If Not (IsDBNull(Dtoff(i).Item("s_name"))) Then
                Report_offerings.gridAllOff.Rows(RowIndex).Cells("star").Value = Dtoff.Rows(i).Item("s_name")
            End If
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("id").Value = Dtoff.Rows(i).Item("id")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("qty").Value = Dtoff.Rows(i).Item("qty")
            Report_offerings.gridAllOff.Rows(RowIndex).Cells("edit").Value = "SHOW"
        Next
    End Sub

    ''' <summary>
    ''' Finds the transaction by series prefix and receipt number. Val turns non-numeric input into
    ''' 0. If no receipt is found, or its status is 91, a message is shown and nothing is loaded.
    ''' </summary>
    Private Sub btn_search_Click(sender As Object, e As EventArgs) Handles btn_search.Click
        Dim trans As New class_trans
        Dim dttid As DataTable = trans.GetTidWithRpt(lblrpt.Text, Val(txt_rpt_no.Text))
        If dttid.Rows.Count = 0 Then
            MsgBox("ഇത് വഴിപാട് രശീത് അല്ല")
            Exit Sub
        ElseIf dttid(0)("t_status") = 91 Then
            MsgBox("ഇത് റദ്ദ്ചെയ്ത രശീത് ആണ്")
            Exit Sub
        End If
        Dim tid As Object = dttid(0)("t_id")
        Dim objVazhipadu As New class_vazhipadu
        ' Loads the bookings of that transaction into the edit grid. Earlier rows are cleared
        ' first.
        Dim dtvaz As DataTable = objVazhipadu.GetBookedOfferingsFordateEdit(tid)
        gridoffdetails.Rows.Clear()
        For i As Integer = 0 To dtvaz.Rows.Count - 1
            Dim RowIndex As Integer = gridoffdetails.Rows.Add
            gridoffdetails.Rows(RowIndex).Cells("off_id").Value = dtvaz(i).Item("id")
            gridoffdetails.Rows(RowIndex).Cells("devotee_name").Value = dtvaz(i).Item("devotee")
            gridoffdetails.Rows(RowIndex).Cells("star").Value = dtvaz(i).Item("star_id")
            gridoffdetails.Rows(RowIndex).Cells("offering").Value = dtvaz(i).Item("offering_name")
            gridoffdetails.Rows(RowIndex).Cells("star").Value = dtvaz(i).Item("star_id")
            gridoffdetails.Rows(RowIndex).Cells("off_date").Value = Format(dtvaz(i).Item("off_date"), "dd-MM-yyyy")
            gridoffdetails.Rows(RowIndex).Cells("edit").Value = "EDIT"
            ' The devotee2/off_date2 columns keep the loaded name and date. The cell click handler
            ' uses them to detect changes and to restore the date after a rejected edit.
            gridoffdetails.Rows(RowIndex).Cells("devotee2").Value = dtvaz(i).Item("devotee")
            gridoffdetails.Rows(RowIndex).Cells("off_date2").Value = Format(dtvaz(i).Item("off_date"), "dd-MM-yyyy")
        Next

    End Sub

    ''' <summary>
    ''' Closes the form without refreshing the report grid.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
