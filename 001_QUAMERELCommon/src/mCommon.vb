' Shared helpers for logging to a text file, reading and writing registry values, trimming text
' files, simple ";"-separated list storage, BOM-based encoding detection and launching programs.
' Most helpers report success with 1 and failure with 0 or -1 rather than throwing, and many write
' their errors through SchreibeLogDatei. SchreibeLogDatei sends every entry to speicherTextDatei,
' which appends to the file in LogFileDateiNameMitPfad with a small retry loop. Verbose logging is
' gated by gLogLevel compared against eLoglevel. The module-level fields hold state shared by all
' callers: the log folder is fixed when the module is first used, and TJCommon overwrites Loglevel
' and Überschriftentext.
Imports System.IO
Imports System.Text
Imports System.Threading.Thread

Public Module mCommon
    ''' <summary>
    ''' The parent folder of the all-users application data directory. It holds the log file and the
    ''' temporary file used by BereinigeTextDatei.
    ''' </summary>
    Public LogfilePfad As String = New System.IO.DirectoryInfo(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).Parent.FullName.ToString
    Public LogFileDateiNameMitPfad As String = LogfilePfad & "\logComputermanager.txt"
    ''' <summary>
    ''' Module-wide and private, so only code inside this module can set it. The TJCommon
    ''' constructor assigns it, and each new instance replaces the value for every caller.
    ''' </summary>
    Private Loglevel As eLoglevel
    Private Überschriftentext As String

    ''' <summary>
    ''' Niemals is -1 and the rest count up from 0 (Normal 0, Mittel 1, Ausführlich 2). A check such
    ''' as "&gt; Normal" is therefore true for Mittel and Ausführlich only.
    ''' </summary>
    Public Enum eLoglevel As Integer
        Niemals = -1
        Normal
        Mittel
        Ausführlich
    End Enum

    ''' <summary>
    ''' Picks the folder that AufrufProgrammInSystemVerzeichnis puts in front of the command.
    ''' </summary>
    Public Enum eProgrommAufruf As Short
        System32
        WindowsVereichnis
    End Enum

    ''' <summary>
    ''' Has no declared return type, so it returns Object. The value is 1 after Delete and 0 if an
    ''' exception is caught. FileInfo.Delete does not throw for a missing file, so a path that does
    ''' not exist also gives 1.
    ''' </summary>
    Public Function LöscheTextFile(ByVal file As String)
        Try
            Dim f As FileInfo = New FileInfo(file)
            f.Delete()
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function DLLVersion() As String
        Dim assemblyName = GetType(mCommon).Assembly.GetName
        Return assemblyName.Name & ":" & assemblyName.Version.ToString
    End Function

    ''' <summary>
    ''' Takes path, value name, data and value kind from one entry object. Returns 1 on success and
    ''' -1 when the entry is Nothing or any step throws; the failure is always logged.
    ''' </summary>
    Public Function SchreibeLokalenKeyHKLM(ByVal Eintrag As MKlassen.CRegistryEintrag) As Integer
        If Eintrag IsNot Nothing Then
            Try
                Dim HKLM As Microsoft.Win32.RegistryKey
                ' Ensures the whole path exists before opening it for writing. The handle from
                ' CreateSubKey is closed at once and the key is reopened writable.
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(Eintrag.Pfad).Close()
                HKLM = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Eintrag.Pfad, True)
                HKLM.SetValue(Eintrag.Schlüssel, Eintrag.Wert, Eintrag.Typ)
                HKLM.Close()
                Return 1
            Catch ex As Exception
                SchreibeLogDatei("Schreiben des Registry Keys:" & Eintrag.Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
                Return -1
            End Try

        Else
            Return -1
        End If
    End Function


    ''' <summary>
    ''' String-only overload: writes Wert as RegistryValueKind.String. Returns 0 (not -1) when Wert
    ''' is Nothing, so callers can tell "nothing to write" from a failed write (-1).
    ''' </summary>
    Public Function SchreibeLokalenKeyHKLM(ByVal RegistryPfad As String, ByVal Schlüssel As String, ByVal Wert As String) As Integer
        If Wert IsNot Nothing Then
            Try
                Dim HKLM As Microsoft.Win32.RegistryKey
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(RegistryPfad).Close()
                HKLM = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegistryPfad, True)
                HKLM.SetValue(Schlüssel, Wert, Microsoft.Win32.RegistryValueKind.String)
                HKLM.Close()
                Return 1
            Catch ex As Exception
                SchreibeLogDatei("Schreiben des Registry Keys:" & RegistryPfad & " " & ex.ToString, ELogÜberschrift.Fehler)
                Return -1
            End Try
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Same steps as the HKLM entry overload but under HKEY_CURRENT_USER. The return codes are the
    ''' same: 1 on success, -1 for Nothing or an error.
    ''' </summary>
    Public Function SchreibeLokalenKeyHKCU(ByVal Eintrag As MKlassen.CRegistryEintrag) As Integer
        If Eintrag IsNot Nothing Then
            Try
                Dim HKLM As Microsoft.Win32.RegistryKey
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Eintrag.Pfad).Close()
                HKLM = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Eintrag.Pfad, True)
                HKLM.SetValue(Eintrag.Schlüssel, Eintrag.Wert, Eintrag.Typ)
                HKLM.Close()
                Return 1
            Catch ex As Exception
                SchreibeLogDatei("Schreiben des RegIstry Keys:" & Eintrag.Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
                Return -1
            End Try

        Else
            Return -1
        End If
    End Function


    ''' <summary>
    ''' HKCU string overload. It returns 0 for a Nothing value, and unlike the others its error log
    ''' lists path, value name and value.
    ''' </summary>
    Public Function SchreibeLokalenKeyHKCU(ByVal RegistryPfad As String, ByVal Schlüssel As String, ByVal wert As String) As Integer
        If wert IsNot Nothing Then
            Try
                Dim HKLM As Microsoft.Win32.RegistryKey
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryPfad).Close()
                HKLM = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPfad, True)
                HKLM.SetValue(Schlüssel, wert, Microsoft.Win32.RegistryValueKind.String)
                HKLM.Close()
                Return 1
            Catch ex As Exception
                SchreibeLogDatei("Schreiben des Registry Keys: Pfad:'" & RegistryPfad & "' Schlüssel:'" & Schlüssel & "' Wert: '" & wert & "'" & vbCrLf & "Fehler:" & ex.ToString, ELogÜberschrift.Fehler)
                Return -1
            End Try

        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Returns the value names under HKLM\Pfad. An empty path or any failure gives Nothing, so
    ''' callers must check for Nothing before looping.
    ''' </summary>
    Public Function ListAlleLokaleWerteNamenHKLM(Pfad As String) As String()
        If Pfad <> "" Then
            Try
                Dim rKey As Microsoft.Win32.RegistryKey
                ' OpenSubKey returns Nothing for a path that does not exist. The next call then
                ' throws, which ends in the Catch with a Nothing result.
                rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Pfad, False)
                Dim ar() As String = rKey.GetValueNames
                rKey.Close()
                Return ar
            Catch ex As Exception
                ' Failures are logged only at Mittel or Ausführlich. At Normal a missing key is
                ' silent.
                If gLogLevel > eLoglevel.Normal Then
                    SchreibeLogDatei("Aufzählen der Unterschlüssel:" & Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
                End If
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes the subkey zuLöschenderSchlüssel below HKLM\pfad together with everything under it.
    ''' Returns 1 on success and -1 for an empty path or any error, including a path or subkey that
    ''' is not there.
    ''' </summary>
    Public Function LöscheLokalenSchlüsselHKLM(pfad As String, zuLöschenderSchlüssel As String) As Integer
        If pfad <> "" Then
            Dim rKey As Microsoft.Win32.RegistryKey = Nothing
            Try
                rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(pfad, True)
                rKey.DeleteSubKeyTree(zuLöschenderSchlüssel)
                rKey.Close()
                Return 1
            Catch ex As Exception
                ' The key may already be open when DeleteSubKeyTree throws, so it is closed here
                ' too.
                If rKey IsNot Nothing Then rKey.Close()
                If gLogLevel > eLoglevel.Normal Then
                    SchreibeLogDatei("Löschen des Registry Keys:" & pfad & "\" & zuLöschenderSchlüssel & " " & ex.ToString, ELogÜberschrift.Fehler)
                End If
                Return -1
            End Try
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Deletes one value, not a key, under HKCU\pfad. It sets the function name as the result
    ''' before each Exit Function: 1 on success, -1 for an empty path or an error.
    ''' </summary>
    Public Function LöscheLokalenWertHKCU(pfad As String, zuLöschenderWert As String) As Integer
        If pfad <> "" Then
            Dim rKey As Microsoft.Win32.RegistryKey = Nothing
            Try
                rKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(pfad, True)
                rKey.DeleteValue(zuLöschenderWert)
                rKey.Close()
                LöscheLokalenWertHKCU = 1
                Exit Function
            Catch ex As Exception
                If rKey IsNot Nothing Then rKey.Close()
                If gLogLevel > eLoglevel.Normal Then
                    SchreibeLogDatei("Löschen des Registry Keys:" & pfad & "\" & zuLöschenderWert & " " & ex.ToString, ELogÜberschrift.Fehler)
                End If
                LöscheLokalenWertHKCU = -1
                Exit Function
            End Try
        Else
            LöscheLokalenWertHKCU = -1
            Exit Function
        End If
    End Function


    ''' <summary>
    ''' Returns the raw registry object (String, Integer, String array and so on), or Nothing.
    ''' Nothing covers both a missing value and a missing key or read error, so the caller cannot
    ''' tell these apart.
    ''' </summary>
    Public Function LeseLokalenKeyHKLM(Pfad As String, key As String) As Object
        Try
            Dim rKey As Microsoft.Win32.RegistryKey
            rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Pfad, False)
            Dim wert = rKey.GetValue(key)
            rKey.Close()
            Return wert
        Catch ex As Exception
            If gLogLevel > eLoglevel.Normal Then
                SchreibeLogDatei("Lesen des Registry Keys:" & Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' HKCU counterpart of LeseLokalenKeyHKLM, with the same Nothing result for a missing value or
    ''' a failure.
    ''' </summary>
    Public Function LeseLokalenKeyHKCU(Pfad As String, key As String) As Object
        Try
            Dim rKey As Microsoft.Win32.RegistryKey
            rKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Pfad, False)
            Dim wert = rKey.GetValue(key)
            rKey.Close()
            Return wert
        Catch ex As Exception
            If gLogLevel > eLoglevel.Normal Then
                SchreibeLogDatei("Lesen des Registry Keys:" & Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists the names of the direct subkeys under HKLM\Pfad. It follows the same
    ''' Nothing-on-failure and log-level rules as ListAlleLokaleWerteNamenHKLM.
    ''' </summary>
    Public Function ListAlleLokalSubkeysKeyHKLM(Pfad As String) As String()
        If Pfad <> "" Then
            Try
                Dim rKey As Microsoft.Win32.RegistryKey
                rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Pfad, False)
                Dim ar() As String = rKey.GetSubKeyNames
                rKey.Close()
                Return ar
            Catch ex As Exception
                If gLogLevel > eLoglevel.Normal Then
                    SchreibeLogDatei("Aufzählen der Unterschlüssel:" & Pfad & " " & ex.ToString, ELogÜberschrift.Fehler)
                End If
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Chooses what speicherTextDatei writes before the message. Keine writes only the message
    ''' line.
    ''' </summary>
    Public Enum ELogÜberschrift As Byte
        Keine
        AnzeigeVersionskopf
        Info
        Warnung
        Fehler
    End Enum


    ''' <summary>
    ''' Appends one entry to the file as UTF-8. It returns 1 when written and 0 when the file stays
    ''' busy after five tries or any other error occurs.
    ''' </summary>
    Public Function speicherTextDatei(ByVal file As String,
                                                   ByRef Meldung As String,
                                                   ByRef überschrift As ELogÜberschrift) As Integer
        Dim sw As StreamWriter
        Dim fileInUse As Boolean = False
        Dim Rand As New Random()
        Dim Counter As Integer = 0
        ' Retry loop: only the "in use" case repeats. Any other exception on opening leaves the
        ' function with 0 at once.
        Do
            fileInUse = False
            Try
                sw = New StreamWriter(file, True, System.Text.Encoding.UTF8)
            Catch ex As IOException When (ex.HResult And &HFFFF) = 32
                fileInUse = True
                ' Waits a random 100 to 499 ms, so competing writers are less likely to retry at
                ' the same moment.
                Sleep(Rand.Next(100, 500))
                Counter += 1
            Catch ex As Exception
                Return 0
            End Try
        Loop While fileInUse = True And Counter < 5
        ' Reached with fileInUse still True only after the fifth failed try, when Counter is 5.
        If fileInUse = True Then
            Return 0
        Else
            Try
                If überschrift = ELogÜberschrift.AnzeigeVersionskopf Then
                    sw.Write(vbCrLf & vbCrLf & "******************************************" & vbCrLf)
                    sw.Write("**         TJs   Computermanager        **" & vbCrLf)
                    sw.Write("** Datum: " & DateTime.Today.ToString("dd.MM.yyyy") & "     Zeit: " & TimeOfDay.ToString("HH:mm:ss") & " **" & vbCrLf)
                    Dim t As String
                    t = "** Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
                    sw.Write(t & Space(39 - t.Length) & " **" & vbCrLf)
                    sw.Write("******************************************" & vbCrLf & vbCrLf)
                ElseIf überschrift = ELogÜberschrift.Info Then
                    ' Info, Warnung and Fehler add a date and time prefix on the same line as the
                    ' message. Keine and AnzeigeVersionskopf add none.
                    sw.Write(Today & ", " & TimeOfDay & " --Info: ")
                ElseIf überschrift = ELogÜberschrift.Warnung Then
                    sw.Write(Today & ", " & TimeOfDay & " --Warnung: ")
                ElseIf überschrift = ELogÜberschrift.Fehler Then
                    sw.Write(Today & ", " & TimeOfDay & " --Fehler: ")
                End If
                sw.WriteLine(Meldung)
                Return 1
            Catch ex As Exception
                Return 0
            Finally
                ' Closes the writer on both the success and the error path, so the next call can
                ' open the file again.
                sw.Close()
            End Try
        End If

    End Function

    ''' <summary>
    ''' Returns speicherTextDatei's 1 or 0 as Object. The entry always goes to
    ''' LogFileDateiNameMitPfad.
    ''' </summary>
    Public Function SchreibeLogDatei(ByVal LogText As String, ByVal Überschrift As ELogÜberschrift)
        Return speicherTextDatei(LogFileDateiNameMitPfad, LogText, Überschrift)
    End Function

    ''' <summary>
    ''' Trims a text file to its last AnzahlDerRestZeilen lines, but only once it has grown more
    ''' than ÜberschreitungInProzent above that count. Returns the number of lines removed, 0 when
    ''' no trim is needed, -2 if the file cannot be read and -1 if rewriting fails.
    ''' </summary>
    Public Function BereinigeTextDatei(ByVal Dateiname As String, ByVal AnzahlDerRestZeilen As Integer, Optional ByVal ÜberschreitungInProzent As Integer = 10) As Integer
        Dim AnzahlZeilen As Integer = 0
        Dim geleseneZeilen As IEnumerable(Of String)
        Dim temp As IEnumerable(Of String)
        Try
            AnzahlZeilen = File.ReadAllLines(Dateiname).Length
        Catch ex As Exception
            Return -2
        End Try
        ' Example with 1000 lines to keep and 10 percent: the limit is 1100. A file with 1150
        ' lines is trimmed, keeping the last 1000 and returning 150. A file with 1100 lines stays
        ' as it is.
        If AnzahlZeilen > AnzahlDerRestZeilen * (1 + ÜberschreitungInProzent / 100) Then
            Try
                geleseneZeilen = File.ReadAllLines(Dateiname)
                ' Skip drops the oldest lines from the top, so the newest lines at the end remain.
                temp = geleseneZeilen.Skip(AnzahlZeilen - AnzahlDerRestZeilen)
                ' The kept lines go to a fixed temp file in LogfilePfad. Only then is the original
                ' deleted and the temp file moved into its place, so a failed write leaves the
                ' original untouched.
                File.WriteAllLines(LogfilePfad & "\tempBereinigen.txt", temp)
                File.Delete(Dateiname)
                File.Move(LogfilePfad & "\tempBereinigen.txt", Dateiname)
                Return (AnzahlZeilen - AnzahlDerRestZeilen)
            Catch ex As Exception
                SchreibeLogDatei("Verkleinern der Datei '" & Dateiname & "' Fehler: " & ex.ToString, ELogÜberschrift.Fehler)
                Return -1
            End Try
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' ArrayList that can save to and load from one ";"-separated string. Items are stored as
    ''' given, and output uses each item's ToString.
    ''' </summary>
    Public Class cArrayListMitSpeichern
        Inherits ArrayList
        Public Sub New()
            MyBase.New()
        End Sub 'New

        ''' <summary>
        ''' Removes duplicates first, which changes the list itself, then serializes without empty
        ''' entries.
        ''' </summary>
        Public Function SaveToCSVMitDoppelUndLeerBereinigung() As String
            DoppelteBereinigen()
            Return SaveToCSVMitLeerBereinigung()
        End Function

        ''' <summary>
        ''' Items whose ToString is empty are skipped. Example: "a", "", "b" first builds "a;b;",
        ''' and the Trim turns it into "a;b".
        ''' </summary>
        Public Function SaveToCSVMitLeerBereinigung() As String
            Dim tmp As String = ""
            For i As Integer = 0 To (Me.Count - 1)
                If Me.Item(i).ToString <> "" Then
                    tmp = tmp & Me.Item(i).ToString & ";"
                End If
            Next
            ' Trim removes every leading and trailing ";", including ones that belong to the first
            ' or last item's own text.
            Return tmp.Trim(";")
        End Function

        ''' <summary>
        ''' Keeps the first occurrence of each value and keeps the order: a, b, a, c, b becomes a,
        ''' b, c. Every later item is compared with each earlier kept one.
        ''' </summary>
        Public Sub DoppelteBereinigen()
            ' The For bound is computed once, before any removal. When the list then shrinks, the
            ' While test fails before Item(i) is read, so indexes past the end are never touched.
            For i = 0 To (Me.Count - 2)
                Dim j = i + 1
                While j <= (Me.Count - 1)
                    ' Compares with the late-bound = operator on Object items, not with Equals.
                    If Me.Item(i) = Me.Item(j) Then
                        Me.RemoveAt(j)
                    Else
                        j += 1
                    End If
                End While
            Next
        End Sub

        ''' <summary>
        ''' Replaces the contents with the parts between ";". An empty string leaves the list empty
        ''' instead of adding one empty item.
        ''' </summary>
        Public Sub FromCSV(ByVal csvText As String)
            Clear()
            If csvText <> "" Then AddRange(csvText.Split(";"))
        End Sub

    End Class

    ''' <summary>
    ''' Generic List version of cArrayListMitSpeichern, using Equals to find duplicates.
    ''' </summary>
    Public Class cGenerticListeMitSpeichern(Of T)
        Inherits List(Of T)
        Public Sub New()
            MyBase.New()
        End Sub 'New

        Public Function SaveToCSVMitLeerBereinigung() As String
            Dim tmp As String = ""
            For i As Integer = 0 To (Me.Count - 1)
                If Me.Item(i).ToString <> "" Then
                    tmp = tmp & Me.Item(i).ToString & ";"
                End If
            Next
            Return tmp.Trim(";")
        End Function

        Public Function SaveToCSVMitDoppelUndLeerBereinigung() As String
            DoppelteBereinigen()
            Return SaveToCSVMitLeerBereinigung()
        End Function

        ''' <summary>
        ''' Returns True or False as Object. Each part of the split string is added as T. A part
        ''' that cannot be converted to T throws, giving False with the parts added so far still in
        ''' the list. An empty string adds one empty element, since there is no empty check here.
        ''' </summary>
        Public Function FromCSV(ByVal csvText As String)

            Clear()
            Try
                For Each Wert As Object In csvText.Split(";")
                    Add(Wert)
                Next
                FromCSV = True
            Catch ex As Exception
                FromCSV = False
            End Try
        End Function

        ''' <summary>
        ''' Same keep-the-first-occurrence removal as in cArrayListMitSpeichern, with the same fixed
        ''' For bound.
        ''' </summary>
        Public Sub DoppelteBereinigen()


            For i = 0 To (Me.Count - 2)
                Dim j = i + 1
                While j <= (Me.Count - 1)
                    ' Uses Equals, so reference types without their own Equals count as duplicates
                    ' only when they are the same instance.
                    If Me.Item(i).Equals(Me.Item(j)) Then
                        Me.RemoveAt(j)
                    Else
                        j += 1
                    End If
                End While
            Next
        End Sub
    End Class
    ''' <summary>
    ''' Collects messages in three groups for one combined text.
    ''' </summary>
    Public Class CMeldungen
        Public Critical As String = ""
        Public Positiv As String = ""
        Public Neutral As String = ""
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Puts the groups in the order Positiv, Neutral, Critical, each followed by CRLF. Empty
        ''' groups are left out, and all empty gives "".
        ''' </summary>
        Public Function FasseInEinemStringZusammen() As String
            Dim X As String = ""
            If Positiv <> "" Then
                X = Positiv & vbCrLf
            End If
            If Neutral <> "" Then
                X = X & Neutral & vbCrLf
            End If
            If Critical <> "" Then
                X = X & Critical & vbCrLf
            End If
            Return X
        End Function
    End Class

    ''' <summary>
    ''' Checks every encoding registered with Encoding.GetEncodings and returns the first whose
    ''' preamble (byte order mark) matches the start of the data, or Nothing. When one preamble is a
    ''' prefix of another, the order GetEncodings returns decides which one wins.
    ''' </summary>
    Private Function DetectEncodingFromBom(data As Byte()) As Encoding
        Dim encodingsWithPreamble = Encoding.GetEncodings().[Select](Function (info) info.GetEncoding()).Where(Function (enc) DataStartsWithBom(data, enc))
        Return encodingsWithPreamble.FirstOrDefault()
    End Function
    Private Function DataStartsWithBom(data As Byte(), enc As Encoding) As Boolean
        Dim preamble = enc.GetPreamble()
        ' Encodings with an empty preamble never match. The length check makes sure Zip compares
        ' the whole preamble and not only as many bytes as the data has.
        Return preamble.Length <> 0 AndAlso data.Length >= preamble.Length AndAlso preamble.Zip(data, Function (prem, datum) prem = datum).All(Function (x) x)
    End Function
    ''' <summary>
    ''' Reads the whole file into memory. It falls back to code page 1252 when there is no known
    ''' byte order mark or the file cannot be read.
    ''' </summary>
    Function BestimmeCodierungDerDatei(ByVal dateiName As String) As Encoding
        Try
            Dim ret = DetectEncodingFromBom(File.ReadAllBytes(dateiName))
            If ret Is Nothing Then
                Return Encoding.GetEncoding(1252) 'Standart als Rückgabe
            Else
                Return ret
            End If
        Catch
            Return Encoding.GetEncoding(1252) 'Standart als Rückgabe
        End Try
    End Function

    ''' <summary>
    ''' Starts a program in up to three ways, stopping at the first one that does not throw. First
    ''' it tries Shell with the chosen Windows folder in front, then Shell with the bare command
    ''' line, then Process.Start with the command and parameters kept apart. Returns 1 once any
    ''' attempt starts and 0 only when all three fail.
    ''' </summary>
    Public Function AufrufProgrammInSystemVerzeichnis(ByVal Befehl As String, ByVal Parameter As String, ByVal eVerzeichnis As eProgrommAufruf) As Integer
        Dim NachShell As String
        Dim vorShell As String = ""
        If Parameter <> "" Then
            NachShell = Befehl & " " & Parameter
        Else
            NachShell = Befehl
        End If
        Try
            ' Example: Befehl "notepad.exe", Parameter "a.txt" and System32 give the expanded
            ' windir path followed by "\System32\notepad.exe a.txt". A value outside the enum
            ' leaves no prefix.
            If eVerzeichnis = eProgrommAufruf.WindowsVereichnis Then
                vorShell = System.Environment.ExpandEnvironmentVariables("%windir%") & "\"
            ElseIf eVerzeichnis = eProgrommAufruf.System32 Then
                vorShell = System.Environment.ExpandEnvironmentVariables("%windir%") & "\System32\"
            End If
            If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("AufrufProgramm: " & vorShell & NachShell, ELogÜberschrift.Info)
            Shell(vorShell & NachShell, AppWinStyle.NormalFocus)
        Catch ex As Exception
            ' The first two failures are logged only at Ausführlich. Only the final failure is
            ' logged at every level.
            If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("AufrufProgrammInSystem32 mit System32 fehlgeschlagen :" & ex.ToString & vbCrLf & "Versuche direkten Aufruf", ELogÜberschrift.Warnung)
            Try
                Shell(NachShell, AppWinStyle.NormalFocus)
            Catch ex2 As Exception
                If gLogLevel = eLoglevel.Ausführlich Then SchreibeLogDatei("AufrufProgrammInSystemVerzeichnis: Aufruf von " & NachShell & "  :" & ex2.ToString, ELogÜberschrift.Fehler)
                Try
                    ' ProcessStartInfo takes the file name and arguments separately, so a Befehl
                    ' that Shell cannot parse as a command line may still start here.
                    Process.Start(
                            New ProcessStartInfo() With {.FileName = Befehl, .Arguments = Parameter, .WindowStyle = ProcessWindowStyle.Normal}
                    )
                Catch ex3 As Exception
                    SchreibeLogDatei("Aufruf von " & NachShell & " (AufrufProgrammInSystem32):" & ex3.ToString & vbCrLf &
                       "Infos zu den weiteren versuchen sind im ausführlichen Log möglich", ELogÜberschrift.Fehler)
                    Return 0
                End Try

            End Try
        End Try
        Return 1
    End Function


    ''' <summary>
    ''' Creating an instance sets the module-wide Loglevel and Überschriftentext. The object itself
    ''' holds no state, so the last instance created decides both values.
    ''' </summary>
    Public Class TJCommon
        Public Sub New(ByVal LogLevelWert As eLoglevel, ByVal ÜberschriftentextWert As String)
            Loglevel = LogLevelWert
            Überschriftentext = ÜberschriftentextWert
        End Sub

    End Class
End Module
