''' <summary>
''' Lets the user choose offerings for the deity code entered on VazhipaduRpt and copies the choices
''' into VazhipaduRpt's vashipadu_grid. On load the grid is filled from GetOfferingsWithRate.
''' Clicking a row or pressing Space toggles its off_mark cell. Enter or Button2 then calls one of
''' two fill routines, chosen by VazhipaduRpt.chkjoint. Both routines read VazhipaduRpt's text boxes
''' and existing grid rows, so that form must be filled in first, and each path that finishes a
''' selection closes this form.
''' </summary>
Public Class Offerings

    Private Sub Offerings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cls_vaz As New class_vazhipadu
        Dim dt As DataTable
        ' Val turns the code text into a number, so an empty or non-numeric code becomes 0 in the
        ' filter. The condition starts with "and" because it is appended to the query, keeping
        ' only live offerings of that deity.
        dt = cls_vaz.GetOfferingsWithRate("and   devatha_id=" & Val(VazhipaduRpt.txt_dev_code.Text) & " and is_live=1")
        ' Count - 1 makes the loop run zero times when the table is empty.
        Dim rows As Integer = dt.Rows.Count - 1
        For i As Integer = 0 To rows
            Dim row As Integer = grid_offer.Rows.Add
            grid_offer.Rows(row).Cells("off_code").Value = dt(i).Item("code")
            grid_offer.Rows(row).Cells("off_name").Value = dt(i).Item("offering_name")
            grid_offer.Rows(row).Cells("rate").Value = dt(i).Item("rate")
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub grid_offer_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_offer.CellClick

        ' RowIndex is -1 for header clicks, which carry no offering.
        If e.RowIndex < 0 Then Return
        If grid_offer.CurrentRow.Cells("off_mark").Value = True Then
            grid_offer.CurrentRow.Cells("off_mark").Value = False
        Else
            ' In joint mode at most one row may be marked. If any row is already marked, the new
            ' mark is refused. For example, with row 2 marked, clicking row 5 shows the message
            ' and leaves row 5 unmarked.
            If VazhipaduRpt.chkjoint.Checked = True Then
                For i As Integer = 0 To grid_offer.Rows.Count - 1
                    If grid_offer.Rows(i).Cells("off_mark").Value = True Then
                        MsgBox("One offering can be selected at a time for joint booking")
                        grid_offer.CurrentRow.Cells("off_mark").Value = False
                        Return
                    End If
                Next
            End If
            grid_offer.CurrentRow.Cells("off_mark").Value = True
        End If

    End Sub

    Private Sub grid_offer_Click(sender As Object, e As EventArgs) Handles grid_offer.Click

    End Sub

    Private Sub grid_offer_KeyDown(sender As Object, e As KeyEventArgs) Handles grid_offer.KeyDown

    End Sub

    Private Sub grid_offer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_offer.KeyPress
        ' 32 is Space and 13 is Enter. Space repeats the cell-click toggle. Enter commits through
        ' the same joint/normal choice as Button2 and then closes.
        If Asc(e.KeyChar) = 32 Then
            If grid_offer.CurrentRow.Cells("off_mark").Value = True Then
                grid_offer.CurrentRow.Cells("off_mark").Value = False
            Else
                If VazhipaduRpt.chkjoint.Checked = True Then
                    For i As Integer = 0 To grid_offer.Rows.Count - 1
                        If grid_offer.Rows(i).Cells("off_mark").Value = True Then
                            MsgBox("One offering can be selected at a time for joint booking")
                            grid_offer.CurrentRow.Cells("off_mark").Value = False
                            Return
                        End If
                    Next
                End If
                grid_offer.CurrentRow.Cells("off_mark").Value = True

            End If
        ElseIf Asc(e.KeyChar) = 13 Then
            If VazhipaduRpt.chkjoint.Checked = True Then
                fillJoindOfferingGrid()
            Else
                fillOfferingGrid()

            End If
            Me.Close()
        End If

    End Sub
    Private Sub fillOfferingGrid()
        ' The name on the last existing row lets new offerings reuse the previous entry's name
        ' when txt_name is blank.
        Dim count As Integer = VazhipaduRpt.vashipadu_grid.Rows.Count
        Dim custName As String = ""
        If count > 0 Then
            custName = VazhipaduRpt.vashipadu_grid.Rows(count - 1).Cells("ent_name").Value
        End If

        ' A name is required, either typed or taken from the last row. Without one the routine
        ' closes the form without adding anything.
        If VazhipaduRpt.txt_name.Text = "" And custName = "" Then
            MsgBox("Enter Name First")
            VazhipaduRpt.txt_name.Focus()
            Me.Close()
            Exit Sub
        End If

        For i As Integer = 0 To grid_offer.Rows.Count - 1

            If grid_offer.Rows(i).Cells("off_mark").Value = True Then


                ' Adds one row per marked offering, with qty 1 and status 0. When txt_name has
                ' text, name and star come from the text boxes. Otherwise they are copied from row
                ' count - 1, the last row that existed before this loop, because count was fixed
                ' before any rows were added.
                Dim row1 As Integer = VazhipaduRpt.vashipadu_grid.Rows.Add
                VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("vazhipadu").Value = grid_offer.Rows(i).Cells("off_name").Value
                If VazhipaduRpt.txt_name.Text = "" Then

                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("ent_name").Value = custName
                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("star").Value = VazhipaduRpt.vashipadu_grid.Rows(count - 1).Cells("star").Value
                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("star_id").Value = VazhipaduRpt.vashipadu_grid.Rows(count - 1).Cells("star_id").Value
                Else
                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("star").Value = VazhipaduRpt.txtstar.Text
                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("star_id").Value = VazhipaduRpt.txt_star_id.Text
                    VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("ent_name").Value = VazhipaduRpt.txt_name.Text
                End If
                VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("off_code").Value = grid_offer.Rows(i).Cells("off_code").Value
                VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("dev_code").Value = VazhipaduRpt.txt_dev_code.Text
                VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("status").Value = 0
                VazhipaduRpt.vashipadu_grid.Rows(row1).Cells("qty").Value = 1
            End If

        Next
        ' Val("1") yields 1, which is stored back as text so the quantity box starts at one.
        VazhipaduRpt.txt_qty.Text = Val("1")
        VazhipaduRpt.txt_qty.Focus()
        Me.Close()
        Return

    End Sub
    Private Sub fillJoindOfferingGrid()


        Dim count As Integer = VazhipaduRpt.vashipadu_grid.Rows.Count
        Dim custName As String = ""
        If count > 0 Then
            custName = VazhipaduRpt.vashipadu_grid.Rows(count - 1).Cells("ent_name").Value
        End If

        If VazhipaduRpt.txt_name.Text = "" And custName = "" Then
            MsgBox("Enter Name First")
            VazhipaduRpt.txt_name.Focus()
            Me.Close()
            Exit Sub
        End If
        ' Joint mode adds no rows. It overwrites rows from global1.rowcount to the end with the
        ' marked offering, and only one can be marked. For example, with rowcount 3 and six grid
        ' rows, rows 3, 4 and 5 are updated. Rows 4 and 5 get qty 0, and row 3 keeps its existing
        ' quantity.
        For i As Object = global1.rowcount To VazhipaduRpt.vashipadu_grid.Rows.Count - 1
            For j As Integer = 0 To grid_offer.Rows.Count - 1

                If grid_offer.Rows(j).Cells("off_mark").Value = True Then
                    VazhipaduRpt.vashipadu_grid.Rows(i).Cells("off_code").Value = (grid_offer.Rows(j).Cells("off_code").Value)
                    VazhipaduRpt.vashipadu_grid.Rows(i).Cells("dev_code").Value = (VazhipaduRpt.txt_dev_code.Text)
                    VazhipaduRpt.vashipadu_grid.Rows(i).Cells("vazhipadu").Value = grid_offer.Rows(j).Cells("off_name").Value
                    VazhipaduRpt.vashipadu_grid.Rows(i).Cells("status").Value = 0
                    If i > global1.rowcount Then
                        VazhipaduRpt.vashipadu_grid.Rows(i).Cells("qty").Value = 0
                    End If
                End If
            Next

        Next
        VazhipaduRpt.txt_qty.Text = Val("1")
            VazhipaduRpt.txt_qty.Focus()
        Me.Close()


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Same dispatch as Enter. Closing is left to the fill routines, each of which closes the
        ' form on both success and the missing-name case.
        If VazhipaduRpt.chkjoint.Checked = True Then
            fillJoindOfferingGrid()
        Else
            fillOfferingGrid()
        End If
        Return
    End Sub

    Private Sub grid_offer_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_offer.CellContentClick

    End Sub
End Class
