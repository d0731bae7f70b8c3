Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon

''' <summary>
''' Reads the program's settings from the registry into the globals module. The start-up calls it
''' before the main form is created, frmEinstellungen again after it has stored changed values.
''' </summary>
Public Module MEinstellungen

    ''' <summary>
    ''' The settings under HKLM gRegistryPfad\Settings that frmEinstellungen edits. Each is named like
    ''' its global without the leading g (or I); LogLevel is MKlassen.gLogLevel and Domaene fills
    ''' gdomäne. Enums are stored as their number, as TJsStartManager reads LogLevel.
    ''' </summary>
    Public ReadOnly EinstellungsNamen As String() = {"Domaene", "MACAddressFilter", "MACAdapterFilter", "ZuIgnorierendeComputer",
        "DoppelKlickAufComputer", "SoftwareErmittlungsMethode", "TimeOutFürPing", "ZeitKonstanteFürPing", "ZeitKonstanteFürMAC",
        "ZuAlteHardware", "SchwelleDiskRot", "SchwellenDiskOrange", "LogLevel", "ZeitKonstanteFuerShutdown",
        "StandardMelungHerunterfahern", "StandardMelungNeustarten", "StandardMelungAbmelden", "StandardMelungHerunterfahernZeitplan",
        "WarteZeitNachStartBisUpadteZeitplan", "maxAnzahlDerComputer", "FilterFürLetzeAnmeldung", "KeineFrageBeiShutdown",
        "ZeigeIPv6", "MaximaleBackgroundKopierJobs"}

    ''' <summary>
    ''' Reads the licence key, the HKLM settings (plus ZeitKonstanteFuerShutdownZeitplan, which the
    ''' schedule dialog sets) and the HKCU flags that frmMain writes. A missing value keeps the
    ''' global as it is; a value that does not convert is logged and kept out. Without a valid key
    ''' gVersion is Trail, without a stored domain IsetupMussgezeigtWerden is True.
    ''' </summary>
    Public Sub LeseEinstellungen()
        gLizenzKey = LeseLokalenKeyHKLM(gRegistryPfad, "Lizenz") & ""
        gVersion = If(meinManagement.chkLizenz(gLizenzKey) = "", eVersion.Trail, eVersion.Standard)

        For Each name In EinstellungsNamen.Append("ZeitKonstanteFuerShutdownZeitplan")
            Dim wert As Object = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", name)
            If wert IsNot Nothing Then SetzeEinstellung(name, wert.ToString)
        Next
        For Each name In {"KeineWarnungMehrBeiMehrerenIPAdressen", "zeigeWarnungFürRemoteRMEinschalten"}
            Dim wert As Object = LeseLokalenKeyHKCU(gRegistryPfad & "\Settings", name)
            If wert IsNot Nothing Then SetzeEinstellung(name, wert.ToString)
        Next

        IsetupMussgezeigtWerden = LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "Domaene") & "" = ""
        IdnsSuffix = gdomäne.PuntkSchreibweise
    End Sub

    ''' <summary>
    ''' Loads the rooms and their computers from HKCU gRegistryPfad\Raeume as frmRaumManagement
    ''' stores them ("Raumname" lists the rooms, "R:name" the computers of each).
    ''' </summary>
    Public Sub LeseRäume()
        Dim räume As String = LeseLokalenKeyHKCU(gRegistryPfad & "\Raeume", "Raumname") & ""
        If räume = "" Then Exit Sub
        ImeineRäume.LoadRäumeFromCSV(räume)
        For Each raum As cRaum In ImeineRäume.Raeume
            raum.LoadPCsFromCSV(LeseLokalenKeyHKCU(gRegistryPfad & "\Raeume", "R:" & raum.RaumName) & "")
        Next
    End Sub

    ''' <summary>
    ''' The current value of a setting as it is stored (enums as their number).
    ''' </summary>
    Public Function EinstellungsWert(name As String) As String
        If name = "Domaene" Then Return gdomäne.PuntkSchreibweise & ""
        Dim wert As Object = Feld(name).GetValue(Nothing)
        Return If(TypeOf wert Is [Enum], Convert.ToInt32(wert).ToString, wert.ToString)
    End Function

    Private Sub SetzeEinstellung(name As String, wert As String)
        Try
            If name = "Domaene" Then
                gdomäne = New cDomaene(wert)
            ElseIf Feld(name).FieldType.IsEnum Then
                Feld(name).SetValue(Nothing, [Enum].Parse(Feld(name).FieldType, wert))
            Else
                Feld(name).SetValue(Nothing, Convert.ChangeType(wert, Feld(name).FieldType))
            End If
        Catch ex As Exception
            SchreibeLogDatei("Einstellung " & name & " hat einen ungültigen Wert: '" & wert & "'", ELogÜberschrift.Warnung)
        End Try
    End Sub

    Private Function Feld(name As String) As Reflection.FieldInfo
        If name = "LogLevel" Then Return GetType(QUAMERELCommon.MKlassen).GetField("gLogLevel")
        Return GetType(MeineKlassenUNDGloableVariablen).GetField(If(name = "ZuIgnorierendeComputer", "I", "g") & name,
            Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase)
    End Function
End Module
