''' <summary>
''' Starts the stand-in server of stubs/IPSServer on 127.0.0.1:3777 for the tests and stops it
''' when they are done.
''' </summary>
Public Class StandInServer
    Implements IDisposable
    Public Const User As String = "tester"
    Public Const Password As String = "secret"
    Private ReadOnly Server As Process

    Public Sub New()
        Dim dll = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/IPSServer/bin/Debug/net10.0/IPSServer.dll"))
        Server = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ --urls http://127.0.0.1:3777 --user " & User & " --password " & Password) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Do Until Server.StandardOutput.ReadLine().Contains("Now listening")
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class
