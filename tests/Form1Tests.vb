<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 as its user would, with stubs/ first on PATH, so that stubs/cmd stands in for cmd.exe.
Public Class Form1Tests
    Implements IDisposable

    ' C: (DRIVE_C) and the working folder, new for each test
    Private ReadOnly drive As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly form As New Jar_Convertor_v1.Form1

    Sub New()
        Environment.SetEnvironmentVariable("DRIVE_C", drive)
        Environment.CurrentDirectory = drive
        form.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Sub StartShowsTheFormAndMakesJarfiles()
        Assert.Equal("Jar Convertor v1.0", form.Text)
        Assert.Equal("Not Started", form.Label2.Text)
        Assert.True(WaitFor(Function() Directory.Exists(Path.Combine(drive, "jarfiles"))))
    End Sub

    ' The stand-ins for cmd.exe work on after the program has started them.
    Private Shared Function WaitFor(done As Func(Of Boolean)) As Boolean
        For i = 1 To 100
            If done() Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function
End Class
