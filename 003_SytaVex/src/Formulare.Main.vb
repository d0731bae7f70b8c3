' Adds a main-form context-menu action that configures WinRM on a computer and opens a PowerShell
' session to it. It also defines a grid row comparer that sorts on the first cell, ordering names
' with the same text prefix by their trailing number instead of alphabetically.
Imports System.ServiceProcess.Design
Imports System.Windows.Forms
Imports System.Windows.Media.Effects
Imports System.Xml.XPath
Imports System.Management
Imports SytaVex.MeineKlassenUNDGloableVariablen
Imports System.DirectoryServices
Imports QUAMERELCommon.mCommon
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.MKlassen.cComputer
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Kontextmenüs"

    Partial Friend NotInheritable Class m

        ''' <summary>
        ''' Must be assigned before cc is called, because both commands read its Name.
        ''' </summary>
        Public cb As cComputer

        ''' <summary>
        ''' First hands the WinRM quick-configuration command, the target name and 30 to
        ''' RemoteStart, then opens a console running Enter-PSSession against the same computer.
        ''' </summary>
        Friend Sub cc()
            RemoteStart("WINRM.cmd qc -q -force", cb.Name, 30)
            AufrufProgrammInSystemVerzeichnis("cmd", "/k ""Powershell.exe -noexit Enter-PSSession -Computername " + cb.Name + """", eProgrommAufruf.System32)
        End Sub
    End Class

#End Region

End Class

Public Class MeinRowComparer
    Implements IComparer

    Private sortOrderModifier As Integer = 1

    Public Sub New(ByVal sortOrder As SortOrder)

        If sortOrder = SortOrder.Descending Then
            sortOrderModifier = -1
        ElseIf sortOrder = SortOrder.Ascending Then
            sortOrderModifier = 1
        End If
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim DataGridViewRow1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
        Dim DataGridViewRow2 As DataGridViewRow = DirectCast(y, DataGridViewRow)
        Dim compareResult As Integer
        'vergleiche erst WS1 mit WS10 dann WS1 mit WS5 zunend WS1 mit WS20 .... bis WS10 mit WS20
        Dim vgl As String = DataGridViewRow1.Cells(0).Value.ToString()
        Dim vglx As String = DataGridViewRow2.Cells(0).Value.ToString()

        'die Ziffern am Ende des Namens
        Dim by As Char() = {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c}

        Dim vg As String = vgl.TrimEnd(by)

        Dim vgx As String = vglx.TrimEnd(by)
        'Gleicher Namensteil vor den Ziffern, dann nach der Zahl vergleichen
        If (vg = vgx) And (vg <> vgl) And (vg <> vglx) Then
            ' When both names have the same prefix, trailing digits are stripped and the remaining
            ' numbers are compared. Example: WS10 against WS5 compares 10 with 5 and returns 1, so
            ' WS5 sorts first in ascending order; a plain string comparison would put WS10 first.
            compareResult = CInt(vgl.Replace(vg, "")).CompareTo(CInt(vglx.Replace(vg, "")))
        Else
            ' Used when the prefixes differ or a name has no trailing digits, for example PC2
            ' against WS1.
            compareResult = System.String.Compare(
                DataGridViewRow1.Cells(0).Value.ToString(),
                DataGridViewRow2.Cells(0).Value.ToString())
        End If

        Return compareResult * sortOrderModifier
    End Function

End Class
