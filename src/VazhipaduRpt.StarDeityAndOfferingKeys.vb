' Lets an operator key a star and a deity by number, looks each one up through class_vazhipadu,
' puts the stored name in place of the number and keeps the id in a companion box, then moves
' focus on toward the offering and quantity fields. When a box is empty or a lookup finds nothing,
' the star or deity picker form is shown instead. Leaving the star box either queues a
' name-and-star row in the grid when joint entry is checked, or sends focus onward according to
' temple_id and the pack option. Load sets up per-temple options, fills the offering-type list,
' stamps today's date and shows the last receipt number for the counter's "-A" receipt type. The
' code only reads the shared values temple_id, cmt_id and utype.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtstar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtstar.KeyPress
        ' Digit keys go into the box unchanged. An Enter that finds the star keeps its name and
        ' moves on; every other key ends at the two lines after the inner branch, which clear the
        ' box and open the star list.
        If Not (Char.IsDigit(e.KeyChar)) Then
            If e.KeyChar = vbCr Then
                If txtstar.Text <> "" Then
                    Dim obj As New class_vazhipadu
                    ' GetStar receives the typed number, and the first returned row supplies both
                    ' the display name and the id.
                    Dim dt3 As DataTable = obj.GetStar((txtstar.Text))
                    If dt3.Rows.Count > 0 Then
                        txtstar.Text = dt3(0)("s_name")
                        txt_star_id.Text = dt3(0)("id")
                        ' For temple 3, Load has already fixed the deity to 1 and made it
                        ' read-only, so focus skips straight to the offering box.
                        If temple_id = 3 Then

                            txt_vazhipadu.Focus()
                        Else
                            txt_devatha.Focus()
                        End If
                        ' Without this Return, the two trailing lines after the branch would clear
                        ' the star that was just found and open the list.
                        Return
                    Else
                        txtstar.Text = ""
                        stars.Show()
                    End If

                Else
                    txtstar.Text = ""
                    stars.Show()
                End If
            Else
                txtstar.Text = ""
                stars.Show()
            End If
            txtstar.Text = ""
            stars.Show()
        End If
    End Sub
    Private Sub txtstar_KeyUp(sender As Object, e As KeyEventArgs) Handles txtstar.KeyUp

    End Sub
    Private Sub txtstar_Leave(sender As Object, e As EventArgs) Handles txtstar.Leave
        Dim obj As New class_vazhipadu
        ' The text is converted to a Char, so only its first character is tested, and the lookup
        ' runs only when that character is a digit.
        If Char.IsDigit(txtstar.Text) Then
            Dim dt3 As DataTable = obj.GetStar((txtstar.Text))
            If dt3.Rows.Count > 0 Then
                txtstar.Text = dt3(0)("s_name")
                txt_star_id.Text = dt3(0)("id")

            End If
        End If

        ' In joint mode, each exit from the star box adds a grid row and clears the name and star
        ' boxes, then returns focus to the name box. This lets several people be queued before an
        ' offering is chosen. The star cell stays empty when no star id was found, and off_id
        ' starts at 0.
        If chkjoint.Checked = True Then
            Dim join_star = ""
            If txt_name.Text <> "" Then
                If txt_star_id.Text <> "" Then
                    join_star = txtstar.Text
                End If
                ' Rows.Add returns the index of the new row, and the cells are then filled through
                ' that index.
                Dim index = vashipadu_grid.Rows.Add()
                vashipadu_grid.Rows(index).Cells("ent_name").Value = txt_name.Text
                vashipadu_grid.Rows(index).Cells("star_id").Value = txt_star_id.Text
                vashipadu_grid.Rows(index).Cells("star").Value = join_star
                vashipadu_grid.Rows(index).Cells("off_id").Value = 0

                txt_name.Text = ""
                txt_star_id.Text = ""
                txtstar.Text = ""
                txt_name.Focus()
            End If
        Else
            If chk_pack.Checked = True Then
                cmb_mal_month.Focus()
            Else

                ' Temples 3 and 20 work with deity code 1, so the code box is set directly and the
                ' deity box is skipped.
                If temple_id = 3 Then
                    txt_dev_code.Text = 1
                    txt_vazhipadu.Focus()
                ElseIf temple_id = 20 Then
                    txt_dev_code.Text = 1
                    txt_vazhipadu.Focus()
                Else
                    txt_devatha.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txt_devatha_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_devatha.KeyDown
        If e.KeyCode = Keys.Enter Then
            fillDevatha()
        End If
    End Sub

    ''' <summary>
    ''' The where clause uses Val of the text, so "12" becomes " where dev_id=12". On a match, focus
    ''' moves to the offering box. An empty box opens the Devatha picker. Non-numeric text, or a
    ''' number with no match, leaves the box unchanged.
    ''' </summary>
    Private Sub fillDevatha()
        If txt_devatha.Text <> "" Then
            If (IsNumeric(txt_devatha.Text)) Then
                Dim obj As New class_vazhipadu
                Dim strWhere As String = " where dev_id=" & Val((txt_devatha.Text))
                Dim dt As DataTable = obj.GetDevathas(strWhere)
                If dt.Rows.Count > 0 Then
                    txt_devatha.Text = dt(0)("dev_name")
                    txt_dev_code.Text = dt(0)("dev_id")
                    txt_vazhipadu.Focus()
                    Return
                End If
            End If

        Else
            Devatha.Show()
        End If
    End Sub

    Private Sub txt_devatha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_devatha.KeyPress

        ' KeyDown fires before KeyPress, so Enter has already run fillDevatha by the time this
        ' handler sees it: a number still in the box found no deity. Digits fall through untouched.
        If Not (Char.IsDigit(e.KeyChar)) Then
            If e.KeyChar = vbCr Then
                If txt_devatha.Text <> "" Then

                    If (IsNumeric(txt_devatha.Text)) Then
                        Dim obj As New class_vazhipadu
                        Dim strWhere As String = " where dev_id=" & Val((txt_devatha.Text))
                        Dim dt As DataTable = obj.GetDevathas(strWhere)
                        If dt.Rows.Count > 0 Then

                            txt_devatha.Text = dt(0)("dev_name")
                            txt_dev_code.Text = dt(0)("dev_id")
                            ' Here focus stays in the deity box, unlike fillDevatha, which moves
                            ' on to the offering.
                            txt_devatha.Focus()
                        Else
                            Devatha.Show()
                        End If

                    End If
                    ' This Return keeps the trailing Devatha.Show from running for non-empty text.
                    ' Only an empty box or a non-Enter key reaches it.
                    Return
                Else
                    Devatha.Show()
                End If
            End If
            Devatha.Show()
        End If

    End Sub
    Private Sub VazhipaduRpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Receipts reach the printer through a bitmap of each page.
        PrintDocument1.PrintController = New printClass.PagePrintController
        ' The keys become the combo's ValueMember, so choosing "Weekly" gives a SelectedValue of
        ' 2.
        Dim cmbsource As New Dictionary(Of Long, String)()
        If temple_id = 2 Then
            chk_laser.Visible = True
        Else
            chk_laser.Visible = False
            chk_pack.Enabled = False
            chk_pack.Visible = False
        End If

        If temple_id = 13 Then
            chk_laser.Text = "Single Receipt"
            chk_laser.Visible = True

        End If
        cmbsource.Add(1, "One Day")
        cmbsource.Add(4, "Daily")
        cmbsource.Add(2, "Weekly")
        cmbsource.Add(3, "Star wise")
        ' Temples 3, 8, 13 and 20 fix the deity to 1 and lock the box.
        If temple_id = 3 Or temple_id = 8 Or temple_id = 13 Then
            txt_devatha.Text = 1
            txt_devatha.ReadOnly = True
        ElseIf temple_id = 20 Then
            txt_devatha.Text = 1
            txt_devatha.ReadOnly = True

        Else

            txt_devatha.Text = ""
            txt_devatha.ReadOnly = False
        End If


        cmb_offer_type.DataSource = New BindingSource(cmbsource, Nothing)
        cmb_offer_type.DisplayMember = "Value"
        cmb_offer_type.ValueMember = "Key"
        txt_date.Text = Format(Now, "dd-MM-yyyy")
        rbcash.Checked = True
        txt_name.Focus()
        Dim obj5 As New class_vazhipadu
        ' The filter is appended to the query, so cmt_id 5 gives " and r_type='5-A'". The same
        ' type string is shown in lbl_rpt and txt_type.
        Dim rept_num = obj5.GetLastUserReceipt(" and r_type='" & cmt_id & "-A'")
        lblrpt.Text = rept_num
        lbl_rpt.Text = cmt_id & "-A"
        txt_type.Text = cmt_id & "-A"

        ' User type 100 always gets the delete button. For other users, only temple 2 hides it.
        If utype = 100 Then
            btnDelete.Enabled = True
            btnDelete.Visible = True
        Else
            If temple_id = 12 Then
                btnDelete.Enabled = True
                btnDelete.Visible = True
            ElseIf temple_id = 2 Then
                btnDelete.Enabled = False
                btnDelete.Visible = False
            Else

                btnDelete.Enabled = True
                btnDelete.Visible = True
            End If

        End If


        ' Only temple 12 shows the avil and payasam quantity fields, and only then is OfferingQty
        ' called.
        If temple_id = 12 Then
            lbl_avil.Visible = True
            lbl_payasam.Visible = True
            qty_avil.Visible = True
            qty_payasam.Visible = True
            OfferingQty()
        Else
            lbl_avil.Visible = False
            lbl_payasam.Visible = False
            qty_avil.Visible = False
            qty_payasam.Visible = False

        End If

    End Sub

    Private Sub txt_vazhipadu_Click(sender As Object, e As EventArgs) Handles txt_vazhipadu.Click

    End Sub

    Private Sub txt_vazhipadu_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_vazhipadu.KeyDown
        ' Enter in the offering box only moves focus to quantity, and no lookup happens here.
        If e.KeyCode = Keys.Enter Then
            txt_qty.Focus()
        End If
    End Sub
End Class
