' Stand-in for MDFInstaller.exe, the tool that attaches the XT_db database to SQL Server; it does the file work only.
' "MDFInstaller <folder>": a waiting XT_db.inst becomes XT_db.mdf, which is then attached.
' "MDFInstaller <folder> ; ; true": the XT_db.mdf that is there is reattached.
' Attached is marked by the file XT_db.attached in the folder.
Module MDFInstaller
    Function Main(ByVal args() As String) As Integer
        Dim folder = args(0)
        Dim mdf = IO.Path.Combine(folder, "XT_db.mdf")
        Dim inst = IO.Path.Combine(folder, "XT_db.inst")
        Dim reattach = args.Length > 3 AndAlso args(3) = "true"
        If Not reattach AndAlso IO.File.Exists(inst) Then
            IO.File.Delete(mdf)
            IO.File.Move(inst, mdf)
        End If
        If Not IO.File.Exists(mdf) Then
            Console.WriteLine("Nothing attached: there is no " & mdf)
            Return 1
        End If
        IO.File.WriteAllText(IO.Path.Combine(folder, "XT_db.attached"), mdf)
        Console.WriteLine("XT_db attached from " & mdf)
        Return 0
    End Function
End Module
