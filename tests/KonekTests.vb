Imports System.IO
Imports System.Windows.Forms
Imports Covid_19
Imports Xunit

''' <summary>
''' Runs Module1.konek with a 500 ms timer closing any open form, so a box it shows cannot block the
''' test, then checks Module1.conn.State after setting the current directory to the test binaries'
''' folder or the temp folder.
''' </summary>
Public Class KonekTests
    Private Shared Function KonekClosingTheBox() As Boolean
        Dim shown As Boolean = False
        Dim closer As New Timer With {.Interval = 500}
        ' This timer ticks only while a message loop runs, such as a modal box's, so shown is true
        ' only if a form was open.
        AddHandler closer.Tick, Sub() If Application.OpenForms.Count > 0 Then shown = True : Application.OpenForms(0).Close()
        closer.Start()
        Module1.konek()
        closer.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub KonekOpensDbagilInTheWorkingDirectory()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        KonekClosingTheBox()
        Assert.Equal(ConnectionState.Open, Module1.conn.State)
    End Sub

    <Fact>
    Public Sub KonekSaysTdkTerhubungWithoutDbagil()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Assert.True(KonekClosingTheBox())
        Assert.Equal(ConnectionState.Closed, Module1.conn.State)
    End Sub
End Class
