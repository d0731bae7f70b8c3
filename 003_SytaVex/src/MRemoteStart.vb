Imports System.Management
Imports System.Threading

''' <summary>
''' Starts a command line on a remote computer through WMI (Win32_Process.Create).
''' </summary>
Public Module MRemoteStart
    ''' <summary>
    ''' Starts befehl on computer and waits up to timeoutSekunden for it to end; -1 waits until it
    ''' ends. Returns the return value of Win32_Process.Create (0 = started).
    ''' </summary>
    Public Function RemoteStart(befehl As String, computer As String, timeoutSekunden As Integer) As Integer
        Dim scope As New ManagementScope("\\" & computer & "\root\cimv2")
        scope.Connect()
        Dim prozessKlasse As New ManagementClass(scope, New ManagementPath("Win32_Process"), Nothing)
        Dim parameter As ManagementBaseObject = prozessKlasse.GetMethodParameters("Create")
        parameter("CommandLine") = befehl
        Dim ergebnis As ManagementBaseObject = prozessKlasse.InvokeMethod("Create", parameter, Nothing)
        Dim rc As Integer = CInt(ergebnis("ReturnValue"))
        If rc <> 0 OrElse timeoutSekunden = 0 Then Return rc
        Dim prozessID As UInteger = CUInt(ergebnis("ProcessId"))
        Dim ende As Date = Now.AddSeconds(timeoutSekunden)
        Using sucher As New ManagementObjectSearcher(scope, New ObjectQuery("SELECT ProcessId FROM Win32_Process WHERE ProcessId = " & prozessID))
            Do While sucher.Get().Count > 0 AndAlso (timeoutSekunden < 0 OrElse Now < ende)
                Thread.Sleep(1000)
            Loop
        End Using
        Return rc
    End Function
End Module
