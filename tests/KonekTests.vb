Imports System.IO
Imports System.Windows.Forms
Imports Covid_19
Imports Xunit

Public Class KonekTests
    <Fact>
    Public Sub KonekOpensDbagilInTheWorkingDirectory()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub() If Application.OpenForms.Count > 0 Then Application.OpenForms(0).Close()
        closer.Start()
        Module1.konek()
        closer.Stop()
        Assert.Equal(ConnectionState.Open, Module1.conn.State)
    End Sub

    <Fact>
    Public Sub KonekSaysTdkTerhubungWithoutDbagil()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Dim shown As Boolean = False
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub() If Application.OpenForms.Count > 0 Then shown = True : Application.OpenForms(0).Close()
        closer.Start()
        Module1.konek()
        closer.Stop()
        Assert.True(shown)
        Assert.Equal(ConnectionState.Closed, Module1.conn.State)
    End Sub
End Class
