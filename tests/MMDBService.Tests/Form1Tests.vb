' Runs Form1's two jobs as a user does, in a fresh current folder that holds the stand-ins MDFInstaller.exe and MDFUnInstaller.exe.
Public Class Form1Tests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly Form As New Form1()

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        For Each exe In {"MDFInstaller.exe", "MDFUnInstaller.exe"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe), IO.Path.Combine(Folder, exe))
        Next
        Environment.CurrentDirectory = Folder
        ' Mono saves the dialogs' last folder in ~/.mono, so they open in one that outlives the test.
        Form.OpenFileDialog1.InitialDirectory = IO.Path.GetTempPath()
        Form.SaveFileDialog1.InitialDirectory = IO.Path.GetTempPath()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        IO.Directory.Delete(Folder, True)
    End Sub

    ' Clicks a button of the shown Form1, answers its file dialog with fileName (Nothing cancels it) and OKs
    ' each message box; returns how many message boxes came up.
    Private Function Click(ByVal button As Func(Of Form1, Button), ByVal fileName As String) As Integer
        Dim messages = 0
        Using timer As New Timer With {.Interval = 200}
            Form.Show()
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
                    If dialog Is Form OrElse Not dialog.Visible Then Return
                    If TypeOf dialog.ActiveControl Is ButtonBase Then
                        messages += 1
                        dialog.AcceptButton.PerformClick()
                    ElseIf fileName Is Nothing Then
                        dialog.CancelButton.PerformClick()
                    Else
                        dialog.ActiveControl.Text = fileName
                        dialog.AcceptButton.PerformClick()
                    End If
                End Sub
            timer.Start()
            button(Form).PerformClick()
        End Using
        Return messages
    End Function

    Private Function InFolder(ByVal name As String) As String
        Return IO.Path.Combine(Folder, name)
    End Function

    <Fact>
    Public Sub LoadDBInstallsAndAttachesTheChosenFile()
        IO.File.WriteAllText(InFolder("XT_db.mdf"), "older db")
        Dim chosen = InFolder("chosen.mdf")
        IO.File.WriteAllText(chosen, "chosen db")
        Assert.Equal(1, Click(Function(f) f.LoadDB_Button, chosen))
        Assert.Equal("chosen db", IO.File.ReadAllText(InFolder("XT_db.mdf")))
        Assert.False(IO.File.Exists(InFolder("XT_db.inst")))
        Assert.True(IO.File.Exists(InFolder("XT_db.attached")))
        ' Cancelling the next pick installs nothing, not the earlier pick again.
        IO.File.WriteAllText(InFolder("XT_db.mdf"), "changed db")
        Assert.Equal(1, Click(Function(f) f.LoadDB_Button, Nothing))
        Assert.Equal("changed db", IO.File.ReadAllText(InFolder("XT_db.mdf")))
    End Sub

    <Fact>
    Public Sub LoadDBCancelledCopiesNothing()
        Assert.Equal(1, Click(Function(f) f.LoadDB_Button, Nothing))
        Assert.False(IO.File.Exists(InFolder("XT_db.inst")))
    End Sub

    <Fact>
    Public Sub BackUPDBCopiesTheLiveDBAndReattachesIt()
        IO.File.WriteAllText(InFolder("XT_db.mdf"), "live db")
        Dim backup = InFolder("backup.mdf")
        Assert.Equal(1, Click(Function(f) f.BackUPDB_Button, backup))
        Assert.Equal("live db", IO.File.ReadAllText(backup))
        Assert.True(IO.File.Exists(InFolder("XT_db.attached")))
        ' Cancelling the next backup leaves the earlier one as it was.
        IO.File.WriteAllText(InFolder("XT_db.mdf"), "newer db")
        Assert.Equal(1, Click(Function(f) f.BackUPDB_Button, Nothing))
        Assert.Equal("live db", IO.File.ReadAllText(backup))
    End Sub

    <Fact>
    Public Sub BackUPDBWithNoLiveDBWritesNothingAndTellsTheUser()
        Dim backup = InFolder("backup.mdf")
        Assert.Equal(1, Click(Function(f) f.BackUPDB_Button, backup))
        Assert.False(IO.File.Exists(backup))
    End Sub
End Class
