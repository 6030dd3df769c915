''' <summary>
''' A form that loads the live offerings into one grid and the saved packages into another. It
''' checks the package entry fields before asking class_vazhipadu to save a package, and reloads the
''' package grid after a successful save. Load also starts Timer1, which shares the counter m with
''' the tick handler to blink Label3 between red and green. Clicking a package row reopens
''' package_view.
''' </summary>
Public Class package_creation
    ''' <summary>
    ''' Tick counter for the blinking hint label. It is kept across ticks and reset after each color
    ''' change.
    ''' </summary>
    Dim m As Integer = 0
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txt_pack.TextChanged

    End Sub

    Private Sub package_creation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim package As New class_vazhipadu
        Label3.ForeColor = Color.Red
        ' Each returned offering row becomes one grid row, with its four fields copied into the
        ' matching named cells.
        Dim offerings As DataTable = package.GetLiveOfferings("")
        For i As Integer = 0 To offerings.Rows.Count - 1
            Dim rowIndex As Integer = grid_offerings.Rows.Add()
            grid_offerings.Rows(rowIndex).Cells("off_code").Value = offerings(i)("offering_code")
            grid_offerings.Rows(rowIndex).Cells("devatha").Value = offerings(i)("dev_name")
            grid_offerings.Rows(rowIndex).Cells("devatha_id").Value = offerings(i)("dev_id")
            grid_offerings.Rows(rowIndex).Cells("offering").Value = offerings(i)("offering_name")
        Next
        Label3.Text = "Click on package name for deletion"
        Timer1.Start()
        FillGridPack()
    End Sub
    Sub FillGridPack()
        Dim packages As New class_vazhipadu
        Dim tbl As DataTable = packages.GetPackages
        ' Clearing the grid first lets this method run again after a save without adding duplicate
        ' rows.
        grid_pack.Rows.Clear()
        If tbl.Rows.Count > 0 Then
            For i As Integer = 0 To tbl.Rows.Count - 1
                Dim rowIndex As Integer = grid_pack.Rows.Add()

                grid_pack.Rows(rowIndex).Cells("pack_id").Value = tbl.Rows(i)("pack_id")
                grid_pack.Rows(rowIndex).Cells("pack_name").Value = tbl.Rows(i)("pack_name")
                grid_pack.Rows(rowIndex).Cells("pack_rate").Value = tbl.Rows(i)("pack_rate")
            Next
        End If
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        Dim errmsg As String = ""
        Dim off_selected As Boolean = False
        ' Each failed check adds a line to errmsg, so every problem shows in one message box. If
        ' only the rate is empty, the message starts with a blank line.
        If txt_pack.Text = "" Then
            errmsg = "Package Name emplty"
        End If
        If txt_rate.Text = "" Then
            errmsg = (errmsg & Environment.NewLine & "Rate empty")
        End If

        ' This loop only notes whether at least one offering is ticked. It does not record which
        ' ones are ticked.
        For i As Integer = 0 To grid_offerings.Rows.Count - 1
            If grid_offerings.Rows(i).Cells("select_box").Value = True Then
                off_selected = True
            End If
        Next
        If off_selected = False Then
            errmsg = (errmsg & Environment.NewLine & "Offering not selected")
        End If

        If errmsg <> "" Then
            MsgBox(errmsg)
        Else
            Dim package As New class_vazhipadu
            With package
                .dm_date = Now
                .dm_status = 11
                .dm_type = 10006
            End With
            ' SavePackage's Boolean result chooses the message. Only on success is the form
            ' cleared and the grid reloaded, so the new package appears.
            If package.SavePackage Then
                MsgBox("Saved.....")
                clearfrm()
                FillGridPack()
            Else
                MsgBox("Error.....")
            End If
        End If
    End Sub
    Private Sub clearfrm()
        For Each row As DataGridViewRow In grid_offerings.Rows
            ' The placeholder new row is skipped so its cell is left untouched.
            If Not row.IsNewRow Then row.Cells("select_box").Value = False
        Next
        txt_pack.Text = ""
        txt_rate.Text = ""

    End Sub

    Private Sub grid_pack_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_pack.CellClick
        ' Closing before Show means each click reopens the view instead of leaving an earlier one
        ' on screen.
        package_view.Close()
        package_view.Show()
    End Sub

    Private Sub grid_pack_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_pack.CellContentClick
        package_view.Close()
        package_view.Show()
    End Sub

    Private Sub grid_offerings_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_offerings.CellContentClick

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        m = m + 5
        ' With steps of 5, m reaches 100 after 20 ticks (5, 10, … 100), so the color flips once
        ' every 20 ticks.
        If m = 100 Then
            changecolor()
            m = 0
        End If


    End Sub
    Private Sub changecolor()
        ' The color alternates between red and green, starting from the red set at load.
        If Label3.ForeColor = Color.Red Then
            Label3.ForeColor = Color.Green
        Else
            Label3.ForeColor = Color.Red
        End If

    End Sub
End Class
