Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports QUAMERELCommon
Imports QUAMERELCommon.MKlassen
Imports Xunit

''' <summary>
''' The rules of the remote-work dialogs that run without the remote host. No test reaches
''' another machine.
''' </summary>
Public Class RemoteWorkTests
    ''' <summary>
    ''' These flags include non-public members, so private fields, designer controls and private
    ''' handlers can be read and called.
    ''' </summary>
    Private Const Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' Tries a property first and falls back to a field of the same name; if neither exists,
    ''' GetField returns Nothing and the call throws.
    ''' </summary>
    Private Shared Function Lies(o As Object, name As String) As Object
        Dim p = o.GetType().GetProperty(name, Alle)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, Alle).GetValue(o)
    End Function

    ''' <summary>
    ''' GetMethod looks up the name alone, so a name with several overloads throws instead of
    ''' choosing one.
    ''' </summary>
    Private Shared Function Rufe(o As Object, name As String, ParamArray argumente As Object()) As Object
        Return o.GetType().GetMethod(name, Alle).Invoke(o, argumente)
    End Function

    ''' <summary>
    ''' Adds three entries whose name order, case and install dates all differ, so each sort and
    ''' filter gives a distinct result.
    ''' </summary>
    Private Shared Function Softwareformular() As SytaVex.frmSoftware
        Dim frm As New SytaVex.frmSoftware
        Dim liste = DirectCast(Lies(frm, "SoftwareListe"), List(Of cSoftware))
        liste.Add(New cSoftware(eSoftwareErmittlungsMethode.Registry) With {.Anzeigename = "Zeta", .InstDatum = #3/1/2020#})
        liste.Add(New cSoftware(eSoftwareErmittlungsMethode.Registry) With {.Anzeigename = "alpha", .InstDatum = #1/1/2021#})
        liste.Add(New cSoftware(eSoftwareErmittlungsMethode.Registry) With {.Anzeigename = "Beta", .InstDatum = #1/1/2019#})
        Return frm
    End Function

    <Fact>
    Public Sub SoftwareFilterZeigtNurPassendeNamen()
        Using frm = Softwareformular()
            ' Setting the text runs the filter, which rebinds the grid. "TA" matches Zeta and Beta
            ' regardless of case but not alpha, and list order is kept.
            DirectCast(Lies(frm, "txtFilter"), TextBox).Text = "TA"
            Dim gezeigt = DirectCast(DirectCast(Lies(frm, "dataG1"), DataGridView).DataSource, List(Of cSoftware))
            Assert.Equal("Zeta,Beta", String.Join(",", gezeigt.Select(Function(s) s.Anzeigename)))
        End Using
    End Sub

    <Theory>
    <InlineData(SytaVex.frmSoftware.eSoftawerSortierung.Anzeigename, "alpha,Beta,Zeta")>
    <InlineData(SytaVex.frmSoftware.eSoftawerSortierung.AnzeigenameUp, "Zeta,Beta,alpha")>
    <InlineData(SytaVex.frmSoftware.eSoftawerSortierung.InstDatum, "Beta,Zeta,alpha")>
    Public Sub SoftwareSortierung(richtung As SytaVex.frmSoftware.eSoftawerSortierung, erwartet As String)
        ' Name sort ignores case, so alpha comes first. The Up variant reverses it, and the date
        ' sort puts the oldest install first: Beta, Zeta, alpha.
        Using frm = Softwareformular()
            Rufe(frm, "sortiere", richtung)
            Dim liste = DirectCast(Lies(frm, "SoftwareListe"), List(Of cSoftware))
            Assert.Equal(erwartet, String.Join(",", liste.Select(Function(s) s.Anzeigename)))
        End Using
    End Sub

    ''' <summary>
    ''' The target chosen on the first computer, e.g. \\PC1\D$\Daten\Neu, keeps only the part
    ''' below the drive; cmdOK_Click puts each computer and the drive share in front of it.
    ''' </summary>
    <Theory>
    <InlineData("\\PC1\D$\Daten\Neu", "Daten\Neu")>
    <InlineData("\\PC1\C$", "")>
    <InlineData("C:\Daten", "Daten")>
    Public Sub KopierzielOhneComputerUndLaufwerk(pfad As String, erwartet As String)
        ' A local path drops its drive as a share path does, and a bare share root leaves an empty
        ' string.
        Using frm As New SytaVex.frmOrdnerKopieren
            Assert.Equal(erwartet, frm.EleminiereComputerUndLaufwerkAusPfad(pfad))
        End Using
    End Sub

    <Fact>
    Public Sub DateienKopierenNenntDieComputer()
        Dim quelle = Path.GetTempFileName()
        Dim ziel = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Try
            Directory.CreateDirectory(ziel)
            Using frm As New SytaVex.frmOrdnerKopieren
                DirectCast(Lies(frm, "OpenFileDialogQuelle"), OpenFileDialog).FileName = quelle
                ' The single target string plays the role of a computer's destination folder;
                ' DoWork is called directly, with no BackgroundWorker thread.
                Dim arbeit As New DoWorkEventArgs(New List(Of String) From {ziel})
                Rufe(frm, "BackgroundWorkers_DoWork", Nothing, arbeit)
                Assert.True(File.Exists(Path.Combine(ziel, Path.GetFileName(quelle))))
                ' The result object lists each target that received the file, each followed by a
                ' line break.
                Assert.Equal(ziel & vbNewLine, Lies(arbeit.Result, "ErfolgreichComputerText"))
            End Using
        Finally
            File.Delete(quelle)
            Directory.Delete(ziel, True)
        End Try
    End Sub

    <Theory>
    <InlineData(False, "Warnung")>
    <InlineData(True, "Warnung,Informationen")>
    Public Sub EreignisseOhneFehlerWerdenGefiltert(informationen As Boolean, erwartet As String)
        Using frm As New SytaVex.frmRemoteLog
            ' One entry of each type, so the shown list tells exactly which types pass the filter.
            For Each typ In {SytaVex.frmRemoteLog.eEventlogEintragType.Fehler, SytaVex.frmRemoteLog.eEventlogEintragType.Warnung, SytaVex.frmRemoteLog.eEventlogEintragType.Informationen}
                frm.Liste.Add(New SytaVex.frmRemoteLog.EreignissEintrag With {.Type = typ})
            Next
            ' Fehler is unchecked, so the error entry must always be missing; Informationen
            ' decides the rest.
            DirectCast(Lies(frm, "chkFehler"), CheckBox).Checked = False
            DirectCast(Lies(frm, "chkWarnung"), CheckBox).Checked = True
            DirectCast(Lies(frm, "chkInformationen"), CheckBox).Checked = informationen
            Rufe(frm, "WeiseDatenGridZu")
            Dim gezeigt = DirectCast(DirectCast(Lies(frm, "DataGridView1"), DataGridView).DataSource, List(Of SytaVex.frmRemoteLog.EreignissEintrag))
            Assert.Equal(erwartet, String.Join(",", gezeigt.Select(Function(c) c.Type.ToString)))
        End Using
    End Sub

    <Fact>
    Public Sub ProfilgroesseZaehltAlleDateienDesOrdners()
        Dim ordner = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Try
            Directory.CreateDirectory(Path.Combine(ordner, "AppData"))
            ' VB array bounds are inclusive, so Byte(99) writes 100 bytes and Byte(49) writes 50.
            File.WriteAllBytes(Path.Combine(ordner, "NTUSER.DAT"), New Byte(99) {})
            File.WriteAllBytes(Path.Combine(ordner, "AppData", "a.log"), New Byte(49) {})
            Using frm As New SytaVex.frmProfilVerkleinernvb
                ' 100 + 50 = 150 shows that files in subfolders count too; a missing folder gives
                ' 0 rather than an exception.
                Assert.Equal(150.0F, frm.ErmittleOrdnerGröße(ordner))
                Assert.Equal(0.0F, frm.ErmittleOrdnerGröße(Path.Combine(ordner, "fehlt")))
            End Using
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    <Fact>
    Public Sub VerkleinernMeldetAbgebrochenesLoeschen()
        Using frm As New SytaVex.frmProfilVerkleinernvb
            ' A completed run that carries an error must show the delete-failure text.
            Rufe(frm, "bgWorkerVerkleirn_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Nothing, New DirectoryNotFoundException(), False))
            Assert.Equal("Fehler beim Löschen", DirectCast(Lies(frm, "StatusLabel1"), ToolStripStatusLabel).Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdatesOhneComputerLassenDasFensterBedienbar()
        Using frm As New SytaVex.frmUpdates
            ' With no computers chosen, the task must not leave the start button disabled.
            Rufe(frm, "StarteBackgroundTask", eUpdateTyps.QuelleEinstClient_Updates_NurSuchen)
            Assert.True(DirectCast(Lies(frm, "cmdSchießen"), Button).Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' ZeigeProfileAn returns Nothing for a computer it cannot reach.
    ''' </summary>
    <Fact>
    Public Sub ProfilLoeschenMeldetNichtErreichbarenComputer()
        Using frm As New SytaVex.frmProfilLöschen
            ' Result Nothing stands for the unreachable computer that the summary describes.
            Rufe(frm, "bgWSuche_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            Assert.Equal("Fehler beim Ermittelen der löschbaren Profile", DirectCast(Lies(frm, "StatusLabel1"), ToolStripStatusLabel).Text)
        End Using
    End Sub

    <Fact>
    Public Sub MehrereProfileNenntNichtErreichbareComputer()
        Using frm As New SytaVex.frmMehrereProfileLöschen
            ' The names of failed computers appear at the end of lblInfo, joined by ", ".
            DirectCast(Lies(frm, "ComputerMitFehler"), List(Of String)).AddRange({"PC1", "PC2"})
            Rufe(frm, "bgWSuche_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            Assert.EndsWith("Fehler auf: PC1, PC2", DirectCast(Lies(frm, "lblInfo"), Label).Text)
        End Using
    End Sub

    ''' <summary>
    ''' User name, password and computer go into double-quoted PowerShell strings.
    ''' </summary>
    <Fact>
    Public Sub KennwortWirdFuerPowerShellMaskiert()
        Using frm As New SytaVex.frmKennwortSetzen
            ' The backtick is PowerShell's escape character inside double-quoted strings, so a"b$c
            ' becomes a`"b`$c.
            Assert.Equal("a`""b`$c", Rufe(frm, "PsText", "a""b$c"))
        End Using
    End Sub
End Class
