Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports QUAMERELCommon.MKlassen
Imports SytaVex
Imports SytaVex.meinManagement
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports Xunit

''' <summary>
''' Every class in the xUnit "Global" collection runs one test at a time, because these tests change
''' shared globals such as ImeineComputer and gGesperrteLizenezn.
''' </summary>
<Collection("Global")>
Public Class CoreTests
    <Fact>
    Public Sub AufweckenSendetMagischesPaketInsSubnetz()
        Using empfänger As New UdpClient(New IPEndPoint(IPAddress.Parse("127.0.0.255"), 9))
            ' If no packet arrives within five seconds, Receive throws instead of blocking the
            ' run.
            empfänger.Client.ReceiveTimeout = 5000
            Dim pc As New cComputer With {.Name = "PC1"}
            ' A MAC from the range kept for documentation (RFC 7042), which no machine carries.
            pc.NetzwerkInfo.AddMACsAlsCsv("00:00:5E:00:53:01", "")
            pc.NetzwerkInfo.IPAdress = "127.0.0.7"
            Assert.Equal(1, wakeUpComupter(pc))

            Dim absender As IPEndPoint = Nothing
            Dim paket() As Byte = empfänger.Receive(absender)
            ' A magic packet is six 0xFF bytes followed by the MAC sixteen times, so it is 6 + 16
            ' × 6 = 102 bytes long.
            Dim erwartet As New List(Of Byte)(Enumerable.Repeat(CByte(&HFF), 6))
            For i = 1 To 16
                erwartet.AddRange(New Byte() {&H0, &H0, &H5E, &H0, &H53, &H1})
            Next
            Assert.Equal(erwartet.ToArray(), paket)
        End Using
    End Sub

    <Fact>
    Public Sub AufweckenMitNurGefiltertenMACsGibtMinusEins()
        Dim pc As New cComputer With {.Name = "PC1"}
        ' The second argument, 00:11, matches the start of the only MAC, so no MAC is left to wake
        ' and -1 is expected.
        pc.NetzwerkInfo.AddMACsAlsCsv("00:11:22:33:44:55", "00:11")
        Assert.Equal(-1, wakeUpComupter(pc))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("GESPERRT-AAAA-BBBB-CCCC-DDDD")>
    <InlineData("ABCDE-FGHIJ")>
    <InlineData("AAAAA-AAAAA-AAAAA-AAAAA")>
    Public Sub LizenzWirdAbgelehnt(schlüssel As String)
        ' The blocked key is added only for this test and removed in Finally, so the shared list
        ' is unchanged for other tests.
        gGesperrteLizenezn.Add("GESPERRT-AAAA-BBBB-CCCC-DDDD")
        Try
            Assert.Equal("", chkLizenz(schlüssel))
        Finally
            gGesperrteLizenezn.Remove("GESPERRT-AAAA-BBBB-CCCC-DDDD")
        End Try
    End Sub

    <Fact>
    Public Sub TextdateiLesen()
        Dim datei As String = Path.GetTempFileName()
        Try
            File.WriteAllText(datei, "PC1;PC2")
            Dim inhalt As String = "alt"
            Assert.Equal(eLeseTextFileErgebnis.AllesOK, LeseTextFile(datei, inhalt))
            Assert.Equal("PC1;PC2", inhalt)
            File.Delete(datei)
            ' When the file is missing, the ByRef content keeps what the previous read left in it.
            Assert.Equal(eLeseTextFileErgebnis.DateiNichtGefunden, LeseTextFile(datei, inhalt))
            Assert.Equal("PC1;PC2", inhalt)
        Finally
            File.Delete(datei)
        End Try
    End Sub

    <Fact>
    Public Sub PingSetztComputerEingeschaltet()
        Dim pc As New cComputer With {.Name = "localhost"}
        ' ping sets the Status of the ImeineComputer entry with the matching name, so the computer
        ' must be in that list first.
        ImeineComputer.Add(pc)
        Try
            ping("localhost", False)
            Assert.Equal(EComputerStatus.Eingeschaltet, pc.Status)
        Finally
            ImeineComputer.Remove(pc)
        End Try
    End Sub
End Class
