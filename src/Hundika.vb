''' <summary>
''' A form for counting a hundika collection: counts typed per denomination give a running total,
''' which is saved as a cash transaction, and the saved collections for a date range are listed
''' below. Clicking a listed collection loads its counts back into the form. The transaction id text
''' box is the mode switch: when empty, Save makes a new record; when filled, only Edit or Delete
''' act on that record. Clear empties it again. Every count change runs the grid's value-changed
''' handler, which recomputes each row's amount and the total.
''' </summary>
Public Class Hundika
    ''' <summary>
    ''' Order matters here: the combo must hold a zero-valued entry before Save's check against zero
    ''' means anything, and the denomination rows must exist before counts can be typed.
    ''' </summary>
    Private Sub Hundika_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objvazhipadu As New class_vazhipadu
        Dim objgen As New class_general
        Dim dt As DataTable = objvazhipadu.GetHundikas()
        objgen.fillcombobx(cmbhundi, dt, "hundi_name", "id", 0)
        FillDnominations()
        fillHundi()
    End Sub

    ''' <summary>
    ''' Adds one grid row per denomination, keeping its id (matched against saved counts on load)
    ''' and its numeric value (used for amounts).
    ''' </summary>
    Private Sub FillDnominations()
        Dim objgen As New class_general
        Dim dtden As DataTable
        dtden = objgen.GetDenominations
        Dim row = 0
        For i = 0 To dtden.Rows.Count - 1
            row = gvdenominations.Rows.Add
            gvdenominations.Rows(row).Cells("id").Value = dtden(i)("id")
            gvdenominations.Rows(row).Cells("deno").Value = dtden(i)("display")
            gvdenominations.Rows(row).Cells("value").Value = dtden(i)("value")
        Next
    End Sub

    Private Sub gvdenominations_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvdenominations.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs on every cell edit, and also when counts are set in code by load or clear. It rebuilds
    ''' the whole total from all rows rather than adjusting it by the changed cell.
    ''' </summary>
    Private Sub gvdenominations_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles gvdenominations.CellValueChanged
        ' The total is a Double, so fractional amounts are kept as they are.
        Dim totamt As Double = 0
        For i = 0 To gvdenominations.Rows.Count - 1
            ' Counts that are not numeric and not empty are wiped together with their amount, so
            ' they add nothing to the total.
            If Not IsNumeric(gvdenominations.Rows(i).Cells("cnt").Value) Then 'NAN
                If gvdenominations.Rows(i).Cells("cnt").Value <> "" Then
                    If Not IsNumeric(gvdenominations.Rows(i).Cells("cnt").Value) Then
                        gvdenominations.Rows(i).Cells("cnt").Value = ""
                        gvdenominations.Rows(i).Cells("amount").Value = ""
                    Else
                        ' Amount is count times value divided by 100. For example, a value of 200
                        ' with a count of 5 gives 5 * 200 / 100 = 10.
                        gvdenominations.Rows(i).Cells("amount").Value = Val(gvdenominations.Rows(i).Cells("cnt").Value) * Val(gvdenominations.Rows(i).Cells("value").Value) / 100
                        totamt = totamt + (Val(gvdenominations.Rows(i).Cells("cnt").Value) * Val(gvdenominations.Rows(i).Cells("value").Value) / 100)
                    End If
                End If

            Else
                ' Only rows with a positive id take part.
                If gvdenominations.Rows(i).Cells("id").Value > 0 Then

                    ' A count of zero blanks the amount and adds nothing.
                    If gvdenominations.Rows(i).Cells("cnt").Value <> 0 Then
                        If Not IsNumeric(gvdenominations.Rows(i).Cells("cnt").Value) Then
                            gvdenominations.Rows(i).Cells("cnt").Value = ""
                            gvdenominations.Rows(i).Cells("amount").Value = ""
                        Else
                            ' Set only when it changes: Mono raises CellValueChanged for an equal value too.
                            If Val(gvdenominations.Rows(i).Cells("amount").Value) <> Val(gvdenominations.Rows(i).Cells("cnt").Value) * Val(gvdenominations.Rows(i).Cells("value").Value) / 100 Then gvdenominations.Rows(i).Cells("amount").Value = Val(gvdenominations.Rows(i).Cells("cnt").Value) * Val(gvdenominations.Rows(i).Cells("value").Value) / 100
                            totamt = totamt + (Val(gvdenominations.Rows(i).Cells("cnt").Value) * Val(gvdenominations.Rows(i).Cells("value").Value) / 100)

                        End If
                    Else
                        gvdenominations.Rows(i).Cells("amount").Value = ""
                    End If
                End If

            End If

        Next
        ' This overwrites any typed total, so the total box always reflects the grid.
        tbtot.Text = totamt



    End Sub

    ''' <summary>
    ''' Reloads the full hundika list on each click. This also replaces the single-entry list that
    ''' loading a saved collection puts in the combo.
    ''' </summary>
    Private Sub cmbhundi_Click(sender As Object, e As EventArgs) Handles cmbhundi.Click
        Dim objgen As New class_general
        Dim objvazhipadu As New class_vazhipadu
        Dim dt As DataTable = objvazhipadu.GetHundikas()
        objgen.fillcombobx(cmbhundi, dt, "hundi_name", "id", 0)
    End Sub

    Private Sub cmbhundi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbhundi.SelectedIndexChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' New records only. When a loaded record is showing, its id blocks this path and Edit must be
    ''' used instead.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If tbtid.Text <> "" Then
            MsgBox("Press CLEAR and try again")
        Else
            Save()
        End If
    End Sub
    ''' <summary>
    ''' Shared by Save and Edit. Validation messages are gathered so both problems are shown in one
    ''' box before anything is written.
    ''' </summary>
    Private Sub Save()
        Dim strerr As String = ""
        If cmbhundi.SelectedValue = 0 Then
            strerr = "Select Hundika"
        End If
        If tbtot.Text = "" Then
            strerr = strerr & vbNewLine & "Nothing to Save"
        End If
        If strerr <> "" Then
            MsgBox(strerr)
            Exit Sub
        End If
        ' The confirmation shows the total text exactly as it will be parsed by Val below.
        Dim ans As MsgBoxResult = MsgBox("Total Value is " & tbtot.Text & ". Are you sure to proceed...?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim objtrans As New class_trans
        ' Every collection is saved with type 3 and cash mode, dated from the date picker's text.
        objtrans.t_type = 3
        objtrans.t_date = dthundi.Text
        objtrans.created_at = Now
        objtrans.description = "Hundika collection"
        objtrans.pay_mod = payment_mode.cash
        ' Set only when editing, so the save can refer to the transaction being replaced.
        If tbtid.Text <> "" Then objtrans.old_tid = Val(tbtid.Text)
        ' Two rows for the same total: account 101001 (cash in hand) with last field 1, and
        ' account 513001 (hundika) with last field 0.
        objtrans.arrayTrans.Rows.Add("101001", "0", Val(tbtot.Text), 1) 'cash in hand
        objtrans.arrayTrans.Rows.Add("513001", "0", Val(tbtot.Text), 0) 'hundika



        ' The list is refreshed and the form reset only when the save succeeded.
        If objtrans.SaveHundi() Then
            MsgBox("Success")
            fillHundi()
            clear()
        Else
            MsgBox("Error")
        End If

    End Sub
    ''' <summary>
    ''' Clears the list first, so repeated calls never duplicate rows. Both dates are passed as
    ''' yyyy-MM-dd strings; the serial number starts at 1.
    ''' </summary>
    Private Sub fillHundi()
        Dim objtrans As New class_vazhipadu
        gvhundi.Rows.Clear()
        Dim dt As DataTable = objtrans.GetHundiCollectionMaster(Format(dthundifrom.Value, "yyyy-MM-dd"), Format(dthundito.Value, "yyyy-MM-dd"))
        If dt.Rows.Count = 0 Then

        Else
            For a = 0 To dt.Rows.Count - 1
                Dim row As Integer = gvhundi.Rows.Add
                gvhundi.Rows(row).Cells("sl").Value = a + 1
                gvhundi.Rows(row).Cells("dt").Value = Format(dt(a)("t_date"), "dd-MM-yyyy")
                gvhundi.Rows(row).Cells("hundi").Value = dt(a)("hundi_name")
                gvhundi.Rows(row).Cells("amt").Value = dt(a)("amount")
                gvhundi.Rows(row).Cells("tid").Value = dt(a)("t_id")

            Next

        End If

    End Sub

    Private Sub btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        fillHundi()

    End Sub

    ''' <summary>
    ''' The guard stops the current-row lookup on an empty grid. The hidden tid cell carries the
    ''' transaction id to load.
    ''' </summary>
    Private Sub gvhundi_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvhundi.CellClick
        If gvhundi.Rows.Count = 0 Then
            Exit Sub
        End If
        fillhundiDetails(gvhundi.CurrentRow.Cells("tid").Value)
    End Sub
    ''' <summary>
    ''' Loads one saved collection into the entry side of the form. Setting the id box switches the
    ''' form into edit/delete mode.
    ''' </summary>
    Private Sub fillhundiDetails(tid As Long)
        Dim objvazhipadu As New class_vazhipadu()
        Dim dt As DataTable = objvazhipadu.GetHundietails(tid)
        If dt.Rows.Count = 0 Then

        Else
            If IsDBNull(dt(0)("rpt_no")) Then
                tboldrpt.Text = ""
            Else
                tboldrpt.Text = dt(0)("rpt_no")
            End If
            ' For each denomination row, the inner loop blanks count and amount before each
            ' comparison and stops at the first matching deno_id. Rows with no saved count
            ' therefore end up blank. Each assigned count re-runs the value-changed handler, which
            ' rebuilds amounts and the total.
            For a As Integer = 0 To gvdenominations.Rows.Count - 1
                For b As Integer = 0 To dt.Rows.Count - 1
                    gvdenominations.Rows(a).Cells("cnt").Value = ""
                    gvdenominations.Rows(a).Cells("amount").Value = ""
                    If gvdenominations.Rows(a).Cells("id").Value = dt(b)("deno_id") Then
                        gvdenominations.Rows(a).Cells("cnt").Value = dt(b)("cnt")
                        Exit For


                    End If

                Next
            Next
            ' Date, id and hundika come from the first row only, so every detail row is assumed to
            ' share them.
            dthundi.Text = dt(0)("t_date")
            tbtid.Text = dt(0)("t_id")
            ' The combo is rebound to a single-entry list holding only the saved hundika, so its
            ' SelectedValue is that hundika's id.
            Dim dyhundis As New Dictionary(Of String, String)

            dyhundis.Add(dt(0)("hundi_id"), dt(0)("hundi_name"))
            cmbhundi.DataSource = New BindingSource(dyhundis, Nothing)
            cmbhundi.DisplayMember = "Value"
            cmbhundi.ValueMember = "Key"

        End If

    End Sub

    Private Sub gvhundi_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvhundi.CellContentClick

    End Sub
    ''' <summary>
    ''' Blanking counts re-runs the total calculation for each cell. The total box is still emptied
    ''' explicitly at the end, and the full hundika list and the empty id (new-record mode) are
    ''' restored.
    ''' </summary>
    Private Sub clear()
        For i = 0 To gvdenominations.Rows.Count - 1
            gvdenominations.Rows(i).Cells("cnt").Value = ""
            gvdenominations.Rows(i).Cells("amount").Value = ""
        Next
        Dim objgen As New class_general
        Dim objvazhipadu As New class_vazhipadu
        Dim dthundi As DataTable = objvazhipadu.GetHundikas()
        objgen.fillcombobx(cmbhundi, dthundi, "hundi_name", "id", 0)
        tbtid.Text = ""
        tboldrpt.Text = ""
        tbtot.Text = ""
    End Sub

    Private Sub btnclear_Click(sender As Object, e As EventArgs) Handles btnclear.Click
        clear()
    End Sub

    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click
        If tbtid.Text = "" Then
            MsgBox("Nothing to Edit...")
            Exit Sub
        End If
        Save()
    End Sub

    ''' <summary>
    ''' The list is refreshed and the form reset whether or not the delete succeeded.
    ''' </summary>
    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles btndelete.Click
        If tbtid.Text = "" Then
            MsgBox("Nothing to delete..")
            Exit Sub
        End If
        Dim ans As MsgBoxResult = MsgBox("You are trying to delete this transaction. Want to proceed....?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then Exit Sub
        Dim obj As New class_vazhipadu
        If obj.DeleteHundi(tbtid.Text) = False Then
            MsgBox("Error")
        Else
            MsgBox("success...")
        End If
        fillHundi()
        clear()
    End Sub
End Class
