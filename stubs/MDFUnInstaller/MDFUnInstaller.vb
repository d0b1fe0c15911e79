' Stand-in for MDFUnInstaller.exe, the tool that detaches the XT_db database from SQL Server; it does the file work only.
' "MDFUnInstaller <folder>": the mark XT_db.attached is removed, and XT_db.mdf stays, free to be copied.
Module MDFUnInstaller
    Sub Main(ByVal args() As String)
        IO.File.Delete(IO.Path.Combine(args(0), "XT_db.attached"))
        Console.WriteLine("XT_db detached in " & args(0))
    End Sub
End Module
