' Reads and writes the inventory database through SqlClient: the Computer, Betriebssystem,
' Hardware, Harddisks, Processors, Software, SoftwareDatum and Notizen tables. All of them are
' looked up by computer name except Harddisks and Processors, which hang off the Hardware row's id
' stored as ComputerID. The Frage… methods fill DataTables, the Matche… methods copy those rows
' onto a caller's cComputer list by name, and the Schreibe…/Update… methods push a computer's data
' back, mostly by deleting old rows and inserting new ones. Each method builds its own
' SqlConnection from gConnectionString, opens it only around its statements, and logs most
' failures through SchreibeLogDatei instead of throwing. The module constructor prepares
' DataDirectory and the command timeout before any member is used.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Linq
Imports System.Reflection
Imports QUAMERELCommon.MKlassen
Imports QUAMERELCommon.mCommon
Imports System.Security.AccessControl


Public Module mDatenbank
    ''' <summary>
    ''' Extra seconds added to the library's default command timeout. Sub New replaces the initial
    ''' value with the stored setting, and in the shown code only FrageInDatenbankNachMAC applies
    ''' it.
    ''' </summary>
    Public gSQLCommandTimeout As Integer = 13
    ''' <summary>
    ''' Registry base path; every access in Sub New appends the Settings subkey to it.
    ''' </summary>
    Private gRegistryPfad As String = "Software\VELMENEX Software\TJs Computermanager\10"

    ''' <summary>
    ''' As a module constructor this runs once, before the first use of any member of the module, so
    ''' DataDirectory and gSQLCommandTimeout are set before any query here runs.
    ''' </summary>
    Sub New()

        ' A connection string that uses the |DataDirectory| placeholder resolves to this subfolder
        ' of the machine-wide application data folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\VELMENEX Software\TJs Computermanager")

        ' keys may be Nothing; then no default is written, but the read below is still attempted.
        Dim keys() As String = QUAMERELCommon.mCommon.ListAlleLokaleWerteNamenHKLM(gRegistryPfad & "\Settings")

        'Zuerst einmal kontrollieren ob ein Wert für das SQLCMDTimeout vorhanden ist, sonst anlegen
        If Not keys Is Nothing Then
            ' The value is written only when its name is absent, so an existing setting is kept as
            ' it is.
            If Not keys.Contains("SQLCommandTimeout") Then
                QUAMERELCommon.mCommon.SchreibeLokalenKeyHKLM(gRegistryPfad & "\Settings", "SQLCommandTimeout", "13")
            End If
        End If
        'Dann den Wert einlesen
        Try
            ' The returned value is converted to Integer implicitly, e.g. "20" becomes 20. If the
            ' read or the conversion throws (text such as "abc"), the Catch falls back to 13.
            gSQLCommandTimeout = QUAMERELCommon.mCommon.LeseLokalenKeyHKLM(gRegistryPfad & "\Settings", "SQLCommandTimeout")
        Catch
            gSQLCommandTimeout = 13
        End Try

    End Sub

