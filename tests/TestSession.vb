Imports System.IO
Imports System.Globalization
Imports System.Threading

''' <summary>
''' What every test of the program needs before it touches global1: the server-name file that
''' dbconnect reads (pointing at the SQL Server stand-in on $TDS_PORT), the en-IN culture, and
''' a timer that answers the message boxes and dialogs the forms open, so that no test waits on
''' one. Each answered box's text is kept in Shown.
''' </summary>
<CollectionDefinition("Brivaria")>
Public Class BrivariaCollection
    Implements ICollectionFixture(Of TestSession)
End Class

Public Class TestSession
    Public Shared ReadOnly Shown As New List(Of String)
    ''' <summary>The answer to a Yes/No or OK/Cancel question; tests that decline set No and put it back.</summary>
    Public Shared Answer As DialogResult = DialogResult.Yes
    Private Shared closer As Windows.Forms.Timer

    Public Sub New()
        Dim port As String = If(Environment.GetEnvironmentVariable("TDS_PORT"), "14330")
        File.WriteAllText("C:\\Shivas Infotech\config.txt", "127.0.0.1," & port)
        ' The Arathi database too is the stand-in's, never the address the settings name.
        Brivaria.My.MySettings.Default("arathi_server") = "127.0.0.1," & port
        Dim culture As New CultureInfo("en-IN")
        CultureInfo.DefaultThreadCurrentCulture = culture
        Thread.CurrentThread.CurrentCulture = culture
    End Sub

    ''' <summary>Starts the answering timer on the calling (test) thread; tests call it first.</summary>
    Public Shared Sub Begin()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-IN")
        If closer IsNot Nothing Then Return
        closer = New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick, AddressOf CloseDialogs
        closer.Start()
    End Sub

    Private Shared Sub CloseDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal Then Continue For
            Shown.Add(DialogText(f))
            f.DialogResult = If(f.GetType.Name = "MessageBoxForm", Answer, DialogResult.Cancel)
        Next
    End Sub

    Private Shared Function DialogText(f As Form) As String
        For Each fld In f.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If fld.FieldType Is GetType(String) AndAlso fld.Name.ToLower.Contains("text") Then Return CStr(fld.GetValue(f))
        Next
        Return f.Text
    End Function
End Class
