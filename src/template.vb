' Lists templates from a table the caller supplies, and when a grid cell is clicked, copies that
' template's saved offerings into the report form's grid. The rs field must be set before the form
' loads, because the load handler reads its rows directly.
Imports System.Data.SqlClient

Public Class template
    ''' <summary>
    ''' Each row needs t_id and temp_name columns.
    ''' </summary>
    Public rs As DataTable
    Private Sub template_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For i As Integer = 0 To rs.Rows.Count - 1
            Dim RowID As Integer = grid_template.Rows.Add()
            grid_template.Rows(RowID).Cells("tid").Value = rs(i)("t_id")
            ' Serial numbers start at 1, so the third row shows 3.
            grid_template.Rows(RowID).Cells("sl_no").Value = i + 1
            grid_template.Rows(RowID).Cells("temp_name").Value = rs(i)("temp_name")
        Next
    End Sub

    Private Sub grid_template_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_template.CellContentClick
        Dim temp As New class_vazhipadu
        Dim rs As DataTable
        ' The template id comes from the current row's tid cell.
        rs = temp.GetSavedOfferings(grid_template.CurrentRow.Cells("tid").Value)
        For i As Integer = 0 To rs.Rows.Count - 1
            ' Rows are appended, so two clicks add the offerings twice.
            Dim RowID As Integer = vazhipaduRpt.vashipadu_grid.Rows.Add()
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("vazhipadu").Value = rs(i)("offering_name")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("ent_name").Value = rs(i)("devotee")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("star").Value = rs(i)("s_name")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("star_id").Value = rs(i)("star_id")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("off_code").Value = rs(i)("offering_code")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("dev_code").Value = rs(i)("dev_code")
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("status").Value = 0
            vazhipaduRpt.vashipadu_grid.Rows(RowID).Cells("qty").Value = rs(i)("qty")
        Next

    End Sub
End Class
