Imports System.Windows.Forms
Imports Microsoft.Win32
Imports QUAMERELCommon.MKlassen
Imports SytaVex
Imports Xunit

''' <summary>
''' frmEinstellungen against Mono's own registry; the value written is deleted again and the
''' globals that the settings reading sets are restored.
''' </summary>
<Collection("Global")>
Public Class SettingsTests

    <Fact>
    Public Sub EinstellungenSpeichertWasDerStartLiest()
        ' The Settings subkey under gRegistryPfad is where clicking OK is expected to store the
        ' value, and the Finally block deletes the value from the same key.
        Dim pfad As String = gRegistryPfad & "\Settings"
        ' Every public field of MeineKlassenUNDGloableVariablen is snapshotted by reflection,
        ' because clicking OK writes into these globals; the Finally block writes each value back,
        ' and gLogLevel is saved and restored on its own.
        Dim globale = GetType(MeineKlassenUNDGloableVariablen).GetFields().ToDictionary(Function(f) f, Function(f) f.GetValue(Nothing))
        Dim logLevel = gLogLevel
        Try
            Using frm As New frmEinstellungen
                frm.Show()
                Dim grid = CType(frm.Controls.Find("dgvEinstellungen", True)(0), DataGridView)
                ' The row is matched by the setting name in its first cell, and its value cell is
                ' set to the text "45"; the test then expects the integer 45 in the global and the
                ' string "45" in the registry.
                grid.Rows.Cast(Of DataGridViewRow).First(Function(z) CStr(z.Cells(0).Value) = "ZuAlteHardware").Cells(1).Value = "45"
                CType(frm.Controls.Find("cmdOK", True)(0), Button).PerformClick()
            End Using
            Assert.Equal(45, gZuAlteHardware)
            Assert.Equal("45", Registry.LocalMachine.OpenSubKey(pfad).GetValue("ZuAlteHardware"))
        Finally
            ' Passing False makes DeleteValue do nothing if the value is absent, so cleanup does
            ' not throw even when OK never wrote it.
            Registry.LocalMachine.OpenSubKey(pfad, True).DeleteValue("ZuAlteHardware", False)
            For Each g In globale
                g.Key.SetValue(Nothing, g.Value)
            Next
            gLogLevel = logLevel
        End Try
    End Sub
End Class
