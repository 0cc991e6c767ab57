' Opens a shared OLE DB connection to the Jet file dbagil.mdb at startup and shows a message box
' saying whether it connected.
Imports System.Data.Odbc
Imports System.Data.OleDb
Module Module1
    Public conn As OleDbConnection
    Public CMD As OleDbCommand
    Public DS As New DataSet
    Public DA As OleDbDataAdapter
    Public lokasidata As String
    Sub Main()
        konek()
    End Sub
    Public Sub konek()
        ' The relative data source path is resolved from the process's current working directory.
        lokasidata = "provider=microsoft.jet.oledb.4.0;data source=dbagil.mdb"
        conn = New OleDbConnection(lokasidata)
        If conn.State = ConnectionState.Closed Then
            Try
                conn.Open()
                MsgBox("terhubung")
            Catch
                MsgBox("tdk terhubung")
            End Try
        Else
            MsgBox("tdk terhubung")

        End If
    End Sub
End Module
