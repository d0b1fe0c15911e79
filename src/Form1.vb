''' <summary>
''' Moves a database file into and out of the application's working directory by copying files and
''' running two external helper programs, passing that directory on their command lines. Loading
''' copies the chosen .mdf there under a fixed .inst name, then runs the installer. Backing up runs
''' the uninstaller, copies the .mdf out, then reruns the installer. Both handlers read
''' XTDBDirectoryPath, which the Load event sets.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form
    'Consts
    Const DBName As String = "XT_db"
    Const LoginName As String = "XTSys"
    Const LoginPwd As String = "<password>"
    Const DBInstallExtension As String = ".inst"
    Const InstallerProgramPath As String = "MDFInstaller.exe"
    Const UnInstallerProgramPath As String = "MDFUnInstaller.exe"
    ''' <summary>
    ''' Set in Form1_Load to the process's current directory; both button handlers build file paths
    ''' and helper arguments from it.
    ''' </summary>
    Public XTDBDirectoryPath


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub


    Private Sub LoadDB_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadDB_Button.Click
        OpenFileDialog1.Filter = "DB files (*.mdf)|*.mdf"
        ' Cancelling clears FileName, and VB treats Nothing as an empty string when comparing, so
        ' the check below skips the work but the final message still shows.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then OpenFileDialog1.FileName = ""
        Dim tmpInput = OpenFileDialog1.FileName
        If (tmpInput <> Nothing) Then
            wait.Visible = True
            ' Repaints now so the wait indicator appears before the blocking copy and Shell call.
            Me.Refresh()
            Dim tmpOutput As String
            Dim tmpDir As String
            Dim tmpName As String
            tmpDir = Strings.Left(tmpInput, tmpInput.LastIndexOf("\") + 1)
            tmpName = Strings.Right(tmpInput, Len(tmpInput) - Len(tmpDir))
            tmpName = DBName + DBInstallExtension
            ' The target name is fixed whatever file was chosen, e.g. directory C:\app gives
            ' C:\app\XT_db.inst.
            tmpOutput = XTDBDirectoryPath & "\" & tmpName
            If (System.IO.File.Exists(tmpOutput)) Then
                ' Clears attributes such as read-only so the overwriting Copy can replace the
                ' existing file.
                System.IO.File.SetAttributes(tmpOutput, System.IO.FileAttributes.Normal)
            End If
            System.IO.File.Copy(tmpInput, tmpOutput, True)
            ' Waits up to 400000 ms (400 seconds) for the installer to finish.
            Shell(InstallerProgramPath & " " & XTDBDirectoryPath, AppWinStyle.NormalFocus, True, 400000)
        End If
        wait.Visible = False
        Me.Refresh()
        MsgBox("Process Ended.")
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XTDBDirectoryPath = CurDir()
        'Gets the Current Active Directory
    End Sub

    Private Sub BackUPDB_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUPDB_Button.Click
        SaveFileDialog1.Filter = "DB files (*.mdf)|*.mdf"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then SaveFileDialog1.FileName = ""
        Dim tmpOutput = SaveFileDialog1.FileName
        If (tmpOutput <> Nothing) Then
            wait.Visible = True
            Me.Refresh()
            Dim tmpInput
            Shell(UnInstallerProgramPath & " " & XTDBDirectoryPath, AppWinStyle.NormalFocus, True, 100000)
            tmpInput = XTDBDirectoryPath & "\" & DBName & ".mdf"
            Try
                System.IO.File.Copy(CStr(tmpInput), tmpOutput, True)
            Catch
                wait.Visible = False
                Me.Refresh()
                MsgBox("Process Ended. You have to reactivate the DB manually using the LoadDB Button.")
                Exit Sub
            End Try
            ' Reinstalls with " ; ; true" appended after the directory argument.
            Shell(InstallerProgramPath & " " & XTDBDirectoryPath & " ; ; true", AppWinStyle.NormalFocus, True, 100000)
        End If
        wait.Visible = False
        Me.Refresh()
        MsgBox("Process Ended.")
    End Sub
End Class
