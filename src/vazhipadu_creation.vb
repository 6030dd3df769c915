''' <summary>
''' A form for creating and editing offerings with a per-devatha rate and prasadam grid and a
''' per-category commission grid. On load it fills the devatha and category grids from
''' class_vazhipadu and lists live offerings. Clicking the offerings list loads one offering into
''' the fields and grids and puts its dm_id in txt_dm_id. That text box gates the two save buttons:
''' create refuses while it holds a positive id, and edit refuses while it is empty. After each save
''' attempt the list is rebuilt; after a successful save clearUp blanks the fields so a new create
''' can start.
''' </summary>
Public Class vazhipadu_creation

    Private lbl() As Label = New Label(100) {}
    Private lb() As Label = New Label(100) {}
    Private txt() As TextBox = New TextBox(100) {}

    Private Sub vazhipadu_creation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cls = New class_vazhipadu
        ' An empty filter string asks GetDevathas for every devatha, which gives the grid its
        ' fixed set of rows.
        Dim dt As DataTable = cls.GetDevathas("")

        For i = 0 To dt.Rows.Count - 1
            Dim rowIndex As Integer = grid_devatha.Rows.Add()
            grid_devatha.Rows(rowIndex).Cells("dev_name").Value = dt(i)("dev_name")
            grid_devatha.Rows(rowIndex).Cells("dev_id").Value = dt(i)("dev_id")
        Next
        ' The category rows are added once here. Later code only rewrites their com_rate cells by
        ' index, so the row order set here is the order used when saving.
        ShowCommissionAgency()
        offering_effect_date.CustomFormat = "dd-MM-yyyy"


        FillGridOfferings()
    End Sub

    Private Sub ShowCommissionAgency()
        Dim clsv = New class_vazhipadu
        Dim dt As DataTable = clsv.GetCommissionCategory()
        If dt.Rows.Count > 0 Then

            For i = 0 To dt.Rows.Count - 1

                Dim rowIndex As Integer = grid_category.Rows.Add()
                grid_category.Rows(rowIndex).Cells("cat_id").Value = dt(i)("category_id")
                grid_category.Rows(rowIndex).Cells("cat_name").Value = dt(i)("category_name")

            Next

        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A positive dm_id means an existing offering was loaded from the list, so creating is
        ' blocked until CLEAR empties the field.
        If Val(txt_dm_id.Text) > 0 Then
            MsgBox("Already Created.....,Please click CLEAR Button and prceed")
            Exit Sub
        End If
        If txt_offering_name.Text = "" Then
            MsgBox("Please Enter Offering......")
            Exit Sub
        End If
        Dim cls As New class_vazhipadu
        cls.dm_date = Now()
        cls.dm_status = 11
        cls.dm_type = 10005
        ' Both ids are -1 here, whereas the edit handler passes the loaded dm_id as old_dm_id.
        cls.old_dm_id = -1
        cls.dm_id = -1
        If Not IsDBNull(Val(txt_off_id.Text)) Then
            cls.offering_code = Val(txt_off_id.Text)
        Else
            cls.offering_code = 0
        End If
        Dim original As DataTable = cls.arr_commission
        Dim dt As DataTable
        dt = cls.GetCommissionCategory()
        Dim tm_rate As Double = 0
        ' Row i of the category grid is paired with row i of the fetched category table, so both
        ' must have the same count and order. Rows are written by index i, which assumes
        ' arr_commission starts with no rows.
        For i = 0 To dt.Rows.Count - 1
            original.Rows.Add()
            original.Rows(i)("emp_id") = grid_category.Rows(i).Cells("cat_id").Value
            ' A blank rate cell is saved as 0. Otherwise the cell text is converted to Double, so
            ' "12.5" gives 12.5.
            If grid_category.Rows(i).Cells("com_rate").Value = "" Then
                tm_rate = 0
            Else
                tm_rate = grid_category.Rows(i).Cells("com_rate").Value
            End If
            original.Rows(i)("amt") = tm_rate

        Next
        If cls.SaveOfferings(original) Then
            MsgBox("Success......")
            Call clearUp()
        Else
            MsgBox("Fail.....")
        End If
        FillGridOfferings()

    End Sub

    Private Sub FillGridOfferings()
        Dim clsv As New class_vazhipadu
        Dim dt As DataTable
        ' The filter text is passed as a fragment, so only offerings with is_live=1 are listed.
        dt = clsv.GetOfferings(" where is_live=1")
        ' The grid is cleared first, so new row i matches data row i. The sl column numbers the
        ' rows from 1.
        grid_offerings.Rows.Clear()
        If dt.Rows.Count > 0 Then

            For i = 0 To dt.Rows.Count - 1
                grid_offerings.Rows.Add()
                grid_offerings.Rows(i).Cells("sl").Value = i + 1
                grid_offerings.Rows(i).Cells("code").Value = dt(i)("code")
                grid_offerings.Rows(i).Cells("off_name").Value = dt(i)("offering_name")

            Next

        End If

    End Sub

    Private Sub grid_offerings_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_offerings.CellClick

    End Sub

    ''' <summary>
    ''' The whole grid's Click event, rather than CellClick, triggers loading the current row.
    ''' </summary>
    Private Sub grid_offerings_Click(sender As Object, e As EventArgs) Handles grid_offerings.Click
        Call FillColumsForEdit()
    End Sub

    Private Sub FillColumsForEdit()

        If grid_offerings.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim cls = New class_vazhipadu
        ' The offering code from the selected row is concatenated into the filter. The
        ' offering-level fields are then read from the first detail row, so at least one live
        ' detail row must exist.
        Dim mtrDetails As DataTable = cls.GetOfferingDetails(" where offering_code=" & grid_offerings.CurrentRow.Cells("code").Value & " and is_live=1")
        txt_offering_name.Text = mtrDetails.Rows(0)("offering_name")
        offering_effect_date.Value = mtrDetails.Rows(0)("rate_effect_date")
        txt_dm_id.Text = mtrDetails.Rows(0)("dm_id")
        txt_off_id.Text = mtrDetails.Rows(0)("offering_code")

        Dim dt As DataTable = cls.GetDevathas("")
        Dim dc As DataTable = cls.GetCommissionCategory
        grid_devatha.Rows.Clear()
        For i = 0 To dt.Rows.Count - 1
            Dim rowIndex As Integer = grid_devatha.Rows.Add()
            grid_devatha.Rows(rowIndex).Cells("dev_name").Value = dt.Rows(i)("dev_name")
            grid_devatha.Rows(rowIndex).Cells("dev_id").Value = dt.Rows(i)("dev_id")
            ' For each devatha, the detail rows are scanned for a matching devatha_id. A stored
            ' rate or prasadam_counter of 0 is shown as a blank cell, which matches how clearUp
            ' leaves them.
            For j = 0 To mtrDetails.Rows.Count - 1
                If grid_devatha.Rows(rowIndex).Cells("dev_id").Value = mtrDetails.Rows(j)("devatha_id") Then
                    If mtrDetails.Rows(j)("rate") = 0 Then
                        grid_devatha.Rows(rowIndex).Cells("rate").Value = ""
                    Else
                        grid_devatha.Rows(rowIndex).Cells("rate").Value = mtrDetails.Rows(j)("rate")
                    End If
                    If mtrDetails.Rows(j)("prasadam_counter") = 0 Then
                        grid_devatha.Rows(rowIndex).Cells("prasadam").Value = ""
                    Else
                        grid_devatha.Rows(rowIndex).Cells("prasadam").Value = mtrDetails.Rows(j)("prasadam_counter").ToString
                    End If
                End If
            Next


        Next
        ' Commission rates are looked up by the dm_id of the first detail row.
        Dim commRate As DataTable = cls.GetCommRate(mtrDetails(0)("dm_id"))

        For i = 0 To grid_category.Rows.Count - 1
            grid_category.Rows(i).Cells("com_rate").Value = ""

            ' Exit For stops at the first matching cat_id. The Else branch only resets the cell
            ' while no match has been found yet, and a category with no match stays blank.
            For k As Integer = 0 To commRate.Rows.Count - 1
                If grid_category.Rows(i).Cells("cat_id").Value = commRate.Rows(k)("cat_id") Then
                    grid_category.Rows(i).Cells("com_rate").Value = commRate.Rows(k)("commission")

                    Exit For

                Else
                    grid_category.Rows(i).Cells("com_rate").Value = ""

                End If
            Next
        Next
        Call FillGridOfferings()
    End Sub


    Private Sub clearUp()
        For i = 0 To grid_category.Rows.Count - 1

            grid_category.Rows(i).Cells("com_rate").Value = ""
        Next

        For i = 0 To grid_devatha.Rows.Count - 1

            grid_devatha.Rows(i).Cells("rate").Value = ""

            grid_devatha.Rows(i).Cells("prasadam").Value = ""

        Next
        ' Emptying txt_dm_id re-enables create and makes edit report that there is nothing to
        ' edit.
        txt_dm_id.Text = ""
        txt_offering_name.Text = ""
        txt_off_id.Text = ""
    End Sub

    Private Sub CLEAR_Click(sender As Object, e As EventArgs) Handles CLEAR.Click
        Call clearUp()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cls As New class_vazhipadu
        If txt_dm_id.Text = "" Then
            MsgBox("Nothing to Edit")
            Exit Sub
        End If
        If txt_offering_name.Text = "" Then
            MsgBox("Please Enter Offering......")
            Exit Sub
        End If
        cls.dm_date = Now()
        cls.dm_status = 11
        cls.dm_type = 10005
        ' The loaded dm_id is passed as old_dm_id. Val turns the text into a number, and empty
        ' text gives 0.
        cls.old_dm_id = Val(txt_dm_id.Text)
        cls.offering_code = Val(txt_off_id.Text)


        Dim original As DataTable = cls.arr_commission
        Dim dt As DataTable
        dt = cls.GetCommissionCategory()
        If cls.SaveOfferings(original) Then
            MsgBox("Success......")
            Call clearUp()
        Else
            MsgBox("Fail.....")
        End If
        FillGridOfferings()

    End Sub

    Private Sub grid_offerings_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_offerings.CellContentClick

    End Sub
End Class
