Imports Microsoft.Win32
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports SytaVex
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports Xunit

<Collection("Global")>
Public Class ScheduleTests

    <Fact>
    Public Sub WoechentlicherZeitplanKommtUnveraendertAusDerRegistry()
        Dim pfad As String = gRegistryPfad & "\Zeitplan"
        ' A weekly plan with interval 2 and two weekdays exercises every field that Display and
        ' the registry round trip touch.
        Dim plan As New CZeittask With {.KlartextName = "Abends aus", .Aktion = eZeitAktion.Shutdown, .Häufigkeit = EHäufigkeit.Wöchentlich,
                                        .Interval = 2, .Uhrzeit = New Date(2030, 1, 7, 18, 45, 0), .Status = EStatus.Aktiviert}
        ' Lower-case "pc1" comes back as "PC1", so stored computer names are upper-cased.
        plan.AddComputer("pc1")
        plan.AddComputer("PC2")
        plan.AddWochentag(EWochentag.Montag)
        plan.AddWochentag(EWochentag.Freitag)
        Try
            plan.SaveToRegistry(pfad)
            Dim geladen As New CZeittask(plan.UID)

            ' LoadFromRegistry returns 1 when it finds the plan under its UID.
            Assert.Equal(1, geladen.LoadFromRegistry(pfad))
            Assert.Equal(plan.Display(), geladen.Display())
            Assert.Equal("PC1;PC2", geladen.ComputerToCSV())
            ' The weekdays form a bit set: Montag is 1 and Freitag is 16, so 1 + 16 = 17, which
            ' the CSV below lists as "1;16".
            Assert.Equal(CByte(17), geladen.WochenTagToByte())
            Assert.Equal(plan.Uhrzeit, geladen.Uhrzeit)
            ' A cancelled edit reloads the plan into the same object.
            geladen.AddWochentag(EWochentag.Mittwoch)
            ' Reloading replaces the weekday set instead of adding to it, so the Mittwoch just
            ' added is gone again.
            geladen.LoadFromRegistry(pfad)
            Assert.Equal("1;16", geladen.WochentagToCsv())
        Finally
            plan.DeleteRegistry(pfad)
        End Try
    End Sub

    <Fact>
    Public Sub ComputerlisteDesZeitplansWirdNeuGeschrieben()
        Dim plan As New CZeittask With {.Aktion = eZeitAktion.Shutdown, .Häufigkeit = EHäufigkeit.Täglich, .Interval = 1}
        plan.AddComputer("PC-A")
        plan.AddComputer("PC-B")
        ' The computer list goes to a file named after the plan's UID in CommonApplicationData.
        Dim datei As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager\" & plan.UID & ".txt"
        Try
            ' The second write is "Aktivieren" after a failed task creation (no schtasks.exe here).
            For i = 1 To 2
                Try
                    ' Starting the task tool fails with Win32Exception, which is ignored so that
                    ' the second write still runs.
                    plan.ZeittaskInComputerSchreiben(Nothing)
                Catch ex As ComponentModel.Win32Exception
                End Try
            Next
            ' After two writes the file still holds the list once, so each write replaces the
            ' file's content; Trim drops the trailing line break.
            Assert.Equal("PC-A;PC-B", IO.File.ReadAllText(datei).Trim())
        Finally
            IO.File.Delete(datei)
        End Try
    End Sub

    <Fact>
    Public Sub EinmaligerZeitplanZeigtSeinDatumNichtDasDerUhrzeit()
        ' The wizard's time picker carries the day it was opened; the chosen day is in Datum.
        Dim plan As New CZeittask With {.Häufigkeit = EHäufigkeit.Einmal, .Datum = New Date(2031, 5, 4), .Uhrzeit = New Date(2030, 1, 1, 7, 30, 0)}

        ' Display takes the day from Datum and only the time of day from Uhrzeit.
        Assert.Contains("Einmalig am:" & CStr(New Date(2031, 5, 4, 7, 30, 0)), CStr(plan.Display()))
    End Sub

    <Fact>
    Public Sub WoechentlichOhneWochentagGehtNichtWeiter()
        Dim f As New frmAssistenZeitplan2
        Try
            f.Show()
            CType(f.Controls.Find("cmbXHaufigkeit", True)(0), ComboBox).SelectedItem = "Wöchentlich"
            Dim montag = CType(f.Controls.Find("chkMo", True)(0), CheckBox)
            ' Checking and then unchecking Montag runs the handler with no weekday left, which
            ' must hide cmdWeiter.
            montag.Checked = True
            montag.Checked = False
            Assert.False(f.Controls.Find("cmdWeiter", True)(0).Visible)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub VorlaufzeitLandetWoTJsStartManagerSieLiest()
        Dim settings As String = gRegistryPfad & "\Settings"
        ' The HKLM value and the global are saved first, because the click changes both and
        ' Finally puts them back.
        Dim vorher As Object = LeseLokalenKeyHKLM(settings, "ZeitKonstanteFuerShutdownZeitplan")
        Dim globalVorher As Integer = gZeitKonstanteFuerShutdownZeitplan
        Dim f As New frmZeitplanHerunterfahrenZeit
        Try
            f.Show()
            ' The value is stored as the string "123".
            CType(f.Controls.Find("scrBarShutdown", True)(0), TrackBar).Value = 123
            CType(f.Controls.Find("cmOK", True)(0), Button).PerformClick()

            ' The same read as TJsStartManager's start (MStart.Main).
            Assert.Equal("123", LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "ZeitKonstanteFuerShutdownZeitplan"))
        Finally
            f.Dispose()
            gZeitKonstanteFuerShutdownZeitplan = globalVorher
            If vorher Is Nothing Then
                ' If the value did not exist before, it is deleted. ?. skips the call when the
                ' Settings key cannot be opened.
                Registry.LocalMachine.OpenSubKey(settings, True)?.DeleteValue("ZeitKonstanteFuerShutdownZeitplan", False)
            Else
                SchreibeLokalenKeyHKLM(settings, "ZeitKonstanteFuerShutdownZeitplan", CStr(vorher))
            End If
        End Try
    End Sub
End Class
