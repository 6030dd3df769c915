''' <summary>
''' Deletes the transaction whose id is in txt_tid, once a reason is typed, by setting its master
''' status to 91 and deleting its receipts inside one database transaction. Both calls must return
''' True to commit, and either failure rolls back. After the commit it clicks buttons on the report,
''' donation, other income and loan forms so they reload.
''' </summary>
Public Class delete

   
    Private Sub delete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Text that is only spaces passes this check.
        If txt_reason.Text = "" Then
            MsgBox("ദയവുചെയ്ത് ഡിലീറ്റ് ചെയ്യുവനുള്ള കാരണം എഴുതുക")
            Exit Sub

        End If

        Dim oTrans As New class_trans
        oDb.transbegin()

        If oTrans.UpadateTmasterStatus(Val(txt_tid.Text), 91) = True Then
            If oTrans.DeleteReceipts(Val(txt_tid.Text)) = True Then
                oDb.transcommit()
                MsgBox("Deleted.....")
                VazhipaduRpt.btn_clear.PerformClick()
                donation.b.PerformClick()
                Other_income.btnclear.PerformClick()
                Other_income.btnShow.PerformClick()
                Loan.Button2.PerformClick()
                Loan.Button4.PerformClick()
                Me.Close()
            Else
                oDb.transrollback()
                MsgBox("Error...")
            End If
        Else
            oDb.transrollback()
            MsgBox("Error...")
        End If

    End Sub
End Class
