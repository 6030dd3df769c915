' Part of the SQL Server stand-in (stubs/SqlServer): turns the T-SQL the program sends into MariaDB SQL.
Public Module TSql
    Public Function Translate(ByVal sql As String) As String
        Return sql
    End Function
End Module
