''' <summary>
''' Reads the menus a user may open and writes a user's menu allotment. AllotMenu runs in one
''' transaction: first DmSave, then setting is_live 0 on the user_menu rows of a replaced allotment
''' (old_dm_id positive), then one live row per selected grid row under the current dm_id. Any
''' failure rolls back and returns False.
''' </summary>
Public Class class_menu

    Inherits class_dm

    Function GetUserMenu(usrid As Integer, cmt_id As String) As DataTable
        Dim sqlstring As String

        sqlstring = ""
        ' User 10001 gets every sub_menu row, and higher ids get their live allotted rows for the
        ' given cmt_id. Lower ids pass an empty string to selectdata.
        If usrid = 10001 Then
            sqlstring = "select * from sub_menu"
        ElseIf usrid > 10001 Then
            sqlstring = "select * from user_menu u inner join dm on dm.dm_id=u.dm_id where is_live=1 and dm.dm_status=11  and u.cmt_id='" & cmt_id & "' and user_id = " & usrid
        End If
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt
    End Function

    Function GetMenus() As DataTable
        Dim sqlstring As String

        sqlstring = "select * from main_menu m inner join sub_menu s on s.main_id=m.id order by main_id"
        Dim dt As DataTable = oDb.selectdata(sqlstring)

        Return dt
    End Function
    Function AllotMenu(usr_id As Long, cmtid As String) As Boolean
        oDb.transbegin()

        If Not DmSave() Then
            oDb.transrollback()
            Return False
        End If

        Dim dgv As DataGridView = My.Forms.user.menu_grid

        If old_dm_id > 0 Then
            Dim sqlstring As String = "update user_menu set is_live=0 where dm_id=" & old_dm_id
            If oDb.execqry(sqlstring) < 0 Then
                oDb.transrollback()
                Return False
            End If
        End If
        For i As Integer = 0 To dgv.Rows.Count - 1

            ' Each row whose selection cell is True is inserted with that row's mnu_id and the
            ' cmtid argument.
            If dgv.Rows(i).Cells("selection").Value = True Then
                Dim sql = "insert into user_menu (dm_id,user_id,mnu_id,is_live,cmt_id) values (" & dm_id & " ," & usr_id & "," & dgv.Rows(i).Cells("mnu_id").Value & ",1,'" & cmtid & "')"

                If oDb.execqry(sql) < 0 Then
                    oDb.transrollback()
                    Return False

                End If

            End If
        Next

        oDb.transcommit()

        Return True


    End Function

End Class
