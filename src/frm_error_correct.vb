''' <summary>
''' Lists the offering transactions returned as errors in error_grid, each with a Correct button, or
''' shows a label when none are returned. Clicking Correct sets that transaction's master status to
''' 91, the status the delete form also writes, and then reloads the list.
''' </summary>
Public Class frm_error_correct
    Private Sub frm_error_correct_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        checkError()

    End Sub

    Private Sub checkError()
        Dim oTrans As New class_trans
        Dim dtbl As DataTable
        dtbl = oTrans.GetOffreringTransErrors()
        If dtbl.Rows.Count = 0 Then
            lbl_msg.Visible = True
            error_grid.Visible = False
            lbl_msg.Text = "തെറ്റുകൾ ഒന്നും കണ്ടെത്തിയില്ല....."
            Exit Sub
        End If

        lbl_msg.Visible = False
        error_grid.Visible = True
        ' Rows are added one by one, so the old rows must be cleared before each reload.
        error_grid.Rows.Clear()
        For i As Integer = 0 To dtbl.Rows.Count - 1
            Dim n As Integer = error_grid.Rows.Add()
            error_grid.Rows(n).Cells("tid").Value = dtbl(i)("t_id")
            error_grid.Rows(n).Cells("dt").Value = Format(dtbl(i)("t_date"), "dd-MM-yyyy")
            error_grid.Rows(n).Cells("amt").Value = dtbl(i)("amount")
            error_grid.Rows(n).Cells("btn").Value = "Correct"
        Next
    End Sub

    Private Sub error_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles error_grid.CellContentClick
        ' Clicks on cells without the Correct value skip the update but still reload the grid.
        If Object.Equals(error_grid.CurrentCell.Value, "Correct") Then
            Dim oTrans As New class_trans
            Dim tid = error_grid.CurrentRow.Cells("tid").Value
            If oTrans.UpadateTmasterStatus(CLng(tid), 91) Then
                MsgBox("Corrected")
            Else
                MsgBox("Error, Not corrected")
                ' A failed update leaves the grid unchanged, with no reload.
                Exit Sub
            End If
        End If
        checkError()
    End Sub
End Class
