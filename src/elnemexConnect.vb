' Opens a SqlConnection to the temple database on the server named in settings, and arathiselect
' runs a query on it that fills a DataTable, joining any transaction held in dba.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Data

Public Class elnemexConnect
    Dim arathicon As New SqlClient.SqlConnection
    Public dba As SqlClient.SqlTransaction

    Sub New()
        arathicon = elnemex_dbconnect()
    End Sub

    Public Function elnemex_dbconnect() As SqlConnection
        arathicon = New SqlClient.SqlConnection("server=" & My.Settings.arathi_server & ";uid=sa;pwd=YOUR_PASSWORD;Database=temple;")

        Try
            arathicon.Open()
        Catch e As Exception
            Console.WriteLine(e.ToString())
            ' When the open fails, the exception is written to the console and the caller gets
            ' Nothing instead.
            Return Nothing
        End Try
        Return arathicon
    End Function
    Public Function arathiselect(ByVal qry) As datatable
        Dim dtar As New datatable
        Dim cm As SqlClient.SqlCommand = New SqlClient.SqlCommand(qry, arathicon)
        cm.Transaction = dba
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cm)
        If arathicon.State <> ConnectionState.Open Then arathicon.Open()
        Try
            cm.ExecuteNonQuery()
            da.Fill(dtar)
        Finally
            ' The connection stays open while a transaction is set in dba, and closes otherwise.
            If dba Is Nothing Then arathicon.Close()
        End Try
        Return dtar
    End Function

End Class