#Region "öffentliche Module"


    ''' <summary>
    ''' Returns the assembly's simple name and its four-part version joined by a colon.
    ''' </summary>
    Public Function DLLVersion() As String
        Dim asmName As System.Reflection.AssemblyName = GetType(mDatenbank).Assembly.GetName()
        Return asmName.Name & ":" & asmName.Version.ToString()
    End Function


    ''' <summary>
    ''' Fills the caller's table with name and MAC text of every Computer row. Returns 1 on success,
    ''' -1 for the connection problems recognised in the Catch, and 0 for any other exception.
    ''' MatcheMACundComputer aborts only on -1, so a 0 lets it carry on with whatever rows were
    ''' filled. interaktiveFehlerAusgabe only decides whether a message box is shown; the log entry
    ''' is always written.
    ''' </summary>
    Public Function FrageInDatenbankNachMAC(ByRef ErgebnisTabelle As DataTable, ByVal interaktiveFehlerAusgabe As Boolean) As Integer
        Dim conn As New SqlConnection(gConnectionString)
        'Wird nicht für das Lesen verwendet, aber wird für die Übergabe der Parameter verwendet
        Dim SQLdata As New SqlDataAdapter
        Dim fehlerString As String = ""
        Try
            Dim strSQL As String = "SELECT ComputerName, [MAC-Addresse] FROM Computer"

            Dim cmd As New SqlCommand(strSQL, conn)
            ' += adds to the SqlCommand default of 30 seconds, so the default setting of 13 gives
            ' a limit of 43 seconds.
            cmd.CommandTimeout += gSQLCommandTimeout
            conn.Open()
            SQLdata.SelectCommand = cmd
            ' Fill adds rows to the table the caller passed in, so rows already in it stay.
            SQLdata.Fill(ErgebnisTabelle)
            conn.Close()
            Return 1
        Catch ex As Exception
            ' Starts at 0 so that an exception matching none of the texts below is returned as 0,
            ' not -1.
            Dim errorZahl As Integer = 0
            ' The exception is classified by searching its full ToString text, which includes
            ' inner exceptions. The first hex code or the German network-error text selects this
            ' branch. Inside it, the presence of the second hex code separates the timeout message
            ' from the single-user login message.
            If ex.ToString.Contains("0x80131904") Or (ex.ToString.Contains("Netzwerkbezogener oder instanzspezifischer Fehler")) Then
                'möglicherweise hängt die DB, den Computermanager neu starten
                If ex.ToString.Contains("0x80004005") Then
                    'möglicherweise hängt die DB

                    If interaktiveFehlerAusgabe Then
                        MsgBox("Der SQL-Server reagiert zu langsam (TimeOut). Bitte starten Sie den Computermanager neu. Sollte dies öfter vorkommen, kann das Timeout erhöt werden.", vbCritical + MsgBoxStyle.MsgBoxSetForeground, "TJs Computermanager")

                    End If
                    fehlerString = "zu langsam"
                    errorZahl = -1
                Else
                    If interaktiveFehlerAusgabe Then
                        MsgBox("Das Login am 'Microsoft SQL Server 2017 LocalDB' war nicht möglich." & vbCrLf & "Die Datenbank wird von einem anderen Benutzer verwendet (Single User Version Computermanager)." & vbCrLf & "Bitte warten Sie kurz, bis Sie die Datenbank verwenden können", vbCritical + MsgBoxStyle.MsgBoxSetForeground, "TJs Computermanager")
                    End If
                    fehlerString = "Datenbank Login nicht möglich - Single User Version"
                    errorZahl = -1
                End If
            ElseIf ex.ToString.Contains("0x80004005") Then
                If interaktiveFehlerAusgabe Then
                    MsgBox("Die Datenbank kann nicht gefunden werden. Bitte installieren Sie den Computermanager neu.", vbCritical + MsgBoxStyle.MsgBoxSetForeground, "TJs Computermanager")
                End If
                fehlerString = "Datenbank nicht gefunden"
                errorZahl = -1
            End If

            ' For an unrecognised exception fehlerString stays empty, so the log shows empty
            ' parentheses.
            SchreibeLogDatei("Lesen der MACs aus der Datenbank (" & fehlerString & "):" & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
            Return errorZahl
        End Try

    End Function

    ''' <summary>
    ''' Errors are only logged, leaving the caller's table empty or partly filled; there is no
    ''' return value to check.
    ''' </summary>
    Public Sub FrageInDatenbankNachBetriebssystem(ByRef ErgebnisTabelle As DataTable)
        Dim conn As New SqlConnection(gConnectionString)
        'Wird nicht für das Lesen verwendet, aber wird für die Übergabe der Parameter verwendet
        Dim SQLdata As New SqlDataAdapter
        Try
            ' MatcheBetriebssystemUndComputer reads these columns by position (1 = KlartextName
            ' through 7 = Datum), so their order here must stay as it is.
            Dim strSQL As String = "SELECT Computername, KlartextName,Version, ServicePackMajor, ServicePackMinor, OsArchitectutre, InstallDate, Datum FROM Betriebssystem"

            Dim cmd As New SqlCommand(strSQL, conn)
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            conn.Close()
        Catch ex As Exception
            SchreibeLogDatei("FrageInDatenbankNachBetriebssystem: " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one Computer row and returns 0 on success. It returns -1 only for the error texts
    ''' checked in the Catch and 0 for every other exception too, so a 0 alone does not show that
    ''' the row was written.
    ''' </summary>
    Public Function SchreibeMACinDB(ByVal PCName As String, ByVal macText As String) As Integer
        Dim conn As New SqlConnection(gConnectionString)
        'Zuerst die neuen Computer
        Try
            Dim strSQL As String = "INSERT INTO Computer (ComputerName,[MAC-Addresse]) VALUES(@ComputerName,@MACAddresse)"
            Dim cmd As New SqlCommand(strSQL, conn)
            ' With Size set on an input parameter, SqlClient truncates longer strings, so names
            ' over 256 and MAC texts over 200 characters are cut rather than rejected.
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            cmd.Parameters.Add("@MACAddresse", SqlDbType.NVarChar, 200).Value = macText
            conn.Open()
            cmd.ExecuteNonQuery()

            cmd.Connection.Close()


            conn.Dispose()

            Return 0

        Catch ex As Exception
            Dim errorZahl As Integer = 0
            If ex.ToString.Contains("0x80131904") Or (ex.ToString.Contains("Netzwerkbezogener oder instanzspezifischer Fehler")) Then
                'möglicherweise hängt die DB, den Computermanager neu starten
                errorZahl = -1
            ElseIf ex.ToString.Contains("0x80004005") Then
                'möglicherweise hängt die DB
                errorZahl = -1
            End If
            SchreibeLogDatei("Schreiben der MAC in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
            Return errorZahl
        End Try

    End Function

    ''' <summary>
    ''' Inserts a single operating-system row. When the table was created by
    ''' OLE_ErweitereDatenbankSchemaVxx, Computername is its primary key, so a second insert for the
    ''' same computer fails and is only logged. UpdateBetriebssystemInDB deletes first and so avoids
    ''' this.
    ''' </summary>
    Public Sub SchreibeBetriebssystemInDB(ByVal PCName As String, ByVal meinBsInfo As cBetriebssystemInfo)
        Dim conn As New SqlConnection(gConnectionString)
        'Zuerst die neuen Computer
        Try
            Dim strSQL As String = "INSERT INTO Betriebssystem (Computername, KlartextName,Version, ServicePackMajor, ServicePackMinor, OsArchitectutre, InstallDate,Datum) VALUES(@Computername, @KlartextName,@Version, @ServicePackMajor, @ServicePackMinor, @OsArchitectutre, @InstallDate,@Datum)"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.VarChar).Value = PCName
            cmd.Parameters.Add("@KlartextName", SqlDbType.VarChar).Value = meinBsInfo.KlartextName
            cmd.Parameters.Add("@Version", SqlDbType.VarChar).Value = meinBsInfo.Version
            cmd.Parameters.Add("@ServicePackMajor", SqlDbType.VarChar).Value = meinBsInfo.ServicePackMajor
            cmd.Parameters.Add("@ServicePackMinor", SqlDbType.VarChar).Value = meinBsInfo.ServicePackMinor
            cmd.Parameters.Add("@OsArchitectutre", SqlDbType.VarChar).Value = meinBsInfo.OsArchitecture
            ' SqlDbType.Date keeps only the calendar day, so the time of InstallDate and Datum is
            ' dropped.
            cmd.Parameters.Add("@InstallDate", SqlDbType.Date).Value = meinBsInfo.InstallDate
            cmd.Parameters.Add("@Datum", SqlDbType.Date).Value = meinBsInfo.Datum
            conn.Open()
            cmd.ExecuteNonQuery()

            cmd.Connection.Close()


            conn.Dispose()
        Catch ex As Exception
            SchreibeLogDatei("Schreiben der Betriebssysteminfos in die Datenbank (" & PCName & "):" & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Upsert of the MAC text. If the SELECT finds a Computer row with this name, the UPDATE is
    ''' run; otherwise SchreibeMACinDB inserts a new row. The return value of SchreibeMACinDB is
    ''' ignored, so insert failures show up only in the log.
    ''' </summary>
    Public Sub UpdateMACinDB(ByVal PCName As String, ByVal macText As String)
        Dim conn As New SqlConnection(gConnectionString)
        Dim SQLdata As New SqlDataAdapter
        Dim ErgebnisTabelle As New DataTable
        Try
            Dim strSQL As String = "SELECT ID FROM Computer where Computername = @ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            ' Rows.Count > 0 is the only check; if several rows share this name, the UPDATE below
            ' changes all of them.
            If ErgebnisTabelle.Rows.Count > 0 Then
                strSQL = "Update Computer Set [MAC-Addresse] = @MACAddresse where ComputerName=@ComputerName"
                cmd = New SqlCommand(strSQL, conn)
                cmd.Parameters.Add("@MACAddresse", SqlDbType.NVarChar, 200).Value = macText
                cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                conn.Dispose()
            Else
                ' Closed before delegating because SchreibeMACinDB opens its own connection.
                conn.Close()
                SchreibeMACinDB(PCName, macText)
            End If
        Catch ex As Exception
            SchreibeLogDatei("Updaten der MAC in der Datenbank " & PCName & " :" & ex.ToString, ELogÜberschrift.Fehler)
            ' The read-only case is recognised by this English text in the exception. It triggers
            ' SchreibeBerechtigungenFürDatenbank to grant modify rights on the database files; the
            ' MAC update itself is not retried.
            If ex.ToString.Contains("because the database is read-only") Then
                SchreibeLogDatei("Ändere Dateizugriff für Datenbank", ELogÜberschrift.Info)
                SchreibeBerechtigungenFürDatenbank()
            End If
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the operating-system row: a delete, then an insert on the same open connection
    ''' without a transaction. If the insert throws after the delete has succeeded, the computer has
    ''' no row until the next write.
    ''' </summary>
    Public Sub UpdateBetriebssystemInDB(ByVal PCName As String, ByVal meinBsInfo As cBetriebssystemInfo)
        Dim conn As New SqlConnection(gConnectionString)
        Try
            Dim strSQL As String = "Delete FROM Betriebssystem WHERE Computername = @ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            ' The insert is reached only after the delete ran without an exception, because both
            ' share one Try.
            strSQL = "INSERT INTO Betriebssystem (Computername, KlartextName,Version, ServicePackMajor, ServicePackMinor, OsArchitectutre, InstallDate,Datum) VALUES(@Computername, @KlartextName,@Version, @ServicePackMajor, @ServicePackMinor, @OsArchitectutre, @InstallDate,@Datum)"

            cmd = New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.VarChar).Value = PCName
            cmd.Parameters.Add("@KlartextName", SqlDbType.VarChar).Value = meinBsInfo.KlartextName
            cmd.Parameters.Add("@Version", SqlDbType.VarChar).Value = meinBsInfo.Version
            cmd.Parameters.Add("@ServicePackMajor", SqlDbType.VarChar).Value = meinBsInfo.ServicePackMajor
            cmd.Parameters.Add("@ServicePackMinor", SqlDbType.VarChar).Value = meinBsInfo.ServicePackMinor
            cmd.Parameters.Add("@OsArchitectutre", SqlDbType.VarChar).Value = meinBsInfo.OsArchitecture
            cmd.Parameters.Add("@InstallDate", SqlDbType.Date).Value = meinBsInfo.InstallDate
            cmd.Parameters.Add("@Datum", SqlDbType.Date).Value = meinBsInfo.Datum
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            conn.Dispose()

        Catch ex As Exception
            SchreibeLogDatei("Updaten der Betriebsystem-Infos in der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads all MAC rows once through FrageInDatenbankNachMAC and distributes them to the
    ''' computers by name. Returns -1 only when that query returned -1; any other outcome, including
    ''' 0 with an empty table, yields 1. Computers without a matching row keep their MAC list and
    ''' status unchanged.
    ''' </summary>
    Public Function MatcheMACundComputer(ByRef imeineComputer As List(Of cComputer), ByVal gMACAddressFilter As String, ByVal interaktiveFehlerAusgabe As Boolean) As Integer
        Dim ErgebnisTabelle As New DataTable
        Dim rc As Integer = FrageInDatenbankNachMAC(ErgebnisTabelle, interaktiveFehlerAusgabe)
        If rc = -1 Then
            Return -1
        End If

        For Each reading As cComputer In imeineComputer
            Try
                ' DataTable.Select compares strings case-insensitively by default. The name is
                ' placed between single quotes, so a name containing a quote makes the expression
                ' invalid; the Catch logs that and the loop continues with the next computer.
                Dim results() = ErgebnisTabelle.Select("Computername = '" & reading.Name & "'")
                For Each line As DataRow In results
                    ' Index 1 is the MAC column of the SELECT. Each row's text goes to
                    ' AddMACsAlsCsv together with the filter, and the status is set for every
                    ' matching row.
                    reading.NetzwerkInfo.AddMACsAlsCsv(line.Item(1).ToString, gMACAddressFilter)
                    reading.Status = EComputerStatus.zurZeitKeineInfos
                Next
            Catch ex As Exception
                SchreibeLogDatei("MatcheMACundComputer: " & ex.ToString, ELogÜberschrift.Fehler)
            End Try
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Copies each computer's operating-system row from one full-table query. If several rows share
    ''' a name, the last one wins, because each row overwrites the same fields.
    ''' </summary>
    Public Sub MatcheBetriebssystemUndComputer(ByRef ImeineComputer As List(Of cComputer))
        Dim ErgebnisTabelle As New DataTable
        FrageInDatenbankNachBetriebssystem(ErgebnisTabelle)
        If ErgebnisTabelle Is Nothing Then
            Exit Sub
        End If

        For Each reading As cComputer In ImeineComputer
            Try
                Dim results() = ErgebnisTabelle.Select("Computername = '" & reading.Name & "'")

                For Each line As DataRow In results
                    reading.Betriebssystem.KlartextName = line.Item(1).ToString
                    reading.Betriebssystem.Version = line.Item(2).ToString
                    reading.Betriebssystem.ServicePackMajor = line.Item(3).ToString
                    reading.Betriebssystem.ServicePackMinor = line.Item(4).ToString
                    reading.Betriebssystem.OsArchitecture = line.Item(5).ToString
                    Try
                        ' The value goes through its string form, so a NULL becomes an empty
                        ' string that CDate rejects. For InstallDate this is ignored, and the
                        ' previous value stays.
                        reading.Betriebssystem.InstallDate = CDate(line.Item(6).ToString)
                    Catch
                    End Try

                    ' Datum has no inner Try. A failed conversion jumps to the outer Catch, so the
                    ' remaining rows for this computer are not read, and the fields already set
                    ' keep their values.
                    reading.Betriebssystem.Datum = CDate(line.Item(7).ToString)

                Next
            Catch ex As Exception
                SchreibeLogDatei("MatcheBetriebssystemUndComputer: " & ex.ToString, ELogÜberschrift.Fehler)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Fills hardware, disks and processors for each computer. Only the first Hardware row per name
    ''' is used, and its id selects the Harddisks and Processors rows through ComputerID. Disks and
    ''' processors are appended to the existing lists, so running this twice on the same objects
    ''' lists each one twice.
    ''' </summary>
    Public Sub MatcheHardwareUndComputer(ByRef ImeineComputer As List(Of cComputer))
        Dim ErgebnisTabelleHW As New DataTable
        Dim ErgebnisTabelleDISKS As New DataTable
        Dim ErgebnisTabelleProzessor As New DataTable
        FrageInDatenbankNachHardware(ErgebnisTabelleHW, ErgebnisTabelleDISKS, ErgebnisTabelleProzessor)
        For Each reading As cComputer In ImeineComputer
            Try
                Dim resultsHardware() = ErgebnisTabelleHW.Select("Computername = '" & reading.Name & "'")
                'Schreibe die Hardware, aber nur wenn es ein HW-Eintrag gibt (Computer mit Frame aber ohne dahinter killt den DB-Connect)
                If resultsHardware.Length > 0 Then
                    ' These assignments convert the column values implicitly. A NULL in any of
                    ' them throws, and the outer Catch then skips the rest of this computer,
                    ' including its disks and processors.
                    reading.Hardware.BIOSManufacturer = resultsHardware(0).Item("BIOSManufacturer")
                    reading.Hardware.BIOSName = resultsHardware(0).Item("BIOSName")
                    reading.Hardware.BIOSSerialNumber = resultsHardware(0).Item("BIOSSerialNumber")
                    reading.Hardware.CompModel = resultsHardware(0).Item("CompModel")
                    reading.Hardware.RAMinMB = resultsHardware(0).Item("RAMinMB")
                    Try
                        ' Hersteller has its own Try because OLE_ErweitereDatenbankSchemaVxx adds
                        ' this column to an existing table with ALTER TABLE, so older rows hold
                        ' NULL there.
                        reading.Hardware.Hersteller = resultsHardware(0).Item("Hersteller")
                    Catch
                    End Try
                    reading.Hardware.Datum = resultsHardware(0).Item("Datum")

                    ' The id is numeric and is concatenated without quotes; e.g. id 7 gives the
                    ' filter ComputerID = 7.
                    Dim resultsDisks() = ErgebnisTabelleDISKS.Select("ComputerID = " & resultsHardware(0).Item("id"))
                    ' With no matching disks, GetUpperBound(0) is -1 and the loop body does not
                    ' run.
                    For i As Integer = 0 To resultsDisks.GetUpperBound(0)
                        Dim DiskInfo As New cHarddiskInfo
                        DiskInfo.DiskTotalHDSpaceGB = CSng(resultsDisks(i).Item("DiskTotalHDSpaceGB"))
                        DiskInfo.DiskAvaiableHDSpaceGB = CSng(resultsDisks(i).Item("DiskAvaiableHDSpaceGB"))
                        DiskInfo.DiskName = resultsDisks(i).Item("DiskName")
                        DiskInfo.DiskType = CInt(resultsDisks(i).Item("DiskType"))
                        DiskInfo.Buchstabe = resultsDisks(i).Item("Buchstabe")
                        reading.Hardware.HardDisks.Add(DiskInfo)
                    Next
                    Dim resultsProzessor() = ErgebnisTabelleProzessor.Select("ComputerID = " & resultsHardware(0).Item("id"))
                    For i As Integer = 0 To resultsProzessor.GetUpperBound(0)
                        Dim pinfo As New cProzessorInfo
                        pinfo.ProcessorCore = resultsProzessor(i).Item("ProcessorCore")
                        pinfo.ProcessorName = resultsProzessor(i).Item("ProcessorName")
                        ' ProcessorDescription, ProcessorSpeed and AddressWidth are also added by
                        ' the schema extension. A NULL or non-numeric value in an earlier one
                        ' skips the later ones, which keep the initial values of the new
                        ' cProzessorInfo.
                        Try
                            pinfo.ProcessorDescription = resultsProzessor(i).Item("ProcessorDescription")
                            pinfo.ProcessorSpeed = CInt(resultsProzessor(i).Item("ProcessorSpeed"))
                            pinfo.AdressBreite = CStr(resultsProzessor(i).Item("AddressWidth"))
                        Catch
                        End Try

                        ' Added even when the Try above stopped part-way, so a processor can
                        ' appear with only its name and core count filled.
                        reading.Hardware.Processors.Add(pinfo)
                    Next
                End If

            Catch ex As Exception
                SchreibeLogDatei("MatcheHardwareUndComputer: " & ex.ToString, ELogÜberschrift.Fehler)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Empties the tables after a Yes in the confirmation box, using one connection and one command
    ''' whose text is swapped for each table. The first failing DELETE stops the remaining ones.
    ''' Notizen is not among the emptied tables, so notes survive a reset.
    ''' </summary>
    Public Sub datenBankReset(ByRef imeineComputer As List(Of cComputer))
        If MsgBox("Dieser Punkt setzt die gesamte Datenbank zurück, alle Computer müssen neu gesucht werden. Dies kann sehr lange dauern." & _
                  "Sind Sie sicher ?", vbQuestion + vbYesNo, gtxtÜberschriftMsgBox) = vbYes Then
            Dim conn As New SqlConnection(gConnectionString)
            Dim strSQL As String
            Try
                strSQL = "Delete From Computer"
                Dim cmd As New SqlCommand(strSQL, conn)
                conn.Open()
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Hardware"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Processors"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Harddisks"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Software"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Software"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From SoftwareDatum"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                strSQL = "Delete From Betriebssystem"
                cmd.CommandText = strSQL
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                conn.Dispose()
                ' The success box appears only when every DELETE ran without an exception.
                MsgBox("Datenbank erfolgreich geleert", vbInformation, gtxtÜberschriftMsgBox)


            Catch ex As Exception
                MsgBox("Fehler beim leeren der Datenbank" & ex.ToString, vbInformation, gtxtÜberschriftMsgBox)
                SchreibeLogDatei("Leeren der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
                conn.Close()
            End Try

            'Alle Computer durchlaufen und den PC hochzählen, aufzeichnungen zurücksetzen
            For Each meinComputer As cComputer In imeineComputer
                ' This in-memory reset runs even when the deletes failed, so the list can show
                ' computers as never contacted while their rows still exist.
                meinComputer.NetzwerkInfo.ClearMac()
                meinComputer.Status = EComputerStatus.nochNieKontaktiert
            Next

        End If


    End Sub

    ''' <summary>
    ''' Removes one computer from every table. Each DELETE has its own Try, so a failure in one
    ''' table does not stop the others; only a failure on the Computer table shows a message box.
    ''' The same SqlConnection object is reopened for each step after being closed.
    ''' </summary>
    Public Sub LöscheComputerAusAllenDatenBanken(ByVal PCName As String)
        Dim conn As New SqlConnection(gConnectionString)
        Dim id As Integer

        Try
            Dim strSQL As String = "Delete From Computer WHERE ComputerName=@ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()

        Catch ex As Exception
            MsgBox("Fehler beim löschen des Computers: " & ex.ToString, vbInformation, gtxtÜberschriftMsgBox)
            SchreibeLogDatei("Löschen eines Computers aus der Computertabelle " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        Try
            Dim strSQL As String = "Delete From Betriebssystem WHERE ComputerName=@ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen eines Computers aus der Betriebssystemtabelle " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Löschen aus der Software Tabelle
        Try
            Dim strSQL As String = "Delete From Software WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Computers aus der Softwaretabelle " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Löschen aus der Software Datum Tabelle
        Try
            Dim strSQL As String = "Delete From SoftwareDatum WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen eines Computers aus der Softwaretabelle " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try
        'Hardwareid suchen um die Disks und den Prozessor zu löschen
        id = FrageInDatenbankNachHardwareID(PCName)
        ' Harddisks and Processors carry the Hardware id, not the name. The id must therefore be
        ' read before the Hardware row is deleted further down; in the reverse order the lookup
        ' would return 0 and those rows would stay. On a lookup error the id is -1, and the
        ' deletes run with that value.
        If id <> 0 Then
            'Löschen aus der Processortabelle
            Try
                ' The Integer id is concatenated into the statement; e.g. id 7 gives WHERE
                ' ComputerID = 7.
                Dim strSQL As String = "Delete From Processors WHERE ComputerID = " & CStr(id) & ""
                Dim cmd As New SqlCommand(strSQL, conn)
                conn.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            Catch ex As Exception
                SchreibeLogDatei("Löschen eines Computers aus der  Prozessortabelle " & ex.ToString, ELogÜberschrift.Fehler)
                conn.Close()

            End Try


            'Löschen aus der Harddisks 
            Try
                Dim strSQL As String = "Delete From Harddisks WHERE ComputerID= " & CStr(id) & ""
                Dim cmd As New SqlCommand(strSQL, conn)
                conn.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            Catch ex As Exception
                SchreibeLogDatei("Löschen eines Computers aus der Diskstabelle " & ex.ToString, ELogÜberschrift.Fehler)
                conn.Close()

            End Try
        End If

        'Löschen aus der Hardwaretabelle
        Try
            Dim strSQL As String = "Delete From Hardware WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen des Computers aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Löschen aus der Notizentabelle
        Try
            Dim strSQL As String = "Delete From Notizen WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen des Computers aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Inserts the Hardware row, then reads back its id by name and rewrites the disks and
    ''' processors under it. A Nothing in any text property makes .Length throw before anything is
    ''' written, and the Catch only logs.
    ''' </summary>
    Public Sub SchreibeHardwareInDatenbank(ByVal meinComputer As cComputer)
        Dim conn As New SqlConnection(gConnectionString)
        Dim HardwareID As Integer
        'Zuerst die neuen Computer
        Try
            Dim strSQL As String = "INSERT INTO Hardware (ComputerName,BIOSManufacturer,BIOSName,BIOSSerialNumber,CompModel,RAMinMB,Hersteller,Datum) VALUES(@ComputerName,@BIOSManufacturer,@BIOSName,@BIOSSerialNumber,@CompModel,@RAMinMB,@Hersteller,@Datum)"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.VarChar).Value = meinComputer.Name
            ' Text values are cut before sending: to 16, 20, 40, 40 and 25 characters in the order
            ' of these parameters. For example, a 30-character BIOS name keeps its first 20
            ' characters.
            cmd.Parameters.Add("@BIOSManufacturer", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSManufacturer.Substring(0, Math.Min(meinComputer.Hardware.BIOSManufacturer.Length, 16))
            cmd.Parameters.Add("@BIOSName", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSName.Substring(0, Math.Min(meinComputer.Hardware.BIOSName.Length, 20))
            cmd.Parameters.Add("@BIOSSerialNumber", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSSerialNumber.Substring(0, Math.Min(meinComputer.Hardware.BIOSSerialNumber.Length, 40))
            cmd.Parameters.Add("@CompModel", SqlDbType.VarChar).Value = meinComputer.Hardware.CompModel.Substring(0, Math.Min(meinComputer.Hardware.CompModel.Length, 40))
            cmd.Parameters.Add("@RAMinMB", SqlDbType.VarChar).Value = meinComputer.Hardware.RAMinMB
            cmd.Parameters.Add("@Hersteller", SqlDbType.VarChar).Value = meinComputer.Hardware.Hersteller.Substring(0, Math.Min(meinComputer.Hardware.Hersteller.Length, 25))
            cmd.Parameters.Add("@Datum", SqlDbType.Date).Value = meinComputer.Hardware.Datum
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            ' The id lookup and the disk and processor updates open their own connections, so this
            ' one is no longer needed.
            conn.Dispose()

            'Anschliesssend die Disk hinzufügen

            HardwareID = FrageInDatenbankNachHardwareID(meinComputer.Name)
            UpdateDisksInDatenbank(HardwareID, meinComputer.Hardware)
            UpdateProzessorInDatenbank(HardwareID, meinComputer.Hardware)
        Catch ex As Exception

            SchreibeLogDatei("Schreiben der Hardware in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Same as SchreibeHardwareInDatenbank, but it updates the rows with this ComputerName. If none
    ''' exists, no row changes, the lookup returns 0, and disks and processors are rewritten under
    ''' ComputerID 0. SchreibeHardwareInDatenbank is the method that creates the row.
    ''' </summary>
    Public Sub UpdateHardwareInDatenbank(ByVal meinComputer As cComputer)
        Dim conn As New SqlConnection(gConnectionString)
        Dim HardwareID As Integer
        'Zuerst die neuen Computer
        Try
            Dim strSQL As String = "Update Hardware Set " & _
                    "ComputerName = @ComputerName," & _
                    "BIOSManufacturer = @BIOSManufacturer," & _
                    "BIOSName = @BIOSName," & _
                    "BIOSSerialNumber = @BIOSSerialNumber," & _
                    "CompModel = @CompModel," & _
                    "RAMinMB = @RAMinMB," & _
                    "Hersteller = @Hersteller," & _
                    "Datum = @Datum " & _
                "where ComputerName=@ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.VarChar).Value = meinComputer.Name
            cmd.Parameters.Add("@BIOSManufacturer", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSManufacturer.Substring(0, Math.Min(meinComputer.Hardware.BIOSManufacturer.Length, 16))
            cmd.Parameters.Add("@BIOSName", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSName.Substring(0, Math.Min(meinComputer.Hardware.BIOSName.Length, 20))
            cmd.Parameters.Add("@BIOSSerialNumber", SqlDbType.VarChar).Value = meinComputer.Hardware.BIOSSerialNumber.Substring(0, Math.Min(meinComputer.Hardware.BIOSSerialNumber.Length, 40))
            cmd.Parameters.Add("@CompModel", SqlDbType.VarChar).Value = meinComputer.Hardware.CompModel.Substring(0, Math.Min(meinComputer.Hardware.CompModel.Length, 40))
            cmd.Parameters.Add("@RAMinMB", SqlDbType.VarChar).Value = meinComputer.Hardware.RAMinMB
            cmd.Parameters.Add("@Hersteller", SqlDbType.VarChar).Value = meinComputer.Hardware.Hersteller.Substring(0, Math.Min(meinComputer.Hardware.Hersteller.Length, 25))
            cmd.Parameters.Add("@Datum", SqlDbType.Date).Value = meinComputer.Hardware.Datum
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            conn.Dispose()

            'Anschliesssend die Disk hinzufügen
            HardwareID = FrageInDatenbankNachHardwareID(meinComputer.Name)

            UpdateDisksInDatenbank(HardwareID, meinComputer.Hardware)
            UpdateProzessorInDatenbank(HardwareID, meinComputer.Hardware)
        Catch ex As Exception

            SchreibeLogDatei("Update der Hardware in der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Each insert opens and closes the connection itself, and each disk has its own Try, so a
    ''' failing disk is logged with its display text while the others are still written. If the
    ''' DELETE fails, the inserts run anyway and add to whatever rows remain for this id.
    ''' </summary>
    Public Sub UpdateDisksInDatenbank(ByVal id As Integer, ByVal meineHardware As cHardwareInfo)
        Dim conn As New SqlConnection(gConnectionString)

        'Ich nehme den einfachen Weg. Alle Disks die es bereits gab löschen, dann schreiben
        'damit sind ausgetauschte Disks weg und disks die nicht mehr eingesteckt sind, sind auch weg
        Try
            Dim strSQL As String = "Delete From Harddisks WHERE ComputerID = " & CStr(id) & ""
            Dim cmd As New SqlCommand(strSQL, conn)
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen der alten Disks aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Disks schreiben
        For Each item As cHarddiskInfo In meineHardware.HardDisks
            Try
                Dim strSQL As String = "INSERT INTO Harddisks (ComputerID, DiskTotalHDSpaceGB, DiskAvaiableHDSpaceGB, DiskName, DiskType, Buchstabe) VALUES(@computerID, @DiskTotalHDSpaceGB, @DiskAvaiableHDSpaceGB, @DiskName, @DiskType, @Buchstabe)"
                Dim cmd As New SqlCommand(strSQL, conn)
                ' The Integer id is sent as BigInt and the space values as Decimal. DiskName over
                ' 50 and Buchstabe over 3 characters are cut by the parameter size.
                cmd.Parameters.Add("@ComputerID", SqlDbType.BigInt).Value = id
                cmd.Parameters.Add("@DiskTotalHDSpaceGB", SqlDbType.Decimal).Value = item.DiskTotalHDSpaceGB
                cmd.Parameters.Add("@DiskAvaiableHDSpaceGB", SqlDbType.Decimal).Value = item.DiskAvaiableHDSpaceGB
                cmd.Parameters.Add("@DiskName", SqlDbType.NVarChar, 50).Value = item.DiskName
                cmd.Parameters.Add("@DiskType", SqlDbType.Int).Value = item.DiskType
                cmd.Parameters.Add("@Buchstabe", SqlDbType.NVarChar, 3).Value = item.Buchstabe
                conn.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            Catch ex As Exception

                SchreibeLogDatei("Schreiben der Disks in die Datenbank :" & ex.ToString & vbCrLf & item.display, ELogÜberschrift.Fehler)
                conn.Close()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Same delete-then-insert pattern as UpdateDisksInDatenbank, here for the Processors rows
    ''' under this Hardware id. Each processor has its own Try, so one failure does not stop the
    ''' rest.
    ''' </summary>
    Public Sub UpdateProzessorInDatenbank(ByVal id As Integer, ByVal meineHardware As cHardwareInfo)
        Dim conn As New SqlConnection(gConnectionString)

        Try
            Dim strSQL As String = "Delete From Processors WHERE ComputerID= " & CStr(id) & ""
            Dim cmd As New SqlCommand(strSQL, conn)
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            SchreibeLogDatei("Löschen des alten Prozessors aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Prozessoren schreiben
        For Each item As cProzessorInfo In meineHardware.Processors
            Try
                Dim strSQL As String = "INSERT INTO Processors (ComputerID, ProcessorName, ProcessorCore, ProcessorDescription, ProcessorSpeed, AddressWidth) VALUES(@ComputerID, @ProcessorName, @ProcessorCore, @ProcessorDescription, @ProcessorSpeed, @AddressWidth)"
                Dim cmd As New SqlCommand(strSQL, conn)
                cmd.Parameters.Add("@ComputerID", SqlDbType.BigInt).Value = id
                cmd.Parameters.Add("@ProcessorName", SqlDbType.NVarChar, 80).Value = item.ProcessorName
                cmd.Parameters.Add("@ProcessorCore", SqlDbType.SmallInt).Value = item.ProcessorCore
                cmd.Parameters.Add("@ProcessorDescription", SqlDbType.NVarChar, 80).Value = item.ProcessorDescription
                ' ProcessorSpeed is stored as text of up to 15 characters.
                ' MatcheHardwareUndComputer turns it back into a number with CInt.
                cmd.Parameters.Add("@ProcessorSpeed", SqlDbType.NVarChar, 15).Value = item.ProcessorSpeed
                cmd.Parameters.Add("@AddressWidth", SqlDbType.NVarChar, 10).Value = item.AdressBreite
                conn.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            Catch ex As Exception

                SchreibeLogDatei("Schreiben der Prozessoren in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
                conn.Close()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Liest alle Hardware-, Disk- und Prozessoreinträge aus der Datenbank
    ''' </summary>
    ''' <param name="ErgebnisTabelleHW"></param>
    ''' <param name="ErgebnisTabelleDISKS"></param>
    ''' <param name="hilfsTabelleProzessor"></param>
    ''' <remarks></remarks>
    Public Sub FrageInDatenbankNachHardware(ByRef ErgebnisTabelleHW As DataTable, ByRef ErgebnisTabelleDISKS As DataTable, ByRef hilfsTabelleProzessor As DataTable)
        ' The three tables are read in full with one SqlCommand whose CommandText is replaced, and
        ' the connection is opened and closed around each Fill. A failure is logged once and
        ' leaves the later tables empty, so MatcheHardwareUndComputer then finds no disks or
        ' processors, or no hardware at all.
        Dim conn As New SqlConnection(gConnectionString)

        'Wird nicht für das Lesen verwendet, aber wird für die Übergabe der Parameter verwendet
        Dim SQLdata As New SqlDataAdapter
        Try
            Dim strSQL As String = "SELECT id, ComputerName, BIOSManufacturer, BIOSName, BIOSSerialNumber, CompModel, RAMinMB, Hersteller, Datum FROM Hardware"
            Dim cmd As New SqlCommand(strSQL, conn)
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelleHW)
            conn.Close()
            'Die Disks lesen
            cmd.CommandText = "SELECT ComputerID, DiskTotalHDSpaceGB, DiskAvaiableHDSpaceGB, DiskName, DiskType, Buchstabe From Harddisks"
            SQLdata.SelectCommand = cmd
            conn.Open()
            SQLdata.Fill(ErgebnisTabelleDISKS)
            conn.Close()
            'Die Prozessoren lesen
            cmd.CommandText = "SELECT ComputerID, ProcessorName, ProcessorCore, ProcessorDescription, ProcessorSpeed, AddressWidth From Processors"
            SQLdata.SelectCommand = cmd
            conn.Open()
            SQLdata.Fill(hilfsTabelleProzessor)
            conn.Close()
        Catch ex As Exception

            SchreibeLogDatei("Lesen der Hardware aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sucht nach der ID des Computers 
    ''' gibt 0 zurück, wenn er nicht gefunden wird
    ''' gibt -1 bei einem Datenbankfehler zurück
    ''' Dim Rc as Integer=FrageInDatenbankNachHardwareID("Compname")
    ''' Select Case RC
    ''' Case Is=0
    '''     'ID nicht gefunden
    ''' Case Is=-1
    '''     'Datengbankproblem
    ''' Case Else
    '''     Variable=RC
    ''' End Select
    ''' </summary>
    ''' <param name="pcName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FrageInDatenbankNachHardwareID(ByRef pcName As String) As Integer
        ' The Finally closes the connection on every exit, including both Return statements inside
        ' the Try.
        Dim conn As New SqlConnection(gConnectionString)

        'Wird für das Lesen verwendet
        Dim SQLdata As New SqlDataAdapter
        Dim ErgebnisTabelle As New DataTable

        conn.ConnectionString = gConnectionString
        Try
            Dim strSQL As String = "SELECT id FROM Hardware where ComputerName=@ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = pcName
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            If ErgebnisTabelle.Rows.Count > 0 Then
                ' The id value is converted to Integer implicitly; a value outside the Integer
                ' range throws and is reported as -1. If several rows match, only the first is
                ' used.
                Return ErgebnisTabelle.Rows(0).Item("id")

            End If
            Return 0
        Catch ex As Exception
            SchreibeLogDatei("Lesen aus der HardwareID aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            Return -1
        Finally
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Replaces a computer's software list in four steps: delete its Software rows, delete its
    ''' SoftwareDatum row, insert each package, then insert today's date. Each step has its own Try,
    ''' so the date is written even if the package inserts failed.
    ''' </summary>
    Public Sub SchreibeSoftwareInDatenbank(ByVal PCName As String, ByVal SoftwareListe As List(Of cSoftware))
        Dim conn As New SqlConnection(gConnectionString)

        Dim strSQL As String

        'Die ganze Softwareliste wird gelöscht und neu geschrieben
        Try
            strSQL = "Delete From Software WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()

        Catch ex As Exception
            SchreibeLogDatei("Löschen der alten Software aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try

        'Datum Löschen
        Try
            strSQL = "Delete From SoftwareDatum WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()

        Catch ex As Exception
            SchreibeLogDatei("Löschen der alten Software (Datum) aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()

        End Try


        'nachdem alle Datensätze entfernt sind, wieder einfügen
        Try
            ' One open connection serves all package inserts. The first exception leaves the loop
            ' while the packages already inserted stay, and the Catch closes the connection.
            conn.Open()
            For Each meineSoftware As cSoftware In SoftwareListe
                strSQL = "INSERT INTO Software (ComputerName,Anzeigename,Version,InstDatum,Quelle) VALUES(@ComputerName,@Anzeigename,@Version,@InstDatum,@Quelle)"
                Dim cmd As New SqlCommand(strSQL, conn)
                cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
                ' Name and source are cut to 100 characters and the version to 20. A Nothing in
                ' any of them throws and ends the insert loop.
                cmd.Parameters.Add("@Anzeigename", SqlDbType.NVarChar, 100).Value = meineSoftware.Anzeigename.Substring(0, Math.Min(meineSoftware.Anzeigename.Length, 100))
                cmd.Parameters.Add("@Version", SqlDbType.NVarChar, 20).Value = meineSoftware.Version.Substring(0, Math.Min(meineSoftware.Version.Length, 20))
                cmd.Parameters.Add("@InstDatum", SqlDbType.Date).Value = meineSoftware.InstDatum
                cmd.Parameters.Add("@Quelle", SqlDbType.NVarChar, 100).Value = meineSoftware.Quelle.Substring(0, Math.Min(meineSoftware.Quelle.Length, 100))
                cmd.ExecuteNonQuery()
            Next
            conn.Close()

        Catch ex As Exception

            SchreibeLogDatei("Schreiben der Software in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try
        'Das Datum auf den aktuellen Tag schreiben. Auch die halben Tage fallen heraus
        Try
            conn.Open()
            strSQL = "INSERT INTO SoftwareDatum (ComputerName,Datum) VALUES(@ComputerName,@Datum)"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            cmd.Parameters.Add("@Datum", SqlDbType.Date).Value = Now.Date
            cmd.ExecuteNonQuery()
            conn.Close()

        Catch ex As Exception

            SchreibeLogDatei("Schreiben des Softwaredatums in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the note of the first matching row, or an empty string when there is none or
    ''' anything fails. Only failures of the query itself are logged.
    ''' </summary>
    Public Function FrageInDatenbankNachNotizen(ByVal PCName As String) As String
        Dim conn As New SqlConnection(gConnectionString)
        Dim SQLdata As New SqlDataAdapter
        Dim ErgebnisTabelle As New DataTable
        Try
            Dim strSQL As String = "SELECT Computername, Notiz FROM Notizen where Computername = @ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            conn.Close()
            Try
                For Each line As DataRow In ErgebnisTabelle.Rows
                    Return line.Item(1).ToString
                Next
                Return ""
            Catch ex As Exception
                Return ""
            End Try

        Catch ex As Exception
            SchreibeLogDatei("Lesen der Notizen aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Case-insensitive substring search: both the stored note and the search text are upper-cased,
    ''' and the text sits between % wildcards, so "drucker" matches the note "Neuer Drucker". %, _
    ''' and [ in the search text keep their LIKE meaning. Returns an empty list when nothing matches
    ''' and Nothing on errors, including a Nothing search text, so callers must check for Nothing.
    ''' </summary>
    Public Function SucheInDatenbankNachNotizen(ByVal NotizTeil As String) As List(Of String)
        Dim conn As New SqlConnection(gConnectionString)
        Dim SQLdata As New SqlDataAdapter
        Dim ErgebnisTabelle As New DataTable

        Dim myList As New List(Of String)

        Try
            Dim strSQL As String = "SELECT Computername FROM Notizen where Upper(Notiz) LIKE '%' + @NotizTeil + '%'"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@NotizTeil", SqlDbType.NVarChar, 4000).Value = NotizTeil.ToUpper
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            conn.Close()
            Try
                For Each line As DataRow In ErgebnisTabelle.Rows
                    myList.Add(line.Item(0).ToString)
                Next
                Return myList
            Catch ex As Exception
                Return Nothing
            End Try

        Catch ex As Exception
            SchreibeLogDatei("Suchen von Notizen in der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Despite the String return type, the first row's Datum goes through CDate and back to String
    ''' implicitly. The result is in the current culture's date format, without a time when the time
    ''' part is midnight. No row or any error gives an empty string.
    ''' </summary>
    Public Function FrageInDatenbankNachSoftwareDatum(ByVal PCName As String) As String
        Dim conn As New SqlConnection(gConnectionString)
        Dim SQLdata As New SqlDataAdapter
        Dim ErgebnisTabelle As New DataTable
        Try
            Dim strSQL As String = "SELECT Computername, Datum FROM SoftwareDatum where Computername = @ComputerName"

            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            SQLdata.SelectCommand = cmd
            SQLdata.Fill(ErgebnisTabelle)
            conn.Close()
            Try
                'Per definitionem gibt es eigentlich nur ein Datum in dieser Tabelle, die schleife geht auf Mehrheit hoch, verwendet
                'jedoch nur den ersten Datensatz
                For Each line As DataRow In ErgebnisTabelle.Rows
                    Return CDate(line.Item(1).ToString.ToUpper)

                Next
                Return ""
            Catch ex As Exception
                Return ""
            End Try

        Catch ex As Exception
            SchreibeLogDatei("Lesen des Softwaredatums aus der Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Replaces the computer's note by deleting before inserting. A failing delete is swallowed
    ''' without a log entry and the insert is still tried. The note is cut to 4000 characters by the
    ''' parameter size.
    ''' </summary>
    Public Sub SchreibeNotizInDB(ByVal PCName As String, ByVal Notiz As String)
        'Existiert bereits ein Datensatz, wenn ja löschen
        Dim conn As New SqlConnection(gConnectionString)
        Try
            Dim strSQL As String = "Delete From Notizen WHERE ComputerName = @ComputerName"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()

        Catch ex As Exception
            conn.Close()
        End Try

        'Und dann auf jeden Fall einfügen
        Try
            Dim strSQL As String = "INSERT INTO Notizen (ComputerName, Notiz) VALUES(@ComputerName, @Notiz)"
            Dim cmd As New SqlCommand(strSQL, conn)
            cmd.Parameters.Add("@ComputerName", SqlDbType.NVarChar, 256).Value = PCName
            cmd.Parameters.Add("@Notiz", SqlDbType.NVarChar, 4000).Value = Notiz
            conn.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            conn.Dispose()

        Catch ex As Exception
            SchreibeLogDatei("Schreiben der Notizen in die Datenbank " & ex.ToString, ELogÜberschrift.Fehler)
            conn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Returns 2 when every statement ran, 1 when the table already exists (0x80040E21, SQL error 2714), and 0 for
    ''' other failures. The statements run in order, and the first failure stops the rest.
    ''' </summary>
    Public Function OLE_ErweitereDatenbankSchemaVxx() As Integer
        ' All statements share one command and one connection. Because CREATE TABLE comes first, a
        ' database that already has Betriebssystem stops there, and the ALTER TABLE steps are not
        ' run for it. The failure log includes the CommandText of the statement that failed.
        Dim conn As New SqlConnection
        Dim SQLdata As New SqlDataAdapter
        Dim cmd As New SqlCommand
        Dim ds As New DataTable
        Try
            conn.ConnectionString = gConnectionString
            cmd.Connection = conn
            conn.Open()
            ' The columns are fixed-length char, so values read back later are padded with
            ' trailing spaces up to the column width. Computername as primary key allows one row
            ' per name of at most 30 characters.
            cmd.CommandText = "Create Table  Betriebssystem (Computername char(30), KlartextName char(70) ,Version char(15), ServicePackMajor char(5), ServicePackMinor char(5), OsArchitectutre char(15), InstallDate date,Datum date, primary key(Computername))"
            cmd.ExecuteNonQuery()
            SchreibeLogDatei("Date die Datenbank auf das Schema 4.4 ab", ELogÜberschrift.Info)
            'Spalten erweitern 
            'Hardware
            cmd.CommandText = "Alter Table  Hardware Add Hersteller char(30)"
            cmd.ExecuteNonQuery()
            'Prozessor
            cmd.CommandText = "Alter Table  Processors Add ProcessorDescription char(50)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Alter Table  Processors Add ProcessorSpeed char(10)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Alter Table  Processors Add AddressWidth char(10)"
            cmd.ExecuteNonQuery()

            conn.Close()

            Return 2
        Catch ex As Exception
            Dim rc As Integer
            If ex.ToString.Contains("0x80040E21") OrElse (TypeOf ex Is SqlException AndAlso CType(ex, SqlException).Number = 2714) Then
                SchreibeLogDatei("Datenbank hat bereits das Schema 4.4", ELogÜberschrift.Warnung)
                rc = 1
            Else
                SchreibeLogDatei("Erweitern der Datenbank auf Schema 4.4" & vbCrLf & _
                                 "  Command: " & cmd.CommandText & vbCrLf & _
                                 "  " & ex.ToString, ELogÜberschrift.Fehler)
                rc = 0
            End If
            conn.Close()
            Return rc
        End Try

    End Function

    ''' <summary>
    ''' For each of the two database files, grants Modify first to the German name of the built-in
    ''' Everyone group and, if that returns 0, to the English name. nRc is changed only by the
    ''' English attempts, so the message box can appear only after a fallback returned 0.
    ''' </summary>
    Public Sub SchreibeBerechtigungenFürDatenbank()
        Dim nRc As Integer = 1
        Dim strFileName As String = "C:\ProgramData\VELMENEX Software\TJs Computermanager\computer.mdf"
        SchreibeLogDatei("Erster Start: Setze NTFS Berechtigungen für Datenbank: " & strFileName, ELogÜberschrift.Info)
        If AddDirectorySecurity(strFileName, "jeder", FileSystemRights.Modify, AccessControlType.Allow) = 0 Then
            nRc = AddDirectorySecurity(strFileName, "everyone", FileSystemRights.Modify, AccessControlType.Allow)
        End If

        strFileName = "C:\ProgramData\VELMENEX Software\TJs Computermanager\computer_log.ldf"
        If AddDirectorySecurity(strFileName, "jeder", FileSystemRights.Modify, AccessControlType.Allow) = 0 Then
            nRc = AddDirectorySecurity(strFileName, "everyone", FileSystemRights.Modify, AccessControlType.Allow)
        End If
        If nRc = 0 Then
            ' At this point strFileName holds the second file's path, so the log names that path.
            SchreibeLogDatei("Konnte keine Berechtigungen für die Dateien computer.mdf und computer_log.ldf setzen: " & strFileName, ELogÜberschrift.Fehler)
            MsgBox("Konnte keine Berechtigungen für die Dateien computer.mdf und computer_log.ldf setzen" & vbCrLf & _
                   "Bitte geben Sie für folgende Dateien jeden Vollzugriff:" & vbCrLf & _
                   "C:\ProgramData\VELMENEX Software\TJs Computermanager\computer.mdf" & vbCrLf & _
                   "C:\ProgramData\VELMENEX Software\TJs Computermanager\computer_log.ldf", vbCritical, gtxtÜberschriftMsgBox)

        End If


    End Sub

    ''' <summary>
    ''' Returns 1 when the rules were applied and 0, after logging, when anything throws. Without an
    ''' As clause the result is an Object, which the caller compares with 0.
    ''' </summary>
    Private Function AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, _
       ByVal Rights As FileSystemRights, _
       ByVal ControlType As AccessControlType)

        Try
            ' Create a new DirectoryInfo object.
            Dim dInfo As New IO.DirectoryInfo(FileName)

            Dim AccessRule, InheritedRule As FileSystemAccessRule
            Dim vererbungsFlags As InheritanceFlags = InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit

            ' Get a DirectorySecurity object that represents the 
            ' current security settings.
            Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

            ' Add the FileSystemAccessRule to the security settings. 
            dSecurity.SetAccessRuleProtection(False, False)
            ' The preceding SetAccessRuleProtection(False, False) turns inheritance from the
            ' parent back on. This rule has no inheritance flags and applies to the path itself.
            AccessRule = New FileSystemAccessRule(Account,
                  Rights, ControlType)
            ' InheritOnly combined with container and object inheritance makes this rule apply
            ' only to child entries, not to the path itself.
            InheritedRule = New FileSystemAccessRule(Account,
                  Rights,
                  vererbungsFlags, PropagationFlags.InheritOnly,
                  ControlType)
            dSecurity.AddAccessRule(InheritedRule)
            dSecurity.AddAccessRule(AccessRule)

            ' Set the new access settings.
            dInfo.SetAccessControl(dSecurity)
            Return 1

        Catch ex As Exception
            SchreibeLogDatei("Setzen der NTFS Berechtigungen für Account " & Account & ": " & ex.ToString, ELogÜberschrift.Fehler)
            Return 0
        End Try

    End Function

#End Region

End Module
