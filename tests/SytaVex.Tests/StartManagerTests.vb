Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports Xunit

''' <summary>
''' Runs the built TJsStartManager.exe under Mono the way a scheduled task starts it.
''' </summary>
<Collection("Global")>
Public Class StartManagerTests
    ''' <summary>
    ''' The tool is expected to be copied next to the test assembly, in the test run's base
    ''' directory.
    ''' </summary>
    Private ReadOnly exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TJsStartManager.exe")

    ''' <summary>Starts the tool with the given arguments and returns what it writes to the console.</summary>
    Private Function Starte(ParamArray argumente() As String) As String
        ' The exe path is quoted so a base directory containing spaces still works, while the
        ' arguments are joined with single spaces and not quoted.
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", argumente)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        ' MONO_IOMAP=all lets Mono resolve file paths that differ in case or use backslashes, as
        ' Windows code tends to write them.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using prozess As Process = Process.Start(info)
            ' Standard output is read to the end before waiting, so the child cannot block on a
            ' full pipe while the test waits for it to exit.
            Dim ausgabe As String = prozess.StandardOutput.ReadToEnd()
            ' The test fails if the tool is still running after 60 seconds.
            Assert.True(prozess.WaitForExit(60000), "TJsStartManager endet nicht")
            Return ausgabe
        End Using
    End Function

    <Fact>
    Public Sub HilfeZeigtVersion()
        Dim version As Version = AssemblyName.GetAssemblyName(exe).Version
        ' Splitting on both CRLF and LF makes the line check independent of the newline convention
        ' the tool prints.
        Dim zeilen() As String = Starte("/?").Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Equal("Version: " & version.Major & "." & version.Minor, zeilen(0))
        Assert.StartsWith("(C) ", zeilen(1))
    End Sub

    <Fact>
    Public Sub HerunterfahrenOhneLizenzWirdAbgelehnt()
        ' No licence key may be stored; a test writes back only the one that was there.
        Dim schlüssel As RegistryKey = Registry.LocalMachine.OpenSubKey(gRegistryPfad, True)
        Dim lizenz As Object = schlüssel?.GetValue("Lizenz")
        ' The value kind is kept so the licence is restored with its original type; when no
        ' licence existed, String is never used, because the Finally block writes back only an
        ' existing value.
        Dim art As RegistryValueKind = If(lizenz Is Nothing, RegistryValueKind.String, schlüssel.GetValueKind("Lizenz"))
        schlüssel?.DeleteValue("Lizenz", False)
        Try
            Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(exe)
            Dim logOrdner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), info.CompanyName, info.ProductName)
            Dim logDatei As String = Path.Combine(logOrdner, "logComputermanager.txt")
            Dim zeitplanLog As String = Path.Combine(logOrdner, "zeitplanLog.txt")
            Dim logVorher As String = If(File.Exists(logDatei), File.ReadAllText(logDatei), "")
            Dim zeitplanVorher As Long = If(File.Exists(zeitplanLog), New FileInfo(zeitplanLog).Length, 0)

            ' A new GUID file name makes the second argument unique on every run.
            Dim ausgabe As String = Starte("/shutdown", Guid.NewGuid().ToString() & ".txt")

            Assert.Equal("Keine Lizenz vorhanden - Programm wird beendet", ausgabe.Trim())
            Assert.Contains("Eigenständiges Start/Shutdown Tool nicht lizenziert", File.ReadAllText(logDatei).Substring(logVorher.Length))
            ' An unchanged file size shows that the rejected run appended nothing to
            ' zeitplanLog.txt.
            Assert.Equal(zeitplanVorher, If(File.Exists(zeitplanLog), New FileInfo(zeitplanLog).Length, 0))
        Finally
            If lizenz IsNot Nothing Then schlüssel.SetValue("Lizenz", lizenz, art)
            schlüssel?.Dispose()
        End Try
    End Sub
End Class
