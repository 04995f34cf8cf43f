' Stand-in for ADODB (Microsoft ActiveX Data Objects, a COM library that does not exist here).
' Only the members the programs call. ADODB.Connection wraps a System.Data.Odbc.OdbcConnection
' opened with the same ODBC connection string the rest of the program uses.

Public Class Connection

    Friend odbc As OdbcConnection

    Public Sub Open(ByVal ConnectionString As String)
        odbc = New OdbcConnection(ConnectionString)
        odbc.Open()
    End Sub

    Public Sub Close()
        odbc.Close()
    End Sub

End Class
