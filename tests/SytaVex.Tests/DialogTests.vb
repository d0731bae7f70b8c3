Imports System.IO
Imports QUAMERELCommon
Imports SytaVex
Imports Xunit

<Collection("Global")>
Public Class DialogTests

    ''' <summary>
    ''' Finds a control by name anywhere in the form and casts it to T; it throws if the name is
    ''' missing or the type differs.
    ''' </summary>
    Private Shared Function Steuerelement(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    <Theory>
    <InlineData("cmdOK", "PC01,PC03")>
    <InlineData("cmdAbbrechen", Nothing)>
    Public Sub ComputerAuswahlGibtGewählteNamenOderNothing(knopf As String, erwartet As String)
        ' The list holds three names, so indexes 0 and 2 below select PC01 and PC03.
        Dim f As New frmComputerAuswahl(New ArrayList From {"PC01", "PC02", "PC03"}, True, "Computer auswählen")
        ' showDialogMitErgebnis blocks until the dialog closes, so the selection and the click run
        ' from the Shown event inside the dialog's message loop.
        AddHandler f.Shown, Sub()
                                Dim liste = Steuerelement(Of ListBox)(f, "lstComputer")
                                liste.SetSelected(0, True)
                                liste.SetSelected(2, True)
                                Steuerelement(Of Button)(f, knopf).PerformClick()
                            End Sub
        Dim ergebnis As ArrayList = f.showDialogMitErgebnis()
        ' OK returns the chosen names, which are joined here to compare with "PC01,PC03";
        ' Abbrechen returns Nothing.
        Assert.Equal(erwartet, If(ergebnis Is Nothing, Nothing, String.Join(",", ergebnis.ToArray)))
    End Sub

    <Fact>
    Public Sub AngemeldeteBenutzerMeldenNichtErreichbarenComputer()
        Using f As New frmAngebmeldeterBenutzer With {.computer = New List(Of MKlassen.cComputer) From {New MKlassen.cComputer With {.Name = "PC1"}}}
            f.Show()
            Dim liste = Steuerelement(Of ListView)(f, "lvBenutzer")
            ' The user lookup runs in the background and first shows "wird ermittelt ..." in
            ' column 1. DoEvents lets the form process its updates while the test waits up to 30
            ' seconds for the final text.
            Dim ende As Date = Now.AddSeconds(30)
            Do While liste.Items(0).SubItems(1).Text = "wird ermittelt ..." AndAlso Now < ende
                Application.DoEvents()
            Loop
            Assert.Equal("nicht erreichbar", liste.Items(0).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub LogZeitplanZeigtDieZeilenDesLogs()
        Dim alterPfad As String = mCommon.LogfilePfad
        Dim ordner As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(ordner)
        ' Each log line is "time;action;computers". The form shows the three parts as the item
        ' text and two subitems.
        File.WriteAllText(Path.Combine(ordner, "zeitplanLog.txt"), "01.02.2024 22:00:00;Heruntergefahren;PC1,PC2" & vbCrLf & "02.02.2024 06:00:00;Aufgeweckt;PC1" & vbCrLf)
        Dim zeilen As New List(Of String)
        Try
            mCommon.LogfilePfad = ordner
            Dim f As New frmLogZeitplan
            ' The rows are collected in Shown and the form is then closed, because ShowDialog only
            ' returns after closing.
            AddHandler f.Shown, Sub()
                                    For Each eintrag As ListViewItem In Steuerelement(Of ListView)(f, "lvLog").Items
                                        zeilen.Add(eintrag.Text & "|" & eintrag.SubItems(1).Text & "|" & eintrag.SubItems(2).Text)
                                    Next
                                    f.Close()
                                End Sub
            f.ShowDialog()
        Finally
            mCommon.LogfilePfad = alterPfad
            Directory.Delete(ordner, True)
        End Try
        ' The comparison runs after Finally, so LogfilePfad is restored even if the dialog throws.
        Assert.Equal({"01.02.2024 22:00:00|Heruntergefahren|PC1,PC2", "02.02.2024 06:00:00|Aufgeweckt|PC1"}, zeilen)
    End Sub

End Class
