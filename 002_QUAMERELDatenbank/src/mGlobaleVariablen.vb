''' <summary>
''' Holds one program-wide connection string for reaching the database.
''' </summary>
Public Module mGlobaleVariablen
    ''' <summary>
    ''' Uses Windows login and attaches a LocalDB database file.
    ''' </summary>
    Public gConnectionString As String =
                "Data Source=(localdb)\MSSQLLocaldb;Persist Security Info=False;" &
                "Integrated Security=SSPI;Initial File Name=""C:\ProgramData\VELMENEX Software\TJs Computermanager\computer.mdf"""
End Module
