' Stand-in for the Jet OLE DB provider, which Mono does not implement; the project compiles it only
' where the OS is not Windows. It opens the file named by the connection string's Data Source as a
' SQLite database through ODBC (Debian's unixodbc and libsqliteodbc) and runs the given SQL on it.
Imports System.Data.Common
Imports System.Data.Odbc

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As OdbcConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New DbConnectionStringBuilder
            builder.ConnectionString = connectionString
            ' NoCreat=1 makes a missing file an error, as it is with Jet, not a new empty database.
            Connection = New OdbcConnection("Driver=SQLite3;NoCreat=1;Database=" & CStr(builder("Data Source")))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub

    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            SelectCommand = New OdbcCommand(selectCommandText, New OleDbConnection(selectConnectionString).Connection)
        End Sub

    End Class

End Namespace
