''' <summary>
''' Test fixture: runs the cash-handling service stand-in (stubs/LantaFenStub) under Mono on a free
''' port for the tests of one class. Typed commands go to its standard input with Send
''' ("insert 1000x2 200x1", "lock 1", "error 258", ...); what it logs on standard output is kept
''' and can be waited for. Use it with IClassFixture(Of LantaFenStandIn).
''' </summary>
Public Class LantaFenStandIn
    Implements IDisposable

    Private ReadOnly program As Diagnostics.Process
    Private ReadOnly lines As New List(Of String)
    Private ReadOnly ready As New Threading.ManualResetEvent(False)

    ''' <summary>The port the stand-in listens on for SOAP calls.</summary>
    Public ReadOnly Port As Integer

    Public Sub New()
        Dim exe As String = FindStandIn()
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()

        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & exe & """ --port " & Port)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        program = New Diagnostics.Process()
        program.StartInfo = info
        AddHandler program.OutputDataReceived, AddressOf OnOutput
        AddHandler program.ErrorDataReceived, AddressOf OnOutput
        program.Start()
        program.BeginOutputReadLine()
        program.BeginErrorReadLine()

        If Not ready.WaitOne(30000) Then
            Dispose()
            Throw New InvalidOperationException("The stand-in did not print READY:" & vbLf & String.Join(vbLf, Log()))
        End If
    End Sub

    ''' <summary>The service address to give a proxy (any path is accepted).</summary>
    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & Port & "/axis2/services/LantaFenService"
        End Get
    End Property

    ''' <summary>Types one command line on the stand-in's standard input.</summary>
    Public Sub Send(command As String)
        program.StandardInput.WriteLine(command)
        program.StandardInput.Flush()
    End Sub

    ''' <summary>Everything the stand-in has printed so far.</summary>
    Public Function Log() As String()
        SyncLock lines
            Return lines.ToArray()
        End SyncLock
    End Function

    ''' <summary>Waits until a line printed after line number <paramref name="after"/> contains
    ''' <paramref name="text"/>; returns that line, or Nothing after the timeout.</summary>
    Public Function WaitForLine(text As String, Optional after As Integer = 0, Optional timeoutMs As Integer = 15000) As String
        Dim deadline As Date = Date.Now.AddMilliseconds(timeoutMs)
        Do
            Dim found As String = Log().Skip(after).FirstOrDefault(Function(line) line.Contains(text))
            If found IsNot Nothing OrElse Date.Now > deadline Then Return found
            Threading.Thread.Sleep(50)
        Loop
    End Function

    Private Sub OnOutput(sender As Object, e As Diagnostics.DataReceivedEventArgs)
        If e.Data Is Nothing Then Return
        SyncLock lines
            lines.Add(e.Data)
        End SyncLock
        If e.Data.StartsWith("READY ") Then ready.Set()
    End Sub

    ''' <summary>The built stand-in, looked up from the test folder towards the checkout root.</summary>
    Private Shared Function FindStandIn() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do While folder IsNot Nothing
            Dim exe As String = Path.Combine(folder, "stubs", "LantaFenStub", "bin", "Release", "net48", "LantaFenStub.exe")
            If File.Exists(exe) Then Return exe
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Throw New FileNotFoundException("stubs/LantaFenStub/bin/Release/net48/LantaFenStub.exe is not built")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not program.HasExited Then
                Send("quit")
                If Not program.WaitForExit(5000) Then program.Kill()
            End If
        Catch ex As Exception
            ' Already gone.
        End Try
        program.Dispose()
    End Sub
End Class
