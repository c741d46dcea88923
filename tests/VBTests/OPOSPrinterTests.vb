''' <summary>
''' Runs OPOSPrinter.exe as its callers do: one text file as the argument, the result in the exit code.
''' The printer stand-in writes what it prints to the file named by PRINTER_OUTPUT.
''' </summary>
Public Class OPOSPrinterTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "OPOSPrinterTests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly receipt As String = Path.Combine(folder, "receipt.txt")
    Private ReadOnly printed As String = Path.Combine(folder, "printed.txt")

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.WriteAllText(receipt, "SHOP 1" & vbCrLf & "Item A      100" & vbCrLf & "Total       100")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Starts the program under Mono and returns its exit code (Linux keeps its low 8 bits).</summary>
    Private Function Run(arguments As String, Optional variable As String = Nothing, Optional value As String = Nothing) As Integer
        Dim info As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OPOSPrinter.exe") & """ " & arguments)
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("PRINTER_OUTPUT") = printed
        If variable IsNot Nothing Then info.EnvironmentVariables(variable) = value
        Using program As Diagnostics.Process = Diagnostics.Process.Start(info)
            Assert.True(program.WaitForExit(60000))
            Return program.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub PrintsTheFileLinesInOrderThenCutsThePaper()
        Assert.Equal(0, Run("""" & receipt & """"))

        Dim lines() As String = File.ReadAllLines(printed)
        Assert.Equal({"SHOP 1", "Item A      100", "Total       100"}, lines.Take(3))
        Assert.All(lines.Skip(3).Take(lines.Length - 4), Sub(line) Assert.Equal("", line))
        Assert.Equal("[paper cut]", lines.Last())
    End Sub

    <Theory>
    <InlineData("", Nothing, Nothing, 100)>
    <InlineData("missing.txt", Nothing, Nothing, 101)>
    <InlineData("receipt.txt", "PRINTER_FAULT", "off", 10107)>
    <InlineData("receipt.txt", "PRINTER_FAULT", "paper-empty", 10203)>
    <InlineData("receipt.txt", "PRINTER_NO_IDLE", "1", 400)>
    Public Sub ExitCodeTellsWhatWentWrong(fileName As String, variable As String, value As String, expected As Integer)
        ' No argument; a file that does not exist; enabling the powered-off printer (result 107);
        ' printing without paper (114, extended 203); the printer never reporting idle.
        Dim arguments As String = If(fileName = "", "", """" & Path.Combine(folder, fileName) & """")

        Assert.Equal(expected Mod 256, Run(arguments, variable, value))
    End Sub
End Class
