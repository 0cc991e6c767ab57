' Stand-in for the Jet OLE DB provider, which Mono lacks: opens the Access file named by
' "data source" through Debian's MDBTools ODBC driver (odbc-mdbtools) and unixODBC.
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.IO

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Private ReadOnly odbc As OdbcConnection

        Public Sub New(connectionString As String)
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            odbc = New OdbcConnection("Driver={MDBTools};DBQ=" & Path.GetFullPath(CStr(builder("data source"))))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return odbc.State
            End Get
        End Property

        Public Sub Open()
            odbc.Open()
        End Sub
    End Class
End Namespace
