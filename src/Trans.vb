' Declares the Trans class, which has no members of its own here.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Public Class Trans
End Class
