Imports System.Data.SqlClient

Public Class dbconnect

    Private sqlcon As SqlConnection = New SqlConnection()
    Private conbak As SqlConnection = New SqlConnection()
    Public dbt As SqlTransaction
    Private dbb As SqlTransaction
    Private trcount As Integer = 0

    Public Sub New()
        sqlcon = get_dbconnect()
        If sqlcon Is Nothing Then End
    End Sub

    ''' <summary>
    ''' The whole file text becomes the server name, so the file should hold only the name. If
    ''' either database fails to open this shows the error and returns Nothing, and the program
    ''' ends, as no screen can work without them.
    ''' </summary>
    Public Function get_dbconnect() As SqlConnection
        Dim ServerName As String = ""
        Dim filePath As String = "C:\\Shivas Infotech\config.txt"
        If My.Computer.FileSystem.FileExists(filePath) Then
            ServerName = My.Computer.FileSystem.ReadAllText(filePath)
        Else
            MessageBox.Show("File not found: " & filePath)
        End If

        sqlcon = New SqlConnection("server=" & ServerName & ";uid=sa;pwd=YOUR_PASSWORD;database=brivaria;")
        conbak = New SqlConnection("server=" & ServerName & ";uid=sa;pwd=YOUR_PASSWORD;database=brivaria_bak;")

        Try
            sqlcon.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return Nothing
        End Try

        Try
            conbak.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            sqlcon.Close()
            Return Nothing
        End Try

        Return sqlcon
    End Function

    ''' <summary>
    ''' Runs against main, then backup. Either failure rolls back the shared transaction on both
    ''' and returns -1; success returns main's row count. Outside transbegin, dbt and dbb are
    ''' Nothing, so each statement commits alone and the rollback does nothing. The values, if
    ''' any, go to both as the parameters @p0, @p1 and so on.
    ''' </summary>
    Public Function execqry(ByVal qry As Object, ByVal ParamArray values() As Object) As Integer
        Dim sqlco As SqlCommand = New SqlCommand(qry, sqlcon)
        Dim sqlcob As SqlCommand = New SqlCommand(qry, conbak)
        Dim n As Integer
        For i As Integer = 0 To values.Length - 1
            sqlco.Parameters.AddWithValue("@p" & i, values(i))
            sqlcob.Parameters.AddWithValue("@p" & i, values(i))
        Next

        Try
            sqlco.Transaction = dbt
            n = sqlco.ExecuteNonQuery
        Catch ex As Exception
            msg = ex.ToString
            MsgBox(msg)
            transrollback()
            Return -1
        End Try

        Try
            sqlcob.Transaction = dbb
            sqlcob.ExecuteNonQuery()
        Catch ex As Exception
            msg = ex.ToString
            transrollback()
            Return -1
        End Try

        Return n
    End Function


    Public Function selectdata(ByVal qry) As DataTable
        Dim dt As DataTable = New DataTable
        Dim da As SqlDataAdapter
        Dim sqlco As SqlCommand = New SqlCommand(qry, sqlcon)

        ' SqlClient rejects a command on a connection with an open transaction unless it is
        ' enlisted, and enlisting lets the read see uncommitted writes.
        sqlco.Transaction = dbt
        da = New SqlDataAdapter(sqlco)

        Dim n As Integer = sqlco.ExecuteNonQuery
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Only the outermost call opens transactions; nested calls just count, so each call needs
    ''' exactly one transcommit or transrollback.
    ''' </summary>
    Public Function transbegin()
        If trcount = 0 Then
            dbt = sqlcon.BeginTransaction
            dbb = conbak.BeginTransaction
            trcount = 1
        Else
            trcount = trcount + 1
        End If
        Return True
    End Function

    Public Function transcommit() As Object
        If trcount = 0 Then Return True
        trcount = trcount - 1
        ' Only the call that brings the count to zero commits both databases.
        If trcount = 0 Then
            dbt.Commit()
            dbb.Commit()
            dbt = Nothing
            dbb = Nothing
        End If
        Return True
    End Function

    Public Function transrollback() As Object
        ' Undoes the whole nested set at any depth, not just the inner level.
        If trcount > 0 Then
            dbt.Rollback()
            dbb.Rollback()
            trcount = 0
            dbb = Nothing
            dbt = Nothing
        End If
        Return True
    End Function

    Private Function GetLocalHostServer() As String
        Return "server=SOLVINO\SQLEXPRESS;uid=sa;pwd=YOUR_PASSWORD"
    End Function

End Class
