Imports Microsoft.Win32
Imports QUAMERELCommon.MKlassen
Imports SytaVex
Imports Xunit

''' <summary>
''' The start-up's settings reading (MEinstellungen.LeseEinstellungen) against Mono's own registry.
''' Every value written is deleted again and every global restored.
''' </summary>
<Collection("Global")>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so these fields snapshot the state before every
    ''' test, and Dispose restores it afterwards.
    ''' </summary>
    Private ReadOnly pfad As String = gRegistryPfad & "\Settings"
    Private ReadOnly globale As Dictionary(Of Reflection.FieldInfo, Object) = GetType(MeineKlassenUNDGloableVariablen).GetFields().ToDictionary(Function(f) f, Function(f) f.GetValue(Nothing))
    Private ReadOnly logLevel As QUAMERELCommon.mCommon.eLoglevel = gLogLevel
    ''' <summary>
    ''' Every value written through Schreibe is recorded as root key, subkey path and name, so
    ''' Dispose deletes exactly those and nothing else.
    ''' </summary>
    Private ReadOnly geschrieben As New List(Of Tuple(Of RegistryKey, String, String))

    Private Sub Schreibe(wurzel As RegistryKey, unterPfad As String, name As String, wert As String)
        ' CreateSubKey opens the subkey or creates it if it is missing, and every value is stored
        ' as a string.
        wurzel.CreateSubKey(unterPfad).SetValue(name, wert)
        geschrieben.Add(Tuple.Create(wurzel, unterPfad, name))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each w In geschrieben
            ' Passing False lets cleanup tolerate a value that has already been removed.
            w.Item1.OpenSubKey(w.Item2, True).DeleteValue(w.Item3, False)
        Next
        For Each g In globale
            g.Key.SetValue(Nothing, g.Value)
        Next
        gLogLevel = logLevel
    End Sub

    <Fact>
    Public Sub EinstellungenKommenAusDerRegistry()
        Schreibe(Registry.LocalMachine, pfad, "MACAddressFilter", "00-15-5D")
        Schreibe(Registry.LocalMachine, pfad, "ZeitKonstanteFürPing", "25")
        ' The stored text "2" is expected to become Ausführlich, and "1" on the next line to
        ' become WMI.
        Schreibe(Registry.LocalMachine, pfad, "LogLevel", "2")
        Schreibe(Registry.LocalMachine, pfad, "SoftwareErmittlungsMethode", "1")
        Schreibe(Registry.LocalMachine, pfad, "ZuIgnorierendeComputer", "PC1;PC2")
        Schreibe(Registry.LocalMachine, pfad, "ZuAlteHardware", "keine Zahl")
        ' This flag is read from CurrentUser, unlike the other settings, which come from
        ' LocalMachine.
        Schreibe(Registry.CurrentUser, pfad, "zeigeWarnungFürRemoteRMEinschalten", "False")
        ' No threshold value is written, so gSchwelleDiskRot must come out unchanged.
        Dim schwelleRot As Integer = gSchwelleDiskRot

        MEinstellungen.LeseEinstellungen()

        Assert.Equal("00-15-5D", gMACAddressFilter)
        Assert.Equal(25, gZeitKonstanteFürPing)
        Assert.Equal(QUAMERELCommon.mCommon.eLoglevel.Ausführlich, gLogLevel)
        Assert.Equal(eSoftwareErmittlungsMethode.WMI, gSoftwareErmittlungsMethode)
        Assert.Equal("PC1;PC2", IZuIgnorierendeComputer)
        Assert.False(gZeigeWarnungFürRemoteRMEinschalten)
        Assert.Equal(30, gZuAlteHardware)
        Assert.Equal(schwelleRot, gSchwelleDiskRot)
    End Sub

    <Fact>
    Public Sub OhneLizenzIstEsDieTestversion()
        ' Presetting Standard makes the Trail assertion prove that LeseEinstellungen itself sets
        ' gVersion.
        gVersion = eVersion.Standard

        MEinstellungen.LeseEinstellungen()

        Assert.Equal(eVersion.Trail, gVersion)
    End Sub

    <Theory>
    <InlineData(Nothing, True)>
    <InlineData("schule.intern", False)>
    Public Sub OhneDomaeneMussDasSetupKommen(domäne As String, setup As Boolean)
        ' In the Nothing case no Domaene value is written, and the setup is then expected to be
        ' required.
        If domäne IsNot Nothing Then Schreibe(Registry.LocalMachine, pfad, "Domaene", domäne)

        MEinstellungen.LeseEinstellungen()

        Assert.Equal(setup, IsetupMussgezeigtWerden)
        ' Appending "" turns Nothing into an empty string, so the Nothing case passes when
        ' PuntkSchreibweise is Nothing or empty.
        Assert.Equal(domäne & "", gdomäne.PuntkSchreibweise & "")
    End Sub
End Class
