' Stand-in for the maker's updater, Update.exe (a separate program, not part of this project): a plain
' replacement. The main window's Update Version copies it into the program's folder and starts it there.
' It waits until the program has closed, copies every file of the update folder (the setting
' UpdateFolderAddress in ReturnManagement.exe.config beside it, a relative folder taken as under the
' program's folder) over the program's folder, and starts the program again.
Imports System.Configuration
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

Module Update
    Sub Main()
        ' The program starts it by a backslash path, which Mono runs (MONO_IOMAP) but does not split into folders.
        Dim vProgramFolder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim vProgram As String = Path.Combine(vProgramFolder, "ReturnManagement.exe")
        While ProgramRuns()
            Thread.Sleep(500)
        End While
        Dim vUpdateFolder As String = Path.Combine(vProgramFolder, ConfigurationManager.OpenExeConfiguration(vProgram).AppSettings.Settings("UpdateFolderAddress").Value)
        For Each vFile As String In Directory.GetFiles(vUpdateFolder, "*", SearchOption.AllDirectories)
            Dim vTarget As String = Path.Combine(vProgramFolder, vFile.Substring(vUpdateFolder.Length).TrimStart(Path.DirectorySeparatorChar))
            Directory.CreateDirectory(Path.GetDirectoryName(vTarget))
            ' A new file in place of the old one: the running updater's own file is left whole.
            File.Delete(vTarget)
            File.Copy(vFile, vTarget)
        Next
        Process.Start(vProgram)
    End Sub

    ' Under Mono every program's process is named after mono, so the program is found by the module it loaded.
    Private Function ProgramRuns() As Boolean
        For Each vProcess As Process In Process.GetProcesses()
            Try
                For Each vModule As ProcessModule In vProcess.Modules
                    If vModule.ModuleName = "ReturnManagement.exe" Then Return True
                Next
            Catch ex As Exception
                ' A process that ended meanwhile, or one whose modules can't be read.
            End Try
        Next
        Return False
    End Function
End Module
